' Finds how far the 3D object described by the command records in sybdo reaches from the origin,
' and stores the largest absolute coordinate in largetot. Each record is a two-letter code
' followed by four argument strings. Arguments that contain letters are resolved through the lpado
' name/value table, which "pa" records fill. Coordinates are mirrored, rotated with Symb6, scaled
' by grossissement and passed to f643. Positions that "wh" records save in Wh are reused by "po",
' "mo", "dr" and "pg", and only "id" and "dr" points widen the tracked extents.
Option Strict Off
Option Explicit On
Partial Public Class Form1
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Resets the shared lpado, Lpa1 and Wh tables at the start, so parameters and saved positions
	''' from an earlier pass cannot affect this one.
	''' </summary>
	Private Sub objet3dminimaxi_bis()
		Dim ib, ia, finmemfin, finmem, icon, ob, ic As Integer
		Dim t, u, p, o As Double
		Dim Azz As Double
		Dim Byy As Double
		Dim Cwz As Double
		Dim Dtt As Double
		Dim ar, p1, q As Double
		Dim p11, p13, p14, r, s, Xx, Yy, Zz As Double

		Dim a, b, c, d, e As Double
		Dim Tt As String
		Dim Ordre, icpa As Integer
		Dim llh As Integer
		Dim ep, d2d3, xd, yd As Double
		Dim j, k0, k2, m, n As Integer
		Dim dc As Double
		Dim uu As String
		Dim nt, up As Integer
		Dim V1(,) As Double
		Dim k, t1 As Integer
		Dim wally, wallx, wallz As Double
		Dim dep1 As Double
		Dim Gx, Gy, Gz, dax, day, daz, dx1, dy1, dz1 As Double
		Dim obje As Integer
		obje = 1
		If pointswhere3D = True Then
			obje = 1
		Else
			obje = 0
		End If
		Dim champ33, champ3, champ6, champ7, champ71 As String
		Dim L0, L1, L2, L3 As String
		Dim Axx, Ayy, Cxx, Cyy, Ezz, Cwxz, Chry, Chrx, dv As Double
		Dim tailleimage As Double = 1.5
		tailleimage = taillewhere3D
		Dim dlargimage As Long
		dlargimage = 1
		If epaisseur3D = True Then
			dlargimage = 2
		Else
			dlargimage = 1
		End If
		Dim Ind, dimp As Integer
		Dim trlast As Boolean
		Dim Vertex(), view1, dj As Double
		Dim pl, ot, cd, wid As Double
		Dim pa() As String
		Dim grossissement, symxx, symyy, symzz, te, asxx, asyy, ascxz, aschry, acha, teint, teflag, tefond As Double
		' V1 is passed to every f643 call in this method.
		ReDim V1(20, 3)
		ep = 1
		t1 = 0
		grossissement = grossissement3D
		' te gates processing: while it is 0, every record except "th" is skipped.
		te = 1
		symxx = 1
		' Each factor is -1 when the axis is mirrored; only im, id, mo, dr, tr, t1 and t2
		' coordinates are multiplied by it.
		If symetrieX3D = True Then
			symxx = -1
		End If
		symyy = 1
		If symetrieY3D = True Then
			symyy = -1
		End If
		symzz = 1
		If symetrieZ3D = True Then
			symzz = -1
		End If


		Azz = 0
		Byy = 0
		Cwz = 0
		b = 0
		' Preparatory rotation code 2 gives 90 degrees and 3 gives -90; 1 or any other value
		' leaves b at 0. A value of ±90 also swaps the planes that e and d rotate below.
		If rotationpreparatoire3D = 1 Then
			b = 0
		End If
		If rotationpreparatoire3D = 2 Then
			b = 90
		End If
		If rotationpreparatoire3D = 3 Then
			b = -90
		End If
		d = rotationX3D
		e = rotationY3D
		c = rotationXY3D

		Cwxz = 0
		Chry = 0
		Chrx = 0
		a = 0
		asxx = 255
		asyy = 255
		ascxz = 255
		uu = ""
		llh = 1

		Dim dx2, dy2, dz2 As Double
		Dim ns As Integer = 1
		Dim ot1, ot2 As Double
		Dim largx As Double = 0
		Dim largx1 As Double = 0
		Dim largy As Double = 0
		Dim largy0 As Double = 0
		Dim largz As Double = 0
		Dim largz1 As Double = 0

		nt = 1
		Lpa1 = 0
		' Only the first 500 parameter rows and 300 Wh rows are cleared.
		For k = 1 To 500
			lpado(k, 1) = ""
			lpado(k, 2) = ""
		Next
		For k = 1 To 300
			Wh(k, 1) = 0
			Wh(k, 2) = 0
			Wh(k, 3) = 0
		Next
		' k is advanced by 4 inside the loop, so each record uses five slots: the code at k and
		' its arguments at k+1 to k+4. A record at slot 1 fills slots 1 to 5, and the next code is
		' read at 6.
		For k = 1 To syb1
			champ7 = sybdo(k)
			' Chars(0) throws on an empty or Nothing entry, and the Catch skips just that one
			' slot.
			Try
				champ71 = champ7.Chars(0)
			Catch Ex As Exception
				GoTo suite1
			End Try

			' Entries starting with "!", a space or nothing are passed over one slot at a time,
			' without consuming arguments.
			If champ71 = "!" Or champ71 = " " Or champ71 = vbNullString Then
			Else
				' Only the first two characters form the code, so "drxx" is treated as "dr".
				champ7 = champ7.Chars(0) & champ7.Chars(1)
				L0 = sybdo(k + 1)
				L1 = sybdo(k + 2)
				L2 = sybdo(k + 3)
				L3 = sybdo(k + 4)
				k = k + 4
				' "th" only sets te back to 1 and does nothing else.
				If champ7 = "th" Then
					te = 1
				Else
					If te = 0 Then GoTo suite1
					If champ7 = "re" Then GoTo suite1
					' "po" jumps to suite without parsing its arguments numerically.
					If champ7 = "po" Then
					Else
						If champ7 = "ba" Or champ7 = "b1" Or champ7 = "b2" Or champ7 = "b3" Or champ7 = "b4" Or champ7 = "b5" Then GoTo suite1
						If champ7 = "pl" Or champ7 = "p1" Or champ7 = "p2" Or champ7 = "p3" Then GoTo suite1
						If champ7 = "eq" Or champ7 = "e1" Or champ7 = "e2" Or champ7 = "e3" Then GoTo suite1

						' An L0 that starts with "wh" names a saved Wh row, so numeric parsing is
						' bypassed.
						If champ7 = "mo" Or champ7 = "dr" Or champ7 = "pg" Then
							If Len(L0) > 1 Then
								champ33 = Microsoft.VisualBasic.Left(L0, 1) + Mid(L0, 2, 1)
								If champ33 = "wh" Then GoTo suite
							End If
						End If
						' These codes use their raw argument strings, which are handled after
						' suite.
						If champ7 = "pa" Or champ7 = "ca" Or champ7 = "wh" Or champ7 = "if" Then GoTo suite
						If champ7 = "pg" Then
							' A polygon record with L3 below 1 skips parsing; L3 = 0 still
							' restores the start point below.
							If Val(L3) < 1 Then GoTo suite
						End If
						p11 = Len(L0)
						If L0 = "-1" Then
						Else
							For j = 0 To p11 - 1
								' A single letter anywhere makes the argument a parameter name
								' instead of a number.
								If Char.IsLetter(L0, j) Then GoTo tpa
							Next
						End If

						Axx = Val(L0)
						GoTo j1

