using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
	public partial class Form1
	{
		// Sheet picked by DECMANU for the next cut line (0: the line cuts every sheet it crosses).
		private int TolManu;

		/// <summary>
		/// Clicks of the members: a bar placed between two points (PEX, chained with EnchainePex),
		/// moved (REPEX), shown, modified, deleted, cut (DECOUPE and its plane, line or point),
		/// the start and end of a series (BARREDEP/FIN, RECHPOINTD/F), the purlin chain and the
		/// flat copy (QTRA); and of the calepinage: the plan contour (NCALEPI), the sheet run
		/// points (CLIC36-39, CLIC194), the purlin axes (ITB, JOINT), openings and the edits of
		/// the sheets. A series ends with a click in the void.
		/// </summary>
		private bool ClicBarres(MouseEventArgs e)
		{
			int k, n;
			switch (TypSaisie)
			{
				case "PEX":
					k = PickPoint(e);
					if (k == 0)
						return true;
					x1 = x;
					y1 = y;
					z1 = z;
					Elastique(k);
					TypSaisie = "PEX1";
					StatusBarPanel1.Text = PotPou == 1 ? " Cliquer sur HAUT du POTEAU ... " : " Cliquer sur FIN de la POUTRE ... ";
					return true;
				case "PEX1":
					// As SRbutton256, with the two points picked; a chain ends with a click in
					// the void.
					k = PickPoint(e);
					if (k == 0)
					{
						if (EnchainePex == 1)
							FinMode();
						return true;
					}
					AnnuReta();
					Pex1 = checked(Pex1 + 1);
					for (j = 1; j <= 100; j++)
						Pex[Pex1, j] = 0.0;
					Qpex = Pex1;
					rempliDebutPex();
					Pex[Pex1, 1] = PotPou;
					Pex[Pex1, 15] = x1;
					Pex[Pex1, 16] = y1;
					Pex[Pex1, 17] = z1;
					Pex[Pex1, 18] = x;
					Pex[Pex1, 19] = y;
					Pex[Pex1, 20] = z;
					Agpex = Pex[Pex1, 7];
					Npex = Pex1;
					ContourPex();
					Label54.Text = "Saisie BARRE N° " + Conversions.ToString(checked(Pex1 + 1)) + "  ?";
					if (EnchainePex != 1)
					{
						FinMode();
						return true;
					}
					// The next bar starts where this one ends.
					x1 = x;
					y1 = y;
					z1 = z;
					regenere();
					Elastique(PickPoint(e));
					return true;
				case "REPEX":
					if (PickPoint(e) == 0)
						return true;
					Ex1 = x - Pex[Qpex, 15];
					Ey1 = y - Pex[Qpex, 16];
					Ez1 = z - Pex[Qpex, 17];
					i = Qpex;
					DeplaPex();
					FinMode();
					return true;
				case "SELECPLAN":
				case "SELECPLAN1":
				case "SELECPLAN2":
				case "SELECLICOUP":
				case "SELECLICOUP1":
				case "SELECPTCOUP":
					// The cut plane by 3 points (x3..z5), the cut line by 2 (x3..z4), the cut point.
					k = PickPoint(e);
					if (k == 0)
						return true;
					if (TypSaisie == "SELECPTCOUP")
					{
						Xdec = x;
						Ydec = y;
						Zdec = z;
					}
					else if (TypSaisie == "SELECPLAN" | TypSaisie == "SELECLICOUP")
					{
						x3 = x;
						y3 = y;
						z3 = z;
						Elastique(k);
						TypSaisie += "1";
						StatusBarPanel1.Text = " Cliquer sur 2ème POINT ... ";
						return true;
					}
					else if (TypSaisie == "SELECPLAN1" | TypSaisie == "SELECLICOUP1")
					{
						x4 = x;
						y4 = y;
						z4 = z;
						if (TypSaisie == "SELECPLAN1")
						{
							TypSaisie = "SELECPLAN2";
							StatusBarPanel1.Text = " Cliquer sur 3ème POINT du PLAN ... ";
							return true;
						}
					}
					else
					{
						x5 = x;
						y5 = y;
						z5 = z;
					}
					// As Button153 without a pick.
					DecoupeBarre();
					AnglesBarre();
					Button154.Visible = true;
					FinMode();
					return true;
				case "RECHPOINTD":
				case "RECHPOINTF":
					if (PickPoint(e) == 0)
						return true;
					Qdo = "Point " + Conversions.ToString(Math.Round(x, 1)) + " ; " + Conversions.ToString(Math.Round(y, 1)) + " ; " + Conversions.ToString(Math.Round(z, 1));
					if (TypSaisie == "RECHPOINTD")
					{
						DepX = x;
						DepY = y;
						DepZ = z;
						StyleDep = 2;
						Label155.Text = Qdo;
					}
					else
					{
						FinX = x;
						FinY = y;
						FinZ = z;
						StyleFin = 2;
						Label156.Text = Qdo;
					}
					FinMode();
					return true;
				case "NCALEPI":
					// The contour closes on its first point: then the plan goes on in Panel22.
					if (PickPoint(e) == 0)
						return true;
					B3d1 = checked(B3d1 + 1);
					B3d[B3d1, 1] = x;
					B3d[B3d1, 2] = y;
					B3d[B3d1, 3] = z;
					if (B3d1 > 3 && x == B3d[1, 1] && y == B3d[1, 2] && z == B3d[1, 3])
					{
						FinMode();
						Button163.Text = "ABANDON";
						Button162.Text = "Compléments de saisies";
						MenuPanel22 = 2;
						Panel22.Visible = true;
						return true;
					}
					regenere();
					StatusBarPanel1.Text = " Cliquer sur POINT du PLAN de BARDAGE N° " + Conversions.ToString(B3d1 + 1) + "/" + Conversions.ToString(50) + " ... ";
					return true;
				case "BT221":
					if (PickPoint(e) == 0)
						return true;
					T221x = x;
					T221y = y;
					Button219.Enabled = true;
					FinMode();
					return true;
				case "CLIC36":
				case "CLIC37":
				case "CLIC39":
				case "CLIC38":
					// Plan of any kind: the point itself (T36..T39); longitudinal or transversal
					// plan: the coordinate of its box, Z for the levels of vertical sheets and the
					// run of horizontal ones, X or Y along the plan.
					if (PickPoint(e) == 0)
						return true;
					n = Conversions.ToInteger(TypSaisie.Substring(4));
					if (Bd[NOcalepi, 2] == 3.0)
					{
						if (n == 36) { T36x = x; T36y = y; T36z = z; }
						if (n == 37) { T37x = x; T37y = y; T37z = z; }
						if (n == 39) { T39x = x; T39y = y; T39z = z; }
						if (n == 38) { T38x = x; T38y = y; T38z = z; }
					}
					else
					{
						q = (Senspose == 1) == (n == 36 | n == 37) ? z : (Bd[NOcalepi, 2] == 1.0 ? x : y);
						NumericUpDown nud = n == 36 ? NumericUpDown36 : (n == 37 ? NumericUpDown37 : (n == 39 ? NumericUpDown39 : NumericUpDown38));
						nud.Value = new decimal(q);
					}
					FinMode();
					return true;
				case "CLIC194":
					// The new position of the sheet's start or end, as typed in NumericUpDown43.
					if (PickPoint(e) == 0)
						return true;
					FinMode();
					NumericUpDown43.Value = new decimal(Tol[Nqto1, 4] == 1.0 ? z : (Bd[NOcalepi, 2] == 2.0 ? y : x));
					NumericUpDown43_KeyPress(NumericUpDown43, new KeyPressEventArgs('\r'));
					return true;
				case "ITB":
				case "ITB1":
				case "JOINT":
					// The lower then upper axis of an incrustation, the axis of a joint; then the
					// offset and overlap in Panel33 (Enter: TOLE modes).
					if (PickPoint(e) == 0)
						return true;
					if (TypSaisie == "ITB1")
					{
						Xt2 = x;
						Yt2 = y;
						Zt2 = z;
					}
					else
					{
						Xt1 = x;
						Yt1 = y;
						Zt1 = z;
					}
					if (TypSaisie == "ITB")
					{
						TypSaisie = "ITB1";
						StatusBarPanel1.Text = " Cliquer l'axe PANNE ou LISSE HAUTE ... ";
						return true;
					}
					FinMode();
					Panel25.Visible = false;
					Panel33.Visible = true;
					NumericUpDown53.Focus();
					NumericUpDown53.Select(0, 10);
					return true;
				case "OUV":
					// Two corners an opening, again and again; a click in the void ends.
					k = PickPoint(e);
					if (k == 0)
					{
						RajOuv = 0;
						O3d11 = 0;
						FinMode();
						return true;
					}
					if (O3d11 == 0)
					{
						x1 = x;
						y1 = y;
						z1 = z;
						O3d11 = 1;
						Elastique(k);
						StatusBarPanel1.Text = " Cliquer 2ème POINT de l'OUVERTURE ... ";
						return true;
					}
					// Corners 1 to 4: left low, left high, right high, right low.
					if (x < x1 | y < y1)
					{
						x2 = x1; y2 = y1;
						x1 = x; y1 = y;
					}
					else
					{
						x2 = x; y2 = y;
					}
					O3d1 = checked(O3d1 + 1);
					for (j = 0; j <= 9; j += 3)
					{
						O3d[O3d1, j + 1] = j < 6 ? x1 : x2;
						O3d[O3d1, j + 2] = j < 6 ? y1 : y2;
						O3d[O3d1, j + 3] = j == 3 | j == 6 ? Math.Max(z, z1) : Math.Min(z, z1);
					}
					O3d11 = 0;
					regenere();
					StatusBarPanel1.Text = " Cliquer 1er POINT d'une OUVERTURE ... ou dans le vide pour FIN";
					return true;
			}
			switch (TypModif)
			{
				case "VOIRBA":
				case "MODIBA":
				case "MODIBA1":
				case "SUPPBA":
				case "DECOUPE":
				case "DECOUPE1":
				case "BARREDEP":
				case "BARREFIN":
				case "ENCHPANNE":
				case "QTRA":
					k = PickMarker(e, 996.0);
					if (k == 0)
					{
						if (TypModif == "ENCHPANNE")
							FinMode();
						return true;
					}
					n = (int)Math.Round(axym[k, 6]);
					if (TypModif == "VOIRBA" | TypModif == "MODIBA")
					{
						// Panel20 shows the bar; Button150 applies what is typed over it.
						Nepu = n;
						Qpex = n;
						LireBarre();
						Panel20.Visible = true;
						PanneauDevant(Panel20, EventArgs.Empty);
					}
					if (TypModif == "MODIBA1")
					{
						Nepu = n;
						Button150_Click(null, EventArgs.Empty);
					}
					if (TypModif == "SUPPBA")
					{
						// Removed for good by nettoyage (Button260).
						AnnuReta();
						Pex[n, 1] = 0.0;
					}
					if (TypModif == "DECOUPE")
					{
						Qpex = n;
						Npex = n;
						AffichePanel21();
					}
					if (TypModif == "DECOUPE1")
					{
						Qpex = n;
						DecoupeBarre();
						AnglesBarre();
					}
					if (TypModif == "BARREDEP")
					{
						BarDep = n;
						StyleDep = 1;
						Label155.Text = "Barre N° " + Conversions.ToString(n);
					}
					if (TypModif == "BARREFIN")
					{
						BarFin = n;
						StyleFin = 1;
						Label156.Text = "Barre N° " + Conversions.ToString(n);
					}
					if (TypModif == "ENCHPANNE")
					{
						// The series again from the end of the last link to the next traverse.
						DepX = FinPa;
						FinX = Pex[n, 15];
						EnchainePannes();
						regenere();
						return true;
					}
					if (TypModif == "QTRA")
					{
						Nepu = n;
						Matri1 = 0;
						TransfoPexTra();
					}
					FinMode();
					return true;
				case "ITOLE":
				case "JTOLE":
				case "EFTOL":
				case "RACCTOL":
				case "RACCTOL1":
				case "MODITOL":
				case "MODITOL1":
				case "RECONTOL":
				case "RECONTOL1":
				case "COLORTOL":
				case "DECMANU":
				case "ANNUDECOU":
					k = PickMarker(e, 994.0);
					if (k == 0)
						return true;
					n = (int)Math.Round(axym[k, 6]);
					if (TypModif == "ITOLE" | TypModif == "JTOLE")
					{
						Nepu = n;
						DepH = Convert.ToDouble(NumericUpDown53.Value);
						Recou = Convert.ToDouble(NumericUpDown54.Value);
						if (TypModif == "ITOLE")
							incruste();
						else
							jointapres();
					}
					if (TypModif == "EFTOL")
					{
						for (j = n; j < TOL1; j++)
							for (jj = 1; jj <= 70; jj++)
								Tol[j, jj] = Tol[j + 1, jj];
						TOL1 = checked(TOL1 - 1);
					}
					if (TypModif == "RACCTOL" | TypModif == "MODITOL")
					{
						// The length (NumericUpDown40) or the position (NumericUpDown43, or its
						// Clic) is typed in Panel26, in place of the panel of the setter (Panel25, or
						// Panel27 for MODITOL); Enter applies it.
						Nq = n;
						Nqto1 = n;
						Panel25.Visible = false;
						Panel27.Visible = false;
						Panel26.Visible = true;
						Button194.Visible = TypModif == "MODITOL";
						NumericUpDown nud = TypModif == "RACCTOL" ? NumericUpDown40 : NumericUpDown43;
						FinMode();
						nud.Focus();
						nud.Select(0, 10);
						return true;
					}
					if (TypModif == "RACCTOL1")
					{
						Nq = n;
						racctoles();
						regenere();
						return true;
					}
					if (TypModif == "MODITOL1")
					{
						Nqto1 = n;
						racctoles2();
						regenere();
						return true;
					}
					if (TypModif == "RECONTOL")
					{
						Nqto1 = n;
						TypModif = "RECONTOL1";
						StatusBarPanel1.Text = " Cliquer sur 2ème TOLE à RECONSTITUER ... ";
						return true;
					}
					if (TypModif == "RECONTOL1")
					{
						Nqto2 = n;
						reconstoles2en1();
					}
					if (TypModif == "COLORTOL")
						Tol[n, 6] = PlumeBard;
					if (TypModif == "DECMANU")
						TolManu = n;
					if (TypModif == "ANNUDECOU")
					{
						Nqto = n;
						Tol[Nqto, 7] = 0.0;
						initialisedecoupes();
					}
					FinMode();
					return true;
				case "EFOUV":
				case "TRAOUV":
					k = PickMarker(e, 995.0);
					if (k == 0)
						return true;
					n = (int)Math.Round(axym[k, 6]);
					if (TypModif == "EFOUV")
					{
						for (j = n; j < O3d1; j++)
							for (jj = 1; jj <= 12; jj++)
								O3d[j, jj] = O3d[j + 1, jj];
						O3d1 = checked(O3d1 - 1);
					}
					else
					{
						// Each sheet of the plan that overlaps the opening is split around it.
						Nqouv = n;
						for (Nepu = TOL1; Nepu >= 1; Nepu--)
						{
							if (Tol[Nepu, 1] != NOcalepi)
								continue;
							bool dedans = true;
							for (j = 0; j <= 2; j++)
							{
								double smin = Math.Min(Math.Min(Tol[Nepu, 10 + j], Tol[Nepu, 13 + j]), Math.Min(Tol[Nepu, 16 + j], Tol[Nepu, 19 + j]));
								double smax = Math.Max(Math.Max(Tol[Nepu, 10 + j], Tol[Nepu, 13 + j]), Math.Max(Tol[Nepu, 16 + j], Tol[Nepu, 19 + j]));
								double omin = Math.Min(Math.Min(O3d[n, 1 + j], O3d[n, 4 + j]), Math.Min(O3d[n, 7 + j], O3d[n, 10 + j]));
								double omax = Math.Max(Math.Max(O3d[n, 1 + j], O3d[n, 4 + j]), Math.Max(O3d[n, 7 + j], O3d[n, 10 + j]));
								if (!(smin < omax & omin < smax) & smax - smin > 1.0 & omax - omin > 1.0)
									dedans = false;
							}
							if (dedans)
								travouv();
						}
					}
					FinMode();
					return true;
				case "LGDEC":
				case "LGDEC1":
				case "LGCRENE":
				case "LGCRENE1":
					// The two points of the cut or notch line; it cuts the sheet DECMANU picked, or
					// each sheet of the plan whose corners lie on both sides of it.
					k = PickPoint(e);
					if (k == 0)
						return true;
					if (TypModif == "LGDEC" | TypModif == "LGCRENE")
					{
						Cr1x = x;
						Cr1y = y;
						Cr1z = z;
						Elastique(k);
						TypModif += "1";
						StatusBarPanel1.Text = " Cliquer sur 2ème POINT de la LIGNE ... ";
						return true;
					}
					Cr2x = x;
					Cr2y = y;
					Cr2z = z;
					for (n = TOL1; n >= 1; n--)
					{
						if (TolManu != 0 ? n != TolManu : (Tol[n, 1] != NOcalepi || !Coupee(n)))
							continue;
						Nq = n;
						if (TypModif == "LGDEC1")
							decoupetoles();
						else
							crenetoles();
					}
					TolManu = 0;
					FinMode();
					return true;
				case "MODICONTOUR":
					k = PickMarker(e, 993.0);
					if (k == 0)
						return true;
					n = (int)Math.Round(axym[k, 6]);
					for (j = 1; j <= 3; j++)
					{
						Qdo = Interaction.InputBox("Nouvelle valeur " + "XYZ".Substring(j - 1, 1) + " du point " + Conversions.ToString(n) + " ?", "Contour du plan", Conversions.ToString(B3d[n, j]));
						if (Operators.CompareString(Qdo, "", false) == 0)
							return true;
						B3d[n, j] = Conversion.Val(Qdo);
						// The first point is also the last, which closes the contour.
						if (n == 1)
							B3d[B3d1, j] = B3d[1, j];
					}
					FinMode();
					return true;
			}
			return false;
		}

		/// <summary>
		/// Puts bar Nepu into Panel20: its profile (or its own section), its offsets, rotation and
		/// mark, so that Button150 changes only what is typed over them.
		/// </summary>
		private void LireBarre()
		{
			CheckBox1.Checked = Pex[Nepu, 2] != 1000.0;
			if (Pex[Nepu, 2] != 1000.0)
				NumericUpDown2.Value = new decimal(Pex[Nepu, 2]);
			else
			{
				NumericUpDown48.Value = new decimal(Pex[Nepu, 4]);
				NumericUpDown47.Value = new decimal(Pex[Nepu, 5]);
				NumericUpDown32.Value = new decimal(Pex[Nepu, 6]);
			}
			CodeForme = (int)Math.Round(Pex[Nepu, 3]);
			ActuMatPex11();
			NumericUpDown62.Value = new decimal(Pex[Nepu, 12]);
			NumericUpDown63.Value = new decimal(Pex[Nepu, 13]);
			NumericUpDown33.Value = new decimal(Pex[Nepu, 7]);
			Repdo = "";
			for (j = 98; j <= 100; j++)
				if (Pex[Nepu, j] != 0.0)
					Repdo += Conversions.ToString(Strings.Chr((int)Math.Round(Pex[Nepu, j])));
			TextBox15.Text = Repdo;
			Label54.Text = (Pex[Nepu, 1] == 1.0 ? "POTEAU N° " : "POUTRE N° ") + Conversions.ToString(Nepu);
		}

		/// <summary>
		/// Whether the line Cr1-Cr2 separates the corners of sheet n (their sides by the cross
		/// product with the line).
		/// </summary>
		private bool Coupee(int n)
		{
			double[] c0 = null;
			for (int c = 10; c <= 19; c += 3)
			{
				double ax = Cr2x - Cr1x, ay = Cr2y - Cr1y, az = Cr2z - Cr1z;
				double bx = Tol[n, c] - Cr1x, by = Tol[n, c + 1] - Cr1y, bz = Tol[n, c + 2] - Cr1z;
				double[] v = { ay * bz - az * by, az * bx - ax * bz, ax * by - ay * bx };
				if (c0 == null)
					c0 = v;
				else if (c0[0] * v[0] + c0[1] * v[1] + c0[2] * v[2] < 0.0)
					return true;
			}
			return false;
		}
	}
}
