Option Strict Off
Option Explicit On
Imports System.Globalization
Imports System.IO

Module Module1
    ''' <summary>
    ''' One catalogue row for a steel beam section, filled by chargercatalogue in the same order as
    ''' the fields are declared.
    ''' </summary>
    Public Structure Poutre
        Public numero As Integer
        Public nom As String
        Public hauteur As Double
        Public largeur As Double
        Public ame As Double
        Public aile As Double
        Public poid As Double
        Public section As Double
        Public Ix As Double
        Public IxV As Double
        Public Yx As Double
        Public YxV As Double
        Public peinture As Double
    End Structure

    ' Indexed from 1 to 1000 by the catalogue loader.
    Public TableauDeStruct(1000) As Poutre
    ' Folder of the program, from which catalo.dvy, coulestand.dvy and vbpara3D.dvy are read.
    Public dossinstal As String
    ' Colour tables: rgbstand from coulestand.dvy (0-255), rgb in fractions of 1.
    Public rgbstand(255, 3) As Double
    Public rgb(255, 3) As Double
    Public wh1 As Integer

    ' Settings of the 3D view, read from vbpara3D.dvy by Form1_Load.
    Public longueur3D, largeur3D, increment3D, rotationpreparatoire3D, rotationauto3D As Integer
    Public grille3D, symetrieX3D, symetrieY3D, symetrieZ3D, affichetouches3D, pointswhere3D, epaisseur3D As Boolean
    Public grossissement3D As Double = 1
    Public rotationX3D, rotationY3D, rotationXY3D, taillewhere3D As Double

    <STAThread()> _
    Public Sub Main()
        ' The folder of the program (its application base, without the last separator).
        dossinstal = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c, "/"c)
        ' The files and the description use the point as decimal separator.
        If Application.CurrentCulture.NumberFormat.NumberDecimalSeparator = "," Then
            Dim culture As CultureInfo = Application.CurrentCulture.Clone()
            culture.NumberFormat.NumberDecimalSeparator = "."
            Application.CurrentCulture = culture
        End If
        chargercatalogue()
        chargercouleurs()
        Application.Run(New Form1)
    End Sub

    Sub chargercatalogue()
        ' Each record takes 20 lines: 13 fields read in order, then 7 lines skipped. Lines past
        ' the file's end read as 0.
        Dim num, k As Integer
        Dim str As String
        Dim streamReader As New StreamReader(dossinstal & "\catalo.dvy")
        For num = 1 To 1000
            TableauDeStruct(num).numero = CInt(streamReader.ReadLine())
            TableauDeStruct(num).nom = streamReader.ReadLine()
            TableauDeStruct(num).hauteur = CDbl(streamReader.ReadLine())
            TableauDeStruct(num).largeur = CDbl(streamReader.ReadLine())
            str = streamReader.ReadLine()
            Try
                TableauDeStruct(num).ame = CDbl(str)
            Catch ex As Exception
                MsgBox("Il faut passer en mode décimal avec le POINT à la place de la VIRGULE !", MsgBoxStyle.Critical, "Mode DECIMAL")
                MsgBox(" Cela se fait avec le PANNEAU de CONFIGURATION + OPTIONS REGIONALES + PERSONNALISER +  '.' à la place de  ','  + OK !", MsgBoxStyle.Information, "Mode DECIMAL")
                End
            End Try
            TableauDeStruct(num).aile = CDbl(streamReader.ReadLine())
            TableauDeStruct(num).poid = CDbl(streamReader.ReadLine())
            TableauDeStruct(num).section = CDbl(streamReader.ReadLine())
            TableauDeStruct(num).Ix = CDbl(streamReader.ReadLine())
            TableauDeStruct(num).IxV = CDbl(streamReader.ReadLine())
            TableauDeStruct(num).Yx = CDbl(streamReader.ReadLine())
            TableauDeStruct(num).YxV = CDbl(streamReader.ReadLine())
            TableauDeStruct(num).peinture = CDbl(streamReader.ReadLine())
            For k = 1 To 7 : streamReader.ReadLine() : Next
        Next
        streamReader.Close()
    End Sub

    Sub chargercouleurs()
        ' coulestand.dvy has 255 records of 5 lines: a label, then R, G and B, then a separator.
        Dim i, j As Integer
        Dim objReader As New StreamReader(dossinstal & "\coulestand.dvy")
        For i = 1 To 255
            objReader.ReadLine()
            For j = 1 To 3
                rgbstand(i, j) = Val(objReader.ReadLine())
            Next
            objReader.ReadLine()
        Next
        objReader.Close()
    End Sub
End Module