tpa:
						' The first matching name wins. An argument such as "-r" matches the row
						' named "r" and takes the negated value, so with ("r","5") Axx becomes -5.
						' If no row matches, Axx keeps its value from the previous record.
						For j = 1 To Lpa1
							If lpado(j, 1) = L0 Then
								Axx = Val(lpado(j, 2))
								Exit For
							ElseIf Microsoft.VisualBasic.Left(L0, 1) = "-" Then
								icpa = Len(L0)
								champ3 = ""
								For m = 1 To icpa - 1
									champ3 = champ3 + Mid(L0, m + 1, 1)
								Next
								If lpado(j, 1) = champ3 Then
									Axx = -Val(lpado(j, 2))
									Exit For
								End If
							End If
						Next

j1:
						p11 = Len(L1)

						For j = 0 To p11 - 1
							If Char.IsLetter(L1, j) Then GoTo tpa1

						Next
						Cxx = Val(L1)
						GoTo j2
tpa1:
						For j = 1 To Lpa1
							If lpado(j, 1) = L1 Then
								Cxx = Val(lpado(j, 2))
								Exit For
							ElseIf Microsoft.VisualBasic.Left(L1, 1) = "-" Then
								icpa = Len(L1)
								champ3 = ""
								For m = 1 To icpa - 1
									champ3 = champ3 + Mid(L1, m + 1, 1)
								Next
								If lpado(j, 1) = champ3 Then
									Cxx = -Val(lpado(j, 2))
									Exit For
								End If
							End If
						Next

