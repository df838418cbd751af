' Builds and outputs 3D arcs from point rows stored in c3d, where rows are indexed by point number
' and columns 1 to 3 hold x, y and z. calcularc fills the rows between the first and last points
' by repeated bisection around the centre (x1, y1, z1), calling f258865 for each new point and
' tracking filled rows in fait1. opgl1 then writes consecutive point pairs to poutxt as coloured
' segments, taking the colour from Rgb_a98. Ob_pr separately appends a profile's dimensions to the
' parameter table Lpa.
Option Strict Off
Option Explicit On 
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.IO
Imports Microsoft.Win32
Partial Public Class Form1
	Inherits System.Windows.Forms.Form
	' declaration de la procedure calcularc
    Private Sub f258865(ByRef fait1 As Object, ByRef c3d As Object, ByRef ndarc As Object, ByRef naarc As Object, ByRef x1 As Object, ByRef y1 As Object, ByRef z1 As Object, ByRef x2 As Object, ByRef y2 As Object, ByRef z2 As Object, ByRef agx As Object, ByRef agz As Object, ByRef agd As Object, ByRef nrarc As Object, ByRef op As Object, ByRef s1 As Object)
        ' The midpoint of the two known rows gives the direction of the new point. The 0.1 nudges
        ' stop the Atan divisions below from dividing by zero.
        x2 = (c3d(ndarc, 1) + c3d(naarc, 1)) / 2
        y2 = (c3d(ndarc, 2) + c3d(naarc, 2)) / 2
        z2 = (c3d(ndarc, 3) + c3d(naarc, 3)) / 2
        If x2 = x1 Then x2 = x2 + 0.1
        If y2 = y1 Then y2 = y2 + 0.1
        If z2 = z1 Then z2 = z2 + 0.1

        ' agx is the angle in the xy plane and agd the elevation. Atan only returns angles between
        ' -pi/2 and pi/2, so s1 flips the result when the midpoint lies at smaller x than the
        ' centre.
        agx = Math.Atan((y2 - y1) / (x2 - x1))
        agz = Math.Atan((z2 - z1) / (x2 - x1))
        agd = Math.Atan((z2 - z1) / ((x2 - x1) / Math.Cos(agx)))
        If x2 > x1 Then
            s1 = 1
        Else
            s1 = -1
        End If

        ' The new point is placed at distance op from the centre along that direction. For
        ' example, with the centre at the origin, op = 1 and midpoint (2, 0, 0), y2 and z2 are
        ' nudged to 0.1, agx = agd ≈ 0.05 and s1 = 1, giving a point ≈ (1, 0.05, 0.05).
        c3d(nrarc, 1) = x1 + op * Math.Cos(agd) * Math.Cos(agx) * s1
        c3d(nrarc, 2) = y1 + op * Math.Cos(agd) * Math.Sin(agx) * s1
        c3d(nrarc, 3) = z1 + op * Math.Sin(agd) * s1
        fait1(nrarc) = 1
    End Sub

    Private Sub calcularc(ByRef nseg As Object, ByRef nseg1 As Object, ByRef nseg2 As Object, ByRef i As Object, ByRef j As Object, ByRef fait1 As Object, ByRef c3d As Object, ByRef ndarc As Object, ByRef naarc As Object, ByRef x1 As Object, ByRef y1 As Object, ByRef z1 As Object, ByRef x2 As Object, ByRef y2 As Object, ByRef z2 As Object, ByRef agx As Object, ByRef agz As Object, ByRef agd As Object, ByRef nrarc As Object, ByRef op As Object, ByRef s1 As Object)
        nseg1 = Int(nseg / 2)
        nseg2 = (nseg - nseg1) / 8
        If nseg2 < 1 Then
            nseg2 = nseg1 + 1
        Else
            nseg2 = nseg1 + Int(nseg2)
        End If
        ' Only the two end rows start as known. They must already hold coordinates.
        For i = 1 To nseg
            fait1(i) = 0
        Next i
        fait1(1) = 1
        fait1(nseg) = 1
        ' The radius is the distance from the centre to the first point, so every generated point
        ' lies at that same distance.
        op = Math.Sqrt((c3d(1, 1) - x1) ^ 2 + (c3d(1, 2) - y1) ^ 2 + (c3d(1, 3) - z1) ^ 2)
        ndarc = 1
        naarc = nseg
SUITE:
        ' This bisects toward ndarc. For example, with nseg = 9, rows 5, 3 and 2 are filled in
        ' turn, and the loop stops once nrarc is adjacent to ndarc.
        nrarc = (ndarc + naarc) \ 2
        Call f258865(fait1, c3d, ndarc, naarc, x1, y1, z1, x2, y2, z2, agx, agz, agd, nrarc, op, s1)
        Do While nrarc - ndarc > 1
            naarc = nrarc
            nrarc = (ndarc + naarc) \ 2
            Call f258865(fait1, c3d, ndarc, naarc, x1, y1, z1, x2, y2, z2, agx, agz, agd, nrarc, op, s1)
        Loop
        ' Finds the first unfilled row at or after ndarc, uses the row before it as the new start
        ' and the next filled row as the new end, then bisects again. The sub ends when no
        ' unfilled row remains.
        For i = ndarc To nseg
            If fait1(i) <> 0 Then GoTo NONRENTREE
            ndarc = i - 1
            For j = i To nseg
                If fait1(j) = 1 Then
                    naarc = j
                    GoTo SUITE
                End If
            Next j
