' Converts a token stream of two-letter drawing statements (read from sybdo, syb1 entries) into 3D
' primitives and writes them as lines of numbers to poutxt. Each statement uses five slots: a code
' followed by four operands. An operand is either a number or a name resolved through the
' parameter table that "pa" statements build in lpado. Coordinates are mirrored and turned
' according to the Module1 settings, then scaled by grossissement3D. Points are collected in hom
' (and in hom1 for arcs) and either passed to f643, f655, calcularc and opgl1, or written directly
' as records tagged 3, 4, 5 or 8. Order matters: a parameter must be defined before use, "mo"/"im"
' before "dr"/"id", "tr" and "t1" before "t2", and polygon or polyline vertices before their
' terminating record.
Option Strict Off
Option Explicit On
Partial Public Class Form1
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Makes a single pass over sybdo. Parameters (lpado, Lpa1) and stored points (Wh) are reset on
    ''' entry, so nothing defined in an earlier call carries over. poutxt must be open when this is
    ''' called, and it is closed at the end.
    ''' </summary>
    Private Sub objet3d()
        Dim i As Integer
        Dim j As Integer
        Dim ny As Integer
        Dim i0 As Integer
        Dim si As Integer
        Dim zy As Integer
        Dim sx As Double
        Dim m As String
        Dim strtempo As String
        Dim strtemp As String
        Dim sym1 As String
        Dim sym2 As String
        Dim sym3 As String
        Dim sym4 As String
        Dim symbkey As String
        Dim ipo As Integer
        Dim ltype As Long
        Dim lin1 As Integer
        Dim ly As Integer
        Dim narc As Integer
        Dim app1 As Integer
        Dim objp0 As Integer
        Dim objp1 As Integer
        Dim symA0 As Integer
        Dim hom(,) As Double
        Dim hom1(,) As Double
        Dim sequ() As Integer
        Dim px As Double
        Dim py As Double
        Dim pz As Double
        Dim Pcolor As Double
        Dim prof As Double
        Dim density As Double
        Dim grandissement As Double
        Dim taillewhere As Double
        Dim symX1 As Double
        Dim symY1 As Double
        Dim symZ1 As Double
        Dim rotprep As Double
        Dim rotationX As Double
        Dim rotationY As Double
        Dim rotationXY As Double
        Dim psyme As Double
        Dim mem1 As Double
        Dim mem2 As Double
        Dim mem3 As Double
        Dim mem4 As Double
        Dim x0 As Double
        Dim y0 As Double
        Dim z0 As Double
        Dim px0 As Double
        Dim py0 As Double
        Dim pz0 As Double
        Dim xp As Double
        Dim yp As Double
        Dim zp As Double
        Dim hn1 As Double
        Dim hn2 As Double
        Dim hn3 As Double
        Dim hn5 As Double
        Dim hn6 As Double
        Dim hn7 As Double
        Dim p23x As Double
        Dim p23y As Double
        Dim p23z As Double
        Dim tmpx As Double
        Dim tmpy As Double
        Dim tmpz As Double
        Dim tmp1x As Double
        Dim tmp1y As Double
        Dim tmp1z As Double
        Dim lab1 As Double
        Dim lab2 As Double
        Dim lab3 As Double
        Dim couleurr As Double
        Dim couleurv As Double
        Dim couleurb As Double
        Dim Ctr1 As Double
        Dim Ctr2 As Double
        Dim Ctr3 As Double
        Dim PtA As Double
        Dim PtB As Double
        Dim PtC As Double
        Dim Ptang As Double
        Dim rty As Double
        Dim Crang As Double
        Dim Cray As Double
        Dim percy As Double
        Dim pw0 As Double
        Dim pw1 As Double
        Dim pa0 As Double
        Dim pa1 As Double
        Dim rx As Double
        Dim ry As Double
        Dim zt As Double
        Dim temp1 As Double
        Dim temp2 As Double
        Dim trlast As Boolean

        Const pi As Double = 3.141592653589793

        ' When this is 1, each "wh" statement also writes a visible point marker (record 8)
        ' besides storing the point.
        Dim symatt1 As Integer = 1
        If Module1.pointswhere3D = True Then
            symatt1 = 1
        Else
            symatt1 = 0
        End If

        taillewhere = 1.5
        ' The 1.5 above is always overwritten, so the marker size comes only from
        ' Module1.taillewhere3D.
        taillewhere = Module1.taillewhere3D
        ltype = 1
        ' ltype is written as the line style of every segment record (type 5) and is also passed
        ' to f655 and opgl1: 2 when thick lines are requested, otherwise 1.
        If Module1.epaisseur3D = True Then ltype = 2 Else ltype = 1

        ipo = 0
        ' Polyline and polygon vertices are kept in hom rows 1..lin1, so a figure holds at most
        ' 257 points. ReDim gives zeroed arrays on every call.
        ReDim hom(257, 3)
        prof = 1
        density = 1
        grandissement = Module1.grossissement3D
        symX1 = 1
        ' Each mirror flag becomes a factor of -1 or 1 that multiplies the parsed offsets of the
        ' point-producing statements.
        If Module1.symetrieX3D = True Then symX1 = -1
        symY1 = 1
        If Module1.symetrieY3D = True Then symY1 = -1
        symZ1 = 1
        If Module1.symetrieZ3D = True Then symZ1 = -1
        px0 = 0
        py0 = 0
        pz0 = 0
        rotprep = 0
        ' Maps the preparatory setting 1/2/3 to 0, 90 or -90 degrees. Any other value leaves it at
        ' 0, and a value of ±90 also swaps which planes the X and Y turns act on further down.
        If Module1.rotationpreparatoire3D = 1 Then rotprep = 0
        If Module1.rotationpreparatoire3D = 2 Then rotprep = 90
        If Module1.rotationpreparatoire3D = 3 Then rotprep = -90
        rotationX = Module1.rotationX3D
        rotationY = Module1.rotationY3D
        rotationXY = Module1.rotationXY3D
        x0 = 0
        y0 = 0
        z0 = 0
        psyme = 0
        couleurr = 255
        couleurv = 255
        couleurb = 255
        symbkey = ""
        symA0 = 1

        'initialisation des variables
        Dim intens As Integer = 1
        ' hom1 holds the end points and generated points of arcs, and sequ is handed to calcularc.
        ' Both share hom's 257-row limit, so an arc's point count (sym4) must not exceed 257.
        ReDim hom1(257, 3)
        ReDim sequ(257)
        ' lecture des donnees
        '########## debut analyse syntaxique
        app1 = 1

        ' Clearing the name/value table and the 300 stored-point slots makes lookups of names or
        ' points not defined in this script fall back to empty strings and zero coordinates.
        Lpa1 = 0
        For i0 = 1 To 500
            lpado(i0, 1) = ""
            lpado(i0, 2) = ""
        Next i0
        For i0 = 1 To 300
            Wh(i0, 1) = 0
            Wh(i0, 2) = 0
            Wh(i0, 3) = 0
        Next i0

        ' si is also advanced by 4 inside the loop body, so a real statement consumes five slots
        ' while a skipped comment or blank consumes only one.
        For si = 1 To syb1
            strtempo = sybdo(si)
            ' An empty entry makes Chars(0) throw, which is caught and treated as a slot to skip.
            Try
                strtemp = CStr(strtempo.Chars(0))
            Catch ecz As Exception
                GoTo ceh
            End Try
            ' Lines starting with "!" or a space, or empty ones, are comments or padding and are
            ' skipped one slot at a time.
            If strtemp = "!" Or strtemp = " " Or strtemp = Nothing Then GoTo ceh
            ' Only the first two characters decide the statement, so "tr", "tr2" and "trace" are
            ' all handled as "tr".
            strtempo = CStr(strtempo.Chars(0)) + CStr(strtempo.Chars(1))
            ' The four operands are taken from the next four slots, even for statements that
            ' ignore some of them.
            sym1 = sybdo(si + 1) : sym2 = sybdo(si + 2) : sym3 = sybdo(si + 3) : sym4 = sybdo(si + 4)
            si += 4
            ' "th" turns output back on. prof is handed to Ob_if, and while it is 0 every
            ' following statement is skipped here, up to the next "th".
            If strtempo = "th" Then prof = 1 : GoTo ceh
            If prof = 0 Then GoTo ceh
            ' on exclut les objets speciaux lorsque la table de pspe est activee
            If strtempo = "re" Then GoTo ceh
            ' "po" bypasses operand parsing and all transforms, because its position comes from a
            ' stored Wh point.
            If strtempo = "po" Then
            Else
                ' These statement families are dropped entirely in this 3D pass.
                If strtempo = "ba" Or strtempo = "b1" Or strtempo = "b2" Or strtempo = "b3" Or strtempo = "b4" Or strtempo = "b5" Then GoTo ceh
                If strtempo = "pl" Or strtempo = "p1" Or strtempo = "p2" Or strtempo = "p3" Then GoTo ceh
                If strtempo = "eq" Or strtempo = "e1" Or strtempo = "e2" Or strtempo = "e3" Then GoTo ceh
                If strtempo = "co" Or strtempo = "bl" Then GoTo ceh
                ' Arcs and circles resolve their own operands from Wh slots, so they skip the
                ' generic parsing and the transforms.
                If strtempo = "ar" Or strtempo = "ce" Then GoTo traite
                ' When the first operand of a move, draw or vertex has the form "whN", the point
                ' comes from the Wh table already transformed, so parsing and transforms are
                ' skipped.
                If strtempo = "mo" Or strtempo = "dr" Or strtempo = "pg" Or strtempo = "pn" Then
                    If Len(sym1) > 1 Then
                        m = CStr(sym1.Chars(0)) + CStr(sym1.Chars(1))
                        If m = "wh" Then GoTo traite
                    End If
                End If
                ' Parameter definitions, "ca", point storage and conditionals use their operands
                ' as raw strings, so they are not parsed into numbers.
                If strtempo = "pa" Or strtempo = "ca" Or strtempo = "wh" Or strtempo = "if" Then GoTo traite
                ' A polygon or polyline record whose fourth operand is below 1 (0, -1 or -2) ends
                ' or emits the figure and needs no coordinates.
                If strtempo = "pg" Then
                    If Val(sym4) < 1 Then GoTo traite
                ElseIf strtempo = "pn" Then
                    If Val(sym4) < 1 Then GoTo traite
                End If
                ' Any letter in the operand, including an exponent "e" such as in "1e3", sends it
                ' to the name lookup instead of Val.
                sx = Len(sym1)
                If sym1 = "-1" Then

                Else
                    For i0 = 0 To sx - 1
                        If Char.IsLetter(sym1, i0) = True Then GoTo rh
                    Next i0
                End If
                ' Plain numbers go straight through Val, e.g. "2.5" gives 2.5 and "-1" gives -1.
                px = Val(sym1) : GoTo asju
' The lookup stops at the first row whose name matches, so when a name is defined twice, the
' earlier "pa" wins. A leading "-" negates a defined name: with "len" set to 4, "-len" gives -4.
' If no row matches, px keeps its value from the previous statement.
rh:             For i0 = 1 To Lpa1

                    If lpado(i0, 1) = sym1 Then
                        px = Val(lpado(i0, 2))
                        Exit For
                    ElseIf CStr(sym1.Chars(0)) = "-" Then
                        ny = Len(sym1)
                        m = "" : For j = 1 To ny - 1 : m = m + CStr(sym1.Chars(j)) : Next j
                        If lpado(i0, 1) = m Then
                            px = -Val(lpado(i0, 2))
                            Exit For
                        End If

                    End If
                Next i0
' The second and third operands follow the same number-or-name rule and fill py and pz.
asju:
                sx = Len(sym2)
                For i0 = 0 To sx - 1
                    If Char.IsLetter(sym2, i0) = True Then GoTo rf
                Next i0
                py = Val(sym2) : GoTo ask
rf:             For i0 = 1 To Lpa1

                    If lpado(i0, 1) = sym2 Then
                        py = Val(lpado(i0, 2))
                        Exit For
                    ElseIf CStr(sym2.Chars(0)) = "-" Then
                        ny = Len(sym2)
                        m = "" : For j = 1 To ny - 1 : m = m + CStr(sym2.Chars(j)) : Next j
                        If lpado(i0, 1) = m Then
                            py = -Val(lpado(i0, 2))
                            Exit For
                        End If

                    End If
                Next i0
ask:
                sx = Len(sym3)
                For i0 = 0 To sx - 1
                    If Char.IsLetter(sym3, i0) = True Then GoTo daz
                Next i0
                pz = Val(sym3) : GoTo ogr
daz:            For i0 = 1 To Lpa1

                    If lpado(i0, 1) = sym3 Then
                        pz = Val(lpado(i0, 2))
                        Exit For
                    ElseIf CStr(sym3.Chars(0)) = "-" Then
                        ny = Len(sym3)
                        m = "" : For j = 1 To ny - 1 : m = m + CStr(sym3.Chars(j)) : Next j
                        If lpado(i0, 1) = m Then
                            pz = -Val(lpado(i0, 2))
                            Exit For
                        End If
                    End If
                Next i0
ogr:
                ' The fourth operand (a colour or an index) is looked up without the "-" negation
                ' handled for the coordinates.
                sx = Len(sym4)
                For i0 = 0 To sx - 1
                    If Char.IsLetter(sym4, i0) = True Then GoTo yq
                Next i0
                Pcolor = Val(sym4) : GoTo oga
yq:             For i0 = 1 To Lpa1

                    If lpado(i0, 1) = sym4 Then
                        Pcolor = Val(lpado(i0, 2))
                        Exit For
                    End If

                Next i0
oga:
                ' "tr" with a first operand of -1 reuses the last computed point as the centre, so
                ' it must skip mirroring and turning, which would alter px.
                trlast = (strtempo = "tr" And px = -1)
                If trlast Then GoTo traite
                ' "pr" gets parsed numbers for px and py but is exempt from the mirroring and
                ' transforms.
                If strtempo = "pr" Then GoTo traite
                ' Only these codes are mirrored, so "pg" and "pn" vertex offsets are never
                ' sign-flipped by the symmetry flags.
                If strtempo = "im" Or strtempo = "id" Or strtempo = "mo" Or strtempo = "dr" Or strtempo = "tr" Or strtempo = "t1" Or strtempo = "t2" Then
                    px = px * symX1 : py = py * symY1 : pz = pz * symZ1
                End If

                ' The Y turn is applied first, then X, then the preparatory turn, then XY.
                ' Changing this order changes the result, because each step reads the previous
                ' step's output. The angle is converted from degrees to radians (90 gives about
                ' 1.5708) and handed to Symb6 with the coordinate pair, and the new pair is read
                ' back from mem3 and mem4.
                If rotationY <> 0 Then
                    ' With a ±90 preparatory turn, the Y setting acts on the x/z pair instead of
                    ' y/z, and the X setting further down acts on y/z instead of x/z.
                    If rotprep = 90 Or rotprep = -90 Then
                        mem1 = px
                        mem2 = pz
                        mem3 = px
                        mem4 = pz
                        psyme = rotationY * pi / 180
                        Call Symb6(psyme, mem2, mem1, mem3, mem4)
                        px = mem3 : pz = mem4
                    Else
                        mem1 = py
                        mem2 = pz
                        mem3 = py
                        mem4 = pz
                        psyme = rotationY * pi / 180
                        Call Symb6(psyme, mem2, mem1, mem3, mem4)
                        py = mem3 : pz = mem4
                    End If
                End If
                If rotationX <> 0 Then
                    If rotprep = 90 Or rotprep = -90 Then
                        mem1 = py
                        mem2 = pz
                        mem3 = py
                        mem4 = pz
                        psyme = rotationX * pi / 180
                        Call Symb6(psyme, mem2, mem1, mem3, mem4)
                        py = mem3 : pz = mem4
                    Else
                        mem1 = px
                        mem2 = pz
                        mem3 = px
                        mem4 = pz
                        psyme = rotationX * pi / 180
                        Call Symb6(psyme, mem2, mem1, mem3, mem4)
                        px = mem3 : pz = mem4
                    End If
                End If
                ' The preparatory turn and the XY turn both act on the x/y pair.
                If rotprep <> 0 Then
                    mem1 = px
                    mem2 = py
                    mem3 = px
                    mem4 = py
                    psyme = rotprep * pi / 180
                    Call Symb6(psyme, mem2, mem1, mem3, mem4)
                    px = mem3 : py = mem4
                End If
                If rotationXY <> 0 Then
                    mem1 = px
                    mem2 = py
                    mem3 = px
                    mem4 = py
                    psyme = rotationXY * pi / 180
                    Call Symb6(psyme, mem2, mem1, mem3, mem4)
                    px = mem3 : py = mem4
                End If
            End If
traite:
            ' The digits after the two-letter prefix select the Wh slot, e.g. "wh12" gives slot
            ' 12. That stored point becomes the current xp, yp, zp, which a following "tr" with -1
            ' can use.
            If strtempo = "po" Then
                ny = Len(sym1) : m = ""
                For j = 2 To ny - 1 : m = m + CStr(sym1.Chars(j)) : Next j
                wh1 = Val(m)
                xp = Wh(wh1, 1) : yp = Wh(wh1, 2) : zp = Wh(wh1, 3)
            End If
            ' Records the current x0, y0, z0 in the slot named by the first operand. Later
            ' statements refer to it as "whN".
            If strtempo = "wh" Then
                px = Val(sym1)
                Wh(px, 1) = x0 : Wh(px, 2) = y0 : Wh(px, 3) = z0
                If app1 = 1 Then
                    ' tridimensional
                    If symatt1 = 1 Then
                        objp1 = objp0
                        ' The marker colour is chosen by temporarily switching objp0 to 6 (or 54
                        ' when intens is 0). objp0 is then restored, with 0 replaced by density,
                        ' and Rgb_a98 is called again so that later figures get their normal
                        ' colour back.
                        If intens = 0 Then objp0 = 54 Else objp0 = 6
                        Call Rgb_a98(objp0, couleurr, couleurv, couleurb, Module1.rgb, Module1.rgbstand, intens)
                        ' A point marker record: "8", the RGB values, the size, then the
                        ' coordinates in the output axis order −x, z, y used by every record in
                        ' this routine.
                        poutxt.WriteLine("8")
                        poutxt.WriteLine(couleurr)
                        poutxt.WriteLine(couleurv)
                        poutxt.WriteLine(couleurb)
                        poutxt.WriteLine(taillewhere)
                        poutxt.WriteLine(-(x0 - px0))
                        poutxt.WriteLine(z0 - pz0)
                        poutxt.WriteLine(y0 - py0)
                        objp0 = objp1
                        If objp0 = 0 Then objp0 = density
                        Call Rgb_a98(objp0, couleurr, couleurv, couleurb, Module1.rgb, Module1.rgbstand, intens)
                    End If
                End If
            ElseIf strtempo = "pa" Then
                ' Appends a name/value pair. Only the first 500 rows are cleared on entry.
                Lpa1 = Lpa1 + 1
                lpado(Lpa1, 1) = sym1 : lpado(Lpa1, 2) = sym2
            End If

            If strtempo = "pr" Then Call Ob_pr(px, py, lpado, Lpa1)

            ' "pe" sets the colour index used by every figure after it, and the RGB values are
            ' recomputed immediately.
            If strtempo = "pe" Then
                density = Pcolor : objp0 = Pcolor : Call Rgb_a98(objp0, couleurr, couleurv, couleurb, Module1.rgb, Module1.rgbstand, intens)
            End If

            ' The line mode is mapped 1→1, 4→3, 8→2 for symA0, which f655 receives. Other values
            ' leave the previous mode.
            If strtempo = "li" Then
                If Pcolor = 1 Then symA0 = 1
                If Pcolor = 4 Then symA0 = 3
                If Pcolor = 8 Then symA0 = 2
            End If

            If strtempo = "if" Then Call Ob_if(sym1, sym2, sym3, lpado, Lpa1, prof)

            If strtempo = "ca" Then Call Ob_ca(sym1, sym2, sym3, sym4, lpado, Lpa1, Wh)

            ' "im" sets the start point in hom row 1: the origin plus the offset scaled by
            ' grossissement3D. With grossissement3D set to 2 and px = 3, xp = 6.
            If strtempo = "im" Then
                xp = x0 + px * grandissement
                yp = y0 + py * grandissement
                zp = z0 + pz * grandissement
                lin1 = 1
                Call f643(hom, lin1, xp, yp, zp, x0, y0, z0)
            End If

            ' "id" sets hom row 2 the same way and hands hom to f655. Row 2 is then copied into
            ' row 1 with px0, py0 and pz0 added, so the next "id" continues from where this one
            ' ended.
            If strtempo = "id" Then
                xp = x0 + px * grandissement
                yp = y0 + py * grandissement
                zp = z0 + pz * grandissement
                lin1 = 2
                Call f643(hom, lin1, xp, yp, zp, x0, y0, z0)
                If app1 = 1 Then
                    '   tridimensional
                    Call f655(hom, px0, py0, pz0, couleurr, couleurv, couleurb, ltype, symA0)
                    hom(1, 1) = hom(2, 1) + px0 : hom(1, 2) = hom(2, 2) + py0 : hom(1, 3) = hom(2, 3) + pz0
                End If
            End If

            ' Filled polygon. Each record with a positive fourth operand adds a vertex, the 0
            ' record rewinds to the first vertex, -1 writes the filled shape and -2 writes its
            ' outline.
            If strtempo = "pg" Then
                If Val(sym4) > 0 Then
                    m = ""
                    If Len(sym1) > 1 Then
                        m = CStr(sym1.Chars(0)) + CStr(sym1.Chars(1))
                    End If
                    ' A vertex given as "whN" takes the stored point as it is. Otherwise it is
                    ' p23x/p23y/p23z plus the scaled offset.
                    If m = "wh" Then
                        ny = Len(sym1) : m = ""
                        For j = 2 To ny - 1 : m = m + CStr(sym1.Chars(j)) : Next j
                        wh1 = Val(m)
                        xp = Wh(wh1, 1) : yp = Wh(wh1, 2) : zp = Wh(wh1, 3)
                    Else
                        xp = p23x + px * grandissement : yp = p23y + py * grandissement : zp = p23z + pz * grandissement
                    End If

                    ' A fourth operand of 1 starts a new figure: lin1 is reset and the first
                    ' vertex is remembered in hn1..hn3. Higher values do not pick the row, they
                    ' only count, so the vertices go in rows 1, 2, 3… in the order they appear.
                    If Val(sym4) = 1 Then
                        hn5 = xp
                        hn6 = yp
                        hn7 = zp

                        hn1 = xp
                        hn2 = yp
                        hn3 = zp
                        lin1 = 0
                    End If
                    lin1 = lin1 + 1
                    Call f643(hom, lin1, xp, yp, zp, x0, y0, z0)
                End If
                ' Only clears ly, so the next -2 outline will subtract the offsets itself.
                If Val(sym4) = 0 Then
                    ly = 0

                    xp = hn1
                    yp = hn2
                    zp = hn3
                End If
                ' px0, py0 and pz0 are subtracted from every vertex once here, and ly = 1 records
                ' this so that a following -2 does not subtract them again. ly is cleared only by
                ' a 0 record.
                If Val(sym4) = -1 Then
                    If app1 = 1 Then
                        For zy = 1 To lin1
                            hom(zy, 1) = hom(zy, 1) - px0
                            hom(zy, 3) = hom(zy, 3) - pz0
                            hom(zy, 2) = hom(zy, 2) - py0
                        Next zy
                        ly = 1
                        objp0 = density : Call Rgb_a98(objp0, couleurr, couleurv, couleurb, Module1.rgb, Module1.rgbstand, intens)

                        ' Exactly four vertices give a type "3" record with no count and no
                        ' closing point. Any other count gives type "4" with the count lin1+1 and
                        ' the first vertex repeated at the end. A triangle therefore writes 4,
                        ' ipo, RGB, 4, then vertices 1, 2, 3, 1.
                        If lin1 <> 4 Then
                            poutxt.WriteLine("4")
                        Else
                            poutxt.WriteLine("3")
                        End If
                        poutxt.WriteLine(ipo)
                        poutxt.WriteLine(couleurr)
                        poutxt.WriteLine(couleurv)
                        poutxt.WriteLine(couleurb)
                        If lin1 <> 4 Then poutxt.WriteLine(lin1 + 1)

                        For i = 1 To lin1
                            poutxt.WriteLine(-hom(i, 1))
                            poutxt.WriteLine(hom(i, 3))
                            poutxt.WriteLine(hom(i, 2))
                        Next i
                        If lin1 <> 4 Then
                            poutxt.WriteLine(-hom(1, 1))
                            poutxt.WriteLine(hom(1, 3))
                            poutxt.WriteLine(hom(1, 2))
                        End If
                    End If
                End If
                ' Outline: one type 5 segment record per edge (colour, "1", ltype, two end
                ' points). The last edge wraps from vertex lin1 back to vertex 1, so n vertices
                ' give n segments.
                If Val(sym4) = -2 Then
                    If app1 = 1 Then
                        If ly = 0 Then
                            For zy = 1 To lin1
                                hom(zy, 1) = hom(zy, 1) - px0
                                hom(zy, 3) = hom(zy, 3) - pz0
                                hom(zy, 2) = hom(zy, 2) - py0
                            Next zy
                        End If
                        objp0 = density : Call Rgb_a98(objp0, couleurr, couleurv, couleurb, Module1.rgb, Module1.rgbstand, intens)
                        For i = 1 To lin1
                            poutxt.WriteLine("5")
                            poutxt.WriteLine(couleurr)
                            poutxt.WriteLine(couleurv)
                            poutxt.WriteLine(couleurb)
                            poutxt.WriteLine("1")
                            poutxt.WriteLine(ltype)
                            poutxt.WriteLine(-hom(i, 1))
                            poutxt.WriteLine(hom(i, 3))
                            poutxt.WriteLine(hom(i, 2))
                            If i < lin1 Then
                                poutxt.WriteLine(-hom(i + 1, 1))
                                poutxt.WriteLine(hom(i + 1, 3))
                                poutxt.WriteLine(hom(i + 1, 2))
                            Else
                                poutxt.WriteLine(-hom(1, 1))
                                poutxt.WriteLine(hom(1, 3))
                                poutxt.WriteLine(hom(1, 2))
                            End If
                        Next i
                    End If
                End If
            End If

            ' Open polyline. Vertices are collected exactly as for "pg", but here the 0 record
            ' writes the segments.
            If strtempo = "pn" Then
                If Val(sym4) > 0 Then
                    m = ""
                    If Len(sym1) > 1 Then
                        m = CStr(sym1.Chars(0)) + CStr(sym1.Chars(1))
                    End If
                    If m = "wh" Then
                        ny = Len(sym1) : m = ""
                        For j = 2 To ny - 1 : m = m + CStr(sym1.Chars(j)) : Next j
                        wh1 = Val(m)
                        xp = Wh(wh1, 1) : yp = Wh(wh1, 2) : zp = Wh(wh1, 3)
                    Else
                        xp = p23x + px * grandissement : yp = p23y + py * grandissement : zp = p23z + pz * grandissement
                    End If

                    If Val(sym4) = 1 Then
                        hn5 = xp
                        hn6 = yp
                        hn7 = zp

                        hn1 = xp
                        hn2 = yp
                        hn3 = zp
                        lin1 = 0
                    End If
                    lin1 = lin1 + 1
                    Call f643(hom, lin1, xp, yp, zp, x0, y0, z0)
                End If
                If Val(sym4) = 0 Then
                    If app1 = 1 Then
                        If ly = 0 Then
                            For zy = 1 To lin1
                                hom(zy, 1) = hom(zy, 1) - px0
                                hom(zy, 3) = hom(zy, 3) - pz0
                                hom(zy, 2) = hom(zy, 2) - py0
                            Next zy
                        End If
                        objp0 = density : Call Rgb_a98(objp0, couleurr, couleurv, couleurb, Module1.rgb, Module1.rgbstand, intens)
                        ' Only consecutive vertices are joined and there is no closing edge, so 3
                        ' vertices give 2 segments.
                        For i = 1 To lin1 - 1
                            poutxt.WriteLine("5")
                            poutxt.WriteLine(couleurr)
                            poutxt.WriteLine(couleurv)
                            poutxt.WriteLine(couleurb)
                            poutxt.WriteLine("1")
                            poutxt.WriteLine(ltype)
                            poutxt.WriteLine(-hom(i, 1))
                            poutxt.WriteLine(hom(i, 3))
                            poutxt.WriteLine(hom(i, 2))
                            poutxt.WriteLine(-hom(i + 1, 1))
                            poutxt.WriteLine(hom(i + 1, 3))
                            poutxt.WriteLine(hom(i + 1, 2))
                        Next i
                    End If
                End If
            End If

            ' Arc: the centre, start and end points come from the Wh slots named in the first
            ' three operands (digits after the two-letter prefix). The fourth operand gives the
            ' number of points.
            If strtempo = "ar" Then
                ny = Len(sym1) : m = ""
                For j = 2 To ny - 1 : m = m + CStr(sym1.Chars(j)) : Next j
                wh1 = Val(m) : Ctr1 = Wh(wh1, 1) : Ctr2 = Wh(wh1, 2) : Ctr3 = Wh(wh1, 3)
                ny = Len(sym2) : m = ""
                For j = 2 To ny - 1 : m = m + CStr(sym2.Chars(j)) : Next j
                wh1 = Val(m) : hom1(1, 1) = Wh(wh1, 1) : hom1(1, 2) = Wh(wh1, 2) : hom1(1, 3) = Wh(wh1, 3)
                narc = Val(sym4)
                ny = Len(sym3) : m = ""
                For j = 2 To ny - 1 : m = m + CStr(sym3.Chars(j)) : Next j
                wh1 = Val(m)
                ' The end point is placed in row narc of hom1, so narc must lie between 2 and 257.
                ' calcularc receives the centre, both ends and the count, and opgl1 is then given
                ' the same colour, line style and offset state as the other figures.
                hom1(narc, 1) = Wh(wh1, 1) : hom1(narc, 2) = Wh(wh1, 2) : hom1(narc, 3) = Wh(wh1, 3)

                Call calcularc(narc, pw0, pw1, i0, zy, sequ, hom1, pa0, pa1, Ctr1, Ctr2, Ctr3, PtA, PtB, PtC, Ptang, rx, ry, zt, temp1, temp2)

                Call opgl1(zy, hom, hom1, app1, objp0, density, couleurr, couleurv, couleurb, intens, narc, px0, py0, pz0, ltype)
            End If

            ' Circle built from four quarter arcs. The first operand names the centre slot and the
            ' second a point that sets the orientation. The third operand (number or parameter,
            ' "-" allowed) is the radius, and the fourth is the total point count.
            If strtempo = "ce" Then

                ny = Len(sym1) : m = ""
                For j = 2 To ny - 1 : m = m + CStr(sym1.Chars(j)) : Next j
                wh1 = Val(m) : Ctr1 = Wh(wh1, 1) : Ctr2 = Wh(wh1, 2) : Ctr3 = Wh(wh1, 3)

                ny = Len(sym2) : m = ""
                For j = 2 To ny - 1 : m = m + CStr(sym2.Chars(j)) : Next j
                wh1 = Val(m) : PtA = Wh(wh1, 1) : PtB = Wh(wh1, 2) : PtC = Wh(wh1, 3)

                narc = Val(sym4)
                sx = Len(sym3)
                For i0 = 0 To sx - 1
                    If Char.IsLetter(sym3, i0) = True Then GoTo x0b
                Next i0
                pz = Val(sym3) : GoTo y0b
x0b:            For i0 = 1 To Lpa1

                    If lpado(i0, 1) = sym3 Then
                        pz = Val(lpado(i0, 2))
                        Exit For
                    ElseIf CStr(sym3.Chars(0)) = "-" Then
                        ny = Len(sym3)
                        m = "" : For j = 1 To ny - 1 : m = m + CStr(sym3.Chars(j)) : Next j
                        If lpado(i0, 1) = m Then
                            pz = -Val(lpado(i0, 2))
                            Exit For
                        End If

                    End If
                Next i0
y0b:
                percy = pz
                ' Ptang is the slope angle of the reference point in the x/z plane around the
                ' centre and rty its angle in the y/z plane, both in degrees. A zero horizontal
                ' difference is treated as 90 so that Atan never divides by zero.
                If PtA = Ctr1 And PtB = Ctr2 Then
                    Ptang = 90
                    rty = 90
                Else
                    If PtA = Ctr1 Then
                        Ptang = 90 : rty = Math.Atan((PtC - Ctr3) / (PtB - Ctr2)) * 180 / pi
                    Else
                        If PtB = Ctr2 Then
                            Ptang = Math.Atan((PtC - Ctr3) / (PtA - Ctr1)) * 180 / pi : rty = 90
                        Else
                            Ptang = Math.Atan((PtC - Ctr3) / (PtA - Ctr1)) * 180 / pi
                            rty = Math.Atan((PtC - Ctr3) / (PtB - Ctr2)) * 180 / pi
                        End If
                    End If
                End If
                ' Subtracting 90 means that a reference point straight above the centre gives
                ' Crang = Cray = 0, which produces a horizontal circle whose first quarter runs
                ' from (Ctr1+r, Ctr2, Ctr3) to (Ctr1, Ctr2+r, Ctr3).
                Crang = (Ptang - 90) * pi / 180

                Cray = (rty - 90) * pi / 180
                ' The point count is split among the four quarters. CInt rounds half to even, so
                ' 40 gives 10 per quarter while 10 gives 2, not 3.
                narc = CInt(narc / 4)

                hom1(1, 1) = Ctr1 + percy * Math.Cos(Crang) : hom1(1, 2) = Ctr2 : hom1(1, 3) = Ctr3 + percy * Math.Sin(Crang)
                hom1(narc, 1) = Ctr1 : hom1(narc, 2) = Ctr2 + percy * Math.Cos(Cray) : hom1(narc, 3) = Ctr3 + percy * Math.Sin(Cray)

                ' The first quarter runs from the +x side to the +y side of the circle. The next
                ' three continue to −x, to −y and back to +x, so the closed circle ends where it
                ' started.
                Call calcularc(narc, pw0, pw1, i0, zy, sequ, hom1, pa0, pa1, Ctr1, Ctr2, Ctr3, PtA, PtB, PtC, Ptang, rx, ry, zt, temp1, temp2)
                Call opgl1(zy, hom, hom1, app1, objp0, density, couleurr, couleurv, couleurb, intens, narc, px0, py0, pz0, ltype)

                hom1(1, 1) = Ctr1 : hom1(1, 2) = Ctr2 + percy * Math.Cos(Cray) : hom1(1, 3) = Ctr3 + percy * Math.Sin(Cray)
                hom1(narc, 1) = Ctr1 - percy * Math.Cos(Crang) : hom1(narc, 2) = Ctr2 : hom1(narc, 3) = Ctr3 - percy * Math.Sin(Crang)

                Call calcularc(narc, pw0, pw1, i0, zy, sequ, hom1, pa0, pa1, Ctr1, Ctr2, Ctr3, PtA, PtB, PtC, Ptang, rx, ry, zt, temp1, temp2)
                Call opgl1(zy, hom, hom1, app1, objp0, density, couleurr, couleurv, couleurb, intens, narc, px0, py0, pz0, ltype)

                hom1(1, 1) = Ctr1 - percy * Math.Cos(Crang) : hom1(1, 2) = Ctr2 : hom1(1, 3) = Ctr3 - percy * Math.Sin(Crang)
                hom1(narc, 1) = Ctr1 : hom1(narc, 2) = Ctr2 - percy * Math.Cos(Cray) : hom1(narc, 3) = Ctr3 - percy * Math.Sin(Cray)

                Call calcularc(narc, pw0, pw1, i0, zy, sequ, hom1, pa0, pa1, Ctr1, Ctr2, Ctr3, PtA, PtB, PtC, Ptang, rx, ry, zt, temp1, temp2)
                Call opgl1(zy, hom, hom1, app1, objp0, density, couleurr, couleurv, couleurb, intens, narc, px0, py0, pz0, ltype)

                hom1(1, 1) = Ctr1 : hom1(1, 2) = Ctr2 - percy * Math.Cos(Cray) : hom1(1, 3) = Ctr3 - percy * Math.Sin(Cray)
                hom1(narc, 1) = Ctr1 + percy * Math.Cos(Crang) : hom1(narc, 2) = Ctr2 : hom1(narc, 3) = Ctr3 + percy * Math.Sin(Crang)

                Call calcularc(narc, pw0, pw1, i0, zy, sequ, hom1, pa0, pa1, Ctr1, Ctr2, Ctr3, PtA, PtB, PtC, Ptang, rx, ry, zt, temp1, temp2)
                Call opgl1(zy, hom, hom1, app1, objp0, density, couleurr, couleurv, couleurb, intens, narc, px0, py0, pz0, ltype)
            End If

            ' "mo" only sets the start point in hom row 1, either from a stored "whN" point or
            ' from p23 plus the scaled offset, for the "dr" statements that follow.
            If strtempo = "mo" Then
                m = ""
                If Len(sym1) > 1 Then
                    m = CStr(sym1.Chars(0)) + CStr(sym1.Chars(1))
                End If
                If m = "wh" Then
                    ny = Len(sym1) : m = ""
                    For j = 2 To ny - 1 : m = m + CStr(sym1.Chars(j)) : Next j
                    wh1 = Val(m)
                    xp = Wh(wh1, 1) : yp = Wh(wh1, 2) : zp = Wh(wh1, 3)
                Else
                    xp = p23x + px * grandissement : yp = p23y + py * grandissement : zp = p23z + pz * grandissement
                End If

                lin1 = 1
                Call f643(hom, lin1, xp, yp, zp, x0, y0, z0)
            End If

            ' "dr" puts the target in row 2, draws through f655 and then moves row 2 into row 1
            ' with px0..pz0 added back, so consecutive "dr" statements form a connected path.
            If strtempo = "dr" Then

                m = ""
                If Len(sym1) > 1 Then
                    m = CStr(sym1.Chars(0)) + CStr(sym1.Chars(1))
                End If
                If m = "wh" Then
                    ny = Len(sym1) : m = ""
                    For j = 2 To ny - 1 : m = m + CStr(sym1.Chars(j)) : Next j
                    wh1 = Val(m)
                    xp = Wh(wh1, 1) : yp = Wh(wh1, 2) : zp = Wh(wh1, 3)
                Else
                    xp = p23x + px * grandissement : yp = p23y + py * grandissement : zp = p23z + pz * grandissement
                End If

                lin1 = 2
                Call f643(hom, lin1, xp, yp, zp, x0, y0, z0)

                If app1 = 1 Then
                    '   tridimensional
                    Call f655(hom, px0, py0, pz0, couleurr, couleurv, couleurb, ltype, symA0)
                    hom(1, 1) = hom(2, 1) + px0 : hom(1, 2) = hom(2, 2) + py0 : hom(1, 3) = hom(2, 3) + pz0
                End If
            End If
            ' "tr" fixes the centre of the shape drawn by "t2": either the last point (first
            ' operand -1) or p23 plus the scaled offset.
            If strtempo = "tr" Then

                If trlast Then
                    tmpx = xp : tmpy = yp : tmpz = zp
                Else
                    tmpx = p23x + px * grandissement : tmpy = p23y + py * grandissement : tmpz = p23z + pz * grandissement
                End If
            End If

            ' "t1" stores the first half-axis, only scaled, without adding any origin.
            If strtempo = "t1" Then
                tmp1x = px * grandissement : tmp1y = py * grandissement : tmp1z = pz * grandissement
            End If
            ' "t2" supplies the second half-axis and draws four chained segments around the
            ' centre. With centre c, first half-axis a and second half-axis b, the path is c+a →
            ' c+b → c−a → c−b → c+a, a closed four-sided outline.
            If strtempo = "t2" Then
                lab1 = px * grandissement : lab2 = py * grandissement : lab3 = pz * grandissement
                xp = tmpx + tmp1x : yp = tmpy + tmp1y : zp = tmpz + tmp1z

                hn5 = xp : hn6 = yp : hn7 = zp

                lin1 = 1
                Call f643(hom, lin1, xp, yp, zp, x0, y0, z0)

                ' Each corner is stored in row 2 and drawn from row 1, and the row 2 → row 1 copy
                ' after each f655 call keeps the four sides connected.
                xp = tmpx + lab1 : yp = tmpy + lab2 : zp = tmpz + lab3
                lin1 = 2
                Call f643(hom, lin1, xp, yp, zp, x0, y0, z0)
                If app1 = 1 Then
                    '   tridimensional
                    Call f655(hom, px0, py0, pz0, couleurr, couleurv, couleurb, ltype, symA0)
                    hom(1, 1) = hom(2, 1) + px0 : hom(1, 2) = hom(2, 2) + py0 : hom(1, 3) = hom(2, 3) + pz0
                End If

                xp = tmpx - tmp1x : yp = tmpy - tmp1y : zp = tmpz - tmp1z

                lin1 = 2
                Call f643(hom, lin1, xp, yp, zp, x0, y0, z0)
                If app1 = 1 Then
                    '   tridimensional
                    Call f655(hom, px0, py0, pz0, couleurr, couleurv, couleurb, ltype, symA0)
                    hom(1, 1) = hom(2, 1) + px0 : hom(1, 2) = hom(2, 2) + py0 : hom(1, 3) = hom(2, 3) + pz0
                End If

                xp = tmpx - lab1 : yp = tmpy - lab2 : zp = tmpz - lab3

                lin1 = 2
                Call f643(hom, lin1, xp, yp, zp, x0, y0, z0)
                If app1 = 1 Then
                    '   tridimensional
                    Call f655(hom, px0, py0, pz0, couleurr, couleurv, couleurb, ltype, symA0)
                    hom(1, 1) = hom(2, 1) + px0 : hom(1, 2) = hom(2, 2) + py0 : hom(1, 3) = hom(2, 3) + pz0
                End If

                xp = tmpx + tmp1x : yp = tmpy + tmp1y : zp = tmpz + tmp1z

                lin1 = 2
                Call f643(hom, lin1, xp, yp, zp, x0, y0, z0)
                If app1 = 1 Then
                    '   tridimensional
                    Call f655(hom, px0, py0, pz0, couleurr, couleurv, couleurb, ltype, symA0)
                    hom(1, 1) = hom(2, 1) + px0 : hom(1, 2) = hom(2, 2) + py0 : hom(1, 3) = hom(2, 3) + pz0
                End If
            End If
ceh:    Next si
        ' Closing here ends the output, so poutxt cannot be written to again after this call.
        poutxt.Close()
    End Sub

End Class
