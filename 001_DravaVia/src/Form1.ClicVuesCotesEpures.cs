using System;
using System.Diagnostics;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
	public partial class Form1
	{
		/// <summary>
		/// Clicks of the views: the visualisation window (CLIP), the plane of the QQ view (3
		/// points), the rotation point of the dynamic 3D view (DYNA) and the slices (TR*).
		/// </summary>
		private bool ClicVues(MouseEventArgs e)
		{
			switch (TypSaisie)
			{
				case "CLIP":
					// First corner; MouseMove draws the rubber window from mouseX1/mouseY1.
					cliX1 = e.X;
					cliY1 = e.Y;
					TypSaisie = "CLIP1";
					Module1.MouseMo = 0;
					return true;
				case "CLIP1":
					// regenere clips to (cliX1, cliY1) with the width cliX2 and height cliY2.
					cliX2 = Math.Abs(e.X - cliX1);
					cliY2 = Math.Abs(e.Y - cliY1);
					cliX1 = Math.Min(e.X, cliX1);
					cliY1 = Math.Min(e.Y, cliY1);
					Cliping = 1;
					FinMode();
					return true;
				case "QQ":
					if (PickPoint(e) == 0)
						return true;
					QQ1x = x;
					QQ1y = y;
					QQ1z = z;
					TypSaisie = "QQ1";
					StatusBarPanel1.Text = " Cliquer sur le POINT qui donne l'AXE X ... ";
					return true;
				case "QQ1":
					if (PickPoint(e) == 0)
						return true;
					QQ2x = x;
					QQ2y = y;
					QQ2z = z;
					TypSaisie = "QQ2";
					StatusBarPanel1.Text = " Cliquer sur un 3ème POINT du PLAN ... ";
					return true;
				case "QQ2":
					if (PickPoint(e) == 0)
						return true;
					QQ3x = x;
					QQ3y = y;
					QQ3z = z;
					QQencours = 1.0;
					TrancheQQ = Convert.ToDouble(NumericUpDown15.Value);
					typdess = "QQ";
					FinMode();
					return true;
				case "DYNA":
					// As SRDynaMacro, about the picked point, with the axes in poutres.txt.
					if (PickPoint(e) == 0)
						return true;
					opx = x;
					opy = y;
					opz = z;
					prepapoutres();
					Opgl = 1;
					epure();
					q = Conversion.Val(TextBox3.Text) / 50.0;
					repXYZopengl();
					Opgl = 0;
					poutxt.Close();
					FinMode();
					Process.Start(Module1.dossinstal + "\\Dyna3D.exe");
					return true;
				case "TR1P":
				case "TR1L":
				case "TR1T":
				case "TR2P":
				case "TR2L":
				case "TR2T":
					// DebutTranche showed the whole model in 3D. TR1 makes a slice of Tranche mm
					// centred on the picked point, TR2 one of Tranche mm from the picked point (the
					// low level, the nearest point); the bounds are strict, hence 1 mm more each side.
					if (PickPoint(e) == 0)
						return true;
					RecupTranche();
					typdess = typdessori;
					char sens = TypSaisie[3];
					q = sens == 'P' ? z : (sens == 'L' ? y : x);
					int bas = (int)Math.Round(TypSaisie[2] == '1' ? q - Tranche / 2.0 : q) - 1;
					int haut = bas + Tranche + 2;
					bool d3 = typdess == "3D";
					if (sens == 'P')
					{
						if (d3) { Niveaub3D = bas; Niveauh3D = haut; TrancheV3D = 1; }
						else { Niveaub = bas; Niveauh = haut; TrancheV = 1; }
						Button67.Text = "Desactiver";
						Button67.Visible = true;
					}
					if (sens == 'L')
					{
						if (d3) { Longbas3D = bas; Longhaut3D = haut; TrancheH3D = 1; }
						else { Longbas = bas; Longhaut = haut; TrancheH = 1; }
						Button70.Text = "Desactiver";
						Button70.Visible = true;
					}
					if (sens == 'T')
					{
						if (d3) { Largau3D = bas; Lardroi3D = haut; TrancheT3D = 1; }
						else { Largau = bas; Lardroi = haut; TrancheT = 1; }
						Button73.Text = "Desactiver";
						Button73.Visible = true;
					}
					FinMode();
					Ntranche_sub();
					return true;
			}
			return false;
		}

		/// <summary>
		/// Clicks of the dimensioning: 2 points then the position of the dimension line (COTEH,
		/// COTEV, COTEB; a following slanted dimension keeps the offset of the first), 2 points of a
		/// dimension line (COTELG), the positions of a label, a text or an axis marker (COTELT), and
		/// the dimension whose text moves (JUSTICOTE). The dimension modes stay on until Button127.
		/// </summary>
		private bool ClicCotes(MouseEventArgs e)
		{
			int k;
			switch (TypSaisie)
			{
				case "COTEH":
				case "COTEV":
				case "COTEB":
				case "COTELG":
					k = PickPoint(e);
					if (k == 0)
						return true;
					x1 = x;
					y1 = y;
					z1 = z;
					Elastique(k);
					TypSaisie += "1";
					StatusBarPanel1.Text = " Cliquer sur 2ème POINT ... ";
					return true;
				case "COTEH1":
				case "COTEV1":
				case "COTEB1":
				case "COTELG1":
					if (PickPoint(e) == 0)
						return true;
					x2 = x;
					y2 = y;
					z2 = z;
					TypSaisie = TypSaisie.Substring(0, TypSaisie.Length - 1);
					if (TypSaisie == "COTELG")
						stockCOTELG();
					else if (TypSaisie == "COTEB" && FirstB == 1)
						stockCOTEB();
					else
					{
						TypSaisie += "2";
						FilElastique = 0;
						StatusBarPanel1.Text = " Cliquer sur la POSITION de la COTE ... ";
						return true;
					}
					regenere();
					StatusBarPanel1.Text = " Cliquer sur 1er POINT ... ";
					return true;
				case "COTEH2":
				case "COTEV2":
				case "COTEB2":
					PosiH = e.X;
					PosiV = e.Y;
					if (TypSaisie == "COTEH2")
						stockCOTEH();
					if (TypSaisie == "COTEV2")
						stockCOTEV();
					if (TypSaisie == "COTEB2")
					{
						stockCOTEB();
						FirstB = 1;
					}
					TypSaisie = TypSaisie.Substring(0, 5);
					regenere();
					StatusBarPanel1.Text = " Cliquer sur 1er POINT ... ";
					return true;
				case "COTELT":
				case "COTELT1":
					// LabTxt 4: the label then the end of its leader; 5: the text; 7: the axis
					// marker, whose text RepAxe is known. The text of 4 and 5 is typed in TextBox1
					// (Enter: TextBox1_KeyPress stores it).
					if (TypSaisie == "COTELT")
					{
						PosiH = e.X;
						PosiV = e.Y;
					}
					else
					{
						PosiH2 = e.X;
						PosiV2 = e.Y;
					}
					if (LabTxt == 7)
					{
						stockCOTELT();
						FinMode();
					}
					else if (LabTxt == 4 && TypSaisie == "COTELT")
					{
						TypSaisie = "COTELT1";
						StatusBarPanel1.Text = " Cliquer sur 2ème POINT du REPERE ... ";
					}
					else
					{
						TypSaisie = "COTELT2";
						StatusBarPanel1.Text = " Taper le TEXTE puis Entrée ... ";
						TextBox1.Text = "";
						Panel15.Visible = true;
						TextBox1.Focus();
					}
					return true;
			}
			switch (TypModif)
			{
				case "JUSTICOTE":
					// The text of a dimension goes from the middle (Lorg 0) to the first end (30),
					// the second end (90) and back; a text (type 5) changes side (1 or 5).
					k = PickMarker(e, 998.0);
					if (k == 0)
						return true;
					k = (int)Math.Round(axym[k, 6]) - 2;
					if (Co3s[k + 1] < 4)
						Co3s[k + 17] = Co3s[k + 17] == 0.0 ? 30.0 : (Co3s[k + 17] == 30.0 ? 90.0 : 0.0);
					if (Co3s[k + 1] == 5)
						Co3s[k + 11] = 6.0 - Co3s[k + 11];
					FinMode();
					return true;
			}
			return false;
		}

		/// <summary>
		/// Clicks of the window selection (RECELA: two corners, then modifglobale by TypGlobe, or
		/// the offsets of a move or block copy in Panel3), the laser station points one by one
		/// (TOPCON) and the selection of bars (SELECBARRES); a click in the void ends a series.
		/// </summary>
		private bool ClicBlocs(MouseEventArgs e)
		{
			int k;
			switch (TypSaisie)
			{
				case "RECELA":
					BGx = e.X;
					BGy = e.Y;
					TypSaisie = "RECELA1";
					Module1.MouseMo = 0;
					return true;
				case "RECELA1":
					HDx = e.X;
					HDy = e.Y;
					// The corners as clicked: TypGlobe 100 sorts the laser points by this direction.
					BGxOri = BGx;
					HDxOri = HDx;
					Qec1 = 0;
					StatusBarPanel1.Text = "";
					if (TypGlobe == 12 | TypGlobe == 13 | TypGlobe == 14)
					{
						// Enter in NumericUpDown5 moves (DEPLAGLOBE) or copies (DEPLACOPIE) the block.
						TypSaisie = Deplacopie == 1 ? "DEPLACOPIE" : "DEPLAGLOBE";
						Label2.Text = "Dépla. X ";
						NumericUpDown3.Value = 0M;
						Label3.Text = "Dépla. Y ";
						NumericUpDown4.Value = 0M;
						Label4.Text = "Dépla. Z ";
						NumericUpDown5.Value = 0M;
						GroupBox6.Text = Deplacopie == 1 ? " Copie du bloc " : " Déplacement ";
						Panel3.Visible = true;
						PanneauDevant(Panel3, EventArgs.Empty);
						NumericUpDown3.Focus();
						NumericUpDown3.Select(0, 10);
						return true;
					}
					TypSaisie = "";
					modifglobale();
					return true;
				case "TOPCON":
					// Numbered as the window series of modifglobale (TypGlobe 100).
					if (PickPoint(e) == 0)
					{
						FinMode();
						Button110.Visible = true;
						return true;
					}
					Topcon1 = checked(Topcon1 + 1);
					IncrTopcon = checked(IncrTopcon + 1);
					Topcon[Topcon1, 1] = IncrTopcon;
					Topcon[Topcon1, 2] = x;
					Topcon[Topcon1, 3] = y;
					Topcon[Topcon1, 4] = z;
					Label33.Text = Conversions.ToString(Topcon1);
					NumericUpDown24.Value = new decimal(IncrTopcon);
					return true;
			}
			switch (TypModif)
			{
				case "SELECBARRES":
					k = PickMarker(e, 996.0);
					if (k != 0)
					{
						Sb1 = checked(Sb1 + 1);
						SelecBarre[Sb1] = axym[k, 6];
						return true;
					}
					FinMode();
					// The bars of a block (MenuItem99): no lines are selected with them.
					if (SelecBaBloc == 1)
						FinBloc();
					return true;
			}
			return false;
		}

		/// <summary>
		/// Writes the block selected for MenuItem99 and says so, as MenuItem99 does without a
		/// selection.
		/// </summary>
		private void FinBloc()
		{
			StockeBloc();
			SelecBaBloc = 0;
			Module1.MsStyle = Conversions.ToString(3);
			Module1.MsQuest = "Le bloc  " + chemin + "  est créé !";
			My.MyProject.Forms.MyMsgBox.ShowDialog();
		}

		/// <summary>
		/// Clicks of the point entry and the edits of the épure: the reference point of the
		/// repetitions (Panel2 and Button141) and of the typed points, lines and moves (Panel3 and
		/// NumericUpDown5), the line to put points on (SL) or to divide (DIV), a point moved onto
		/// another, put on a line end, erased or levelled; a line or dimension recoloured, restyled,
		/// erased (or taken into a block), duplicated, cut, or whose colour is taken.
		/// </summary>
		private bool ClicEpures(MouseEventArgs e)
		{
			int k, n;
			switch (TypSaisie)
			{
				case "X":
				case "Y":
				case "Z":
				case "LX":
				case "LY":
				case "LZ":
					if (PickPoint(e) == 0)
						return true;
					Label5.Text = "Dist. " + TypSaisie.Substring(TypSaisie.Length - 1);
					Button141.Visible = true;
					Panel2.Visible = true;
					NumericUpDown6.Focus();
					NumericUpDown6.Select(0, 10);
					return true;
				case "RPTX":
				case "RPTY":
				case "RPTZ":
					// The same steps again from the new reference point.
					if (PickPoint(e) == 0)
						return true;
					TypSaisie = TypSaisie.Substring(3);
					Button141_Click(null, EventArgs.Empty);
					return true;
				case "SL":
				case "DIV":
				case "DIV2":
					k = PickPoint(e);
					if (k == 0)
						return true;
					x1 = x;
					y1 = y;
					z1 = z;
					Elastique(k);
					TypSaisie = TypSaisie == "SL" ? "SL0" : "DIV0";
					StatusBarPanel1.Text = " Cliquer sur EXTREMITE de la LIGNE ... ";
					return true;
				case "SL0":
				case "DIV0":
					// The line x1..z2: Button141 puts points at the distances of Panel2 (SL1),
					// NumericUpDown8 divides it (DIV1).
					if (PickPoint(e) == 0)
						return true;
					x2 = x;
					y2 = y;
					z2 = z;
					FilElastique = 0;
					if (TypSaisie == "SL0")
					{
						TypSaisie = "SL1";
						Label5.Text = "Distance";
						Button141.Visible = true;
						Panel2.Visible = true;
						NumericUpDown6.Focus();
						NumericUpDown6.Select(0, 10);
						return true;
					}
					TypSaisie = "DIV1";
					Panel4.Visible = true;
					NumericUpDown8.Focus();
					NumericUpDown8.Select(0, 10);
					return true;
				case "XYZ":
				case "LXYZ":
				case "MPT":
					if (PickPoint(e) == 0)
						return true;
					Label2.Text = TypSaisie == "MPT" ? "Dépla. X " : "Dist. X ";
					Label3.Text = TypSaisie == "MPT" ? "Dépla. Y " : "Dist. Y ";
					Label4.Text = TypSaisie == "MPT" ? "Dépla. Z " : "Dist. Z ";
					GroupBox6.Text = TypSaisie == "XYZ" ? " Crée Point " : (TypSaisie == "LXYZ" ? " Crée Ligne " : " Déplace Point ");
					NumericUpDown3.Value = new decimal(TypSaisie == "XYZ" ? Qdx1 : (TypSaisie == "LXYZ" ? Qlx1 : 0.0));
					NumericUpDown4.Value = new decimal(TypSaisie == "XYZ" ? Qdy1 : (TypSaisie == "LXYZ" ? Qly1 : 0.0));
					NumericUpDown5.Value = new decimal(TypSaisie == "XYZ" ? Qdz1 : (TypSaisie == "LXYZ" ? Qlz1 : 0.0));
					Panel3.Visible = true;
					PanneauDevant(Panel3, EventArgs.Empty);
					NumericUpDown3.Focus();
					NumericUpDown3.Select(0, 10);
					return true;
				case "MPTBIS":
					k = PickPoint(e);
					if (k == 0)
						return true;
					x1 = x;
					y1 = y;
					z1 = z;
					Elastique(k);
					TypSaisie = "MPTBIS1";
					StatusBarPanel1.Text = " Cliquer sur NOUVELLE POSITION du POINT ... ";
					return true;
				case "MPTBIS1":
					if (PickPoint(e) == 0)
						return true;
					Qdepx = x - x1;
					Qdepy = y - y1;
					Qdepz = z - z1;
					x = x1;
					y = y1;
					z = z1;
					deplaceMPT();
					FinMode();
					return true;
				case "POSEPOINT":
					if (PickPoint(e) == 0)
						return true;
					epu1 = checked(epu1 + 1);
					for (j = 1; j <= 13; j++)
						epu[epu1, j] = 0.0;
					epu[epu1, 1] = x;
					epu[epu1, 2] = y;
					epu[epu1, 3] = z;
					PosiPointFait = 1;
					FinMode();
					return true;
				case "EFPT":
				case "ARASE":
					if (PickPoint(e) == 0)
						return true;
					if (TypSaisie == "ARASE")
					{
						// The point and the line ends on it go to the level typed.
						Module1.MsTitre = " Araser ";
						My.MyProject.Forms.MyMsgBox.Text = Module1.MsTitre;
						Module1.MsStyle = Conversions.ToString(1);
						Module1.MsDeci = Ndecimale;
						Module1.MsQuest = "\n NIVEAU Z ?";
						Module1.MsInput = z;
						Module1.MsBtResu = 0;
						My.MyProject.Forms.MyMsgBox.ShowDialog();
						if (Module1.MsBtResu == 9)
							return true;
						Qdepx = 0.0;
						Qdepy = 0.0;
						Qdepz = Module1.MsInput - z;
						deplaceMPT();
						FinMode();
						return true;
					}
					for (n = epu1; n >= 1; n--)
					{
						if (epu[n, 7] == 0.0 & Math.Round(epu[n, 1], 1) == Math.Round(x, 1) & Math.Round(epu[n, 2], 1) == Math.Round(y, 1) & Math.Round(epu[n, 3], 1) == Math.Round(z, 1))
							break;
					}
					if (n == 0)
						return true;
					i = n;
					modifpour3D2();
					FinMode();
					return true;
			}
			switch (TypModif)
			{
				case "EFLG":
					if (SelecEpuBloc == 1)
					{
						// The lines of a block (MenuItem99), ended by a click in the void.
						k = PickMarker(e, 0.0);
						if (k != 0)
						{
							Epu1Bloc = checked(Epu1Bloc + 1);
							EpuBloc[Epu1Bloc] = axym[k, 6];
							return true;
						}
						FinMode();
						FinBloc();
						return true;
					}
					k = PickMarker(e, 0.0, 998.0, 999.0);
					if (k == 0)
						return true;
					n = (int)Math.Round(axym[k, 6]);
					double genre = GenreMarque(k);
					if (genre == 0.0)
					{
						i = n;
						modifpour3D2();
					}
					if (genre == 998.0)
					{
						// Records of 20 values, 17 for an axis marker, 15 + length for a label or text.
						n -= 2;
						k = Co3s[n + 1] == 7.0 ? 17 : (Co3s[n + 1] == 4.0 | Co3s[n + 1] == 5.0 ? 15 + (int)Math.Round(Co3s[n + 15]) : 20);
						Array.Copy(Co3s, n + 1 + k, Co3s, n + 1, Nco3s - n - k);
						Nco3s -= k;
					}
					if (genre == 999.0)
					{
						// Records of 70 values in Polyg.
						Array.Copy(Polyg, n * 70 + 1, Polyg, (n - 1) * 70 + 1, (Polyg1 - n) * 70);
						Polyg1 = checked(Polyg1 - 1);
					}
					FinMode();
					return true;
				case "COUL":
				case "TRAIT":
				case "COUTRASIZE":
				case "L7":
				case "PIPET":
				case "PIPETC":
				case "PIPETV":
				case "DECLI":
					k = PickMarker(e, TypModif == "COUTRASIZE" | TypModif == "PIPET" ? new[] { 0.0, 998.0 } : new[] { 0.0 });
					if (k == 0)
						return true;
					i = (int)Math.Round(axym[k, 6]);
					if (GenreMarque(k) == 998.0)
					{
						// Pen (and size, or line type for type 6) of a dimension record.
						n = i - 2;
						n += Co3s[n + 1] < 4.0 ? 15 : 9;
						if (TypModif == "PIPET")
							PlumeEnCours = (int)Math.Round(Co3s[n]);
						else
						{
							Co3s[n] = PlumeEnCours;
							Co3s[n + 1] = Co3s[i - 1] == 6.0 ? LigneEnCours : CsizeEnCours;
						}
					}
					else if (TypModif == "COUL")
						epu[i, 8] = PlumeEnCours;
					else if (TypModif == "TRAIT" | TypModif == "COUTRASIZE")
					{
						if (TypModif == "COUTRASIZE")
							epu[i, 8] = PlumeEnCours;
						if (epu[i, 7] == 1.0 | epu[i, 7] == 2.0)
						{
							epu[i, 7] = LigneEnCours;
							epu[i, 9] = EpEnCours;
						}
					}
					else if (TypModif == "L7")
					{
						Module1.MsTitre = " Dupliquer la ligne ";
						My.MyProject.Forms.MyMsgBox.Text = Module1.MsTitre;
						Module1.MsStyle = Conversions.ToString(0);
						Module1.MsQuest = "Dupliquer selon ?";
						Module1.MsNBt = 3;
						Module1.MsBtLab[1] = "X";
						Module1.MsBtLab[2] = "Y";
						Module1.MsBtLab[3] = "Z";
						Module1.MsBtFocus = 1;
						Module1.MsBtResu = 0;
						My.MyProject.Forms.MyMsgBox.ShowDialog();
						SensDupli = Module1.MsBtLab[Module1.MsBtResu];
						Module1.MsStyle = Conversions.ToString(11);
						Module1.MsDeci = Ndecimale;
						Module1.MsQuest = "\n DISTANCE ?";
						Module1.MsInput = DeplXYZ;
						My.MyProject.Forms.MyMsgBox.ShowDialog();
						DeplXYZ = Module1.MsInput;
						DupliquePLAN();
					}
					else if (TypModif == "PIPET")
						PlumeEnCours = (int)Math.Round(epu[i, 8]);
					else if (TypModif == "PIPETC" | TypModif == "PIPETV")
					{
						n = (int)Math.Round(epu[i, 8]);
						if (TypModif == "PIPETC")
							CacheCoul = n;
						else
							VoitCoul = n;
						Button b = TypModif == "PIPETC" ? Button226 : Button227;
						b.Text = "N° " + Conversions.ToString(n);
						b.BackColor = Color.FromArgb((int)Math.Round(rgbstand[n, 1]), (int)Math.Round(rgbstand[n, 2]), (int)Math.Round(rgbstand[n, 3]));
					}
					else if (TypModif == "DECLI")
					{
						Nepu = i;
						TypModif = "DECLI1";
						StatusBarPanel1.Text = " Cliquer sur la LIGNE ou le POINT de COUPE ... ";
						return true;
					}
					if (TypModif == "PIPET")
					{
						ChercheCoul();
						Button109.Enabled = true;
					}
					FinMode();
					return true;
				case "DECLI1":
					// Line Nepu cut at the foot of the point picked, or where the line picked
					// crosses it.
					x1 = epu[Nepu, 1];
					y1 = epu[Nepu, 2];
					z1 = epu[Nepu, 3];
					x2 = epu[Nepu, 4];
					y2 = epu[Nepu, 5];
					z2 = epu[Nepu, 6];
					if (PickPoint(e) != 0)
					{
						x3 = x;
						y3 = y;
						z3 = z;
						Ht_triangle();
					}
					else
					{
						k = PickMarker(e, 0.0);
						if (k == 0)
							return true;
						n = (int)Math.Round(axym[k, 6]);
						x3 = epu[n, 1];
						y3 = epu[n, 2];
						z3 = epu[n, 3];
						x4 = epu[n, 4];
						y4 = epu[n, 5];
						z4 = epu[n, 6];
						Interlignes_3d();
						if (Trouve == 0.0)
							return true;
					}
					epu1 = checked(epu1 + 1);
					for (j = 1; j <= 13; j++)
						epu[epu1, j] = epu[Nepu, j];
					epu[epu1, 1] = Xx;
					epu[epu1, 2] = Yy;
					epu[epu1, 3] = Zz;
					epu[Nepu, 4] = Xx;
					epu[Nepu, 5] = Yy;
					epu[Nepu, 6] = Zz;
					FinMode();
					return true;
			}
			return false;
		}
	}
}