j2:

						p11 = Len(L2)

						For j = 0 To p11 - 1
							If Char.IsLetter(L2, j) Then GoTo tpa2
						Next
						Ezz = Val(L2)
						GoTo j3

tpa2:
						For j = 1 To Lpa1
							If lpado(j, 1) = L2 Then
								Ezz = Val(lpado(j, 2))
								Exit For
							ElseIf Microsoft.VisualBasic.Left(L2, 1) = "-" Then
								icpa = Len(L2)
								champ3 = ""
								For m = 1 To icpa - 1
									champ3 = champ3 + Mid(L2, m + 1, 1)
								Next
								If lpado(j, 1) = champ3 Then
									Ezz = -Val(lpado(j, 2))
									Exit For
								End If
							End If
						Next


j3:
						p11 = Len(L3)

						For j = 0 To p11 - 1
							If Char.IsLetter(L3, j) Then GoTo tpa3
						Next

						dv = Val(L3)
						GoTo j4
tpa3:
						' Unlike the first three arguments, L3 has no minus handling, so "-name"
						' leaves dv unchanged.
						For j = 1 To Lpa1
							If lpado(j, 1) = L3 Then
								dv = Val(lpado(j, 2))
								Exit For
							End If
						Next

j4:
						' "tr" with a first argument of -1 reuses the current point G as its
						' centre, so it skips the transformations.
						trlast = (champ7 = "tr" And Axx = -1)
						If trlast Then GoTo suite
						If champ7 = "pr" Then GoTo suite
						If champ7 = "im" Or champ7 = "id" Or champ7 = "mo" Or champ7 = "dr" Or champ7 = "tr" Or champ7 = "t1" Or champ7 = "t2" Then
							Axx = Axx * symxx
							Cxx = Cxx * symyy
							Ezz = Ezz * symzz
						End If
						' Rotations are applied in the order e, d, b, c, and that order changes
						' the result. Symb6 receives the angle in radians and the coordinate pair,
						' and the rotated pair is read back from ot1 and ot2.
						If e <> 0 Then
							If b = 90 Or b = -90 Then
								wid = Axx
								ot = Ezz
								ot1 = Axx
								ot2 = Ezz
								a = (e * Math.PI / 180)
								Symb6(a, ot, wid, ot1, ot2)
								Axx = ot1
								Ezz = ot2
							Else
								wid = Cxx
								ot = Ezz
								ot1 = Cxx
								ot2 = Ezz
								a = (e * Math.PI / 180)
								Symb6(a, ot, wid, ot1, ot2)
								Cxx = ot1
								Ezz = ot2
							End If

						End If
						If d <> 0 Then
							If b = 90 Or b = -90 Then
								wid = Cxx
								ot = Ezz
								ot1 = Cxx
								ot2 = Ezz
								a = (d * Math.PI / 180)
								Symb6(a, ot, wid, ot1, ot2)
								Cxx = ot1
								Ezz = ot2
							Else
								wid = Axx
								ot = Ezz
								ot1 = Axx
								ot2 = Ezz
								a = (d * Math.PI / 180)
								Symb6(a, ot, wid, ot1, ot2)
								Axx = ot1
								Ezz = ot2
							End If

						End If
						' b and c both rotate the X–Y pair, applied after the e and d rotations.
						If b <> 0 Then
							wid = Axx
							ot = Cxx
							ot1 = Axx
							ot2 = Cxx

							a = (b * Math.PI / 180)
							Symb6(a, ot, wid, ot1, ot2)
							Axx = ot1
							Cxx = ot2
						End If
						If c <> 0 Then
							wid = Axx
							ot = Cxx
							ot1 = Axx
							ot2 = Cxx

							a = (c * Math.PI / 180)
							Symb6(a, ot, wid, ot1, ot2)
							Axx = ot1
							Cxx = ot2
						End If
					End If
