' Checks and tabulates a program typed into RichTextBox1. The program is written as groups of five
' lines: a two-letter function code followed by four fields, with an empty line after each group,
' optional one-space spacer lines, and lines starting with "!" as separators. transfert resets the
' editor formatting and every table, then scans the text. At the first malformed group it
' highlights the text through selectionner, sets PBactualise and stops. Otherwise it fills tab and
' the per-kind tables for pa, pr, ca and wh, shows the counters and rebuilds ListView1. Selecting
' item 0 of each list box then fires the SelectedIndexChanged handlers, which read rows of those
' tables. The shared arrays must already be dimensioned to the fixed bounds transfert writes to.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    REM SORTI DU DESISIGNER********************************
    Friend WithEvents ListBox3 As System.Windows.Forms.ListBox
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents Textbox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox21 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox23 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox24 As System.Windows.Forms.TextBox
    Friend WithEvents ListBox4 As System.Windows.Forms.ListBox
    Friend WithEvents TextBox25 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox26 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox27 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox28 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox29 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox30 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox31 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox32 As System.Windows.Forms.TextBox
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents TextBox33 As System.Windows.Forms.TextBox
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents NumericUpDown9 As System.Windows.Forms.NumericUpDown
    REM FIN-----------------------------------------------------------
    Private sybdo() As String
    ''' <summary>
    ''' Count of editor lines scanned by the copy loop, including the five trailing empty ones that
    ''' end it.
    ''' </summary>
    Private syb1 As Integer
    ''' <summary>
    ''' lpado and Lpa1 are passed unchanged to translpa for every name lookup in transfert.
    ''' </summary>
    Private lpado(,) As String
    Private Lpa1 As Integer
    ''' <summary>
    ''' Columns 1 to 3 are read as X, Y and Z for the wh group of the same ordinal.
    ''' </summary>
    Private Wh(,) As Double
    Private chemin As String
    ''' <summary>
    ''' One row per group or "!" separator, in text order, five columns, rows 1 to 1000; ListView1
    ''' is rebuilt from it.
    ''' </summary>
    Private tab(,) As String
    ''' <summary>
    ''' When True, transfert paints ListView1 row ligneerreur1 (zero-based) red at the end of its
    ''' run.
    ''' </summary>
    Private erreur As Boolean
    ''' <summary>
    ''' Rows for "pa" groups only, numbered from 1 in order of appearance, so row n matches ListBox3
    ''' index n - 1.
    ''' </summary>
    Private TabParametres(,) As String
    ''' <summary>
    ''' Rows for "pr" groups: columns 2 to 5 hold "name = value" text and column 6 a structure name;
    ''' rows 1 to 100 are cleared.
    ''' </summary>
    Private TabProfils(,) As String
    ''' <summary>
    ''' Rows for "ca" groups: columns 2 to 5 hold the raw fields, and columns 6 to 9 hold the same
    ''' fields after translpa.
    ''' </summary>
    Private tabcalculs(,) As String
    Private tabwhere(,) As String
    Private ligneerreur1 As Integer
    ''' <summary>
    ''' Left False by a complete run and set True whenever a validation error stops transfert.
    ''' </summary>
    Private PBactualise As Boolean


    Private Sub transfert()
        PBactualise = False
        RichTextBox1.SelectionStart = 0
        RichTextBox1.SelectionLength = RichTextBox1.TextLength
        RichTextBox1.SelectionColor = Color.Black
        ' Resets the whole text to black bold, which also removes red highlights left by an
        ' earlier selectionner call.
        RichTextBox1.SelectionFont = New Font("Lucida Console", 9, FontStyle.Bold)
        RichTextBox1.SelectionStart = 0
        RichTextBox1.SelectionLength = 1
        Dim sr As StreamReader
        sr = File.OpenText(chemin)
        Dim ligne As String = ""
        Dim cmp1 As Integer
        Dim cmp2 As Integer
        Dim rr As String
        Dim non As String
        Dim rrlpa As String

        Dim compte As Integer
        Dim cmparse As Integer
        Dim pa As String
        Dim mo As String
        Dim dr As String
        Dim im As String
        Dim id As String
        Dim cmp As Integer
        Dim cmpeq As Integer
        Dim cmpba As Integer
        Dim cmpre As Integer
        Dim cmpallumagepg As Integer
        Dim cmpwh As Integer
        Dim cmpif As Integer
        Dim cmpth As Integer
        Dim a As Integer
        Dim v As Integer = 0
        Dim w As Integer = 0
        Dim i As Integer
        Dim lItem As ListViewItem
        Dim bidon As Integer
        Dim h As Integer
        ' All tables are blanked from row 1 up to fixed bounds; row 0 is never written here.
        For i = 1 To 5
            For h = 1 To 1000
                tab(h, i) = ""
            Next
        Next
        For i = 1 To 5
            For h = 1 To 300
                TabParametres(h, i) = ""
            Next
        Next
        For i = 1 To 6
            For h = 1 To 100
                TabProfils(h, i) = ""
            Next
        Next
        For i = 1 To 9
            For h = 1 To 300
                tabcalculs(h, i) = ""
            Next
        Next
        For i = 1 To 5
            For h = 1 To 300
                tabwhere(h, i) = ""
            Next
        Next
        ListView1.Items.Clear()
        ListBox3.Items.Clear()
        ListBox2.Items.Clear()
        ListBox1.Items.Clear()
        ListBox4.Items.Clear()
        cmp1 = 0
        syb1 = 0
        For h = 1 To 9000 : sybdo(h) = "" : Next
        ' Stops after five consecutive empty lines. Reading past the last line throws, and the
        ' Catch turns that into "". In VB, comparing a string with Nothing treats "" as equal, so
        ' blank lines count as empty too. Each non-empty line beeps.
        While cmp1 < 5
            Try
                ligne = RichTextBox1.Lines(syb1)
            Catch ex As Exception
                ligne = ""
            End Try
            If ligne = Nothing Then
                cmp1 = cmp1 + 1
            Else
                cmp1 = 0
                sybdo(syb1 + 1) = ligne
                Beep()
            End If
            syb1 = syb1 + 1
        End While
        cmp1 = 0
        h = 1
        ' compte is the zero-based index of the next line to read. cmparse is the character offset
        ' of the current line, counting one character per line break. Example: lines "pa" and "1"
        ' put the third line at offset 3 + 2 = 5.
        While cmp1 < 5
            Try
                ligne = RichTextBox1.Lines(compte)
            Catch ex As Exception
                ligne = ""
            End Try
            compte = compte + 1
            If ligne = Nothing Then
                cmp1 = cmp1 + 1
                cmparse = cmparse + 1
            Else
                ' A line made of one space is a spacer: it is skipped and cmparse advances by 2.
                If ligne = " " Then cmparse = cmparse + ligne.Length + 1 : GoTo suivant
                cmp1 = 0
                Dim lls As String = ligne.Chars(0)
                ' A "!" line becomes a separator row of dashes in tab and does not start a group.
                If lls = "!" Then : cmparse = cmparse + ligne.Length + 1
                    tab(h, 1) = "!" : tab(h, 2) = "----------" : tab(h, 3) = "----------" : tab(h, 4) = "----------" : tab(h, 5) = "----------"
                    h = h + 1
                    GoTo suivant
                End If
                pa = ligne
                ' The first line of a group must be one of the listed codes; any other text ends
                ' the check with an error.
                Select Case pa
                    Case "pa", "mo", "dr", "im", "id", "pe", "wh", "tr", "t1", "t2", "ca", "pr", "pl", "p1", "p2", "p3", "eq", "e1", "e2", "e3", "ba", "b1", "b2", "b3", "b4", "b5", "if", "li", "ca", "th", "re", "pg", "po", "ce", "ar", "pn", "bl", "co"
            REM CONTROLE LA PRESENCE DE CARACTERE ESPACE AU DERNIER CARACTERE DES LIGNES
                    If pa.Length <> Nothing Then
                        If pa.Chars(pa.Length - 1) = " " Then
                            MsgBox("Caractère espace détécté en ligne n°" & CStr(compte), MsgBoxStyle.Exclamation) : selectionner(cmparse, pa.Length) : PBactualise = True : sr.Close() : Exit Sub
                        End If
                    End If
                    Case Else
                        ' selectionner subtracts one, so passing cmparse + 1 highlights from the
                        ' first character of the code line.
                        MsgBox("Fonction inconnu : " & pa & ", en ligne " & CStr(compte), MsgBoxStyle.Critical) : selectionner(cmparse + 1, pa.Length) : PBactualise = True : sr.Close() : Exit Sub
                End Select
                cmparse = cmparse + ligne.Length + 1
                ' Reading past the last line yields "" instead of throwing, so a group cut short
                ' at the end of the text arrives here as empty fields.
                ligne = If(compte < RichTextBox1.Lines.Length, RichTextBox1.Lines(compte), "") : compte = compte + 1
                mo = ligne
                ' Length <> Nothing compares the length with 0. Fields two to four may therefore
                ' be empty, but a field that ends with a space is rejected. compte already holds
                ' the 1-based number of the line just read.
                If mo.Length <> Nothing Then
                    If mo.Chars(mo.Length - 1) = " " Then
                        MsgBox("Caractère espace détécté en ligne n°" & CStr(compte), MsgBoxStyle.Exclamation) : selectionner(cmparse, mo.Length) : PBactualise = True : sr.Close() : Exit Sub
                    End If
                End If
                cmparse = cmparse + ligne.Length + 1
                If compte < RichTextBox1.Lines.Length Then ligne = RichTextBox1.Lines(compte) Else ligne = ""
                compte = compte + 1
                dr = ligne
                If dr.Length <> Nothing Then
                    If dr.Chars(dr.Length - 1) = " " Then
                        MsgBox("Caractère espace détécté en ligne n°" & CStr(compte), MsgBoxStyle.Exclamation)
                        selectionner(cmparse, dr.Length)
                        PBactualise = True
                        sr.Close()
                        Exit Sub
                    End If
                End If
                cmparse = cmparse + ligne.Length + 1
                If compte < RichTextBox1.Lines.Length Then ligne = RichTextBox1.Lines(compte) Else ligne = ""
                compte = compte + 1
                im = ligne
                If im.Length <> Nothing Then
                    If im.Chars(im.Length - 1) = " " Then
                        MsgBox("Caractère espace détécté en ligne n°" & CStr(compte), MsgBoxStyle.Exclamation)
                        selectionner(cmparse, im.Length)
                        PBactualise = True
                        sr.Close()
                        Exit Sub
                    End If
                End If
                cmparse = cmparse + ligne.Length + 1
                If compte < RichTextBox1.Lines.Length Then ligne = RichTextBox1.Lines(compte) Else ligne = ""
                compte = compte + 1
                id = ligne
                ' The fifth line is mandatory: an empty one is reported as a missing fifth line.
                If id.Length <> Nothing Then
                    If id.Chars(id.Length - 1) = " " Then
                        MsgBox("Caractère espace détécté en ligne n°" & CStr(compte), MsgBoxStyle.Exclamation)
                        selectionner(cmparse, id.Length)
                        PBactualise = True
                        sr.Close()
                        Exit Sub
                    End If
                Else
                    MsgBox("Il manque la 5ème ligne du groupe en ligne n°" & CStr(compte), MsgBoxStyle.Exclamation)
                    selectionner(cmparse, id.Length)
                    PBactualise = True
                    sr.Close()
                    Exit Sub
                End If
                cmparse = cmparse + ligne.Length + 1
                If compte < RichTextBox1.Lines.Length Then ligne = RichTextBox1.Lines(compte) Else ligne = ""
                compte = compte + 1
                non = ligne
                ' The line after a group must be empty. A sixth non-empty line is an error, and
                ' compte - 1 reports the number of the fifth line.
                If non <> Nothing Then
                    MsgBox("6 lignes présentes en ligne " & CStr(compte - 1), MsgBoxStyle.Information)
                    selectionner(cmparse + 1, non.Length)
                    PBactualise = True
                    sr.Close()
                    Exit Sub
                End If
                cmparse = cmparse + ligne.Length + 1
                ' Only groups that pass every check reach tab, so an error leaves the tables
                ' holding just the groups before it.
                tab(h, 1) = pa
                tab(h, 2) = mo
                tab(h, 3) = dr
                tab(h, 4) = im
                tab(h, 5) = id
                h = h + 1
                ' The wh name goes to ListBox4, and its coordinates come from Wh at the same
                ' ordinal, rounded to one decimal, e.g. 12.34 gives "12.3".
                If pa = "wh" Then : cmpwh = cmpwh + 1
                    ListBox4.Items.Add(mo)
                    tabwhere(cmpwh, 1) = pa
                    tabwhere(cmpwh, 2) = mo
                    tabwhere(cmpwh, 3) = CStr(Math.Round(Wh(cmpwh, 1), 1))
                    tabwhere(cmpwh, 4) = CStr(Math.Round(Wh(cmpwh, 2), 1))
                    tabwhere(cmpwh, 5) = CStr(Math.Round(Wh(cmpwh, 3), 1))
                End If
                If pa = "tr" Then : bidon = bidon + 1 : End If
                If pa = "pa" Then : cmp = cmp + 1
                    ListBox3.Items.Add(mo)
                    TabParametres(cmp, 1) = pa
                    TabParametres(cmp, 2) = mo
                    TabParametres(cmp, 3) = dr
                    TabParametres(cmp, 4) = im
                    TabParametres(cmp, 5) = id
                End If
                If pa = "pr" Then : v = v + 1
                    ListBox1.Items.Add(mo)
                    TabProfils(v, 1) = pa
                    ' Each profile builds four names from the third field, e.g. dr "3" gives pht3,
                    ' plg3, pam3 and pai3, each stored as "name = value" using the value translpa
                    ' leaves in rrlpa.
                    rr = "pht" + dr
                    translpa(lpado, Lpa1, rr, rrlpa)
                    TabProfils(v, 2) = "pht" + dr + " = " + rrlpa
                    rr = "plg" + dr
                    translpa(lpado, Lpa1, rr, rrlpa)
                    TabProfils(v, 3) = "plg" + dr + " = " + rrlpa
                    rr = "pam" + dr
                    translpa(lpado, Lpa1, rr, rrlpa)
                    TabProfils(v, 4) = "pam" + dr + " = " + rrlpa
                    rr = "pai" + dr
                    translpa(lpado, Lpa1, rr, rrlpa)
                    TabProfils(v, 5) = "pai" + dr + " = " + rrlpa
                    rr = mo
                    translpa(lpado, Lpa1, rr, rrlpa)
                    ' Val reads the leading number of the translated second field, e.g. "4" gives
                    ' 4, and that indexes TableauDeStruct to fetch its nom.
                    TabProfils(v, 6) = TableauDeStruct(CInt(Val(rrlpa))).nom
                End If
                If pa = "ca" Then : a = a + 1
                    ListBox2.Items.Add(mo)
                    tabcalculs(a, 1) = pa
                    rr = mo
                    translpa(lpado, Lpa1, rr, rrlpa)
                    tabcalculs(a, 2) = mo
                    tabcalculs(a, 6) = rrlpa
                    rr = dr
                    translpa(lpado, Lpa1, rr, rrlpa)
                    tabcalculs(a, 3) = dr
                    tabcalculs(a, 7) = rrlpa
                    rr = im
                    translpa(lpado, Lpa1, rr, rrlpa)
                    tabcalculs(a, 4) = im
                    tabcalculs(a, 8) = rrlpa
                    rr = id
                    translpa(lpado, Lpa1, rr, rrlpa)
                    tabcalculs(a, 5) = id
                    tabcalculs(a, 9) = rrlpa
                End If
                If pa = "pl" Then w = w + 1
                If pa = "eq" Then cmpeq = cmpeq + 1
                If pa = "ba" Then cmpba = cmpba + 1
                If pa = "re" Then cmpre = cmpre + 1
                ' pg groups are counted only when their fifth field is exactly "1".
                If pa = "pg" And id = "1" Then cmpallumagepg = cmpallumagepg + 1
                If pa = "if" Then cmpif = cmpif + 1
                If pa = "th" Then cmpth = cmpth + 1
suivant:
                cmp2 = 0
            End If
        End While
REM FIN DU IF----------------------------------------------------------------------------------------------------------------------------
        TextBox6.Text = CStr(bidon)
        Textbox7.Text = CStr(cmp)
        TextBox8.Text = CStr(v)
        TextBox9.Text = CStr(w)
        TextBox10.Text = CStr(cmpeq)
        TextBox11.Text = CStr(cmpba)
        TextBox20.Text = CStr(a)
        TextBox25.Text = CStr(cmpwh)
        TextBox31.Text = CStr(cmpre)
        TextBox29.Text = CStr(cmpallumagepg)
        TextBox30.Text = CStr(cmpif)
        TextBox32.Text = CStr(cmpth)
        ' Both spinners are set one past the number of wh groups, e.g. 3 groups give 4.
        NumericUpDown1.Value = cmpwh + 1
        NumericUpDown9.Value = cmpwh + 1
REM DEBUT--------------------------IMPLICATION DU TABLEAU TAB()-------------------------------------------
        For i = 1 To 1000
            If tab(i, 1) <> "" Then
                Try
                    lItem = New ListViewItem
                    lItem.Text = tab(i, 1)
                    lItem.SubItems.Add(tab(i, 2))
                    lItem.SubItems.Add(tab(i, 3))
                    lItem.SubItems.Add(tab(i, 4))
                    lItem.SubItems.Add(tab(i, 5))
                    ListView1.Items.Add(lItem)
                Catch ex As Exception
                End Try
            End If
        Next
        ' Setting SelectedIndex raises the matching SelectedIndexChanged handler, which fills its
        ' text boxes from row 1. On an empty list the assignment throws, and the empty Catch skips
        ' it.
        Try
            ListBox1.SelectedIndex = 0
        Catch ex As Exception
        End Try
        Try
            ListBox2.SelectedIndex = 0
        Catch ex As Exception
        End Try
        Try
            ListBox3.SelectedIndex = 0
        Catch ex As Exception
        End Try
        Try
            ListBox4.SelectedIndex = 0
        Catch ex As Exception
        End Try
        ' Every row is first reset to white, so at most one row, ligneerreur1, ends up red.
        For i = 1 To ListView1.Items.Count
            ListView1.Items(i - 1).BackColor = Color.White
        Next
        If erreur = True Then
            ListView1.Items(ligneerreur1).BackColor = Color.Red
        End If
        sr.Close()
    End Sub


    ''' <summary>
    ''' Takes a 1-based character position, selects longueur characters from there and colors them
    ''' red. It then scrolls the editor so the caret is visible. The red stays until the next
    ''' transfert recolors everything black.
    ''' </summary>
    Private Sub selectionner(ByVal nbrcaracteres As Integer, ByVal longueur As Integer)
        RichTextBox1.SelectionStart = nbrcaracteres - 1
        RichTextBox1.SelectionLength = longueur
        RichTextBox1.SelectionColor = Color.Red
        RichTextBox1.Focus()
        RichTextBox1.ScrollToCaret()
    End Sub

    Private Sub RichTextBox1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox1.SelectionChanged
        ' GetLineFromCharIndex is zero-based, so this shows one less than the 1-based line numbers
        ' used in the validation messages.
        StatusBar1.Panels(3).Text = "Ligne : " & CStr(RichTextBox1.GetLineFromCharIndex(RichTextBox1.SelectionStart))
    End Sub


    Private Sub ListBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox3.SelectedIndexChanged
        ' The string index is converted back to a number when used as an array subscript, so list
        ' entry n reads table row n + 1. With no selection, index -1 reads row 0, which transfert
        ' never fills.
        Dim Titre As String = CStr(ListBox3.SelectedIndex + 1)
        TextBox1.Text = TabParametres(Titre, 2)
        TextBox2.Text = TabParametres(Titre, 3)
        TextBox3.Text = TabParametres(Titre, 4)
        TextBox4.Text = TabParametres(Titre, 5)
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        Dim Titre As String = CStr(ListBox1.SelectedIndex + 1)
        TextBox12.Text = TabProfils(Titre, 2)
        TextBox13.Text = TabProfils(Titre, 3)
        TextBox14.Text = TabProfils(Titre, 4)
        TextBox15.Text = TabProfils(Titre, 5)
        TextBox33.Text = TabProfils(Titre, 6)
    End Sub

    ''' <summary>
    ''' The four raw fields of the selected calculation fill one set of boxes, and their translated
    ''' values fill the other four.
    ''' </summary>
    Private Sub ListBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox2.SelectedIndexChanged
        Dim Titre As String = CStr(ListBox2.SelectedIndex + 1)
        TextBox19.Text = tabcalculs(Titre, 2)
        TextBox18.Text = tabcalculs(Titre, 3)
        TextBox17.Text = tabcalculs(Titre, 4)
        TextBox16.Text = tabcalculs(Titre, 5)
        TextBox28.Text = tabcalculs(Titre, 6)
        TextBox27.Text = tabcalculs(Titre, 7)
        TextBox26.Text = tabcalculs(Titre, 8)
        TextBox5.Text = tabcalculs(Titre, 9)
    End Sub

    Private Sub ListBox4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox4.SelectedIndexChanged
        Dim Titre As String = CStr(ListBox4.SelectedIndex + 1)
        TextBox24.Text = "N° " & tabwhere(Titre, 2)
        ' The coordinates are read from the row whose index is the wh number itself, not from the
        ' selected row. For example, selecting the second entry whose number is "5" shows row 5's
        ' X, Y and Z.
        Dim Titre2 As Integer = CInt(tabwhere(Titre, 2))
        TextBox23.Text = "X  " & tabwhere(Titre2, 3)
        TextBox22.Text = "Y  " & tabwhere(Titre2, 4)
        TextBox21.Text = "Z  " & tabwhere(Titre2, 5)
    End Sub

End Class
