Option Strict Off
Option Explicit On
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ' Set by every edit of the description, so that closing the window offers to save it.
    Private fermer As Boolean

#Region "menus"
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        OpenFileDialog1.InitialDirectory = dossinstal & "\CreationObjets3D"
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            ' Read whole, so that the text keeps its last line break (LoadFile drops it under Mono).
            RichTextBox1.Text = IO.File.ReadAllText(OpenFileDialog1.FileName, System.Text.Encoding.Default)
            StatusBar1.Panels(1).Text = OpenFileDialog1.FileName
            fichier = OpenFileDialog1.FileName
            chemin = OpenFileDialog1.FileName
            enregistrement = OpenFileDialog1.FileName
            StatusBar1.Panels(2).Text = ""
            fermer = False
        End If
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        If enregistrement = "" Then
            enregistrersous()
        Else
            RichTextBox1.SaveFile(enregistrement, RichTextBoxStreamType.PlainText)
            StatusBar1.Panels(2).Text = ""
            sauvegarde()
            fermer = False
        End If
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        enregistrersous()
    End Sub

    ''' <summary>
    ''' Converts a file chosen in the first dialog into the one named in the second: UTF-8 to ANSI
    ''' for MenuItem6, ANSI to UTF-8 for MenuItem7.
    ''' </summary>
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click, MenuItem7.Click
        OpenFileDialog1.InitialDirectory = dossinstal & "\CreationObjets3D"
        SaveFileDialog1.InitialDirectory = dossinstal & "\CreationObjets3D"
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        If sender Is MenuItem6 Then
            UTF8_to_ANSI(OpenFileDialog1.FileName, SaveFileDialog1.FileName)
        Else
            ANSI_to_UTF8(OpenFileDialog1.FileName, SaveFileDialog1.FileName)
        End If
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks the description: transfert lists its groups, prepapoutres and objet3d write
    ''' poutres.txt and work out the points and values, then transfert shows them. transfert opens
    ''' chemin, so a description typed in a new window is saved first.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click, MenuItem13.Click
        If chemin = "" Then enregistrersous()
        If chemin = "" Then Exit Sub
        transfert()
        If PBactualise Then Exit Sub
        prepapoutres()
        objet3d()
        transfert()
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        Button1_Click(sender, e)
        If chemin <> "" And Not PBactualise Then Button2_Click(sender, e)
    End Sub

    Private Sub RichTextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox1.TextChanged
        fermer = True
        StatusBar1.Panels(2).Text = "Modifié"
    End Sub
#End Region

End Class
