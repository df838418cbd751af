' Loads the 3D display settings at startup, offers geometry helpers, and lets the user build a
' text script in RichTextBox1 from form fields. The helpers rotate a planar offset, store a
' transformed vector, remap a value through a lookup table and write a two-point entity record to
' poutxt. They take Object arguments ByRef and use late binding, so their results come back
' through the arguments. Each append button inserts a record at the caret: a two-letter tag
' followed by four value lines. The caret then moves to the end, so successive clicks stack
' records in click order.
Imports System
Imports System.IO
Imports System.Math
Imports System.Drawing.Printing
Imports System.Windows.Forms.PageSetupDialog
Imports CvrtFileFormat


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Controls read by the handlers below: NumericUpDown2 and TextBox34 feed the pa record,
    ''' TextBox68 and TextBox69 the id record, and TextBox71, TextBox73 and TextBox74 the im record.
    ''' </summary>
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TextBox34 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox68 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox69 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox71 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox73 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox74 As System.Windows.Forms.TextBox

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '                                                       '
    '   Exécute toutes les rotations : x, y, z et composées '
    '                                                       '
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub Symb6(ByRef Ag As Object, ByRef V As Object, ByRef H As Object, ByRef X1 As Object, ByRef Y1 As Object)
        ' Rotates the offset (H, V) by angle Ag in radians, giving X1 = H·cos + V·sin and Y1 =
        ' V·cos − H·sin. Every sign branch below evaluates that same expression. Example: Ag =
        ' π/2, H = 1, V = 0 gives X1 ≈ 0, Y1 = −1.
        If Ag <> 0 Then  ' symbole=symbole octique
            ' Both offsets zero gives the origin; the V = 0 branch that follows also yields 0, 0.
            If V = 0 And H = 0 Then
                X1 = 0 : Y1 = 0
            End If
            If V = 0 Then
                X1 = H * Cos(Ag) : Y1 = -H * Sin(Ag)
            End If
            If H = 0 Then
                X1 = V * Sin(Ag) : Y1 = V * Cos(Ag)
            End If
            If H > 0 And V > 0 Then
                X1 = V * Sin(Ag) + H * Cos(Ag) : Y1 = V * Cos(Ag) - H * Sin(Ag)
            End If
            If H < 0 And V > 0 Then
                X1 = H * Cos(Ag) + V * Sin(Ag) : Y1 = -H * Sin(Ag) + V * Cos(Ag)
            End If
            If H > 0 And V < 0 Then
                X1 = H * Cos(Ag) + V * Sin(Ag) : Y1 = -H * Sin(Ag) + V * Cos(Ag)
            End If
            If H < 0 And V < 0 Then
                X1 = H * Cos(Ag) + V * Sin(Ag) : Y1 = -H * Sin(Ag) + V * Cos(Ag)
            End If
        Else
            ' Zero angle: the offsets pass straight through, H to X1 and V to Y1.
            X1 = H : Y1 = V
        End If
    End Sub
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '                                                       '
    '   f643 réaffecte le vecteur initial au vecteur final  '
    '   pour la transformation suivante                     '
    '                                                       '
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub f643(ByRef m3d As Object, ByRef nm3d As Object, ByRef sx As Object, ByRef sy As Object, ByRef sz As Object, ByRef psx As Object, ByRef psy As Object, ByRef psz As Object)
        ' Stores the new vector in row nm3d, columns 1 to 3, of m3d and also makes it the previous
        ' vector psx, psy, psz, so the next transformation starts from it. nm3d must be a valid
        ' row of m3d.
        m3d(nm3d, 1) = sx : m3d(nm3d, 2) = sy : m3d(nm3d, 3) = sz
        psx = sx : psy = sy : psz = sz
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '                                                              '
    '   Ecriture dans le fichier 5 : programme C écris le dessin   '
    '   en DXF avec les bonnes options                             '
    '                                                              '
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub f655(ByRef m3d As Object, ByRef opx As Object, ByRef opy As Object, ByRef opz As Object, ByRef rb1 As Object, ByRef rb2 As Object, ByRef rb3 As Object, ByRef ep_gl As Object, ByRef ligne_gl As Object)
        ' Shifts both endpoints, rows 1 and 2 of m3d, by the origin (opx, opy, opz) before
        ' writing. The shift changes m3d itself, so calling f655 twice on the same array subtracts
        ' the origin twice.
        m3d(1, 1) = m3d(1, 1) - opx : m3d(2, 1) = m3d(2, 1) - opx
        m3d(1, 2) = m3d(1, 2) - opy : m3d(2, 2) = m3d(2, 2) - opy
        m3d(1, 3) = m3d(1, 3) - opz : m3d(2, 3) = m3d(2, 3) - opz
        ' Record layout on poutxt: type code 5, the values rb1 to rb3, the line flag, a width,
        ' then both endpoints.
        poutxt.WriteLine("5")
        poutxt.WriteLine(rb1)
        poutxt.WriteLine(rb2)
        poutxt.WriteLine(rb3)
        poutxt.WriteLine(ligne_gl)
        ' ep_gl is written as the width only when ligne_gl equals 1; any other flag value writes a
        ' width of 1.
        If ligne_gl <> 1 Then  '  pas de ligne
            poutxt.WriteLine(1)
        Else
            poutxt.WriteLine(ep_gl)
        End If
        ' Each endpoint is written with X negated and Z before Y, so a shifted point (2, 3, 4)
        ' comes out as −2, 4, 3.
        poutxt.WriteLine(-m3d(1, 1))
        poutxt.WriteLine(m3d(1, 3))
        poutxt.WriteLine(m3d(1, 2))
        poutxt.WriteLine(-m3d(2, 1))
        poutxt.WriteLine(m3d(2, 3))
        poutxt.WriteLine(m3d(2, 2))
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '                                                                '
    '   traitement des entités affichées pour points et cotations    '
    '   affecte à carw1do la valeur associée à carwdo dans lpado,    '
    '   arrondie à 3 décimales, sinon carwdo lui-même                '
    '                                                                '
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub translpa(ByRef lpado As Object, ByRef lpa1 As Object, ByRef carwdo As Object, ByRef carw1do As Object)
        ' Scans rows 1 to lpa1 of lpado for the first row whose column 1 equals carwdo. When lpa1
        ' is zero or nothing matches, carw1do is simply carwdo.
        Dim i As Integer
        For i = 1 To CType(lpa1, Integer)
            If lpado(i, 1) = carwdo Then
                ' Val reads the leading number of column 2 (non-numeric text gives 0), then the
                ' value is rounded to three decimals, e.g. "12.34567" becomes 12.346. The first
                ' matching row wins and later duplicates are ignored.
                carw1do = Val(lpado(i, 2))
                carw1do = Math.Round(carw1do, 3)
                Exit Sub
            End If
        Next
        carw1do = carwdo
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Starts Dyna3D.exe from the folder dossinstal, the path joined with a plain backslash.
        Process.Start(dossinstal + "\Dyna3D.exe")
    End Sub
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim fs As StreamWriter
        Dim strpath As String
        Dim streader As StreamReader

        ' Settings file with one value per line, read in fixed order.
        strpath = dossinstal + "\vbpara3D.dvy"

        If File.Exists(strpath) Then
            ' Any exception while opening or converting a line stops reading there; settings
            ' already read keep their new values and the rest keep their old ones.
            Try
                ' The seventeen ReadLine calls must stay in the same order as the seventeen
                ' WriteLine calls below, because each line position maps to one setting. A shorter
                ' file assigns Nothing, ReadLine's end-of-stream value, to the settings past its
                ' end.
                streader = New StreamReader(strpath)
                longueur3D = streader.ReadLine()
                largeur3D = streader.ReadLine()
                increment3D = streader.ReadLine()
                grille3D = streader.ReadLine()
                symetrieX3D = streader.ReadLine()
                symetrieY3D = streader.ReadLine()
                symetrieZ3D = streader.ReadLine()
                grossissement3D = streader.ReadLine()
                rotationX3D = streader.ReadLine()
                rotationY3D = streader.ReadLine()
                rotationXY3D = streader.ReadLine()

                rotationpreparatoire3D = streader.ReadLine()
                affichetouches3D = streader.ReadLine()
                rotationauto3D = streader.ReadLine()

                pointswhere3D = streader.ReadLine()
                taillewhere3D = streader.ReadLine()
                epaisseur3D = streader.ReadLine()

                streader.Close()
            Catch ex As Exception
            End Try
        Else
            ' The defaults written here are then read back as above, so they apply in this run.
            fs = New StreamWriter(File.Create(strpath))

            ' Defaults in read order: 300, 200, 100 go to longueur3D, largeur3D, increment3D and
            ' True to grille3D. False goes to the three symetrie settings, 1 to grossissement3D
            ' and 0 to the three rotations. Then 1, True, 30 go to rotationpreparatoire3D,
            ' affichetouches3D, rotationauto3D, and True, 2, True to the last three.
            With fs
                .WriteLine("300")
                .WriteLine("200")
                .WriteLine("100")
                .WriteLine("True")
                .WriteLine("False")
                .WriteLine("False")
                .WriteLine("False")
                .WriteLine("1")
                .WriteLine("0")
                .WriteLine("0")
                .WriteLine("0")
                .WriteLine("1")
                .WriteLine("True")

                .WriteLine("30")
                .WriteLine("True")
                .WriteLine(2)
                .WriteLine("True")
                .Close()
            End With
            fs = Nothing
            ' The nested call takes the read branch, and the three forced assignments below run in
            ' both the nested and the outer call.
            Form1_Load(sender, e)
        End If


        ' These three settings are forced after every load, overriding the file; epaisseur3D ends
        ' False even though the default file holds True.
        pointswhere3D = True
        taillewhere3D = 2
        epaisseur3D = False


    End Sub

    Private Sub MenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem22.Click
        ' Shows Panel4; Button8_Click hides it again.
        Panel4.Visible = True
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Panel4.Visible = False

    End Sub

    Private Sub Button36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button36.Click
        ' Moves the caret to the end of the script and scrolls it into view; Button37 does the
        ' same for the start.
        RichTextBox1.Focus()
        RichTextBox1.SelectionStart = RichTextBox1.TextLength
        RichTextBox1.ScrollToCaret()
    End Sub

    Private Sub Button37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button37.Click
        RichTextBox1.Focus()
        RichTextBox1.SelectionStart = 0
        RichTextBox1.ScrollToCaret()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The leading Chr(13) ends whatever line the caret is on, then come the tag and four value
        ' lines (the number and three zeros). Text goes in at the current selection, replacing any
        ' selected text, so it lands at the end only if the caret is there.
        Dim wh As Integer = 1
        wh = NumericUpDown1.Value
        RichTextBox1.SelectedText = Chr(13)
        RichTextBox1.SelectedText = "wh" & Chr(13)
        RichTextBox1.SelectedText = CStr(wh) & Chr(13)
        RichTextBox1.SelectedText = CStr(0) & Chr(13)
        RichTextBox1.SelectedText = CStr(0) & Chr(13)
        RichTextBox1.SelectedText = CStr(0) & Chr(13)
        RichTextBox1.Focus()
        ' Advances the counter so consecutive clicks number records 1, 2, 3, and NumericUpDown9
        ' mirrors it. Setting Value above the control's Maximum raises
        ' ArgumentOutOfRangeException.
        wh += 1
        NumericUpDown1.Value = wh
        NumericUpDown9.Value = wh
        RichTextBox1.Focus()
        ' Caret to the end so the next record lands after this one.
        RichTextBox1.SelectionStart = RichTextBox1.Text.Length
        RichTextBox1.ScrollToCaret()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim pa As String
        Dim hpa As Double = 100
        ' The pa record takes its name from TextBox34 and its value from NumericUpDown2, padded
        ' with two zeros to the four value lines each record carries.
        hpa = NumericUpDown2.Value
        pa = TextBox34.Text
        RichTextBox1.SelectedText = Chr(13)
        RichTextBox1.SelectedText = "pa" & Chr(13)
        RichTextBox1.SelectedText = pa & Chr(13)
        RichTextBox1.SelectedText = CStr(hpa) & Chr(13)
        RichTextBox1.SelectedText = CStr(0) & Chr(13)
        RichTextBox1.SelectedText = CStr(0) & Chr(13)

        RichTextBox1.Focus()
        RichTextBox1.SelectionStart = RichTextBox1.Text.Length
        RichTextBox1.ScrollToCaret()

        ' Selects the first 20 characters of TextBox34 so typing the next name replaces the
        ' current one; longer names are only partly selected.
        TextBox34.Focus()
        TextBox34.Select(0, 20)

    End Sub
    Private Sub Button30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button30.Click
        Dim ca As String = TextBox55.Text
        Dim duree As String = TextBox53.Text
        Dim temps_parcouru As String = TextBox52.Text
        Dim no_pa As String = TextBox51.Text

        ' Values go in verbatim with no check, so an empty box yields an empty line, and a box
        ' holding a line break shifts the later lines of the record.
        RichTextBox1.SelectedText = Chr(13)
        RichTextBox1.SelectedText = "ca" & Chr(13)
        RichTextBox1.SelectedText = ca & Chr(13)
        RichTextBox1.SelectedText = duree & Chr(13)
        RichTextBox1.SelectedText = temps_parcouru & Chr(13)
        RichTextBox1.SelectedText = no_pa & Chr(13)

        RichTextBox1.Focus()
        RichTextBox1.SelectionStart = RichTextBox1.Text.Length
        RichTextBox1.ScrollToCaret()
        TextBox55.Focus()
        TextBox55.Select(0, 20)
    End Sub
    Private Sub Button31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button31.Click
        Dim mo As String = TextBox56.Text
        Dim indice As String = TextBox59.Text
        Dim info As String = TextBox58.Text

        ' mo record: three text values, then a padding 0.
        RichTextBox1.SelectedText = Chr(13)
        RichTextBox1.SelectedText = "mo" & Chr(13)
        RichTextBox1.SelectedText = mo & Chr(13)
        RichTextBox1.SelectedText = indice & Chr(13)
        RichTextBox1.SelectedText = info & Chr(13)
        RichTextBox1.SelectedText = CStr(0) & Chr(13)
        RichTextBox1.Focus()
        RichTextBox1.SelectionStart = RichTextBox1.Text.Length
        RichTextBox1.ScrollToCaret()

    End Sub

    Private Sub Button32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button32.Click
        Dim dr As String = TextBox61.Text
        Dim nom As String = TextBox64.Text
        Dim nature As String = TextBox63.Text

        ' dr record: three text values, then a padding 0.
        RichTextBox1.SelectedText = Chr(13)
        RichTextBox1.SelectedText = "dr" & Chr(13)
        RichTextBox1.SelectedText = dr & Chr(13)
        RichTextBox1.SelectedText = nom & Chr(13)
        RichTextBox1.SelectedText = nature & Chr(13)
        RichTextBox1.SelectedText = CStr(0) & Chr(13)
        RichTextBox1.Focus()
        RichTextBox1.SelectionStart = RichTextBox1.Text.Length
        RichTextBox1.ScrollToCaret()

    End Sub
    Private Sub Button34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button34.Click

        Dim ima As String = TextBox71.Text
        Dim etiquette As String = TextBox74.Text

        Dim texte_inst As String = TextBox73.Text
        ' im record: values from TextBox71, TextBox74 and TextBox73 in that order, then a padding
        ' 0.
        RichTextBox1.SelectedText = Chr(13)
        RichTextBox1.SelectedText = "im" & Chr(13)
        RichTextBox1.SelectedText = ima & Chr(13)
        RichTextBox1.SelectedText = etiquette & Chr(13)
        RichTextBox1.SelectedText = texte_inst & Chr(13)
        RichTextBox1.SelectedText = CStr(0) & Chr(13)

        RichTextBox1.Focus()
        RichTextBox1.SelectionStart = RichTextBox1.Text.Length
        RichTextBox1.ScrollToCaret()

    End Sub
    Private Sub Button33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button33.Click
        Dim id As String = TextBox66.Text
        Dim nom_produit As String = TextBox69.Text
        Dim nature As String = TextBox68.Text

        ' id record: three text values, then a padding 0; focus then returns to TextBox66 with its
        ' text selected for the next entry.
        RichTextBox1.SelectedText = Chr(13)
        RichTextBox1.SelectedText = "id" & Chr(13)
        RichTextBox1.SelectedText = id & Chr(13)
        RichTextBox1.SelectedText = nom_produit & Chr(13)
        RichTextBox1.SelectedText = nature & Chr(13)
        RichTextBox1.SelectedText = CStr(0) & Chr(13)
        RichTextBox1.Focus()
        RichTextBox1.SelectionStart = RichTextBox1.Text.Length
        RichTextBox1.ScrollToCaret()
        TextBox66.Focus()
        TextBox66.Select(0, 20)

    End Sub

End Class
