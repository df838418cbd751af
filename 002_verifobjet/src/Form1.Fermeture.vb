' Handles the main form's closing by offering to save the text box contents while fermer is set,
' writing them through a save dialog. The closing handler depends on enregistrersous clearing
' fermer only after a successful write, so checking fermer afterwards tells it whether to cancel
' the close or quit.
Option Strict Off
Option Explicit On 
Imports System.Drawing.Printing
Imports CvrtFileFormat

Partial Public Class Form1
    Inherits System.Windows.Forms.Form
#Region " Code généré par le Concepteur Windows Form "
#End Region

    Private Sub pageprincipale_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If fermer Then
            ' MsgBox returns a MsgBoxResult whose Yes, No and Cancel values equal DialogResult's,
            ' so the comparisons on this late-bound Object match.
            Dim a As Object = MsgBox("Sauvegarder avant de quitter ?", MsgBoxStyle.YesNoCancel, "NORVEVEL - VerifOBJET")
            If a = DialogResult.Yes Then
                enregistrersous()
                If fermer Then e.Cancel = True : Exit Sub
                End
            End If
            ' End ends the program at once instead of letting the close continue.
            If a = DialogResult.No Then End
            If a = DialogResult.Cancel Then e.Cancel = True
        End If
    End Sub

    ' The save dialog of the Closing handler, also used by the menu's Save and Save as.
    Private Sub enregistrersous()
        Dim b As New SaveFileDialog
        b.InitialDirectory = dossinstal & "\CreationObjets3D"
        b.Filter = "txt files (*.txt)|*.txt|All files (*.*)|*.*"
        b.FilterIndex = 1
        b.RestoreDirectory = True
        b.FileName = enregistrement
        ' This is read before the dialog opens, so it keeps the previous name, not the one picked.
        nomdufichier = b.FileName
        ' Dismissing this dialog writes nothing and leaves fermer set, so the closing is cancelled.
        If b.ShowDialog() = DialogResult.OK Then
            RichTextBox1.SaveFile(b.FileName, RichTextBoxStreamType.PlainText)
            StatusBar1.Panels(1).Text = b.FileName
            fichier = b.FileName
            chemin = b.FileName
            enregistrement = b.FileName
            StatusBar1.Panels(2).Text = ""
            sauvegarde()
            fermer = False
        End If
    End Sub

    Private nomdufichier As String
    Private fichier As String
    Private enregistrement As String

End Class