NONRENTREE:
        Next i

    End Sub
    ' fin de calcularc

    ' declaration de la Subroutine OPGL1 
    Private Sub opgl1(ByRef j As Object, ByRef m3d As Object, ByRef c3d As Object, ByRef opgl As Object, ByRef pentcaval2 As Object, ByRef peno As Object, ByRef rb1 As Object, ByRef rb2 As Object, ByRef rb3 As Object, ByRef tyrgb As Object, ByRef nseg As Object, ByRef opx As Object, ByRef opy As Object, ByRef opz As Object, ByRef ep_gl As Object)
        ' Nothing is written unless opgl is 1.
        If opgl = 1 Then
            pentcaval2 = peno
            Rgb_a98(pentcaval2, rb1, rb2, rb3, rgb, rgbstand, tyrgb)
            ' Each of the nseg - 1 consecutive point pairs becomes one record: "5", the three
            ' colour components, "1", ep_gl, then both endpoints shifted by opx, opy and opz. In
            ' each endpoint x is negated and y and z are swapped.
            For j = 1 To nseg - 1
                m3d(1, 1) = c3d(j, 1) - opx
                m3d(2, 1) = c3d(j + 1, 1) - opx
                m3d(1, 2) = c3d(j, 2) - opy
                m3d(2, 2) = c3d(j + 1, 2) - opy
                m3d(1, 3) = c3d(j, 3) - opz
                m3d(2, 3) = c3d(j + 1, 3) - opz
                poutxt.WriteLine("5")
                poutxt.WriteLine(rb1)
                poutxt.WriteLine(rb2)
                poutxt.WriteLine(rb3)
                poutxt.WriteLine("1")
                poutxt.WriteLine(ep_gl)
                poutxt.WriteLine(-m3d(1, 1))
                poutxt.WriteLine(m3d(1, 3))
                poutxt.WriteLine(m3d(1, 2))
                poutxt.WriteLine(-m3d(2, 1))
                poutxt.WriteLine(m3d(2, 3))
                poutxt.WriteLine(m3d(2, 2))
            Next j
        End If

    End Sub
    ' fin de OPGL1

    ' declaration de la Recherche des paramètres
    Private Sub Ob_pr(ByRef Ps1 As Object, ByRef Ps2 As Object, ByRef Lpa As Object, ByRef Lpa1 As Object)
        Dim PS As Integer
        Dim nu As Integer
        Dim h As Double
        Dim tx As Double
        Dim ph1 As Double
        Dim nc As String
        Dim ty As Double
        Dim b As Double
        Dim t As Double
        Dim BF As Double
        Dim hf As Double
        Dim Sx As Double
        Dim ixb As Double
        Dim vy As Double
        PS = Ps1
        nu = Ps2
        ph1 = TableauDeStruct(Ps1).poid
        ty = TableauDeStruct(Ps1).section
        tx = TableauDeStruct(Ps1).peinture
        nc = TableauDeStruct(Ps1).nom
        h = TableauDeStruct(Ps1).hauteur
        b = TableauDeStruct(Ps1).largeur
        t = TableauDeStruct(Ps1).ame
        BF = TableauDeStruct(Ps1).aile
        Sx = TableauDeStruct(Ps1).Ix
        ixb = TableauDeStruct(Ps1).IxV
        hf = TableauDeStruct(Ps1).Yx
        vy = TableauDeStruct(Ps1).YxV
        ' Lpa1 is the last filled row and is incremented before each write. Four name and value
        ' rows are added, with names suffixed by Ps2.
        Lpa1 = Lpa1 + 1
        Lpa(Lpa1, 1) = "pht" & nu
        Lpa(Lpa1, 2) = h
        Lpa1 = Lpa1 + 1
        Lpa(Lpa1, 1) = "plg" & nu
        Lpa(Lpa1, 2) = b
        Lpa1 = Lpa1 + 1
        Lpa(Lpa1, 1) = "pam" & nu
        Lpa(Lpa1, 2) = t
        Lpa1 = Lpa1 + 1
        Lpa(Lpa1, 1) = "pai" & nu
        Lpa(Lpa1, 2) = BF
    End Sub
    ' fin de Recherche des paramètres

    'Debut des declarations de la Subroutine Rgb_A98
    Private Sub Rgb_a98(ByRef Pentcaval2 As Object, ByRef Rb1 As Object, ByRef Rb2 As Object, ByRef Rb3 As Object, ByRef rgb As Object, ByVal rgbstand As Object, ByVal tyrgb As Object)
        ' When tyrgb is 0, rgb holds fractions that are scaled to 0 to 255. Otherwise the rgbstand
        ' values are copied unchanged.
        If tyrgb = 0 Then
            Rb1 = rgb(Pentcaval2, 1) * 255
            Rb2 = rgb(Pentcaval2, 2) * 255
            Rb3 = rgb(Pentcaval2, 3) * 255
        Else
            Rb1 = rgbstand(Pentcaval2, 1)
            Rb2 = rgbstand(Pentcaval2, 2)
            Rb3 = rgbstand(Pentcaval2, 3)
        End If
    End Sub
    ' fin des declarations de la Subroutine Rgb_A98

    'Fin des Sub

End Class