suite:
					' The index is read from the third character onward, whatever the first two
					' are. For example, "wh12" selects Wh row 12, and G is loaded from it.
					If champ7 = "po" Then
						icpa = Len(L0)
						champ3 = ""
						For m = 2 To icpa - 1
							champ3 = champ3 + Mid(L0, m + 1, 1)
						Next
						wh1 = Val(champ3)
						Gx = Wh(wh1, 1)
						Gy = Wh(wh1, 2)
						Gz = Wh(wh1, 3)
					End If
					' Stores the current Chrx, Chry, Cwxz position in row Val(L0).
					If champ7 = "wh" Then
						Axx = Val(L0)
						Wh(Axx, 1) = Chrx
						Wh(Axx, 2) = Chry
						Wh(Axx, 3) = Cwxz
					End If

					' Rows are appended. Because lookups stop at the first match, a later "pa"
					' with an existing name never takes effect.
					If champ7 = "pa" Then
						Lpa1 = Lpa1 + 1
						lpado(Lpa1, 1) = L0
						lpado(Lpa1, 2) = L1
					End If
					If champ7 = "pr" Then
						Ob_pr(Axx, Cxx, lpado, Lpa1)
					End If
					' The value goes into both ep and Ordre.
					If champ7 = "pe" Then
						ep = dv
						Ordre = dv
					End If
					' Line code 1 maps to llh 1, 4 to 3 and 8 to 2; any other value leaves llh
					' unchanged.
					If champ7 = "li" Then
						If dv = 1 Then llh = 1
						If dv = 4 Then llh = 3
						If dv = 8 Then llh = 2
					End If


					If champ7 = "if" Then	'comparaison parametre
						Ob_if(L0, L1, L2, lpado, Lpa1, te)
					End If
					If champ7 = "ca" Then	'calcul
						Ob_ca(L0, L1, L2, L3, lpado, Lpa1, Wh)
					End If
					' The point is offset from the Chrx/Chry/Cwxz position and sent with ic = 1;
					' it does not widen the extents.
					If champ7 = "im" Then
						Gx = Chrx + Axx * grossissement
						Gy = Chry + Cxx * grossissement
						Gz = Cwxz + Ezz * grossissement
						ic = 1
						f643(V1, ic, Gx, Gy, Gz, Chrx, Chry, Cwxz)
					End If

					' The extents start at 0, so the origin always lies within them. Points at x =
					' 3 and x = -7 give largx 3 and largx1 -7.
					If champ7 = "id" Then
						Gx = Chrx + Axx * grossissement
						Gy = Chry + Cxx * grossissement
						Gz = Cwxz + Ezz * grossissement
						ic = 2
						If largx < (Gx + Azz) Then largx = (Gx + Azz)
						If largx1 > (Gx + Azz) Then largx1 = (Gx + Azz)
						If largy < (Gy + Byy) Then largy = (Gy + Byy)
						If largy0 > (Gy + Byy) Then largy0 = (Gy + Byy)
						If largz < (Gz + Cwz) Then largz = (Gz + Cwz)
						If largz1 > (Gz + Cwz) Then largz1 = (Gz + Cwz)

						f643(V1, ic, Gx, Gy, Gz, Chrx, Chry, Cwxz)

					End If
					' L3 is the vertex number. L3 = 1 saves the first vertex and restarts ic at 1,
					' and each later vertex increments ic. L3 = 0 moves G back to the saved first
					' vertex without calling f643. Polygon points do not widen the extents.
					If champ7 = "pg" Then
						If Val(L3) > 0 Then

							champ3 = ""
							If Len(L0) > 1 Then
								champ3 = Microsoft.VisualBasic.Left(L0, 1) + Mid(L0, 2, 1)
							End If
							If champ3 = "wh" Then
								icpa = Len(L0)
								champ3 = ""
								For m = 2 To icpa - 1
									champ3 = champ3 + Mid(L0, m + 1, 1)
								Next
								wh1 = Val(champ3)
								Gx = Wh(wh1, 1)
								Gy = Wh(wh1, 2)
								Gz = Wh(wh1, 3)
							Else
								Gx = Xx + Axx * grossissement
								Gy = Yy + Cxx * grossissement
								Gz = Zz + Ezz * grossissement
							End If

							If Val(L3) = 1 Then
								xd = Gx
								yd = Gy
								dc = Gz
								dep1 = Gx
								wally = Gy
								wallz = Gz
								ic = 0
							End If
							ic = ic + 1

							f643(V1, ic, Gx, Gy, Gz, Chrx, Chry, Cwxz)
						End If

						If Val(L3) = 0 Then
							ib = 0
							Gx = dep1
							Gy = wally
							Gz = wallz
						End If
						If Val(L3) = -1 Then
						End If
						If Val(L3) = -2 Then
						End If

					End If


					' "mo" sends its point with ic = 1 and does not change the extents.
					If champ7 = "mo" Then
						champ3 = ""
						If Len(L0) > 1 Then
							champ3 = Microsoft.VisualBasic.Left(L0, 1) + Mid(L0, 2, 1)
						End If
						If champ3 = "wh" Then
							icpa = Len(L0)
							champ3 = ""
							For m = 2 To icpa - 1
								champ3 = champ3 + Mid(L0, m + 1, 1)
							Next
							wh1 = Val(champ3)
							Gx = Wh(wh1, 1)
							Gy = Wh(wh1, 2)
							Gz = Wh(wh1, 3)
						Else
							Gx = Xx + Axx * grossissement
							Gy = Yy + Cxx * grossissement
							Gz = Zz + Ezz * grossissement
						End If
						ic = 1
						f643(V1, ic, Gx, Gy, Gz, Chrx, Chry, Cwxz)
					End If

					' "dr" sends its point with ic = 2 and, like "id", widens the extents.
					If champ7 = "dr" Then
						champ3 = ""
						If Len(L0) > 1 Then
							champ3 = Microsoft.VisualBasic.Left(L0, 1) + Mid(L0, 2, 1)
						End If
						If champ3 = "wh" Then
							icpa = Len(L0)
							champ3 = ""
							For m = 2 To icpa - 1
								champ3 = champ3 + Mid(L0, m + 1, 1)
							Next
							wh1 = Val(champ3)
							Gx = Wh(wh1, 1)
							Gy = Wh(wh1, 2)
							Gz = Wh(wh1, 3)
						Else
							Gx = Xx + Axx * grossissement
							Gy = Yy + Cxx * grossissement
							Gz = Zz + Ezz * grossissement
						End If


						ic = 2
						If largx < (Gx + Azz) Then largx = (Gx + Azz)
						If largx1 > (Gx + Azz) Then largx1 = (Gx + Azz)
						If largy < (Gy + Byy) Then largy = (Gy + Byy)
						If largy0 > (Gy + Byy) Then largy0 = (Gy + Byy)
						If largz < (Gz + Cwz) Then largz = (Gz + Cwz)
						If largz1 > (Gz + Cwz) Then largz1 = (Gz + Cwz)

						f643(V1, ic, Gx, Gy, Gz, Chrx, Chry, Cwxz)

					End If

					' Sets the centre that a following t2 builds on.
					If champ7 = "tr" Then
						If trlast Then
							dax = Gx
							day = Gy
							daz = Gz
						Else
							dax = Xx + Axx * grossissement
							day = Yy + Cxx * grossissement
							daz = Zz + Ezz * grossissement
						End If
					End If
					' t1 holds the first half-vector, scaled but not offset.
					If champ7 = "t1" Then
						dx1 = Axx * grossissement
						dy1 = Cxx * grossissement
						dz1 = Ezz * grossissement
					End If

					' Traces a closed outline centre+v1, centre+v2, centre−v1, centre−v2, then
					' back to centre+v1. A centre at 0 with v1 = (2,0,0) and v2 = (0,1,0) gives
					' (2,0,0), (0,1,0), (-2,0,0), (0,-1,0), (2,0,0). These corners do not widen
					' the extents.
					If champ7 = "t2" Then
						dx2 = Axx * grossissement
						dy2 = Cxx * grossissement
						dz2 = Ezz * grossissement
						Gx = dax + dx1
						Gy = day + dy1
						Gz = daz + dz1

						xd = Gx
						yd = Gy
						dc = Gz
						ic = 1
						f643(V1, ic, Gx, Gy, Gz, Chrx, Chry, Cwxz)
						Gx = dax + dx2
						Gy = day + dy2
						Gz = daz + dz2
						ic = 2
						f643(V1, ic, Gx, Gy, Gz, Chrx, Chry, Cwxz)

						Gx = dax - dx1
						Gy = day - dy1
						Gz = daz - dz1
						ic = 2
						f643(V1, ic, Gx, Gy, Gz, Chrx, Chry, Cwxz)

						Gx = dax - dx2
						Gy = day - dy2
						Gz = daz - dz2
						ic = 2
						f643(V1, ic, Gx, Gy, Gz, Chrx, Chry, Cwxz)

						Gx = dax + dx1
						Gy = day + dy1
						Gz = daz + dz1
						ic = 2
						f643(V1, ic, Gx, Gy, Gz, Chrx, Chry, Cwxz)

					End If

				End If
			End If
suite1:
		Next

		' largetot is the largest coordinate, in absolute value, on any axis.
		dj = Math.Max(Math.Abs(largx), Math.Abs(largx1))
		' With largx 3, largx1 -7 and largy 5, the X step gives 7 and the Y step keeps it at 7.
		largetot = dj
		dj = Math.Max(Math.Abs(largy), Math.Abs(largy0))
		If largetot < dj Then largetot = dj
		dj = Math.Max(Math.Abs(largz), Math.Abs(largz1))
		If largetot < dj Then largetot = dj


	End Sub
End Class
