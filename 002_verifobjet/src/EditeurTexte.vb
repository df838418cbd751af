Option Strict Off
Option Explicit On
''' <summary>
''' RichTextBox1, the editor. The buttons insert their blocks with SelectedText, ending each line
''' with Chr(13); under Mono a carriage return alone is no line break, so it is given as one here.
''' </summary>
Friend Class EditeurTexte
    Inherits System.Windows.Forms.RichTextBox

    Public Overrides Property SelectedText() As String
        Get
            Return MyBase.SelectedText
        End Get
        Set(ByVal value As String)
            MyBase.SelectedText = value.Replace(vbCr, vbLf)
        End Set
    End Property
End Class
