using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
	public partial class Form1
	{
		// First pick of a two-pick ISICAL mode (node, bar or table row).
		private int IsiClic;

		/// <summary>
		/// Clicks of ISICAL: the nodes and bars of the frame and its 2D plane, the supports, end
		/// releases, tension-only bars and profiles, the geometry edits, the loads (typed by hand,
		/// distributed case by case, crane), the result picks, and the placing, moving and erasing
		/// of the result tables with the bar or nodes each table studies. A click in the void ends
		/// a series of picks.
		/// </summary>
		private bool ClicIsical(MouseEventArgs e)
		{
			int k, n;
			switch (TypSaisie)
			{
				case "NOEUDISI":
					if (PickPoint(e) == 0)
						return true;
					x1 = x;
					y1 = y;
					z1 = z;
					SRpointsISI();
					Label169.Text = Conversions.ToString(N1i);
					// Nodes taken from node 1 by a coordinate, or the bracing plane (Panel37).
					if (N1i == 1)
					{
						Button414.Visible = true;
						Button415.Visible = true;
						Button416.Visible = true;
						Button487.Visible = true;
					}
					if (RajNoeud == 1.0)
					{
						// One node added to a frame already in 2D (Button468).
						RajNoeud = 0.0;
						Noeuds3Den2D();
						FinIsi();
						return true;
					}
					regenere();
					StatusBarPanel1.Text = " Cliquer 1 POINT pour créer un NOEUD de CALCUL  N° " + Conversions.ToString(checked(N1i + 1));
					return true;
				case "BARREISI":
				case "BARREISI1":
					k = PickMarker(e, 992.0);
					if (k == 0)
						return true;
					n = checked((int)Math.Round(axym[k, 6]));
					if (TypSaisie == "BARREISI")
					{
						IsiClic = n;
						ElastiqueMarque(k);
						TypSaisie = "BARREISI1";
						StatusBarPanel1.Text = " Saisir point FIN de la BARRE N° " + Conversions.ToString(checked(B1i + 1));
						return true;
					}
					if (n == IsiClic)
						return true;
					B1i = checked(B1i + 1);
					BB1[B1i, 1] = IsiClic;
					BB1[B1i, 2] = n;
					Label171.Text = Conversions.ToString(B1i);
					TypSaisie = "BARREISI";
					regenere();
					StatusBarPanel1.Text = " Saisir point DEPART de la BARRE N° " + Conversions.ToString(checked(B1i + 1));
					return true;
				case "POSINOEUDISI0":
				case "POSINOEUDISI1":
					// Two points of the base of the 2D frame: épure points or nodes.
					k = PickPoint(e);
					if (k == 0)
					{
						n = PickMarker(e, 992.0);
						if (n == 0)
							return true;
						n = checked((int)Math.Round(axym[n, 6]));
						x = NN3d[n, 1];
						y = NN3d[n, 2];
						z = NN3d[n, 3];
					}
					if (TypSaisie == "POSINOEUDISI0")
					{
						Stx0 = x;
						Sty0 = y;
						Stz0 = z;
						if (k != 0)
							Elastique(k);
						TypSaisie = "POSINOEUDISI1";
						StatusBarPanel1.Text = " Saisir le 2ème point de la BASE du calcul 2D... ";
						return true;
					}
					Stx1 = x;
					Sty1 = y;
					Stz1 = z;
					Noeuds3Den2D();
					ModeIsi = "2D";
					typdess = "PLAN";
					FinMode();
					Button314.Visible = true;
					return true;
				case "POSITAB":
				case "POSITABCC":
				case "POSIFLAMB":
				case "POSIDEVERSE":
				case "POSIDEVEREC3":
				case "POSIDEVERTRAEC3":
					PlaceTableau(e);
					return true;
				case "DEPLATAB":
				case "EFFATAB":
					k = TableauClic(e);
					if (k == 0)
						return true;
					if (TypSaisie == "DEPLATAB")
					{
						// The box of the table follows the cursor (MouseMove) up to the next click.
						IsiClic = k;
						Ltab2 = checked((int)Math.Round(Ana[Ftab, k, 8] / 2.0 + 5.0));
						Htab2 = checked((int)Math.Round(Ana[Ftab, k, 9] / 2.0 + 5.0));
						TypSaisie = "DEPLATAB1";
						Module1.MouseMo = 0;
						StatusBarPanel1.Text = " NOUVELLE POSITION du TABLEAU ... ";
						return true;
					}
					// Row 50 keeps the sheet's view: the tables are rows 1 to 49.
					for (n = k; n <= 48; n++)
						for (j = 1; j <= 40; j++)
							Ana[Ftab, n, j] = Ana[Ftab, checked(n + 1), j];
					for (j = 1; j <= 40; j++)
						Ana[Ftab, 49, j] = 0.0;
					FinMode();
					Panel50.Visible = true;
					return true;
				case "DEPLATAB1":
					Ana[Ftab, IsiClic, 6] = e.X / rapixP + XgmmP;
					Ana[Ftab, IsiClic, 7] = YhmmP - e.Y / rapixP;
					FinMode();
					Panel50.Visible = true;
					return true;
			}
			switch (TypModif)
			{
				case "SUPPORTISI":
					n = NoeudClic(e);
					if (n == 0)
					{
						// The supports are done: on to the next step of the calculation.
						SupportsFait = 1;
						MSJfait();
						FinMode();
						if (CaracFait == 1)
						{
							Panel43.Visible = true;
							stockeisical();
						}
						else
							Button280_Click(this, EventArgs.Empty);
						return true;
					}
					Module1.MsStyle = Conversions.ToString(0);
					Module1.MsQuest = "SUPPORT du NOEUD N° " + Conversions.ToString(n) + " :";
					Module1.MsNBt = 5;
					Module1.MsBtLab[1] = "ENCASTREMENT";
					Module1.MsBtLab[2] = "ARTICULATION FIXE";
					Module1.MsBtLab[3] = "GLISSANT en X";
					Module1.MsBtLab[4] = "GLISSANT en Y";
					Module1.MsBtLab[5] = "SANS SUPPORT";
					Module1.MsBtFocus = 2;
					Module1.MsBtResu = 0;
					My.MyProject.Forms.MyMsgBox.ShowDialog();
					if (Module1.MsBtResu < 1 || Module1.MsBtResu > 5)
						return true;
					// The node loses its support, then takes the one chosen: fixed end (NS1),
					// or blocked directions (DN1 0; 1000 is free): both, Y only (it slides
					// along X), X only.
					for (k = S1i; k >= 1; k--)
					{
						if (NS1[k] == n)
						{
							for (j = k; j <= checked(S1i - 1); j++)
								NS1[j] = NS1[checked(j + 1)];
							NS1[S1i] = 0.0;
							S1i = checked(S1i - 1);
						}
					}
					DN1[n, 1] = 1000.0;
					DN1[n, 2] = 1000.0;
					if (Module1.MsBtResu == 1)
					{
						S1i = checked(S1i + 1);
						NS1[S1i] = n;
					}
					if (Module1.MsBtResu == 2 || Module1.MsBtResu == 4)
						DN1[n, 1] = 0.0;
					if (Module1.MsBtResu == 2 || Module1.MsBtResu == 3)
						DN1[n, 2] = 0.0;
					regenere();
					return true;
				case "ARTICISI":
					k = PickMarker(e, 991.0);
					if (k == 0)
						return true;
					n = checked((int)Math.Round(axym[k, 6]));
					if (StyleArtic == 1.0)
					{
						// The end on the side of the click: end 1 is at the pixel of columns 7-8.
						j = Math.Abs(e.X - axym[k, 7]) + Math.Abs(e.Y - axym[k, 8]) < Math.Abs(axym[k, 1] - axym[k, 7]) + Math.Abs(axym[k, 2] - axym[k, 8]) ? 1 : 2;
						AR1[n, j] = 1.0 - AR1[n, j];
					}
					if (StyleArtic == 2.0)
					{
						AR1[n, 1] = 0.0;
						AR1[n, 2] = 0.0;
					}
					if (StyleArtic == 3.0)
					{
						AR1[n, 1] = 1.0;
						AR1[n, 2] = 1.0;
					}
					regenere();
					return true;
				case "BARRETENDUE":
					n = BarreClic(e);
					if (n == 0)
					{
						FinIsi();
						return true;
					}
					TEN[n, 1] = 1.0 - TEN[n, 1];
					regenere();
					return true;
				case "PROFILISI":
					n = BarreClic(e);
					if (n == 0)
					{
						// Back to the panel for another profile or the end of this step.
						FinMode();
						Panel38.Visible = true;
						return true;
					}
					TB1[n] = QC3;
					if (ModiCarac == 1)
						TB1modi[n] = 1.0;
					regenere();
					return true;
				case "PIPETBARREISI":
					n = BarreClic(e);
					if (n == 0)
						return true;
					q = n;
					PipetteCarac();
					FinMode();
					Panel38.Visible = true;
					return true;
				case "GLISSNOEUD":
				case "GLISSNOEUD1":
					if (TypModif == "GLISSNOEUD")
					{
						IsiClic = BarreClic(e);
						if (IsiClic == 0)
						{
							FinIsi();
							return true;
						}
						TypModif = "GLISSNOEUD1";
						StatusBarPanel1.Text = " Cliquer le NOEUD à GLISSER sur cette BARRE ... ";
						return true;
					}
					n = NoeudClic(e);
					if (n == 0 || (n != BB1[IsiClic, 1] && n != BB1[IsiClic, 2]))
						return true;
					// Along the bar, from its other end through the node, by Qgliss mm.
					k = checked((int)Math.Round(BB1[IsiClic, 1] == n ? BB1[IsiClic, 2] : BB1[IsiClic, 1]));
					L = Math.Sqrt(Math.Pow(NN3d[n, 1] - NN3d[k, 1], 2.0) + Math.Pow(NN3d[n, 2] - NN3d[k, 2], 2.0) + Math.Pow(NN3d[n, 3] - NN3d[k, 3], 2.0));
					for (j = 1; j <= 3; j++)
						NN3d[n, j] = Math.Round(NN3d[n, j] + (NN3d[n, j] - NN3d[k, j]) * Qgliss / L, 3);
					Noeuds3Den2D();
					TypModif = "GLISSNOEUD";
					regenere();
					StatusBarPanel1.Text = " Cliquer une BARRE concernée par un NOEUD à GLISSER ... ";
					return true;
				case "DEPLANOEUD":
					n = NoeudClic(e);
					if (n == 0)
					{
						FinIsi();
						return true;
					}
					NN3d[n, 3] = Math.Round(NN3d[n, 3] + Qgliss, 3);
					Noeuds3Den2D();
					regenere();
					return true;
				case "INSERNOEUD":
					n = BarreClic(e);
					if (n == 0)
					{
						FinIsi();
						return true;
					}
					k = checked((int)Math.Round(BB1[n, 1]));
					j = checked((int)Math.Round(BB1[n, 2]));
					L = Math.Sqrt(Math.Pow(NN3d[j, 1] - NN3d[k, 1], 2.0) + Math.Pow(NN3d[j, 2] - NN3d[k, 2], 2.0) + Math.Pow(NN3d[j, 3] - NN3d[k, 3], 2.0));
					try
					{
						q = Conversions.ToDouble(Interaction.InputBox("Distance du NOUVEAU NOEUD au NOEUD " + Conversions.ToString(k) + " en Mm (barre de " + Conversions.ToString(Math.Round(L, 0)) + ") : ", "RAJOUT d'un NOEUD sur la BARRE " + Conversions.ToString(n), Conversions.ToString(Math.Round(L / 2.0, 0)), -1, -1));
					}
					catch (Exception ex)
					{
						ProjectData.SetProjectError(ex);
						ProjectData.ClearProjectError();
						return true;
					}
					if (q <= 0.0 || q >= L)
						return true;
					x1 = NN3d[k, 1] + (NN3d[j, 1] - NN3d[k, 1]) * q / L;
					y1 = NN3d[k, 2] + (NN3d[j, 2] - NN3d[k, 2]) * q / L;
					z1 = NN3d[k, 3] + (NN3d[j, 3] - NN3d[k, 3]) * q / L;
					SRpointsISI();
					// Noeuds3Den2D runs over the nodes with j.
					k = j;
					Noeuds3Den2D();
					// The bar is cut in two: its end 2 goes to the new bar, with its release.
					B1i = checked(B1i + 1);
					BB1[B1i, 1] = N1i;
					BB1[B1i, 2] = k;
					BB1[n, 2] = N1i;
					TB1[B1i] = TB1[n];
					TEN[B1i, 1] = TEN[n, 1];
					AR1[B1i, 1] = 1.0;
					AR1[B1i, 2] = AR1[n, 2];
					AR1[n, 2] = 1.0;
					regenere();
					return true;
				case "RAJBARRE":
				case "RAJBARRE1":
					n = NoeudClic(e);
					if (n == 0)
					{
						if (TypModif == "RAJBARRE")
							FinIsi();
						return true;
					}
					if (TypModif == "RAJBARRE")
					{
						IsiClic = n;
						ElastiqueMarque(i);
						TypModif = "RAJBARRE1";
						StatusBarPanel1.Text = " Cliquer FIN de la BARRE à rajouter ... ";
						return true;
					}
					if (n == IsiClic)
						return true;
					B1i = checked(B1i + 1);
					BB1[B1i, 1] = IsiClic;
					BB1[B1i, 2] = n;
					AR1[B1i, 1] = 1.0;
					AR1[B1i, 2] = 1.0;
					TypModif = "RAJBARRE";
					regenere();
					StatusBarPanel1.Text = " Cliquer DEBUT d'une BARRE à rajouter ... ";
					return true;
				case "OTEBARREISI":
					n = BarreClic(e);
					if (n == 0)
					{
						FinIsi();
						return true;
					}
					for (j = n; j <= checked(B1i - 1); j++)
					{
						for (k = 1; k <= 2; k++)
						{
							BB1[j, k] = BB1[checked(j + 1), k];
							AR1[j, k] = AR1[checked(j + 1), k];
							TEN[j, k] = TEN[checked(j + 1), k];
						}
						TB1[j] = TB1[checked(j + 1)];
					}
					BB1[B1i, 1] = 0.0;
					BB1[B1i, 2] = 0.0;
					TB1[B1i] = 0.0;
					B1i = checked(B1i - 1);
					regenere();
					return true;
				case "CHANOEUDISI":
				case "CHABARREISI":
				case "CHAPONCBARRE":
					n = TypModif == "CHANOEUDISI" ? NoeudClic(e) : BarreClic(e);
					if (n == 0)
					{
						if (AutoCharges == 1 && RajManu == 0.0)
							LabelSuivant();
						else
							FinCharges();
						return true;
					}
					Qisi = n;
					if (AutoCharges == 1 && RajManu == 0.0)
						ChargeAuto();
					else
					{
						// A point load on a bar is at Posicha m from its node 1.
						Cee = TypModif == "CHAPONCBARRE" ? Posicha : 0.0;
						Ci = 0.0;
					}
					// The record goes after the last one of case Ncc, the later cases' records one
					// place on: B37 reads CH1 sorted by case.
					k = C4i;
					while (k > 0 && CH1[k * 6 - 5] > Ncc)
						k--;
					Array.Copy(CH1, k * 6 + 1, CH1, k * 6 + 7, checked((C4i - k) * 6));
					n = C4i;
					C4i = k;
					SRmacroCharges();
					C4i = checked(n + 1);
					regenere();
					if (RajManu == 0.0)
						StatusBarPanel2.Text = "Cas de charge N° " + Conversions.ToString(Ncc) + " - Charge N° " + Conversions.ToString(checked(QC4 + 1));
					return true;
				case "COEFFMULTISI":
					k = PickMarker(e, 991.0, 992.0);
					if (k == 0)
					{
						FinCharges();
						return true;
					}
					// The loads of case Ncc on this node (types 1-3) or bar (4-10), each once.
					Qisi = axym[k, 6];
					for (j = 1; j <= C4i; j++)
					{
						n = checked(j * 6 - 5);
						if (CH1[n] == Ncc && CH1[n + 2] == Qisi && CH1fait[j] == 0.0 && (CH1[n + 1] <= 3.0) == (GenreMarque(k) == 992.0))
						{
							CH1[n + 3] = Math.Round(CH1[n + 3] * CoeffMulti, 0);
							CH1fait[j] = 1.0;
						}
					}
					regenere();
					return true;
				case "URPONCTU":
					n = BarreClic(e);
					if (n == 0)
					{
						FinCharges();
						return true;
					}
					UrPonctuelles(n);
					regenere();
					return true;
				case "PONTAUTO":
				case "PONTAUTO1":
					n = NoeudClic(e);
					if (n == 0)
						return true;
					if (TypModif == "PONTAUTO")
					{
						J1isi = n;
						TypModif = "PONTAUTO1";
						StatusBarPanel1.Text = " Cliquer NOEUD sur EXTREMITE de CONSOLE DROITE ...";
						return true;
					}
					// The four crane cases from Ncc on, then on to the case after them.
					J2isi = n;
					Pontauto();
					QC4 = checked(QC4 + 16);
					FinMode();
					FaireManu = 1.0;
					Button294_Click(this, EventArgs.Empty);
					return true;
				case "RECHBARREISI":
					n = BarreClic(e);
					if (n == 0)
					{
						FinMode();
						return true;
					}
					StatusBarPanel2.Text = "Barre N° " + Conversions.ToString(n) + " : noeuds " + Conversions.ToString(BB1[n, 1]) + " - " + Conversions.ToString(BB1[n, 2]) + "   profil N° " + Conversions.ToString(TB1[n]);
					return true;
				case "RECHNOEUDISI":
					n = NoeudClic(e);
					if (n == 0)
					{
						FinMode();
						return true;
					}
					StatusBarPanel2.Text = "Noeud N° " + Conversions.ToString(n) + " : X=" + Conversions.ToString(NN2d[n, 1]) + " Y=" + Conversions.ToString(NN2d[n, 2]) + "   (3D " + Conversions.ToString(NN3d[n, 1]) + " , " + Conversions.ToString(NN3d[n, 2]) + " , " + Conversions.ToString(NN3d[n, 3]) + ")";
					return true;
				case "RATIOFLECHE":
				case "RATIOFLECHE1":
					n = NoeudClic(e);
					if (n == 0)
					{
						FinIsi();
						return true;
					}
					if (FlXY == 3.0 && TypModif == "RATIOFLECHE")
					{
						IsiClic = n;
						TypModif = "RATIOFLECHE1";
						StatusBarPanel1.Text = " Cliquer le 2ème NOEUD pour un DEPLACEMENT DIFFERENTIEL...";
						return true;
					}
					RatioFleche(FlXY == 3.0 ? IsiClic : n, n);
					TypModif = "RATIOFLECHE";
					return true;
				case "BARRETAB":
				case "BARRETABXY":
				case "JARRET":
				case "CLE":
				case "ASSCV":
				case "ASSPIEDS":
					// The bar studied and the node of its end nearer the click, then the table.
					k = PickMarker(e, 991.0);
					if (k == 0)
						return true;
					NbTabZ = checked((int)Math.Round(axym[k, 6]));
					j = Math.Abs(e.X - axym[k, 7]) + Math.Abs(e.Y - axym[k, 8]) < Math.Abs(axym[k, 1] - axym[k, 7]) + Math.Abs(axym[k, 2] - axym[k, 8]) ? 1 : 2;
					NTabZ = checked((int)Math.Round(BB1[NbTabZ, j]));
					PositionTableau("POSITAB");
					return true;
				case "FLAMBND":
				case "DEVND":
				case "DEVNDTRAEC3":
					// Node at the start of the member (its base), node at its end, then the bar
					// whose profile is checked.
					n = NoeudClic(e);
					if (n == 0)
						return true;
					J1isi = n;
					TypModif += "1";
					StatusBarPanel1.Text = " NOEUD de FIN de l'élément à VERIFIER ... ";
					return true;
				case "FLAMBND1":
				case "DEVND1":
				case "DEVNDTRAEC31":
					n = NoeudClic(e);
					if (n == 0 || n == J1isi)
						return true;
					J2isi = n;
					TypModif += "2";
					StatusBarPanel1.Text = " BARRE dont le PROFIL est à VERIFIER ... ";
					return true;
				case "FLAMBND12":
				case "DEVND12":
				case "DEVNDTRAEC312":
					n = BarreClic(e);
					if (n == 0)
						return true;
					Nbetu = n;
					Dev1 = J1isi;
					Dev2 = J2isi;
					if (TypModif == "FLAMBND12")
					{
						// Type 8 works out its length factor, type 9 takes it.
						L10 = 1.0;
						if (TypetableauZ == 9)
						{
							try
							{
								L10 = Conversions.ToDouble(Interaction.InputBox("Coefficient de LONGUEUR de FLAMBEMENT : ", "FLAMBEMENT", "1", -1, -1));
							}
							catch (Exception ex)
							{
								ProjectData.SetProjectError(ex);
								ProjectData.ClearProjectError();
							}
						}
						PositionTableau("POSIFLAMB");
					}
					if (TypModif == "DEVND12")
					{
						// The bars at the base and top restrain the column (FacteurKa, FacteurKb):
						// the column below the base (s) or above the top (n), the beams to the
						// left (w) or right (e), each by its far node and its number.
						for (k = 1; k <= B1i; k++)
							for (j = 1; j <= 2; j++)
							{
								double a = BB1[k, j], o = BB1[k, 3 - j];
								double dx = Math.Round(NN1[(int)o, 1] - NN1[(int)a, 1], 3), dy = NN1[(int)o, 2] - NN1[(int)a, 2];
								if (a == J1isi && dx == 0 && dy < 0) { Jis = o; Nbs = k; }
								if (a == J1isi && dx < 0) { Jisw = o; Nbsw = k; }
								if (a == J1isi && dx > 0) { Jise = o; Nbse = k; }
								if (a == J2isi && dx == 0 && dy > 0) { Jin = o; Nbn = k; }
								if (a == J2isi && dx < 0) { Jinw = o; Nbnw = k; }
								if (a == J2isi && dx > 0) { Jine = o; Nbne = k; }
							}
						PositionTableau(TypetableauZ == 15 ? "POSIDEVEREC3" : "POSIDEVERSE");
					}
					if (TypModif == "DEVNDTRAEC312")
						PositionTableau("POSIDEVERTRAEC3");
					return true;
			}
			return false;
		}

		/// <summary>
		/// ISICAL node at the click (its 992 marker): its number, or 0.
		/// </summary>
		private int NoeudClic(MouseEventArgs e)
		{
			int k = PickMarker(e, 992.0);
			return k == 0 ? 0 : checked((int)Math.Round(axym[k, 6]));
		}

		/// <summary>
		/// ISICAL bar at the click (its 991 marker): its number, or 0.
		/// </summary>
		private int BarreClic(MouseEventArgs e)
		{
			int k = PickMarker(e, 991.0);
			return k == 0 ? 0 : checked((int)Math.Round(axym[k, 6]));
		}

		/// <summary>
		/// The rubber line of MouseMove starts from marker k of axym.
		/// </summary>
		private void ElastiqueMarque(int k)
		{
			Module1.mouseX1 = checked((int)Math.Round(axym[k, 1]));
			Module1.mouseY1 = checked((int)Math.Round(axym[k, 2]));
			FilElastique = 1;
			Module1.MouseMo = 0;
		}

		/// <summary>
		/// End of a geometry edit: back to the panel that started it (Panel56 stays, else Panel43).
		/// </summary>
		private void FinIsi()
		{
			FinMode();
			if (!Panel56.Visible)
				Panel43.Visible = true;
		}

		/// <summary>
		/// End of the clicks of a load typed by hand: back to the load panel of the case, from
		/// which the next case can be started (the load buttons disable it while a load is typed).
		/// </summary>
		private void FinCharges()
		{
			FinMode();
			Panel39.Visible = true;
			Button296.Enabled = true;
			NomCasCharges();
			Label302.Text = NomCcDo;
		}

		/// <summary>
		/// Load of bar Qisi for the case being distributed (B339): wind by the routine of the
		/// case for the label Qlab (the bars of a depression case kept in Vg and Vgd for the
		/// overpressure case that follows), other cases QchaM2 x Lgtra downward (times the snow
		/// coefficient chosen in Panel58).
		/// </summary>
		private void ChargeAuto()
		{
			Rx1 = Math.Round(NN2d[checked((int)Math.Round(BB1[(int)Math.Round(Qisi), 1])), 1], 3);
			Ry1 = Math.Round(NN2d[checked((int)Math.Round(BB1[(int)Math.Round(Qisi), 1])), 2], 3);
			Rx2 = Math.Round(NN2d[checked((int)Math.Round(BB1[(int)Math.Round(Qisi), 2])), 1], 3);
			Ry2 = Math.Round(NN2d[checked((int)Math.Round(BB1[(int)Math.Round(Qisi), 2])), 2], 3);
			Qdo = Ccdo[Ncc];
			if (Qdo.StartsWith("V") && !Qdo.StartsWith("Ve"))
			{
				TypCC = Conversions.ToInteger(Nlab[Qlab, 1]);
				if (Qdo == "VG.depr" | Qdo == "VG2depr")
					VGdepr();
				if (Qdo == "VG.surp" | Qdo == "VG2surp")
					VGsurp();
				if (Qdo == "VD.depr" | Qdo == "VD2depr")
					VDdepr();
				if (Qdo == "VD.surp" | Qdo == "VD2surp")
					VDsurp();
				if (Qdo == "VG.ouv.")
					VGouv();
				if (Qdo == "VD.ouv.")
					VDouv();
				if (Qdo == "VP.depr")
					VPdepr();
				if (Qdo == "VP.surp")
					VPsurp();
				if (Qdo.EndsWith("depr"))
				{
					Vg1 = checked(Vg1 + 1);
					Vg[Vg1, 1] = Qisi;
					Vg[Vg1, 2] = Qlab;
					Vgd[Vg1, 1] = Qisi;
					Vgd[Vg1, 2] = TypCC;
					Vgd[Vg1, 3] = Qcha;
					Vgd[Vg1, 4] = Cee;
					Vgd[Vg1, 5] = Ci;
					Vgd1 = Vg1;
				}
				return;
			}
			q = 1.0;
			if (Qdo.StartsWith("N") && TypCal == 2 && muNeige != 10.0)
				q = muNeige;
			Qcha = -checked((int)Math.Round(QchaM2 * Lgtra * q));
			Cee = 0.0;
			Ci = 0.0;
		}

		/// <summary>
		/// Click in the void while a case is distributed: the next group of bars of the case
		/// (Nlab), or the case is done and Button294 passes to the next one.
		/// </summary>
		private void LabelSuivant()
		{
			Qlab = checked(Qlab + 1);
			if (Qlab <= Nlab1)
			{
				TypCC = Conversions.ToInteger(Nlab[Qlab, 1]);
				StatusBarPanel1.Text = Ccdo[Ncc] + " : Cliquer les " + Nlab[Qlab, 2];
				if (TypCal == 2)
				{
					// Eurocode: the zones of this group to choose from in Panel58.
					Label285.Text = Nlab[Qlab, 2];
					Cpe10FGHIJ = 10.0;
					GroupBox119.Visible = true;
					GB119a121();
				}
				return;
			}
			FinMode();
			FaireManu = 1.0;
			Button294_Click(this, EventArgs.Empty);
		}

		/// <summary>
		/// The uniform loads (types 8-10) of case Ncc on bar b become point loads on its two end
		/// nodes, half the resultant on each: horizontal (8) and vertical (9) loads act on the
		/// projected span as B37 takes them, the perpendicular load (10) on the length, in X and Y.
		/// The new records follow the replaced one, so CH1 stays sorted by case.
		/// </summary>
		private void UrPonctuelles(int b)
		{
			int n1 = checked((int)Math.Round(BB1[b, 1]));
			int n2 = checked((int)Math.Round(BB1[b, 2]));
			double dx = (NN2d[n2, 1] - NN2d[n1, 1]) / 1000.0;
			double dy = (NN2d[n2, 2] - NN2d[n1, 2]) / 1000.0;
			double fx, fy;
			for (j = 1; j <= C4i; j++)
			{
				int p = checked(j * 6 - 5);
				if (CH1[p] != Ncc || CH1[p + 2] != b || CH1[p + 1] < 8.0 || CH1[p + 1] > 10.0)
					continue;
				q = CH1[p + 3];
				fx = CH1[p + 1] == 8.0 ? q * Math.Abs(dy) / 2.0 : (CH1[p + 1] == 10.0 ? -q * dy / 2.0 : 0.0);
				fy = CH1[p + 1] == 9.0 ? q * Math.Abs(dx) / 2.0 : (CH1[p + 1] == 10.0 ? q * dx / 2.0 : 0.0);
				// The record becomes the X load on node 1; X on node 2 and Y on both follow it.
				Array.Copy(CH1, p + 6, CH1, p + 24, checked((C4i - j) * 6));
				for (int r = 0; r <= 3; r++)
				{
					CH1[p + r * 6] = Ncc;
					CH1[p + r * 6 + 1] = r < 2 ? 1.0 : 2.0;
					CH1[p + r * 6 + 2] = r % 2 == 0 ? n1 : n2;
					CH1[p + r * 6 + 3] = Math.Round(r < 2 ? fx : fy, 0);
					CH1[p + r * 6 + 4] = 9999.0;
					CH1[p + r * 6 + 5] = 9999.0;
				}
				C4i = checked(C4i + 3);
				QC4 = checked(QC4 + 3);
				j = checked(j + 3);
			}
		}

		/// <summary>
		/// Largest displacement of node n2 (FlXY 1: X against its height, 2: Y against the length
		/// of the frame) or, for FlXY 3, the largest difference of the Y displacements of n1 and
		/// n2 against their distance, over the combinations (else the cases); displacements are
		/// in cm, lengths in mm.
		/// </summary>
		private void RatioFleche(int n1, int n2)
		{
			double[,] t = C2i != 0 ? Mdp : Mdn;
			int nc = C2i != 0 ? C2i : C1i;
			int col = FlXY == 1.0 ? 3 : 4;
			double d = 0.0;
			for (j = 1; j <= nc; j++)
			{
				q = t[checked((n2 - 1) * nc + j), col] * 10.0;
				if (FlXY == 3.0)
					q -= t[checked((n1 - 1) * nc + j), col] * 10.0;
				if (Math.Abs(q) > Math.Abs(d))
					d = q;
			}
			L = FlXY == 1.0 ? NN2d[n2, 2] : (FlXY == 2.0 ? LgIsiHT : Math.Abs(NN2d[n2, 1] - NN2d[n1, 1]));
			Qdo = FlXY == 3.0 ? "Noeuds " + Conversions.ToString(n1) + "-" + Conversions.ToString(n2) + " : déplacement différentiel maxi " : "Noeud " + Conversions.ToString(n2) + " : déplacement maxi " + (FlXY == 1.0 ? "X " : "Y ");
			Qdo = Qdo + Conversions.ToString(Math.Round(d, 1)) + " mm";
			if (d != 0.0)
				Qdo = Qdo + "   soit L / " + Conversions.ToString(Math.Round(Math.Abs(L / d), 0));
			StatusBarPanel2.Text = Qdo;
		}

		/// <summary>
		/// After the picks of a table: the box of the table follows the cursor (MouseMove) until
		/// the click that places it in the state given.
		/// </summary>
		private void PositionTableau(string etat)
		{
			TypModif = "";
			TypSaisie = etat;
			Module1.MouseMo = 0;
			StatusBarPanel1.Text = " POSITION du TABLEAU ... ";
		}

		/// <summary>
		/// Table of sheet Ftab placed at the click (PLAN scale) in its first free row, with the
		/// nodes and bar of the check for the buckling tables; then back to the sheet's panel
		/// (Panel54, of the load-case legend, stays).
		/// </summary>
		private void PlaceTableau(MouseEventArgs e)
		{
			CtabX = e.X / rapixP + XgmmP;
			CtabY = YhmmP - e.Y / rapixP;
			for (j = 1; j <= 49; j++)
			{
				if (Ana[Ftab, j, 1] == 0.0)
				{
					Ana1 = j;
					break;
				}
			}
			general_tableau();
			if (TypSaisie == "POSIFLAMB")
			{
				Ana[Ftab, Ana1, 13] = J1isi;
				Ana[Ftab, Ana1, 14] = J2isi;
				Ana[Ftab, Ana1, 15] = Nbetu;
				Ana[Ftab, Ana1, 16] = L10;
			}
			if (TypSaisie == "POSIDEVERSE" || TypSaisie == "POSIDEVEREC3")
			{
				double[] v = { J1isi, J2isi, Jisw, Jis, Jise, Jinw, Jin, Jine, Dev1, Dev2, Nbsw, Nbs, Nbse, Nbnw, Nbn, Nbne, Nbetu, ModeInsta };
				if (TypSaisie == "POSIDEVEREC3")
				{
					v[8] = TLcrZ;
					v[9] = TLcrLT;
				}
				for (j = 0; j < v.Length - (TypSaisie == "POSIDEVERSE" ? 1 : 0); j++)
					Ana[Ftab, Ana1, j + 13] = v[j];
			}
			if (TypSaisie == "POSIDEVERTRAEC3")
			{
				Ana[Ftab, Ana1, 13] = J1isi;
				Ana[Ftab, Ana1, 14] = J2isi;
				Ana[Ftab, Ana1, 15] = Nbetu;
				Ana[Ftab, Ana1, 16] = TLcrZ;
				Ana[Ftab, Ana1, 17] = TLcrLT;
			}
			FinMode();
			if (!Panel54.Visible)
				Panel50.Visible = true;
		}

		/// <summary>
		/// Row of the table of sheet Ftab whose box (PosiAna, drawn by TableauBase) holds the
		/// click, or 0.
		/// </summary>
		private int TableauClic(MouseEventArgs e)
		{
			for (int k = 1; k <= 49 && Ana[Ftab, k, 1] != 0.0; k++)
			{
				if (e.X >= PosiAna[k, 3] && e.X <= PosiAna[k, 5] && e.Y >= PosiAna[k, 4] && e.Y <= PosiAna[k, 6])
					return k;
			}
			return 0;
		}
	}
}
