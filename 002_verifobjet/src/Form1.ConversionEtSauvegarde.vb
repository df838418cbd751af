Imports System.IO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Commandes complexes"
#Region "conversion"
    Public Sub UTF8_to_ANSI(ByVal file_source As String, ByVal file_destination As String)
        Try
            Dim texte As String
            Dim ecrivain As System.IO.StreamWriter
            Dim lecteur As System.IO.StreamReader = New System.IO.StreamReader(file_source, System.Text.Encoding.UTF8)
            texte = lecteur.ReadToEnd()
            lecteur.Close()
            ' The destination is written anew with the text alone, in the ANSI code page 1252.
            ecrivain = New System.IO.StreamWriter(file_destination, False, System.Text.Encoding.GetEncoding(1252))
            ecrivain.Write(texte)
            ecrivain.Close()
        Catch ex As Exception
            ' Errors only show a message box, so the caller cannot tell the conversion failed.
            MsgBox("Erreur : " & vbCrLf & ex.ToString(), MsgBoxStyle.Critical, "CvrtFileFormat.dll")
        End Try
    End Sub

    Public Sub ANSI_to_UTF8(ByVal file_source As String, ByVal file_destination As String)
        Try
            Dim texte As String
            ' The source is read before the destination, which may be the same file, is written anew
            ' with the text alone; the UTF-8 encoding writes a byte order mark first.
            Dim ecrivain As System.IO.StreamWriter
            Dim lecteur As System.IO.StreamReader = New System.IO.StreamReader(file_source, System.Text.Encoding.GetEncoding(1252))
            texte = lecteur.ReadToEnd()
            lecteur.Close()
            ecrivain = New System.IO.StreamWriter(file_destination, False, System.Text.Encoding.UTF8)
            ecrivain.Write(texte)
            ecrivain.Close()
        Catch ex As Exception
            MsgBox("Erreur : " & vbCrLf & ex.ToString(), MsgBoxStyle.Critical, "CvrtFileFormat.dll")
        End Try
    End Sub
#End Region
#Region "sav"

    Private Sub sauvegarde()
        If System.IO.Directory.Exists(dossinstal & "\temp/") Then
        Else
            System.IO.Directory.CreateDirectory(dossinstal & "\temp/")
        End If
        Dim dossiersauve As String
        Dim an As String = Now.Year
        Dim mois As String = Now.Month
        Dim jour As String = Now.Day
        Dim heu As String = Now.Hour
        Dim min As String = Now.Minute
        Dim sec As String = Now.Second
        dossiersauve = dossinstal & "/temp/"
        Dim fichiersauve As String
        ' Parts are not zero-padded, so 9 h 5 m 7 s gives "9h5m7s". A second save within the same
        ' second replaces that second's copy. There is no Try here, so errors reach the caller.
        fichiersauve = dossinstal & "/temp/" & an & mois & jour & " " & heu & "h" & min & "m" & sec & "s" & ".txt"
        System.IO.File.Copy(chemin, fichiersauve, True)
    End Sub
#End Region
#Region "menuaid"
    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        ' If the manual is missing, the click does nothing.
        If IO.File.Exists(dossinstal & "\Objets3d_prog_demi.pdf") Then
            Dim app As Object
            app = CreateObject("Shell.Application")
            ' The "open" verb uses the default PDF viewer. The value 1 shows a normal window.
            app.ShellExecute(dossinstal & "\" & "Objets3d_prog_demi.pdf", "", "", "open", 1)
            app = Nothing
        End If
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        If IO.File.Exists(dossinstal & "\Catalogue profils.pdf") Then 'catalogue profils
            Dim app As Object
            app = CreateObject("Shell.Application")
            app.ShellExecute(dossinstal & "\" & "Catalogue profils.pdf", "", "", "open", 1)
            app = Nothing
        End If
    End Sub


#End Region

#End Region

End Class
