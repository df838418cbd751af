' Builds a text file of numeric settings, one value per line, in the dossinstal folder.
' prepapoutres creates the file through poutxt and calls objet3dminimaxi_bis. It then writes a
' block tagged 1 with view, text and window values. When the grid is on, it adds a block tagged 2.
' The order of the WriteLine calls is the file layout, so moving one shifts every later value.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Windows.Forms
Imports System.Object
Imports System.String
Imports System.IO
Imports CvrtFileFormat
Partial Public Class Form1
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Class-level writer; each call to prepapoutres makes a new one that overwrites poutres.txt.
	''' </summary>
	Private poutxt As System.IO.StreamWriter
	''' <summary>
	''' Read after objet3dminimaxi_bis; zero keeps ntraceface at its default of 400.
	''' </summary>
	Private largetot As Double

	Private Sub prepapoutres()
		Dim dk As Integer
		Dim Linwidth, Laser, Grille, nptmax, nbpticmax, itracepoint, i, j, k, l, kx, ll As Integer
		Dim nlign As Integer = 0
		Dim distigene As Integer = 6
		Dim tag As Long
		Dim eclaircie, nbptmax, ntraceface, nbptitre, typetri As Integer
		Dim nbptmax2 As Integer = 1
		Dim hauttexte As Double
		Dim hauttext As Integer
		Dim increment, longueur, largeur, rotn As Integer
		Dim tailletext, helasvg, helasvg1, hauttitr, eclaitexte, affilettre As Integer
		Dim coulortext, epaisseurtext As Integer
		Dim coultitr, epaissltitr As Integer
		Dim hauttextvert, largtextvert As Integer
		Dim coultextvert, epaissltextvert As Integer
		Dim Touches_3D2 As Integer
		Dim largfenetre, hautfenetre As Integer
		Dim lgfen As Integer = 409
		Dim htfen As Integer = 124
		Dim i1 As Integer
		Dim l1, k1 As Integer
		Dim angle As Double


		largfenetre = 952
		hautfenetre = 667

		Touches_3D2 = 0
		' Boolean options become 0/1 integers because the file holds only numbers.
		If affichetouches3D Then
			Touches_3D2 = 1
		Else
			Touches_3D2 = 0
		End If

		itracepoint = 1
		i1 = 1
		helasvg = -1000
		helasvg1 = 1000
		hauttitr = -5000
		tailletext = 45
		Dim coultextkg As Integer = 10
		hauttext = 20
		epaisseurtext = 2
		Dim hautvert As Integer = 25
		epaissltextvert = 2
		eclaircie = 0
		ntraceface = 400
		Dim ns1 As Integer = 0
		Dim ns2 As Integer = 0
		Dim ns3 As Integer = 0

		Grille = 1
		If grille3D Then Grille = 1 Else Grille = 0

		' CInt rounds to the nearest integer, sending halves to the even one, so 2.5 becomes 2.
		increment = CInt(increment3D)
		longueur = CInt(longueur3D)
		largeur = CInt(largeur3D)
		rotn = CInt(rotationauto3D)

		poutxt = New StreamWriter(dossinstal & "\poutres.txt")
		objet3dminimaxi_bis()

		' A nonzero largetot is widened by five percent; for example, 1000 gives 1050.
		If largetot <> 0 Then ntraceface = CInt(largetot * 1.05)
		poutxt.WriteLine("1")
		poutxt.WriteLine(i1)
		poutxt.WriteLine(itracepoint)
		poutxt.WriteLine(ntraceface)
		poutxt.WriteLine(helasvg)
		poutxt.WriteLine(helasvg1)
		poutxt.WriteLine(hauttitr)
		poutxt.WriteLine(tailletext)
		poutxt.WriteLine(coultextkg)
		poutxt.WriteLine(hauttext)
		poutxt.WriteLine(epaisseurtext)
		poutxt.WriteLine(hautvert)
		poutxt.WriteLine(epaissltextvert)
		poutxt.WriteLine(lgfen)
		poutxt.WriteLine(htfen)
		poutxt.WriteLine(largfenetre)
		poutxt.WriteLine(hautfenetre)
		poutxt.WriteLine(Touches_3D2)
		poutxt.WriteLine(rotn)
		poutxt.WriteLine(eclaircie)
		poutxt.WriteLine(ns1)
		poutxt.WriteLine(ns2)
		poutxt.WriteLine(ns3)
		' The tag-2 grid block is written only when the grid is on, so a reader of the file must
		' treat it as optional.
		If Grille = 1 Then
			poutxt.WriteLine("2")
			poutxt.WriteLine(51)
			poutxt.WriteLine(51)
			poutxt.WriteLine(51)
			poutxt.WriteLine(longueur)
			poutxt.WriteLine(largeur)
			poutxt.WriteLine(increment)
			poutxt.WriteLine(Grille)
		End If

		ll = 1
		If pointswhere3D Then
			ll = 1
		Else
			ll = 0
		End If

		hauttexte = taillewhere3D

		tag = 1
		If epaisseur3D Then tag = 2 Else tag = 1

	End Sub

End Class
