Option Strict Off
Option Explicit On
''' <summary>
''' The insertion boxes. Under Mono, a rewrite of the box's own text that leaves it unchanged (at
''' creation when the value stays 0, on Enter, when a click reads the Value) keeps ChangingText set,
''' so the next key was taken as the box's own change and a click read the old Value. .NET clears
''' it, as here.
''' </summary>
Friend Class EditeurNombre
    Inherits System.Windows.Forms.NumericUpDown

    Protected Overrides Sub UpdateEditText()
        MyBase.UpdateEditText()
        ChangingText = False
    End Sub
End Class
