using System;
using System.Diagnostics;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
	public partial class Form1
	{
		// Points picked so far (1 to Ncons) by the construction ConsMode.
		private string ConsMode = "";
		private int Ncons;
		private double[,] Cons = new double[6 + 1, 3 + 1];
		// Reference point of the steps Rpx, Rpy, Rpz being typed.
		private string RpRef = "";
		private NumericUpDown _NumericUpDown6;

		internal virtual NumericUpDown NumericUpDown6
		{
			[DebuggerNonUserCode()]
			get { return _NumericUpDown6; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				KeyPressEventHandler value0 = NumericUpDown6_KeyPress;
				if (_NumericUpDown6 != null)
				{
					_NumericUpDown6.KeyPress -= value0;
				}
				_NumericUpDown6 = value;
				if (_NumericUpDown6 != null)
				{
					_NumericUpDown6.KeyPress += value0;
				}
			}
		}

		/// <summary>
		/// Enter in the value of Panel2: the step of a repetition (X, Y, Z from the reference point,
		/// SL1 along the line; Button141 writes the points), a line of that length from the current
		/// point (LX, LY, LZ, the end becoming the current point), or the length, spacing or wall
		/// thickness that the clicks of PL, PAP, PLLH, MURPLA and BAIE then use.
		/// </summary>
		private void NumericUpDown6_KeyPress(object sender, KeyPressEventArgs e)
		{
			if (Strings.Asc(e.KeyChar) != 13)
				return;
			double v = Convert.ToDouble(NumericUpDown6.Value);
			switch (TypSaisie)
			{
				case "PL":
				case "PAP":
				case "PLLH":
				case "MURPLA":
				case "BAIE":
					ValeurPanel2();
					Question();
					StatusBarPanel1.Text = TypSaisie == "PAP" ? " Cliquer sur 1er point du PLAN ... " : (TypSaisie == "MURPLA" | TypSaisie == "BAIE" ? " Cliquer sur 1er POINT du MUR ... " : " Cliquer sur ORIGINE de la LIGNE ... ");
					break;
				case "X":
				case "Y":
				case "Z":
					if (RpRef != x + ";" + y + ";" + z)
					{
						RpRef = x + ";" + y + ";" + z;
						Rp1x = 0;
						Rp1y = 0;
						Rp1z = 0;
					}
					if (TypSaisie == "X" & Rp1x < 20)
					{
						Qdx = v;
						Rp1x++;
						Rpx[Rp1x] = v;
					}
					if (TypSaisie == "Y" & Rp1y < 20)
					{
						Qdy = v;
						Rp1y++;
						Rpy[Rp1y] = v;
					}
					if (TypSaisie == "Z" & Rp1z < 20)
					{
						Qdz = v;
						Rp1z++;
						Rpz[Rp1z] = v;
					}
					StatusBarPanel1.Text = " Pas en " + TypSaisie + " : " + Conversions.ToString(TypSaisie == "X" ? Rp1x : (TypSaisie == "Y" ? Rp1y : Rp1z)) + " ... Entrée pour un autre pas, " + Button141.Text + " pour créer les points ";
					break;
				case "SL1":
					// A new list for each line put in SL1.
					if (RpRef != x1 + ";" + y1 + ";" + z1 + ";" + x2 + ";" + y2 + ";" + z2)
					{
						RpRef = x1 + ";" + y1 + ";" + z1 + ";" + x2 + ";" + y2 + ";" + z2;
						Rp1sl = 0;
					}
					if (Rp1sl < 20)
					{
						Qsl = v;
						Rp1sl++;
						Rpsl[Rp1sl] = v;
					}
					StatusBarPanel1.Text = " Distance " + Conversions.ToString(Rp1sl) + " ... Entrée pour une autre, " + Button141.Text + " pour créer les points ";
					break;
				case "LX":
				case "LY":
				case "LZ":
					if (TypSaisie == "LX")
						Qlx = v;
					GX1 = x;
					GY1 = y;
					GZ1 = z;
					GX2 = x + (TypSaisie == "LX" ? v : 0.0);
					GY2 = y + (TypSaisie == "LY" ? v : 0.0);
					GZ2 = z + (TypSaisie == "LZ" ? v : 0.0);
					AnnuReta();
					GenppSR2();
					x = GX2;
					y = GY2;
					z = GZ2;
					regenere();
					NumericUpDown6.Focus();
					NumericUpDown6.Select(0, 10);
					break;
			}
		}

		/// <summary>
		/// The value of Panel2 (typed, Enter or not) for PL, PAP (Qper), PLLH (Qecar), MURPLA and
		/// BAIE (Qepmur); Panel2 is then put away.
		/// </summary>
		private void ValeurPanel2()
		{
			double v = Convert.ToDouble(NumericUpDown6.Value);
			if (TypSaisie == "PL" | TypSaisie == "PAP")
				Qper = v;
			if (TypSaisie == "PLLH")
				Qecar = v;
			if (TypSaisie == "MURPLA" | TypSaisie == "BAIE")
				Qepmur = v;
			Panel2.Visible = false;
		}

		/// <summary>
		/// Clicks of the drafting constructions (lines, divisions, points on and projections onto
		/// lines and planes, intersections, circles and arcs, 3D dimensions, walls, bays, plates,
		/// polygons), of the 3D objects (position, other positions, similar, modify, delete) and
		/// of the accessories (start and end, outline traced on the drawing).
		/// </summary>
		private bool ClicConstructions(MouseEventArgs e)
		{
			int k, n;
			switch (TypModif)
			{
				case "SIMIOB":
				case "MODIOB":
				case "SUPPOB":
					k = PickMarker(e, 997.0);
					if (k == 0)
						return true;
					n = (int)Math.Round(axym[k, 6]);
					if (TypModif == "SUPPOB")
					{
						// EpureObjet3D draws only the rows whose column 1 is 1.
						Peri[n, 1] = Conversions.ToString(0);
						rapidOB = 0;
						MenuPanel16 = 0;
						Button132.Enabled = true;
						FinMode();
						return true;
					}
					panel16boutonsà0();
					Button131.Text = "ABANDON";
					Button131.Visible = true;
					if (TypModif == "SIMIOB")
					{
						NsimiOB = n;
						affipoursimi();
						MenuPanel16 = 2;
						Button133.Text = "Bon pour enregistrer";
					}
					else
					{
						NmodiOB = n;
						affipourmodif();
						MenuPanel16 = 4;
						Button133.Text = "Enregistre et FIN";
					}
					Button133.Visible = true;
					Panel16.Visible = true;
					TypModif = "";
					// A click then moves the object; Button133 stores it.
					positionOB();
					return true;
			}
			switch (TypSaisie)
			{
				case "POSIOB":
					if (PickPoint(e) == 0)
						return true;
					xOB = x;
					yOB = y;
					zOB = z;
					regenere();
					return true;
				case "POSIOBIS":
					if (PickPoint(e) == 0 || NOBxyz >= 50)
						return true;
					NOBxyz++;
					OBxyz[NOBxyz, 1] = x;
					OBxyz[NOBxyz, 2] = y;
					OBxyz[NOBxyz, 3] = z;
					// The copy is drawn at its place over the drawing, as epure draws the object.
					double xo = xOB, yo = yOB, zo = zOB;
					xOB = x;
					yOB = y;
					zOB = z;
					AffiLBox1 = 0;
					objets3d();
					AffiLBox1 = 1;
					xOB = xo;
					yOB = yo;
					zOB = zo;
					PictureBox1.Refresh();
					return true;
				case "MURPLA":
					ValeurPanel2();
					k = PickPoint(e);
					if (k != 0 && !(NMur1 >= 2 && MemePoint(Mur1[1, 1], Mur1[1, 2], Mur1[1, 3])) && NMur1 < 100)
					{
						NMur1++;
						Mur1[NMur1, 1] = x;
						Mur1[NMur1, 2] = y;
						Mur1[NMur1, 3] = z;
						Elastique(k);
						StatusBarPanel1.Text = " Cliquer sur POINT SUIVANT du MUR (sur le 1er point ou dans le vide pour FIN) ... ";
						return true;
					}
					// A click on the first point closes the wall.
					if (k != 0 && NMur1 < 100)
					{
						NMur1++;
						Mur1[NMur1, 1] = Mur1[1, 1];
						Mur1[NMur1, 2] = Mur1[1, 2];
						Mur1[NMur1, 3] = Mur1[1, 3];
					}
					if (NMur1 >= 2)
						muraplat();
					NMur1 = 0;
					FinMode();
					return true;
				case "PLA":
					k = PickPoint(e);
					if (k != 0 && !(Plq >= 3 && MemePoint(Plq1[1, 1], Plq1[1, 2], Plq1[1, 3])))
					{
						if (Plq < 100)
						{
							Plq++;
							Plq1[Plq, 1] = x;
							Plq1[Plq, 2] = y;
							Plq1[Plq, 3] = z;
						}
						Elastique(k);
						StatusBarPanel1.Text = " Cliquer sur POLYGONE BASE point N° " + Conversions.ToString(Plq + 1) + " (sur le 1er point ou dans le vide pour FIN) ... ";
						return true;
					}
					if (Plq >= 3)
						plaque();
					FinMode();
					return true;
				case "POLY":
					k = PickPoint(e);
					if (k != 0 && !(Pg3d1s >= 3 && MemePoint(Pg3ds[1, 1], Pg3ds[1, 2], Pg3ds[1, 3])))
					{
						Pg3d1s++;
						Pg3ds[Pg3d1s, 1] = x;
						Pg3ds[Pg3d1s, 2] = y;
						Pg3ds[Pg3d1s, 3] = z;
						if (Pg3d1s < 20)
						{
							Elastique(k);
							StatusBarPanel1.Text = " Cliquer sur POINT du POLYGONE N° " + Conversions.ToString(Pg3d1s + 1) + "/20 (sur le 1er point ou dans le vide pour FIN) ... ";
							return true;
						}
					}
					if (Pg3d1s >= 3)
					{
						// Closed by repeating its first point, in a record of 70 values: count,
						// colour, 8 free values, 20 points, 1 free value.
						if (Pg3d1s < 20)
						{
							Pg3d1s++;
							Pg3ds[Pg3d1s, 1] = Pg3ds[1, 1];
							Pg3ds[Pg3d1s, 2] = Pg3ds[1, 2];
							Pg3ds[Pg3d1s, 3] = Pg3ds[1, 3];
						}
						Nq = Polyg1 * 70 + 1;
						Polyg1++;
						Array.Clear(Polyg, Nq, 70);
						Polyg[Nq] = Pg3d1s;
						Polyg[Nq + 1] = PlumeEnCours;
						for (i = 1; i <= 20; i++)
							for (j = 1; j <= 3; j++)
								Polyg[Nq + 9 + (i - 1) * 3 + j] = Pg3ds[i, j];
					}
					FinMode();
					return true;
				case "DAC":
					k = PickPoint(e);
					n = (int)Math.Round(Qa);
					if (k != 0 && Nac < 16)
					{
						// The outline in the plane of the view (the setter refuses the 3D view).
						Xac = typdess == "TRANS" ? y : x;
						Yac = typdess == "LONG" | typdess == "TRANS" ? z : y;
						bool ferme = Nac >= 2 && Math.Round(Xac, 1) == Math.Round(Biac[n, 2], 1) && Math.Round(Yac, 1) == Math.Round(Biac[n, 3], 1);
						Cac = 0.0;
						if (Nac >= 1)
						{
							do
							{
								Cac = Conversion.Val(Interaction.InputBox("Code pour cotation du point " + Conversions.ToString(Nac) + " au point " + Conversions.ToString(Nac + 1.0) + " ?\n(fiche : 4, 40, 41, 42, 6, 60, 61, 62)", "Accessoire N° " + Conversions.ToString(Qa), "4", -1, -1));
							}
							while (Cac != 4.0 & Cac != 40.0 & Cac != 41.0 & Cac != 42.0 & Cac != 6.0 & Cac != 60.0 & Cac != 61.0 & Cac != 62.0);
						}
						Nac++;
						Biac[n, jj + 1] = Xac;
						Biac[n, jj + 2] = Yac;
						Biac[n, jj + 3] = Cac;
						jj += 3;
						Biac[n, 1] = Nac;
						if (!ferme && Nac < 16)
						{
							Elastique(k);
							StatusBarPanel1.Text = " Cliquer sur le point N° " + Conversions.ToString(Nac + 1.0) + " de l'accessoire (sur le 1er point ou dans le vide pour FIN) ... ";
							return true;
						}
					}
					TypSaisie = "";
					Qec1 = 0;
					StatusBarPanel1.Text = "";
					if (Nac < 2)
					{
						regenere();
						return true;
					}
					// As Button524: the outline shown as a sheet, its points open to correction.
					recalXYaccess();
					VisuAccessEcran();
					ModifForme();
					// As FormeManuelle: the list reads it described, with its buttons (view, correct, sheet).
					ListeCB7();
					Panel29.Visible = true;
					ComboBox7.Focus();
					return true;
			}
			n = PointsCons(TypSaisie);
			if (n == 0)
				return false;
			if (ConsMode != TypSaisie)
			{
				ConsMode = TypSaisie;
				Ncons = 0;
			}
			ValeurPanel2();
			k = PickPoint(e);
			if (k == 0)
			{
				// The points projected one after the other end on a click in the void.
				if (Ncons == n - 1 && SerieCons(TypSaisie))
				{
					ConsMode = "";
					FinMode();
				}
				return true;
			}
			Ncons++;
			Cons[Ncons, 1] = x;
			Cons[Ncons, 2] = y;
			Cons[Ncons, 3] = z;
			if (Ncons < n)
			{
				Elastique(k);
				StatusBarPanel1.Text = InviteCons(TypSaisie, Ncons);
				return true;
			}
			string mode = TypSaisie;
			AnnuReta();
			bool fin = FaitCons(mode);
			if (SerieCons(mode))
			{
				regenere();
				Question();
				Ncons = n - 1;
				StatusBarPanel1.Text = InviteCons(mode, Ncons);
				return true;
			}
			ConsMode = "";
			if (fin)
				FinMode();
			return true;
		}

		/// <summary>
		/// Number of points a construction picks (0 for a mode that is not one).
		/// </summary>
		private static int PointsCons(string mode)
		{
			switch (mode)
			{
				case "TRL":
				case "PGP":
				case "PLLH":
				case "CO3D":
				case "CE5":
				case "CE6":
				case "CE7":
				case "CE8":
				case "BAIE":
				case "DebAcc":
				case "P14":
				case "P23":
					return 2;
				case "PSL":
				case "PHL":
				case "PVL":
				case "PL":
				case "CE4":
				case "CE9":
				case "CE10":
				case "CE11":
				case "CE12":
				case "IN22":
					return 3;
				case "PSP":
				case "PAP":
				case "PIG":
				case "PVPQ":
				case "IL":
				case "IN17":
				case "IN18":
					return 4;
				case "CIB":
					return 5;
			}
			return 0;
		}

		/// <summary>
		/// Constructions whose last point is asked again and again on the same target.
		/// </summary>
		private static bool SerieCons(string mode)
		{
			return mode == "PSL" | mode == "PHL" | mode == "PVL" | mode == "PL" | mode == "PSP" | mode == "PAP" | mode == "PIG" | mode == "PVPQ";
		}

		/// <summary>
		/// Prompt for point n + 1 of a construction (the setter gives the first one).
		/// </summary>
		private static string InviteCons(string mode, int n)
		{
			string fin = " Cliquer sur EXTREMITE de la LIGNE ... ";
			string point = " Cliquer sur le POINT à PROJETER (ou dans le vide pour FIN) ... ";
			string[] plan = { "", " Cliquer sur 2ème point du PLAN ... ", " Cliquer sur 3ème point du PLAN ... ", point };
			switch (mode)
			{
				case "PSL":
				case "PHL":
				case "PVL":
					return n == 1 ? " Cliquer sur EXTREMITE de la LIGNE CIBLE ... " : point;
				case "PL":
					return n == 1 ? fin : " Cliquer sur le POINT de la PERPENDICULAIRE (ou dans le vide pour FIN) ... ";
				case "PSP":
				case "PIG":
				case "PVPQ":
					return plan[n];
				case "PAP":
					return n == 3 ? " Cliquer sur le POINT de DEPART (ou dans le vide pour FIN) ... " : plan[n];
				case "IL":
					return n == 1 ? " Cliquer sur EXTREMITE 1ère LIGNE ... " : (n == 2 ? " Cliquer sur ORIGINE 2ème LIGNE ... " : " Cliquer sur EXTREMITE 2ème LIGNE ... ");
				case "IN17":
					return n == 1 ? fin : (n == 2 ? " Cliquer sur CENTRE du CERCLE ... " : " Cliquer sur un POINT du CERCLE ... ");
				case "CIB":
					return n == 1 ? " Cliquer sur EXTREMITE LIGNE à projeter ... " : " Cliquer sur " + (n == 2 ? "1er" : Conversions.ToString(n - 1) + "ème") + " point du PLAN CIBLE ... ";
				case "PGP":
				case "CO3D":
					return " Cliquer sur 2ème POINT ... ";
				case "CE5":
				case "CE6":
				case "CE7":
				case "CE8":
					return " Cliquer sur un POINT du CERCLE ... ";
				case "CE4":
					return n == 1 ? " Cliquer sur ORIGINE ARC ... " : " Cliquer sur FIN ARC ... ";
				case "CE9":
				case "CE10":
				case "CE11":
				case "CE12":
					return n == 1 ? " Cliquer sur un POINT de l'ARC ... " : " Cliquer sur FIN ARC ... ";
				case "IN18":
					return n == 1 ? " Cliquer sur un POINT du 1er CERCLE ... " : (n == 2 ? " Cliquer sur CENTRE 2ème CERCLE ... " : " Cliquer sur un POINT du 2ème CERCLE ... ");
				case "IN22":
					return n == 1 ? " Cliquer sur CENTRE du CERCLE ... " : " Cliquer sur un POINT du CERCLE ... ";
				case "P14":
				case "P23":
					return "Cliquer 2ème POINT CONNU (PAS LE CENTRE)...";
				case "BAIE":
					return " Cliquer sur 2ème POINT du MUR ... ";
				case "DebAcc":
					return " Cliquer sur FIN de l'ACCESSOIRE ...";
			}
			return fin;
		}

		/// <summary>
		/// Does the construction on its picked points Cons[1..]; returns false when the mode goes
		/// on by itself (the generator) instead of ending.
		/// </summary>
		private bool FaitCons(string mode)
		{
			double a, b, c, d;
			switch (mode)
			{
				case "TRL":
					GX1 = Cons[1, 1];
					GY1 = Cons[1, 2];
					GZ1 = Cons[1, 3];
					GX2 = Cons[2, 1];
					GY2 = Cons[2, 2];
					GZ2 = Cons[2, 3];
					GenppSR2();
					if (GenLi != 1)
						return true;
					// Started by "l" of the generator, which goes on from the end of the line.
					GenLi = 0;
					GXd = GX2;
					GYd = GY2;
					GZd = GZ2;
					FinMode();
					Bt129SR();
					return false;
				case "PSL":
				case "PL":
					LigneCons(1, 2);
					x3 = Cons[3, 1];
					y3 = Cons[3, 2];
					z3 = Cons[3, 3];
					Ht_triangle();
					if (mode == "PSL")
					{
						PointCons(Xx, Yy, Zz);
						return true;
					}
					// Perpendicular of length Qper from the foot towards the point (up to the
					// point when Qper is 0); from a point of the line, in plan on its left.
					d = Math.Sqrt(Math.Pow(x3 - Xx, 2.0) + Math.Pow(y3 - Yy, 2.0) + Math.Pow(z3 - Zz, 2.0));
					if (d > 0.5)
					{
						a = (x3 - Xx) / d;
						b = (y3 - Yy) / d;
						c = (z3 - Zz) / d;
						if (Qper != 0.0)
							d = Qper;
					}
					else
					{
						d = Math.Sqrt(Math.Pow(x2 - x1, 2.0) + Math.Pow(y2 - y1, 2.0));
						if (d == 0.0)
							return true;
						a = -(y2 - y1) / d;
						b = (x2 - x1) / d;
						c = 0.0;
						d = Qper;
					}
					GX1 = Xx;
					GY1 = Yy;
					GZ1 = Zz;
					GX2 = Xx + a * d;
					GY2 = Yy + b * d;
					GZ2 = Zz + c * d;
					GenppSR2();
					return true;
				case "PHL":
				case "PVL":
					// The point of the line at the level of the picked point (PHL), or above or
					// below it (PVL: the vertical plane through it square to the line).
					LigneCons(1, 2);
					x3 = Cons[3, 1];
					y3 = Cons[3, 2];
					z3 = Cons[3, 3];
					x4 = x3 + (mode == "PHL" ? 1.0 : 0.0);
					y4 = y3;
					z4 = z3 + (mode == "PHL" ? 0.0 : 1.0);
					x5 = x3 - (mode == "PHL" ? 0.0 : y2 - y1);
					y5 = y3 + (mode == "PHL" ? 1.0 : x2 - x1);
					z5 = z3;
					Ligne_plan();
					if (Trouve == 1.0)
						PointCons(Xx, Yy, Zz);
					return true;
				case "PSP":
				case "PIG":
				case "PVPQ":
				case "PAP":
					PlanCons(1);
					x1 = Cons[4, 1];
					y1 = Cons[4, 2];
					z1 = Cons[4, 3];
					if (mode == "PSP")
					{
						Perpendi_plan();
						PointCons(Xx, Yy, Zz);
					}
					if (mode == "PIG" | mode == "PVPQ")
					{
						// Vertical projection onto the plane.
						x2 = x1;
						y2 = y1;
						z2 = z1 + 1.0;
						Ligne_plan();
						if (Trouve == 1.0)
							PointCons(Xx, Yy, Zz);
					}
					if (mode == "PAP")
					{
						// Point at Qper from the picked point along the normal of the plane.
						a = (y4 - y3) * (z5 - z3) - (z4 - z3) * (y5 - y3);
						b = (z4 - z3) * (x5 - x3) - (x4 - x3) * (z5 - z3);
						c = (x4 - x3) * (y5 - y3) - (y4 - y3) * (x5 - x3);
						d = Math.Sqrt(a * a + b * b + c * c);
						if (d != 0.0)
							PointCons(x1 + Qper * a / d, y1 + Qper * b / d, z1 + Qper * c / d);
					}
					return true;
				case "CIB":
					// Both ends projected square onto the target plane.
					PlanCons(3);
					x1 = Cons[1, 1];
					y1 = Cons[1, 2];
					z1 = Cons[1, 3];
					Perpendi_plan();
					GX1 = Xx;
					GY1 = Yy;
					GZ1 = Zz;
					x1 = Cons[2, 1];
					y1 = Cons[2, 2];
					z1 = Cons[2, 3];
					Perpendi_plan();
					GX2 = Xx;
					GY2 = Yy;
					GZ2 = Zz;
					GenppSR2();
					return true;
				case "IL":
					LigneCons(1, 2);
					x3 = Cons[3, 1];
					y3 = Cons[3, 2];
					z3 = Cons[3, 3];
					x4 = Cons[4, 1];
					y4 = Cons[4, 2];
					z4 = Cons[4, 3];
					Interlignes_3d();
					if (Trouve == 1.0)
						PointCons(Xx, Yy, Zz);
					return true;
				case "PGP":
					// Line of greatest slope, drawn by EpureCalepiEnCours and read by bt166.
					Pgp1x = Cons[1, 1];
					Pgp1y = Cons[1, 2];
					Pgp1z = Cons[1, 3];
					Pgp2x = Cons[2, 1];
					Pgp2y = Cons[2, 2];
					Pgp2z = Cons[2, 3];
					Pgp = 1;
					return true;
				case "PLLH":
					// Parallel at Qecar in plan, on the left of the line (right when negative).
					d = EcartCons(1, 2);
					if (d == 0.0)
						return true;
					a = -(Cons[2, 2] - Cons[1, 2]) / d * Qecar;
					b = (Cons[2, 1] - Cons[1, 1]) / d * Qecar;
					GX1 = Cons[1, 1] + a;
					GY1 = Cons[1, 2] + b;
					GZ1 = Cons[1, 3];
					GX2 = Cons[2, 1] + a;
					GY2 = Cons[2, 2] + b;
					GZ2 = Cons[2, 3];
					GenppSR2();
					return true;
				case "CO3D":
					// 3D dimension: type 3, text size in column 9, column 10 = 1 for the length.
					GX1 = Cons[1, 1];
					GY1 = Cons[1, 2];
					GZ1 = Cons[1, 3];
					GX2 = Cons[2, 1];
					GY2 = Cons[2, 2];
					GZ2 = Cons[2, 3];
					GenppSR2();
					epu[epu1, 7] = 3.0;
					epu[epu1, 9] = CsizeEnCours;
					epu[epu1, 10] = 1.0;
					return true;
				case "CE5":
				case "CE6":
				case "CE7":
				case "CE8":
					// Circle (type 4) of the centre through the point: horizontal, or vertical
					// along X (Agc2 90) or along Y (Agc1 90) when the point is so placed, else in
					// the plane of the view.
					a = Cons[2, 1] - Cons[1, 1];
					b = Cons[2, 2] - Cons[1, 2];
					c = Cons[2, 3] - Cons[1, 3];
					GenppSR2Point(Cons[1, 1], Cons[1, 2], Cons[1, 3]);
					epu[epu1, 4] = Math.Sqrt(a * a + b * b + c * c);
					if (Math.Abs(c) >= 0.01 && (Math.Abs(a) < 0.01 || (Math.Abs(b) >= 0.01 && typdess == "TRANS")))
						epu[epu1, 5] = 90.0;
					else if (Math.Abs(c) >= 0.01 && (Math.Abs(b) < 0.01 || typdess == "LONG"))
						epu[epu1, 6] = 90.0;
					epu[epu1, 7] = 4.0;
					return true;
				case "CE4":
					// Arc of the centre from the origin to the end (brought onto the radius).
					a = Math.Sqrt(Math.Pow(Cons[2, 1] - Cons[1, 1], 2.0) + Math.Pow(Cons[2, 2] - Cons[1, 2], 2.0) + Math.Pow(Cons[2, 3] - Cons[1, 3], 2.0));
					b = Math.Sqrt(Math.Pow(Cons[3, 1] - Cons[1, 1], 2.0) + Math.Pow(Cons[3, 2] - Cons[1, 2], 2.0) + Math.Pow(Cons[3, 3] - Cons[1, 3], 2.0));
					if (b == 0.0)
						return true;
					ArcCons(Cons[1, 1], Cons[1, 2], Cons[1, 3], 2, Cons[1, 1] + (Cons[3, 1] - Cons[1, 1]) * a / b, Cons[1, 2] + (Cons[3, 2] - Cons[1, 2]) * a / b, Cons[1, 3] + (Cons[3, 3] - Cons[1, 3]) * a / b);
					return true;
				case "CE9":
				case "CE10":
				case "CE11":
				case "CE12":
					// Arc through 3 points: the centre O = C + ((|a|² b - |b|² a) x (a x b)) / (2 |a x b|²)
					// with a = A - C, b = B - C; drawn as the 2 arcs A-B and B-C.
					double ax = Cons[1, 1] - Cons[3, 1], ay = Cons[1, 2] - Cons[3, 2], az = Cons[1, 3] - Cons[3, 3];
					double bx = Cons[2, 1] - Cons[3, 1], by = Cons[2, 2] - Cons[3, 2], bz = Cons[2, 3] - Cons[3, 3];
					double nx = ay * bz - az * by, ny = az * bx - ax * bz, nz = ax * by - ay * bx;
					d = 2.0 * (nx * nx + ny * ny + nz * nz);
					if (d == 0.0)
						return true;
					a = ax * ax + ay * ay + az * az;
					b = bx * bx + by * by + bz * bz;
					double ux = a * bx - b * ax, uy = a * by - b * ay, uz = a * bz - b * az;
					double ox = Cons[3, 1] + (uy * nz - uz * ny) / d, oy = Cons[3, 2] + (uz * nx - ux * nz) / d, oz = Cons[3, 3] + (ux * ny - uy * nx) / d;
					ArcCons(ox, oy, oz, 1, Cons[2, 1], Cons[2, 2], Cons[2, 3]);
					ArcCons(ox, oy, oz, 2, Cons[3, 1], Cons[3, 2], Cons[3, 3]);
					return true;
				case "IN17":
					// Line and circle in plan, at the level of the centre.
					LigneCons(1, 2);
					x3 = Cons[3, 1];
					y3 = Cons[3, 2];
					R = EcartCons(3, 4);
					Ilc();
					if (Ilc1 != 1.0)
						return true;
					PointCons(x4, y4, Cons[3, 3]);
					PointCons(x5, y5, Cons[3, 3]);
					return true;
				case "IN18":
					// Two circles in plan, at the level of the first centre.
					a = EcartCons(1, 2);
					b = EcartCons(3, 4);
					if (!CerclesCons(Cons[1, 1], Cons[1, 2], a, Cons[3, 1], Cons[3, 2], b))
						return true;
					PointCons(x4, y4, Cons[1, 3]);
					PointCons(x5, y5, Cons[1, 3]);
					return true;
				case "IN22":
					// Tangents in plan from the point: their points of contact are where the circle
					// meets the circle on the point and the centre as diameter.
					a = EcartCons(2, 3);
					b = EcartCons(1, 2) / 2.0;
					if (!CerclesCons(Cons[2, 1], Cons[2, 2], a, (Cons[1, 1] + Cons[2, 1]) / 2.0, (Cons[1, 2] + Cons[2, 2]) / 2.0, b))
						return true;
					GX1 = Cons[1, 1];
					GY1 = Cons[1, 2];
					GZ1 = Cons[1, 3];
					GX2 = x4;
					GY2 = y4;
					GZ2 = Cons[2, 3];
					GenppSR2();
					GX2 = x5;
					GY2 = y5;
					GenppSR2();
					return true;
				case "P14":
				case "P23":
					// The point at 1/4 (P14) or 2/3 (P23) of the way from the first known point.
					a = mode == "P14" ? 0.25 : 2.0 / 3.0;
					PointCons(Cons[1, 1] + a * (Cons[2, 1] - Cons[1, 1]), Cons[1, 2] + a * (Cons[2, 2] - Cons[1, 2]), Cons[1, 3] + a * (Cons[2, 3] - Cons[1, 3]));
					return true;
				case "BAIE":
					NMur1 = 2;
					for (j = 1; j <= 3; j++)
					{
						Mur1[1, j] = Cons[1, j];
						Mur1[2, j] = Cons[2, j];
					}
					Module1.MsTitre = " Baie dans mur ";
					My.MyProject.Forms.MyMsgBox.Text = Module1.MsTitre;
					Module1.MsStyle = Conversions.ToString(1);
					Module1.MsDeci = Ndecimale;
					Module1.MsQuest = "\n HAUTEUR de la BAIE ?";
					Module1.MsInput = Qhbaie;
					Module1.MsBtResu = 0;
					My.MyProject.Forms.MyMsgBox.ShowDialog();
					if (Module1.MsBtResu == 9)
						return true;
					Qhbaie = Module1.MsInput;
					Module1.MsQuest = "\n HAUTEUR d'ALLEGE ?";
					Module1.MsInput = Qphbaie;
					Module1.MsBtResu = 0;
					My.MyProject.Forms.MyMsgBox.ShowDialog();
					if (Module1.MsBtResu == 9)
						return true;
					Qphbaie = Module1.MsInput;
					Module1.MsStyle = Conversions.ToString(0);
					Module1.MsQuest = "\n Tracer la baie sur les 2 faces du mur ?";
					Module1.MsNBt = 2;
					Module1.MsBtLab[1] = "OUI";
					Module1.MsBtLab[2] = "NON";
					Module1.MsBtFocus = 1;
					Module1.MsBtResu = 0;
					My.MyProject.Forms.MyMsgBox.ShowDialog();
					MurEpYN = Module1.MsBtResu == 1 ? 1.0 : 0.0;
					baie();
					return true;
				case "DebAcc":
					T36x = Cons[1, 1];
					T36y = Cons[1, 2];
					T36z = Cons[1, 3];
					T37x = Cons[2, 1];
					T37y = Cons[2, 2];
					T37z = Cons[2, 3];
					EnregistreAccess();
					// EnregistreAccess halves LgVu for a centred accessory.
					LgVu = Convert.ToDouble(NumericUpDown25.Value);
					return true;
			}
			return true;
		}

		/// <summary>
		/// Crossing points (x4, y4) and (x5, y5) of the circles of centre A radius ra and centre B
		/// radius rb in plan; false when they do not meet.
		/// </summary>
		private bool CerclesCons(double xa, double ya, double ra, double xb, double yb, double rb)
		{
			double d = Math.Sqrt(Math.Pow(xb - xa, 2.0) + Math.Pow(yb - ya, 2.0));
			if (d == 0.0 || d > ra + rb || d < Math.Abs(ra - rb))
				return false;
			double a = (ra * ra - rb * rb + d * d) / (2.0 * d), h = Math.Sqrt(Math.Max(ra * ra - a * a, 0.0));
			x4 = xa + (a * (xb - xa) - h * (yb - ya)) / d;
			y4 = ya + (a * (yb - ya) + h * (xb - xa)) / d;
			x5 = xa + (a * (xb - xa) + h * (yb - ya)) / d;
			y5 = ya + (a * (yb - ya) - h * (xb - xa)) / d;
			return true;
		}

		/// <summary>
		/// Distance in plan between the picked points p and q.
		/// </summary>
		private double EcartCons(int p, int q)
		{
			return Math.Sqrt(Math.Pow(Cons[q, 1] - Cons[p, 1], 2.0) + Math.Pow(Cons[q, 2] - Cons[p, 2], 2.0));
		}

		/// <summary>
		/// The line x1..z2 from the picked points p and q.
		/// </summary>
		private void LigneCons(int p, int q)
		{
			x1 = Cons[p, 1];
			y1 = Cons[p, 2];
			z1 = Cons[p, 3];
			x2 = Cons[q, 1];
			y2 = Cons[q, 2];
			z2 = Cons[q, 3];
		}

		/// <summary>
		/// The plane x3..z5 from the picked points p, p + 1 and p + 2.
		/// </summary>
		private void PlanCons(int p)
		{
			x3 = Cons[p, 1];
			y3 = Cons[p, 2];
			z3 = Cons[p, 3];
			x4 = Cons[p + 1, 1];
			y4 = Cons[p + 1, 2];
			z4 = Cons[p + 1, 3];
			x5 = Cons[p + 2, 1];
			y5 = Cons[p + 2, 2];
			z5 = Cons[p + 2, 3];
		}

		/// <summary>
		/// Appends a point of the épure (column 7 = 0).
		/// </summary>
		private void PointCons(double X, double Y, double Z)
		{
			GenppSR2Point(X, Y, Z);
			epu[epu1, 7] = 0.0;
			epu[epu1, 8] = 0.0;
			epu[epu1, 9] = 0.0;
		}

		/// <summary>
		/// Appends a row of the current style whose first point is X, Y, Z (the rest at 0).
		/// </summary>
		private void GenppSR2Point(double X, double Y, double Z)
		{
			GX1 = X;
			GY1 = Y;
			GZ1 = Z;
			GX2 = 0.0;
			GY2 = 0.0;
			GZ2 = 0.0;
			GenppSR2();
		}

		/// <summary>
		/// Appends an arc (type 5) of centre O from picked point p to the end E, with 32
		/// intermediate points as the drawing of circles uses.
		/// </summary>
		private void ArcCons(double ox, double oy, double oz, int p, double ex, double ey, double ez)
		{
			GX1 = ox;
			GY1 = oy;
			GZ1 = oz;
			GX2 = Cons[p, 1];
			GY2 = Cons[p, 2];
			GZ2 = Cons[p, 3];
			GenppSR2();
			epu[epu1, 7] = 5.0;
			epu[epu1, 10] = ex;
			epu[epu1, 11] = ey;
			epu[epu1, 12] = ez;
			epu[epu1, 13] = 32.0;
		}

		/// <summary>
		/// Whether the point just picked (x, y, z) is the given one, to 0.1.
		/// </summary>
		private bool MemePoint(double X, double Y, double Z)
		{
			return Math.Round(x, 1) == Math.Round(X, 1) && Math.Round(y, 1) == Math.Round(Y, 1) && Math.Round(z, 1) == Math.Round(Z, 1);
		}
	}
}
