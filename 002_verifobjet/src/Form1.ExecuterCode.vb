' Runs single steps of a small script against a variable table held in Lpado, where column 1 is a
' name, column 2 is its value, and rows 1 to Lpa1 are filled. Ob_if turns two operands into
' numbers and sets Ifthen to 1 or 0 by a comparison operator. Ob_ca turns its operands into
' numbers the same way, applies an arithmetic or trigonometric operator, and writes the result
' under the name Ps1do. When Ob_ca's second argument starts with "wh", it instead reads point
' coordinates from Wh and stores a length, coordinate or difference. Lpa1 must equal the filled
' row count, because Ob_ca may increase it.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
#Region " Executer Code "
    Sub Ob_if(ByRef Ps1do, ByRef Ps2do, ByRef Ps3do, ByRef Lpado, ByRef Lpa1, ByRef Ifthen)
        Dim Ps1 As Double, Ps3 As Double
        Dim Wh_1 As String
        Dim I As Integer, K As Integer
        Dim Lf As Integer, J As Integer
        ' An operand with no letter is read as a number by Val. Any operand that contains a letter
        ' is looked up by name, so "2.5" gives 2.5 and "L1" gives L1's stored value.
        For K = 0 To Len(Ps1do) - 1
            If Char.IsLetter(Ps1do, K) = True Then Exit For
        Next
        ' K ends at Len only when the loop finishes without Exit For, which means no letter was
        ' found.
        If K > Len(Ps1do) - 1 Then
            Ps1 = Val(Ps1do)
        Else
            For I = 1 To Lpa1
                If Lpado(I, 1) = Ps1do Then
                    Ps1 = Val(Lpado(I, 2))
                    Exit For
                ElseIf Ps1do.Chars(0) = "-" Then
                    Lf = Len(Ps1do)
                    Wh_1 = ""
                    For J = 1 To Lf - 1
                        Wh_1 = Wh_1 & Ps1do.Chars(J)
                    Next
                    If Lpado(I, 1) = Wh_1 Then
                        Ps1 = -Val(Lpado(I, 2))
                        Exit For
                    End If
                End If
            Next
        End If
        For K = 0 To Len(Ps3do) - 1
            If Char.IsLetter(Ps3do, K) = True Then Exit For
        Next
        If K > Len(Ps3do) - 1 Then
            Ps3 = Val(Ps3do)
        Else
            For I = 1 To Lpa1
                If Lpado(I, 1) = Ps3do Then
                    Ps3 = Val(Lpado(I, 2))
                    Exit For
                ElseIf Ps3do.Chars(0) = "-" Then
                    Lf = Len(Ps3do)
                    Wh_1 = ""
                    For J = 1 To Lf - 1
                        Wh_1 = Wh_1 & Ps3do.Chars(J)
                    Next
                    If Lpado(I, 1) = Wh_1 Then
                        Ps3 = -Val(Lpado(I, 2))
                        Exit For
                    End If
                End If
            Next
        End If
        ' Ifthen starts at 0, so an operator not listed below always yields 0.
        Ifthen = 0
        If Ps2do = "=" Then If Ps1 = Ps3 Then Ifthen = 1
        If Ps2do = "<>" Then If Ps1 <> Ps3 Then Ifthen = 1
        If Ps2do = "<" Then If Ps1 < Ps3 Then Ifthen = 1
        If Ps2do = "<=" Then If Ps1 <= Ps3 Then Ifthen = 1
        If Ps2do = ">" Then If Ps1 > Ps3 Then Ifthen = 1
        If Ps2do = ">=" Then If Ps1 >= Ps3 Then Ifthen = 1
    End Sub
    ''' <summary>
    ''' Sets the variable Ps1do to Ps2do Ps3do Ps4do, or to a measure of the points named in Ps2do
    ''' and Ps3do, then stores it in the table.
    ''' </summary>
    Sub Ob_ca(ByRef Ps1do, ByRef Ps2do, ByRef Ps3do, ByRef Ps4do, ByRef Lpado, ByRef Lpa1, ByRef Wh)
        Dim Ps1 As Double, Ps2 As Double, I As Integer, K As Integer
        Dim Wh_1 As String, Lf As Integer, A As Double
        Dim x1 As Double, x2 As Double, y1 As Double, y2 As Double, z1 As Double, z2 As Double
        Dim Ip1 As Integer, Ip2 As Integer, Ipa1 As Integer
        ' For a Ps2do shorter than two characters, Wh_1 stays Nothing. It then fails the "wh" test
        ' and the code takes the arithmetic path.
        If Len(Ps2do) > 1 Then
            Wh_1 = Ps2do.Chars(0) & Ps2do.Chars(1)
        End If
        ' === Formulaire Mot-cle -> Point
        If Wh_1 = "wh" Then
            ' The digits after "wh" give the row of Wh to read, so "wh12" reads Wh(12, 1) through
            ' Wh(12, 3).
            K = Len(Ps2do)
            Wh_1 = ""
            For I = 2 To K - 1
                Wh_1 = Wh_1 & Ps2do.Chars(I)
            Next
            Ip1 = Val(Wh_1)
            x1 = Wh(Ip1, 1)
            y1 = Wh(Ip1, 2)
            z1 = Wh(Ip1, 3)
            ' When Ps3do does not name a point, x2, y2 and z2 stay 0. VL then gives the distance
            ' from the origin, and DX gives the absolute value of x1.
            If Len(Ps3do) > 1 Then
                Wh_1 = Ps3do.Chars(0) & Ps3do.Chars(1)
            End If
            If Wh_1 = "wh" Then
                K = Len(Ps3do)
                Wh_1 = ""
                For I = 2 To K - 1
                    Wh_1 = Wh_1 & Ps3do.Chars(I)
                Next
                Ip2 = Val(Wh_1)
                x2 = Wh(Ip2, 1)
                y2 = Wh(Ip2, 2)
                z2 = Wh(Ip2, 3)
            End If
            ' For example, the points (0,0,0) and (3,4,0) give VL = 5, DX = 3 and DY = 4.
            If Ps4do = "VL" Then A = Math.Sqrt((x2 - x1) ^ 2 + (y2 - y1) ^ 2 + (z2 - z1) ^ 2)
            If Ps4do = "PX" Then A = x1
            If Ps4do = "PY" Then A = y1
            If Ps4do = "PZ" Then A = z1
            If Ps4do = "DX" Then A = Math.Abs(x2 - x1)
            If Ps4do = "DY" Then A = Math.Abs(y2 - y1)
            If Ps4do = "DZ" Then A = Math.Abs(z2 - z1)
            ' Replaces the row of Ps1do if it exists, else appends one. Lpado must have room past
            ' Lpa1.
            For Ipa1 = 1 To Lpa1
                If Lpado(Ipa1, 1) = Ps1do Then Exit For
            Next
            If Ipa1 > Lpa1 Then Lpa1 += 1
            Lpado(Ipa1, 1) = Ps1do
            Lpado(Ipa1, 2) = Val(A)
            Exit Sub
        End If
        ' Arithmetic path. Ps2do is the left operand and Ps4do is the right operand, and both are
        ' resolved like the operands in Ob_if.
        K = Len(Ps2do)
        For I = 0 To K - 1
            If Char.IsLetter(Ps2do, I) = True Then Exit For
        Next
        If I > K - 1 Then
            Ps1 = Val(Ps2do)
        Else
            For Ipa1 = 1 To Lpa1
                If Lpado(Ipa1, 1) = Ps2do Then
                    Ps1 = Val(Lpado(Ipa1, 2))
                    Exit For
                ElseIf Ps2do.Chars(0) = "-" Then
                    Lf = Len(Ps2do)
                    Wh_1 = ""
                    For K = 1 To Lf - 1
                        Wh_1 = Wh_1 & Ps2do.Chars(K)
                    Next
                    If Lpado(Ipa1, 1) = Wh_1 Then
                        Ps1 = -Val(Lpado(Ipa1, 2))
                        Exit For
                    End If
                End If
            Next
        End If
        K = Len(Ps4do)
        For I = 0 To K - 1
            If Char.IsLetter(Ps4do, I) = True Then Exit For
        Next
        If I > K - 1 Then
            Ps2 = Val(Ps4do)
        Else
            For Ipa1 = 1 To Lpa1
                If Lpado(Ipa1, 1) = Ps4do Then
                    Ps2 = Val(Lpado(Ipa1, 2))
                    Exit For
                ElseIf Ps4do.Chars(0) = "-" Then
                    Lf = Len(Ps4do)
                    Wh_1 = ""
                    For K = 1 To Lf - 1
                        Wh_1 = Wh_1 & Ps4do.Chars(K)
                    Next
                    If Lpado(Ipa1, 1) = Wh_1 Then
                        Ps2 = -Val(Lpado(Ipa1, 2))
                        Exit For
                    End If
                End If
            Next
        End If
        ' A division by Ps2 = 0 follows Double rules. SQR and the trigonometric operators use only
        ' Ps1. TAN, SIN and COS take degrees, so SIN of 30 gives 0.5. ATN, ASN and ACS return
        ' degrees. An unlisted operator leaves A at 0.
        If Ps3do = "/" Then A = Ps1 / Ps2
        If Ps3do = "*" Then A = Ps1 * Ps2
        If Ps3do = "+" Then A = Ps1 + Ps2
        If Ps3do = "-" Then A = Ps1 - Ps2
        If Ps3do = "^" Then A = Ps1 ^ Ps2
        If Ps3do = "SQR" Then A = Math.Sqrt(Ps1)
        If Ps3do = "TAN" Then A = Math.Tan(Ps1 * Math.PI / 180)
        If Ps3do = "SIN" Then A = Math.Sin(Ps1 * Math.PI / 180)
        If Ps3do = "COS" Then A = Math.Cos(Ps1 * Math.PI / 180)
        If Ps3do = "ATN" Then A = Math.Atan(Ps1) * 180 / Math.PI
        If Ps3do = "ASN" Then A = Math.Asin(Ps1) * 180 / Math.PI
        If Ps3do = "ACS" Then A = Math.Acos(Ps1) * 180 / Math.PI
        If Ps3do = "ABS" Then A = Math.Abs(Ps1)
        If Ps3do = "INT" Then A = Int(Ps1)
        ' When no name matches, the loop leaves Ipa1 at Lpa1 + 1. The new row goes there and Lpa1
        ' is raised to count it.
        For Ipa1 = 1 To Lpa1
            If Lpado(Ipa1, 1) = Ps1do Then Exit For
        Next
        If Ipa1 > Lpa1 Then Lpa1 += 1
        Lpado(Ipa1, 1) = Ps1do
        Lpado(Ipa1, 2) = Val(A)
    End Sub
#End Region

End Class
