' Builds a plain-text description in RichTextBox1 from form fields, and shows bitmap help pages.
' Each writing button inserts one or more blocks at the RichTextBox caret. A block is a blank
' line, a two-letter tag, then a fixed number of value lines taken from the text boxes and numeric
' spinners. The KeyPress handlers let the Enter key move focus through each button's input fields
' in the order that button reads them, ending on the button. The only state the handlers share is
' RichTextBox1's caret, the NumericUpDown1/NumericUpDown9 counter and the dossinstal folder prefix
' used for help pages.
Option Strict Off
Option Explicit On 
Imports System.Drawing.Printing
Imports CvrtFileFormat
Partial Public Class Form1
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes an "id" block of x, y, type and a trailing 0, then a "wh" block numbered from
    ''' NumericUpDown9 with three zero lines. It then advances the shared counter, so repeated
    ''' clicks produce consecutive wh numbers without retyping.
    ''' </summary>
    Private Sub Button35_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button35.Click
        Dim nb As Integer
        Dim xc1, yc1, type1 As String
        nb = 1
        xc1 = TextBox66.Text
        yc1 = TextBox69.Text
        type1 = TextBox68.Text
        ' SelectedText inserts at the caret and replaces any selection, so each block lands where
        ' the caret is, not necessarily at the end. ChrW(13) is a bare carriage return with no
        ' line feed, and it ends every value line.
        RichTextBox1.SelectedText = ChrW(13)
        RichTextBox1.SelectedText = "id" + ChrW(13)
        RichTextBox1.SelectedText = xc1 + ChrW(13)
        RichTextBox1.SelectedText = yc1 + ChrW(13)
        RichTextBox1.SelectedText = type1 + ChrW(13)
        ' The & operator turns the integer 0 into the text "0", which + would not do reliably with
        ' Option Strict Off.
        RichTextBox1.SelectedText = 0 & ChrW(13)
        ' The spinner's Decimal value is rounded to an Integer, and that number becomes the wh
        ' block's value line.
        nb = Convert.ToInt32(NumericUpDown9.Value)
        RichTextBox1.SelectedText = ChrW(13)
        RichTextBox1.SelectedText = "wh" + ChrW(13)
        RichTextBox1.SelectedText = nb & ChrW(13)
        RichTextBox1.SelectedText = 0 & ChrW(13)
        RichTextBox1.SelectedText = 0 & ChrW(13)
        RichTextBox1.SelectedText = 0 & ChrW(13)
        ' With NumericUpDown9 at 3, the block carries "3" and both spinners are set to 4. A value
        ' above a spinner's Maximum makes the assignment throw ArgumentOutOfRangeException, after
        ' the text has already been written.
        nb = nb + 1
        NumericUpDown1.Value = nb
        NumericUpDown9.Value = nb

        ' Focus is needed before the caret move takes effect visibly; the caret goes to the end of
        ' the text and ScrollToCaret brings it into view, so the next insertion appends there.
        RichTextBox1.Focus()
        RichTextBox1.SelectionStart = RichTextBox1.Text.Length
        RichTextBox1.ScrollToCaret()

        ' Focus returns to the first field with up to 20 characters selected, so typing the next x
        ' value overwrites the old one.
        TextBox66.Focus()
        TextBox66.Select(0, 20)


    End Sub

    ''' <summary>
    ''' Writes a "mo" block naming an existing wh by number, followed by an "id" block from
    ''' TextBox76/79/78. Unlike Button35 it does not change any counter, so the same wh can be
    ''' referenced again.
    ''' </summary>
    Private Sub Button38_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button38.Click
        Dim nb As Integer
        Dim xc1, yc1, type1 As String
        nb = 1
        xc1 = TextBox76.Text
        yc1 = TextBox79.Text
        type1 = TextBox78.Text
        nb = Convert.ToInt32(NumericUpDown10.Value)
        RichTextBox1.SelectedText = ChrW(13)
        RichTextBox1.SelectedText = "mo" + ChrW(13)
        ' The number is glued to the tag on one line, so a spinner value of 5 produces the line
        ' "wh5". The wh block written by Button35 instead puts "wh" and "5" on separate lines.
        RichTextBox1.SelectedText = "wh" & nb & ChrW(13)
        RichTextBox1.SelectedText = 0 & ChrW(13)
        RichTextBox1.SelectedText = 0 & ChrW(13)
        RichTextBox1.SelectedText = 0 & ChrW(13)

        RichTextBox1.SelectedText = ChrW(13)
        RichTextBox1.SelectedText = "id" + ChrW(13)
        RichTextBox1.SelectedText = xc1 + ChrW(13)
        RichTextBox1.SelectedText = yc1 + ChrW(13)
        RichTextBox1.SelectedText = type1 + ChrW(13)
        RichTextBox1.SelectedText = 0 & ChrW(13)

        RichTextBox1.Focus()
        RichTextBox1.SelectionStart = RichTextBox1.Text.Length
        RichTextBox1.ScrollToCaret()

        ' Focus goes back to the wh number spinner, where the Enter chain that leads to Button38
        ' begins.
        NumericUpDown10.Focus()
        NumericUpDown10.Select(0, 20)
    End Sub

    ''' <summary>
    ''' Inserts a comment separator line that ends with a carriage return, so the next block starts
    ''' on a fresh line.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Click

        RichTextBox1.SelectedText = ChrW(13)
        RichTextBox1.SelectedText = "! ------ " + ChrW(13)

        RichTextBox1.Focus()
        RichTextBox1.SelectionStart = RichTextBox1.Text.Length
        RichTextBox1.ScrollToCaret()
    End Sub

    ''' <summary>
    ''' Same separator but without a closing carriage return, so the caret stays on the separator
    ''' line; text typed next continues that line, and the next block's leading ChrW(13) ends it.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button7.Click
        RichTextBox1.SelectedText = ChrW(13)
        RichTextBox1.SelectedText = "! ------ "

        RichTextBox1.Focus()
        RichTextBox1.SelectionStart = RichTextBox1.Text.Length
        RichTextBox1.ScrollToCaret()
    End Sub

    ''' <summary>
    ''' Writes a commented group describing a hole in wh number n. The group is a "mo" block for
    ''' that wh, a "tr" block whose fifth line is the radius, then "t1" and "t2" blocks. Text fields
    ''' are copied verbatim with no numeric check, so an empty box yields an empty line.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim rayon1 As String
       
        Dim n As Integer
        Dim xc1, yc1, ax, bx, xc2, yc2 As String

        Dim nbw2 As Integer
        ' n names the wh in both the comment line and the "mo" block.
        n = Convert.ToInt32(NumericUpDown3.Value)

        rayon1 = TextBox42.Text
        xc1 = TextBox43.Text
        yc1 = TextBox44.Text
        ax = TextBox45.Text
        nbw2 = Convert.ToInt32(NumericUpDown4.Value)
        xc2 = TextBox48.Text
        yc2 = TextBox47.Text
        bx = TextBox46.Text

        ' The "!" line is a comment header; with n = 2 it reads "! ---- trou en WH 2".
        RichTextBox1.SelectedText = ChrW(13)
        RichTextBox1.SelectedText = "! ---- trou en WH " & n & ChrW(13)

        RichTextBox1.SelectedText = ChrW(13)
        RichTextBox1.SelectedText = "mo" + ChrW(13)
        RichTextBox1.SelectedText = "wh" & n & ChrW(13)
        RichTextBox1.SelectedText = 0 & ChrW(13)
        RichTextBox1.SelectedText = 0 & ChrW(13)
        RichTextBox1.SelectedText = 0 & ChrW(13)

        RichTextBox1.SelectedText = ChrW(13)
        ' The tr block is "-1", 0, 0, then the radius, which is written after these three
        ' constants.
        RichTextBox1.SelectedText = "tr" + ChrW(13)
        RichTextBox1.SelectedText = "-1" + ChrW(13)
        RichTextBox1.SelectedText = 0 & ChrW(13)
        RichTextBox1.SelectedText = 0 & ChrW(13)

        RichTextBox1.SelectedText = rayon1 & ChrW(13)

        RichTextBox1.SelectedText = ChrW(13)
        ' t1 takes x, y and ax from TextBox43/44/45 and an integer count from NumericUpDown4.
        RichTextBox1.SelectedText = "t1" + ChrW(13)
        RichTextBox1.SelectedText = xc1 + ChrW(13)
        RichTextBox1.SelectedText = yc1 + ChrW(13)
        RichTextBox1.SelectedText = ax + ChrW(13)
        RichTextBox1.SelectedText = nbw2 & ChrW(13)

        RichTextBox1.SelectedText = ChrW(13)
        ' t2 reads x from TextBox48, y from TextBox47 and bx from TextBox46, the same order the
        ' Enter chain visits them; its last line is always 0.
        RichTextBox1.SelectedText = "t2" & ChrW(13)
        RichTextBox1.SelectedText = xc2 & ChrW(13)
        RichTextBox1.SelectedText = yc2 & ChrW(13)
        RichTextBox1.SelectedText = bx & ChrW(13)
        RichTextBox1.SelectedText = 0 & ChrW(13)

        RichTextBox1.Focus()
        RichTextBox1.SelectionStart = RichTextBox1.Text.Length
        RichTextBox1.ScrollToCaret()
    End Sub

    ''' <summary>
    ''' Writes a commented group for a polygon that runs through three or four wh numbers, preceded
    ''' by a "pe" block. Each vertex is a "pg" block with a 1-based position on its last line, and
    ''' two closing pg blocks follow.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button9.Click
        Dim n As Integer
        Dim n1, n2, n0 As Integer
        n = Convert.ToInt32(NumericUpDown5.Value)
        n1 = Convert.ToInt32(NumericUpDown6.Value)
        n2 = Convert.ToInt32(NumericUpDown7.Value)
        n0 = Convert.ToInt32(NumericUpDown8.Value)
        Dim xc2 As String
        xc2 = TextBox50.Text

        RichTextBox1.SelectedText = ChrW(13)
        RichTextBox1.SelectedText = "! ---- polygone en WH " & n & ChrW(13)

        RichTextBox1.SelectedText = ChrW(13)
        ' The pe block carries three zeros and then the TextBox50 text as its fourth value.
        RichTextBox1.SelectedText = "pe" + ChrW(13)
        RichTextBox1.SelectedText = 0 & ChrW(13)
        RichTextBox1.SelectedText = 0 & ChrW(13)
        RichTextBox1.SelectedText = 0 & ChrW(13)
        RichTextBox1.SelectedText = xc2 + ChrW(13)

        RichTextBox1.SelectedText = ChrW(13)
        ' Vertex pg blocks name the wh inline and end with their position. With n=2, n1=5 and n2=7
        ' this gives "wh2 … 1", "wh5 … 2" and "wh7 … 3".
        RichTextBox1.SelectedText = "pg" + ChrW(13)
        RichTextBox1.SelectedText = "wh" & n & ChrW(13)
        RichTextBox1.SelectedText = 0 & ChrW(13)
        RichTextBox1.SelectedText = 0 & ChrW(13)
        RichTextBox1.SelectedText = 1 & ChrW(13)

        RichTextBox1.SelectedText = ChrW(13)
        RichTextBox1.SelectedText = "pg" + ChrW(13)
        RichTextBox1.SelectedText = "wh" & n1 & ChrW(13)
        RichTextBox1.SelectedText = 0 & ChrW(13)
        RichTextBox1.SelectedText = 0 & ChrW(13)
        RichTextBox1.SelectedText = 2 & ChrW(13)

        RichTextBox1.SelectedText = ChrW(13)
        RichTextBox1.SelectedText = "pg" + ChrW(13)
        RichTextBox1.SelectedText = "wh" & n2 & ChrW(13)
        RichTextBox1.SelectedText = 0 & ChrW(13)
        RichTextBox1.SelectedText = 0 & ChrW(13)
        RichTextBox1.SelectedText = 3 & ChrW(13)

        ' Zero in NumericUpDown8 means no fourth vertex. Any other value adds a pg block with
        ' position 4, so a wh numbered 0 cannot be used as the fourth corner.
        If n0 <> 0 Then
            RichTextBox1.SelectedText = ChrW(13)
            RichTextBox1.SelectedText = "pg" + ChrW(13)
            RichTextBox1.SelectedText = "wh" & n0 & ChrW(13)
            RichTextBox1.SelectedText = 0 & ChrW(13)
            RichTextBox1.SelectedText = 0 & ChrW(13)
            RichTextBox1.SelectedText = 4 & ChrW(13)

        End If

        ' Two closing pg blocks always follow the vertices: one of four zeros, then one whose last
        ' value is -1.
        RichTextBox1.SelectedText = ChrW(13)
        RichTextBox1.SelectedText = "pg" + ChrW(13)
        RichTextBox1.SelectedText = 0 & ChrW(13)
        RichTextBox1.SelectedText = 0 & ChrW(13)
        RichTextBox1.SelectedText = 0 & ChrW(13)
        RichTextBox1.SelectedText = 0 & ChrW(13)

        RichTextBox1.SelectedText = ChrW(13)
        RichTextBox1.SelectedText = "pg" + ChrW(13)
        RichTextBox1.SelectedText = 0 & ChrW(13)
        RichTextBox1.SelectedText = 0 & ChrW(13)
        RichTextBox1.SelectedText = 0 & ChrW(13)
        RichTextBox1.SelectedText = -1 & ChrW(13)

        RichTextBox1.Focus()
        RichTextBox1.SelectionStart = RichTextBox1.Text.Length
        RichTextBox1.ScrollToCaret()
    End Sub

    ''' <summary>
    ''' Asc of KeyChar equal to 13 is the Enter key. This chain moves focus from TextBox34 to
    ''' NumericUpDown2 and then to Button4.
    ''' </summary>
    Private Sub TextBox34_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox34.KeyPress
        Dim asci As Integer
        asci = Asc(e.KeyChar)

        If asci = 13 Then
            NumericUpDown2.Focus()
            NumericUpDown2.Select(0, 20)
        End If
    End Sub

    ''' <summary>
    ''' Enter in the spinner puts focus on Button4, so a second Enter presses it.
    ''' </summary>
    Private Sub NumericUpDown2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown2.KeyPress
        Dim asci As Integer
        asci = Asc(e.KeyChar)

        If asci = 13 Then
            Button4.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter chain for Button30's fields: TextBox55, TextBox53, TextBox52, TextBox51, then the
    ''' button.
    ''' </summary>
    Private Sub TextBox55_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox55.KeyPress
        Dim asci As Integer
        asci = Asc(e.KeyChar)

        If asci = 13 Then
            TextBox53.Focus()
            TextBox53.Select(0, 20)
        End If
    End Sub

    Private Sub TextBox53_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox53.KeyPress
        Dim asci As Integer
        asci = Asc(e.KeyChar)

        If asci = 13 Then
            TextBox52.Focus()
            TextBox52.Select(0, 20)
        End If
    End Sub
    Private Sub TextBox52_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox52.KeyPress
        Dim asci As Integer
        asci = Asc(e.KeyChar)

        If asci = 13 Then
            TextBox51.Focus()
            TextBox51.Select(0, 20)
        End If
    End Sub
    ''' <summary>
    ''' Last link of this chain: Enter leaves the field and focuses Button30.
    ''' </summary>
    Private Sub TextBox51_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox51.KeyPress
        Dim asci As Integer
        asci = Asc(e.KeyChar)

        If asci = 13 Then
            Button30.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Decides on Enter whether the two coordinate fields that follow apply. Both are first reset
    ''' to "0". Then only the first two characters of the entry are compared with "wh". On a match
    ''' the fields are disabled and focus jumps to Button31; otherwise they are enabled and focused.
    ''' </summary>
    Private Sub TextBox56_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox56.KeyPress
        Dim asci As Integer
        Dim c1 As String
        Dim lm As Integer
        asci = Asc(e.KeyChar)

        If asci = 13 Then
            c1 = TextBox56.Text
            ' The reset happens before the check, so a wh entry leaves "0" in the disabled fields
            ' rather than stale values.
            TextBox59.Text = "0"
            TextBox58.Text = "0"
            lm = c1.Length
            ' "wh12" is cut to "wh". An entry shorter than two characters is compared whole, so it
            ' never matches.
            If lm >= 2 Then
                c1 = CStr(c1.Chars(0)) + CStr(c1.Chars(1))
            End If
            ' ici on verifie si c'est un WH
            If c1 = "wh" Then
                ' Disabled fields cannot receive focus, so the chain skips them and goes straight
                ' to the button.
                TextBox59.Enabled = False
                TextBox58.Enabled = False
                Button31.Focus()
            Else
                TextBox59.Enabled = True
                TextBox58.Enabled = True
                TextBox59.Focus()
                TextBox59.Select(0, 20)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Enter chain for the non-wh case: TextBox59, TextBox58, then Button31.
    ''' </summary>
    Private Sub TextBox59_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox59.KeyPress
        Dim asci As Integer

        asci = Asc(e.KeyChar)

        If asci = 13 Then
            TextBox58.Focus()
            TextBox58.Select(0, 20)
        End If
    End Sub

    Private Sub TextBox58_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox58.KeyPress
        Dim asci As Integer
        asci = Asc(e.KeyChar)

        If asci = 13 Then
            Button31.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same wh test as TextBox56, applied to TextBox61 with TextBox64/63 as the dependent fields
    ''' and Button32 as the target.
    ''' </summary>
    Private Sub TextBox61_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox61.KeyPress
        Dim asci As Integer
        Dim c1 As String
        Dim lm As Integer
        asci = Asc(e.KeyChar)

        If asci = 13 Then
            c1 = TextBox61.Text
            TextBox64.Text = "0"
            TextBox63.Text = "0"
            lm = c1.Length
            ' For example, "wh3" becomes "wh" and takes the disabled branch.
            If lm >= 2 Then
                c1 = CStr(c1.Chars(0)) + CStr(c1.Chars(1))
            End If
            ' ici on verifie si c'est un WH
            If c1 = "wh" Then
                ' Both fields already hold "0" here, and that is the value Button32 will find in
                ' them.
                TextBox64.Enabled = False
                TextBox63.Enabled = False
                Button32.Focus()
            Else
                TextBox64.Enabled = True
                TextBox63.Enabled = True
                TextBox64.Focus()
                TextBox64.Select(0, 20)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Non-wh chain: TextBox64, TextBox63, then Button32.
    ''' </summary>
    Private Sub TextBox64_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox64.KeyPress
        Dim asci As Integer

        asci = Asc(e.KeyChar)

        If asci = 13 Then
            TextBox63.Focus()
            TextBox63.Select(0, 20)
        End If
    End Sub

    Private Sub TextBox63_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox63.KeyPress
        Dim asci As Integer
        asci = Asc(e.KeyChar)

        If asci = 13 Then
            Button32.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter chain for Button34's fields: TextBox71, TextBox74, TextBox73, then the button.
    ''' </summary>
    Private Sub TextBox71_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox71.KeyPress
        Dim asci As Integer

        asci = Asc(e.KeyChar)

        If asci = 13 Then
            TextBox74.Focus()
            TextBox74.Select(0, 20)
        End If
    End Sub

    Private Sub TextBox74_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox74.KeyPress
        Dim asci As Integer
        asci = Asc(e.KeyChar)

        If asci = 13 Then
            TextBox73.Focus()
            TextBox73.Select(0, 20)
        End If
    End Sub

    Private Sub TextBox73_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox73.KeyPress
        Dim asci As Integer
        asci = Asc(e.KeyChar)

        If asci = 13 Then
            Button34.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter chain matching the fields Button35 reads, in order x, y, type: TextBox66, TextBox69,
    ''' TextBox68, then Button35.
    ''' </summary>
    Private Sub TextBox66_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox66.KeyPress
        Dim asci As Integer

        asci = Asc(e.KeyChar)

        If asci = 13 Then
            TextBox69.Focus()
            TextBox69.Select(0, 20)
        End If
    End Sub

    Private Sub TextBox69_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox69.KeyPress
        Dim asci As Integer
        asci = Asc(e.KeyChar)

        If asci = 13 Then
            TextBox68.Focus()
            TextBox68.Select(0, 20)
        End If
    End Sub

    ''' <summary>
    ''' After this the Enter key presses Button35, which sends focus back to TextBox66 and closes
    ''' the loop for fast entry.
    ''' </summary>
    Private Sub TextBox68_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox68.KeyPress
        Dim asci As Integer
        asci = Asc(e.KeyChar)

        If asci = 13 Then
            Button35.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Enter chain matching Button38's read order: the wh spinner, then TextBox76, TextBox79 and
    ''' TextBox78, then Button38.
    ''' </summary>
    Private Sub NumericUpDown10_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown10.KeyPress
        Dim asci As Integer

        asci = Asc(e.KeyChar)

        If asci = 13 Then
            TextBox76.Focus()
            TextBox76.Select(0, 20)
        End If
    End Sub


    Private Sub TextBox76_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox76.KeyPress
        Dim asci As Integer

        asci = Asc(e.KeyChar)

        If asci = 13 Then
            TextBox79.Focus()
            TextBox79.Select(0, 20)
        End If
    End Sub

    Private Sub TextBox79_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox79.KeyPress
        Dim asci As Integer

        asci = Asc(e.KeyChar)

        If asci = 13 Then
            TextBox78.Focus()
            TextBox78.Select(0, 20)
        End If
    End Sub

    Private Sub TextBox78_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox78.KeyPress
        Dim asci As Integer
        asci = Asc(e.KeyChar)

        If asci = 13 Then
            Button38.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter chain matching Button6: NumericUpDown3, TextBox42 for the radius, TextBox43,
    ''' TextBox44, TextBox45, NumericUpDown4, TextBox48, TextBox47, TextBox46, and finally Button6.
    ''' </summary>
    Private Sub NumericUpDown3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown3.KeyPress
        Dim asci As Integer

        asci = Asc(e.KeyChar)

        If asci = 13 Then
            TextBox42.Focus()
            TextBox42.Select(0, 20)
        End If
    End Sub

    Private Sub TextBox42_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox42.KeyPress
        Dim asci As Integer

        asci = Asc(e.KeyChar)

        If asci = 13 Then
            TextBox43.Focus()
            TextBox43.Select(0, 20)
        End If
    End Sub


    Private Sub TextBox43_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox43.KeyPress
        Dim asci As Integer

        asci = Asc(e.KeyChar)

        If asci = 13 Then
            TextBox44.Focus()
            TextBox44.Select(0, 20)
        End If
    End Sub


    Private Sub TextBox44_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox44.KeyPress
        Dim asci As Integer

        asci = Asc(e.KeyChar)

        If asci = 13 Then
            TextBox45.Focus()
            TextBox45.Select(0, 20)
        End If
    End Sub


    Private Sub TextBox45_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox45.KeyPress
        Dim asci As Integer
        asci = Asc(e.KeyChar)

        If asci = 13 Then
            NumericUpDown4.Focus()
            NumericUpDown4.Select(0, 20)
        End If
    End Sub

    ''' <summary>
    ''' From the t1 count the chain moves to the t2 x field, TextBox48, not to the next-numbered
    ''' box.
    ''' </summary>
    Private Sub NumericUpDown4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown4.KeyPress
        Dim asci As Integer

        asci = Asc(e.KeyChar)

        If asci = 13 Then
            TextBox48.Focus()
            TextBox48.Select(0, 20)
        End If
    End Sub


    Private Sub TextBox48_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox48.KeyPress
        Dim asci As Integer
        asci = Asc(e.KeyChar)

        If asci = 13 Then
            TextBox47.Focus()
            TextBox47.Select(0, 20)
        End If
    End Sub


    Private Sub TextBox47_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox47.KeyPress
        Dim asci As Integer
        asci = Asc(e.KeyChar)

        If asci = 13 Then
            TextBox46.Focus()
            TextBox46.Select(0, 20)
        End If
    End Sub


    Private Sub TextBox46_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox46.KeyPress
        Dim asci As Integer
        asci = Asc(e.KeyChar)

        If asci = 13 Then
            Button6.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter chain matching Button9: the four wh spinners in vertex order, then TextBox50 for the
    ''' pe value, then Button9.
    ''' </summary>
    Private Sub NumericUpDown5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown5.KeyPress
        Dim asci As Integer

        asci = Asc(e.KeyChar)

        If asci = 13 Then
            NumericUpDown6.Focus()
            NumericUpDown6.Select(0, 20)
        End If
    End Sub

    Private Sub NumericUpDown6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown6.KeyPress
        Dim asci As Integer
        asci = Asc(e.KeyChar)

        If asci = 13 Then
            NumericUpDown7.Focus()
            NumericUpDown7.Select(0, 20)
        End If
    End Sub

    Private Sub NumericUpDown7_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown7.KeyPress
        Dim asci As Integer

        asci = Asc(e.KeyChar)

        If asci = 13 Then
            NumericUpDown8.Focus()
            NumericUpDown8.Select(0, 20)
        End If
    End Sub

    ''' <summary>
    ''' The optional fourth-vertex spinner is always visited; leaving it at 0 omits that vertex.
    ''' </summary>
    Private Sub NumericUpDown8_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown8.KeyPress
        Dim asci As Integer

        asci = Asc(e.KeyChar)

        If asci = 13 Then
            TextBox50.Focus()
            TextBox50.Select(0, 20)
        End If
    End Sub


    Private Sub TextBox50_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox50.KeyPress
        Dim asci As Integer
        asci = Asc(e.KeyChar)

        If asci = 13 Then
            Button9.Focus()
        End If
    End Sub

    Private Sub MenuItem23_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem23.Click
        ' Opens the help panel on its first page. Each help button afterwards only swaps the image
        ' in PictureBox3 while the panel stays visible.
        Panel2.Visible = True
        ' Image.FromFile throws FileNotFoundException if the page is absent. It also keeps the
        ' file open until the image is disposed.
        ' Under Mono, Image.FromFile takes no backslash, so every page path is given with slashes.
        PictureBox3.Image = Image.FromFile((dossinstal & "\aide\ge.bmp").Replace("\", "/"))
    End Sub

    ''' <summary>
    ''' Closes the help panel; the image loaded last stays assigned to PictureBox3.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Panel2.Visible = False
    End Sub

    ''' <summary>
    ''' Page paths are dossinstal plus a relative part. If dossinstal were "C:\prog", this would
    ''' load "C:/prog/aide/li.bmp".
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        PictureBox3.Image = Image.FromFile((dossinstal & "\aide\li.bmp").Replace("\", "/"))
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        PictureBox3.Image = Image.FromFile((dossinstal & "\aide\mo.bmp").Replace("\", "/"))
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        PictureBox3.Image = Image.FromFile((dossinstal & "\aide\dr.bmp").Replace("\", "/"))
    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        PictureBox3.Image = Image.FromFile((dossinstal & "\aide\im.bmp").Replace("\", "/"))
    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        PictureBox3.Image = Image.FromFile((dossinstal & "\aide\id.bmp").Replace("\", "/"))
    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        PictureBox3.Image = Image.FromFile((dossinstal & "\aide\pe.bmp").Replace("\", "/"))
    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        PictureBox3.Image = Image.FromFile((dossinstal & "\aide\pa.bmp").Replace("\", "/"))
    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        PictureBox3.Image = Image.FromFile((dossinstal & "\aide\ca.bmp").Replace("\", "/"))
    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        PictureBox3.Image = Image.FromFile((dossinstal & "\aide\wh.bmp").Replace("\", "/"))
    End Sub

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        PictureBox3.Image = Image.FromFile((dossinstal & "\aide\pr.bmp").Replace("\", "/"))
    End Sub

    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        PictureBox3.Image = Image.FromFile((dossinstal & "\aide\tr.bmp").Replace("\", "/"))
    End Sub

    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        PictureBox3.Image = Image.FromFile((dossinstal & "\aide\pl.bmp").Replace("\", "/"))
    End Sub

    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click
        PictureBox3.Image = Image.FromFile((dossinstal & "\aide\eq.bmp").Replace("\", "/"))
    End Sub

    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click
        PictureBox3.Image = Image.FromFile((dossinstal & "\aide\ba.bmp").Replace("\", "/"))
    End Sub

    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25.Click
        PictureBox3.Image = Image.FromFile((dossinstal & "\aide\pg.bmp").Replace("\", "/"))
    End Sub

    Private Sub Button26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button26.Click
        PictureBox3.Image = Image.FromFile((dossinstal & "\aide\if.bmp").Replace("\", "/"))
    End Sub

    Private Sub Button27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button27.Click
        PictureBox3.Image = Image.FromFile((dossinstal & "\aide\th.bmp").Replace("\", "/"))
    End Sub

    Private Sub Button28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button28.Click
        PictureBox3.Image = Image.FromFile((dossinstal & "\aide\re.bmp").Replace("\", "/"))
    End Sub

    Private Sub Button29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button29.Click
        PictureBox3.Image = Image.FromFile((dossinstal & "\aide\po.bmp").Replace("\", "/"))
    End Sub

    ''' <summary>
    ''' This page is loaded from the dossinstal folder itself, not from its aide subfolder.
    ''' </summary>
    Private Sub Button39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button39.Click
        PictureBox3.Image = Image.FromFile((dossinstal & "\palatom.bmp").Replace("\", "/"))
    End Sub

    ''' <summary>
    ''' Like the other page buttons, a missing file makes this handler throw, and the previous image
    ''' stays shown.
    ''' </summary>
    Private Sub Button40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button40.Click
        PictureBox3.Image = Image.FromFile((dossinstal & "\aide\ce.bmp").Replace("\", "/"))
    End Sub

    Private Sub Button41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button41.Click
        PictureBox3.Image = Image.FromFile((dossinstal & "\aide\ar.bmp").Replace("\", "/"))
    End Sub

    ''' <summary>
    ''' Like Button39, this loads a bitmap from the dossinstal folder itself rather than from aide.
    ''' </summary>
    Private Sub Button42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button42.Click
        PictureBox3.Image = Image.FromFile((dossinstal & "\palatomcad.bmp").Replace("\", "/"))
    End Sub
End Class
