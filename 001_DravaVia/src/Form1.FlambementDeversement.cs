/*
 * Runs a column buckling check for the bar between nodes J1isi and J2isi and draws the result on
 * the form. FlambeDeverse finds the vertical bars just above J1isi (Nbj1) and just below J2isi
 * (Nbj2). It sets Lo, IO and Cara, then calls FacteurKa and FacteurKb, which read those fields, so
 * they must be set first. It derives the buckling length Lfx and then scans the Mef result rows at
 * J2isi, keeping the largest combined stress of amplified axial plus amplified bending. Output
 * goes through graph.DrawString and, when Imprime is 1, is also recorded in LigneS. Ec3_intermed1
 * separately derives a reduction factor and the resistance NbRd from Ncr, fyEc3 and the buckling
 * curve held in CouFl.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
namespace DravaVia
{
	public partial class Form1 : System.Windows.Forms.Form
	{

        /// <summary>
        /// Holds the text of the line being drawn in the detailed result block and is overwritten
        /// before each line.
        /// </summary>
        string Qdo = "";
        /// <summary>
        /// Holds the summary that is set instead of drawing when MacroFlambe is 1: either the
        /// critical-state warning or Nflambe rounded to one decimal.
        /// </summary>
        string Q2do = "";

        /// <summary>
        /// B is the flange width used in Kd1: Lpo/10, multiplied by 1.09 when Hpo is at most 360.
        /// </summary>
        double B, Lg;

        double h;

        int S1i;

        double Nf;
        /// <summary>
        /// NS1 holds node numbers at indexes 1 to S1i, and FacteurKb looks for J2isi among them.
        /// AR1 is indexed by bar and end (1 or 2).
        /// </summary>
        double[] NS1;
        double[,] AR1;
        /// <summary>
        /// Ie is the inertia Ec3_intermed1 uses for Ncr and has to be set before that call.
        /// </summary>
        double Ie;
        double Ka, Kb, Mela;

        double K1;

        
        /// <summary>
        /// These section properties come either from the profile catalog or from CR1 columns,
        /// chosen by CR1[Cara,7]. Ixvpo divides the moment to give bending stress.
        /// </summary>
        double Ixpo, Iypo, Spo, Hpo, Lpo, Aipo;
        double Ixvpo, Iyvpo;
        double Ntotisi, Jin, Nbn;
        double Lw, Le, Lfx, Ln;
        double Inn, Inw, Ine, Ld;
        double Kc;
        /// <summary>
        /// The Qq values copy the components of the row that gave the largest Nflambe, so the
        /// displayed formula matches the displayed result.
        /// </summary>
        double Girx, Lmbx, Skx, Qqk1x, Qqnc, Qqkf, Qqkd, Qqsfx;
 
        double NNi, Nc, Kd, K1x, Kf, Mj2, Mj1, Mww, Mee, Sfx, Ccc, C21, Kd1;
        double  K1c, K11, K12;
 
        double E;
        double lambdaRED,alphaIMPERF,Ncr,phiEc3,khiREDUC,NbRd;
 
        /// <summary>
        /// Coufldo is the curve letter shown with CouFl: "a" for 1, "b" for 2, "c" for 3.
        /// </summary>
        string  Coufldo;


		/// <summary>
		/// Sets Kb and eta1 at the upper node J2isi, using Nbj2, Cotej2, IO and Lo set by
		/// FlambeDeverse. If J2isi is listed in NS1, the AR1 entry for bar Nbj2 at end Cotej2
		/// decides on its own and the method returns early. Otherwise it compares stiffness
		/// (inertia over length) of the bar above (Jin), the beams to the west (Jinw) and east
		/// (Jine), and the column itself.
		/// </summary>
		private void FacteurKb()
		{
			for (j = 1; j <= S1i; j++)
			{
				if (NS1[j] == J2isi)
				{
					if (AR1[(int)Math.Round(Nbj2), (int)Math.Round(Cotej2)] == 0)
					{
						Kb = 0;
						eta1 = 1;
					}
					else
					{
						Kb = 1;
						eta1 = 0;
					}
					return;
				}
			} //j
			// Kc is the stiffness of the checked column and appears in both ratios.
			Kc = IO / Lo;

			// An absent neighbour (node 0) gets length 1 and inertia 0, so its stiffness term is
			// zero without dividing by zero.
			if (Jin == 0)
			{
				Ln = 1;
				Inn = 0;
				K1c = 0;
			}
			else
			{
				// The bar above is measured on coordinate 2, while the side beams below use
				// coordinate 1.
				Ln = Math.Abs(NN1[J2isi, 2] - NN1[(int)Math.Round(Jin), 2]);
				Inn = CR1[(int)Math.Round(TB1[(int)Math.Round(Nbn)]), 2];
				K1c = Inn / Ln;
			}

			if (Jinw == 0)
			{
				Lw = 1;
				Inw = 0;
				K11 = 0;
			}
			else
			{
				Lw = Math.Abs(NN1[J2isi, 1] - NN1[(int)Math.Round(Jinw), 1]);
				Inw = CR1[(int)Math.Round(TB1[(int)Math.Round(Nbnw)]), 2];
				K11 = Inw / Lw;
			}

			if (Jine == 0)
			{
				Le = 1;
				Ine = 0;
				K12 = 0;
			}
			else
			{
				Le = Math.Abs(NN1[J2isi, 1] - NN1[(int)Math.Round(Jine), 1]);
				Ine = CR1[(int)Math.Round(TB1[(int)Math.Round(Nbne)]), 2];
				K12 = Ine / Le;
			}
			// Example: beams at 2 each, column and bar above at 1 each gives Kb = 4/6 = 0.67 and
			// eta1 = 2/6 = 0.33. With no beams, Kb is 0.
			Kb = ((Inw / Lw) + (Ine / Le)) / ((Inn / Ln) + (IO / Lo) + (Inw / Lw) + (Ine / Le));
			eta1 = (Kc + K1c) / (Kc + K1c + K11 + K12);
		}

		/// <summary>
		/// Computes the buckling length and the governing combined stress for the column ending at
		/// J2isi, then draws either a warning or the detailed result.
		/// </summary>
		private void FlambeDeverse()
		{
			// Finds the bar leaving J1isi upward at the same horizontal coordinate (compared to 3
			// decimals). Cotej1 is 1 when J1isi is its start node and 2 when it is its end node.
			for (j = 1; j <= B1i; j++)
			{
				Ndeb = BB1[j, 1];
				Nfin = (int)Math.Round(BB1[j, 2]);
				if (Ndeb == J1isi && NN1[Nfin, 2] > NN1[(int)Math.Round(Ndeb), 2] && Math.Round(NN1[(int)Math.Round(Ndeb), 1], 3) == Math.Round(NN1[Nfin, 1], 3))
				{
					Nbj1 = j;
					Cotej1 = 1;
					break;
				}
				if (Nfin == J1isi && NN1[(int)Math.Round(Ndeb), 2] > NN1[Nfin, 2] && Math.Round(NN1[(int)Math.Round(Ndeb), 1], 3) == Math.Round(NN1[Nfin, 1], 3))
				{
					Nbj1 = j;
					Cotej1 = 2;
					break;
				}
			}


			Lo = Math.Abs(NN1[J2isi, 2] - NN1[J1isi, 2]);

			// Cara is the section row of bar Nbetu, and its inertia IO becomes the column
			// stiffness in FacteurKb.
			Cara = TB1[Nbetu];
			IO = CR1[(int)Math.Round(Cara), 2];
			FacteurKa();

			// Same search for the bar leaving J2isi downward, giving Nbj2 and Cotej2, which
			// FacteurKb needs.
			for (j = 1; j <= B1i; j++)
			{
				Ndeb = BB1[j, 1];
				Nfin = (int)Math.Round(BB1[j, 2]);
				if (Ndeb == J2isi && NN1[Nfin, 2] < NN1[(int)Math.Round(Ndeb), 2] && Math.Round(NN1[(int)Math.Round(Ndeb), 1], 3) == Math.Round(NN1[Nfin, 1], 3))
				{
					Nbj2 = j;
					Cotej2 = 1;
					break;
				}
				if (Nfin == J2isi && NN1[(int)Math.Round(Ndeb), 2] < NN1[Nfin, 2] && Math.Round(NN1[(int)Math.Round(Ndeb), 1], 3) == Math.Round(NN1[Nfin, 1], 3))
				{
					Nbj2 = j;
					Cotej2 = 2;
					break;
				}
			}
			FacteurKb();
			// The ratio of Lfx to Lo depends on Ka and Kb. Ka = Kb = 1 gives 7.5/7.5 = 1, so Lfx =
			// Lo. Ka = Kb = 0.5 gives 4.275/2.375 = 1.8, so Lfx is about 1.34 Lo.
			Lfx = Lo * Math.Sqrt((1.6 + 2.4 * (Ka + Kb) + 1.1 * Ka * Kb) / (Ka + Kb + 5.5 * Ka * Kb));

			// Ld, the vertical distance between nodes Dev1 and Dev2, is shown as the lateral
			// buckling length and drives Kd1.
			Ld = Math.Abs((NN1[(int)Math.Round(Dev1), 2] - NN1[(int)Math.Round(Dev2), 2]));

            // A section of type 0 only gets a message, and the method stops before any stress is
            // computed.
            if (CR1[(int)Math.Round(Cara), 7] ==  0)
			{
                ipx = x1p + Lc;
                ipy = y1p +  Hc1 + (Hc * 2);
				graph.DrawString("   PAS EN MANUEL  !", FontTab, EcriTab1, ipx, ipy);
				if (Imprime == 1)
				{
					LigneS1 = LigneS1 + 1;
					LigneS[(int)Math.Round(LigneS1), 1] = Convert.ToString(14);
					LigneS[(int)Math.Round(LigneS1), 2] = Convert.ToString(1);
					LigneS[(int)Math.Round(LigneS1), 3] = "   PAS EN MANUEL  !";
					LigneS[(int)Math.Round(LigneS1), 4] = Convert.ToString(0);
					LigneS[(int)Math.Round(LigneS1), 5] = Convert.ToString(ipx);
					LigneS[(int)Math.Round(LigneS1), 6] = Convert.ToString(ipy);
				}
                return;
 			}

            if (CR1[(int)Math.Round(Cara), 7] ==  1)
            {
                q = CR1[(int)Math.Round(Cara), 5];
                Hpo = Module1.TableauDeStruct[(int)Math.Round(q)].hauteur;
                Lpo = Module1.TableauDeStruct[(int)Math.Round(q)].largeur;
                Aipo = Module1.TableauDeStruct[(int)Math.Round(q)].aile;
                Spo = Module1.TableauDeStruct[(int)Math.Round(q)].section;
                Ixpo = Module1.TableauDeStruct[(int)Math.Round(q)].Ix;
                Ixvpo = Module1.TableauDeStruct[(int)Math.Round(q)].IxV;
                Iypo = Module1.TableauDeStruct[(int)Math.Round(q)].Yx;
                Iyvpo = Module1.TableauDeStruct[(int)Math.Round(q)].YxV;
            }
            // For types other than 1 and 2, the section fields keep their earlier values.
            if (CR1[(int)Math.Round(Cara), 7] ==  2)
            {
                Hpo = CR1[(int)Math.Round(Cara), 16];
                Lpo = CR1[(int)Math.Round(Cara), 17];
                Aipo = CR1[(int)Math.Round(Cara), 18];
                Ixpo = CR1[(int)Math.Round(Cara), 2];
                Ixvpo = CR1[(int)Math.Round(Cara), 4];
                Iypo = CR1[(int)Math.Round(Cara), 10];
                Iyvpo = CR1[(int)Math.Round(Cara), 11];
                Spo = CR1[(int)Math.Round(Cara), 3];
            }

			Mela = ((CR1[(int)Math.Round(Cara), 1]) / 100);
			Se = CR1[(int)Math.Round(Cara), 12];
			Girx = Math.Sqrt(Ixpo / Spo);
			Lmbx =( Lfx * 100 / Girx);
			// Skx is the Euler critical stress pi² Mela / Lmbx², which is compared below with the
			// axial stress Nc.
			Skx = (Math.Pow(Math.PI, 2) * Mela) / Math.Pow(Lmbx, 2);

			// Mef holds 2*C2i rows per bar. This finds the first row of bar Nbj2, and the loop
			// below walks that block.
			for (j = 1; j <= B1i * 2 * C2i; j++)
			{
				if (Mef[j, 1] == Nbj2)
					break;
			}

			Nflambe = 0;
			Qqk1x = 0;
			Qqnc = 0;
			Qqkf = 0;
			Qqkd = 0;
			Qqsfx = 0;

			// Only rows whose node is J2isi are evaluated. Each gives Nc K1 + Sf Kd Kf, and the
			// largest is kept.
			for (jj = 1; jj <= C2i * 2; jj++)
			{
				if (Mef[j - 1 + jj, 2] != J2isi)
					continue;
				Ntotisi = 0;
				Kd = 1;
				NNi = Math.Abs(Mef[j - 1 + jj, 4]);
				Nc = NNi / (Spo * 100);
				Mux = (Skx / Nc);
				// A ratio of 1.3 or less stops the scan, and the warning branch after the loop
				// reports it.
				if (Mux <= 1.3)
					break;
				// Rows with positive force in column 4 keep K1x and Kf at 1. For example, Mux =
				// 2.3 otherwise gives K1x = 1.3 and Kf = 2.55.
				if (Mef[j - 1 + jj, 4] > 0)
					K1x = 1;
				else
				{
					K1x = (Mux - 1) / (Mux - 1.3);
				}
				Ntotisi = K1x * Nc;

				Kf = 0;
				if (Mef[j - 1 + jj, 4] > 0)
					Kf = 1;
				else
				{
					Kf = (Mux + 0.25) / (Mux - 1.3);
				}

				Mj2 = Mef[j - 1 + jj, 7];
				// Locates the first row of bar Nbj1 at node J1isi, so the end moment at the lower
				// node can be paired with this row.
				for (jjj = 1; jjj <= B1i * 2 * C2i; jjj++)
				{
					if (Mef[jjj, 1] == Nbj1 && Mef[jjj, 2] == J1isi)
						break;
				}

				// Maps jj onto the same position within a C2i-row block, so both moments come from
				// the same position in their blocks.
				if (jj > C2i)
					Mj1 = Mef[jjj - 1 + jj - C2i, 7];
				else
				{
					Mj1 = Mef[jjj - 1 + jj, 7];
				}

				// Mww is the larger moment in absolute value and sets the bending stress, while
				// the ratio Mee/Mww sets C21.
				if (Math.Abs(Mj2) > Math.Abs(Mj1))
				{
					Mww = Mj2;
					Mee = Mj1;
				}
				else
				{
					Mww = Mj1;
					Mee = Mj2;
				}

				Sfx = Math.Abs(Mww / Ixvpo);
				Ccc = (Mww == 0) ? 1 : Mee / Mww;
				// Ccc = 1 gives C21 = 1, Ccc = 0 gives 1.88, and Ccc = -1 gives 2.77. A zero Mww
				// is treated as a ratio of 1.
				C21 = Math.Sqrt(3 / (1 + Ccc + Math.Pow(Ccc, 2) - 0.152 * Math.Pow((1 - Ccc), 2)));

				h = Hpo/10;   //h
				E = Aipo / 10; //t 
				if (Hpo <= 360)
					B = 1.09 * (Lpo / 10);  //b
				else
				{
					B = (Lpo / 10);
				}
				Kd1 = (1 * Ld * 100 * h * Se) / (1000 * C21 * B * E * 24);
				// Kd is continuous: 1 up to Kd1 = 0.25, then 1 + 2(Kd1-0.25)², reaching 1.5 at
				// 0.75, where 2 Kd1 also gives 1.5.
				if (Kd1 <= 0.25)
					Kd = 1;
				else
				{
					if (Kd1 < 0.75)
						Kd = 1 + 2 * Math.Pow((Kd1 - 0.25), 2);
					else
					{
						Kd = 2 * Kd1;
					}
				}

				Ntotisi = Ntotisi + (Kd * Kf * Sfx);
				if (Ntotisi > Nflambe)
				{
					Nflambe = Ntotisi;
					Qqk1x = K1x;
					Qqnc = Nc;
					Qqkf = Kf;
					Qqkd = Kd;
					Qqsfx = Sfx;
				}
			}

			// Mux is the value from the row that broke the loop, or from the last row at J2isi.
			if(Mux <= 1.3)
			{
				if(MacroFlambe == 1)
				    Q2do ="FLAMBEMENT !  Coeff. ETAT CRITIQUE < 1.3" ;
				else
				{
                    ipx = x1p + Lc;
                    ipy = y1p + Hc1;
					graph.DrawString("   FLAMBEMENT Cm66 !", FontTab, EcriTab1, ipx, ipy);
					// Each LigneS record stores 14, a style (1 for EcriTab1, 2 for EcriTab2), the
					// text, 0 and the drawing position, so the printout repeats the screen.
					if (Imprime == 1)
					{
						LigneS1 = LigneS1 + 1;
						LigneS[(int)Math.Round(LigneS1), 1] = Convert.ToString(14);
						LigneS[(int)Math.Round(LigneS1), 2] = Convert.ToString(1);
						LigneS[(int)Math.Round(LigneS1), 3] = "   FLAMBEMENT !";
						LigneS[(int)Math.Round(LigneS1), 4] = Convert.ToString(0);
						LigneS[(int)Math.Round(LigneS1), 5] = Convert.ToString(ipx);
						LigneS[(int)Math.Round(LigneS1), 6] = Convert.ToString(ipy);
					}

					ipy = y1p + Hc1 + (Hc * 1);
					graph.DrawString("COEFF. ETAT CRITIQUE", FontTab, EcriTab1, ipx, ipy);
					if (Imprime == 1)
					{
						LigneS1 = LigneS1 + 1;
						LigneS[(int)Math.Round(LigneS1), 1] = Convert.ToString(14);
						LigneS[(int)Math.Round(LigneS1), 2] = Convert.ToString(1);
						LigneS[(int)Math.Round(LigneS1), 3] = "COEFF. ETAT CRITIQUE";
						LigneS[(int)Math.Round(LigneS1), 4] = Convert.ToString(0);
						LigneS[(int)Math.Round(LigneS1), 5] = Convert.ToString(ipx);
						LigneS[(int)Math.Round(LigneS1), 6] = Convert.ToString(ipy);
					}

					ipy = y1p + Hc1 + (Hc * 2);
					graph.DrawString("   < 1.3", FontTab, EcriTab1, ipx, ipy);
					if (Imprime == 1)
					{
						LigneS1 = LigneS1 + 1;
						LigneS[(int)Math.Round(LigneS1), 1] = Convert.ToString(14);
						LigneS[(int)Math.Round(LigneS1), 2] = Convert.ToString(1);
						LigneS[(int)Math.Round(LigneS1), 3] = "   < 1.3";
						LigneS[(int)Math.Round(LigneS1), 4] = Convert.ToString(0);
						LigneS[(int)Math.Round(LigneS1), 5] = Convert.ToString(ipx);
						LigneS[(int)Math.Round(LigneS1), 6] = Convert.ToString(ipy);
					}
				}

			}
			else
			{
				if(MacroFlambe == 1)
					Q2do ="Flambement/Deversement  "  + Convert.ToString(Math.Round(Nflambe,1))  + " kg/mm²" ;
				else
				{
                    ipx = x1p + Lc;
                    ipy = y1p + Hc1;
					// Lines are drawn at Hc1 plus 0 to 4 times Hc below y1p, at the same x offset
					// Lc.
					Qdo = "Cm66:   Ka= " + Microsoft.VisualBasic.Strings.Format(Ka, "#0.00") + "  Kb= " + Microsoft.VisualBasic.Strings.Format(Kb, "#0.00");
					graph.DrawString(Qdo, FontTab, EcriTab2, ipx, ipy);
					if (Imprime == 1)
					{
						LigneS1 = LigneS1 + 1;
						LigneS[(int)Math.Round(LigneS1), 1] = Convert.ToString(14);
						LigneS[(int)Math.Round(LigneS1), 2] = Convert.ToString(2);
						LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
						LigneS[(int)Math.Round(LigneS1), 4] = Convert.ToString(0);
						LigneS[(int)Math.Round(LigneS1), 5] = Convert.ToString(ipx);
						LigneS[(int)Math.Round(LigneS1), 6] = Convert.ToString(ipy);
					}

					ipy = y1p + Hc1 + (Hc * 1);
					Qdo = "Lg.Flamb.= " + Microsoft.VisualBasic.Strings.Format(Lfx, "#0.00") + "  Lg.Dev.= " + Microsoft.VisualBasic.Strings.Format(Ld, "#0.00");
					graph.DrawString(Qdo, FontTab, EcriTab2, ipx, ipy);
					if (Imprime == 1)
					{
						LigneS1 = LigneS1 + 1;
						LigneS[(int)Math.Round(LigneS1), 1] = Convert.ToString(14);
						LigneS[(int)Math.Round(LigneS1), 2] = Convert.ToString(2);
						LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
						LigneS[(int)Math.Round(LigneS1), 4] = Convert.ToString(0);
						LigneS[(int)Math.Round(LigneS1), 5] = Convert.ToString(ipx);
						LigneS[(int)Math.Round(LigneS1), 6] = Convert.ToString(ipy);
					}

					ipy = y1p + Hc1 + (Hc * 2);
					graph.DrawString("     Nc K1 + Nf Kd Kf", FontTab, EcriTab2, ipx, ipy);
					if (Imprime == 1)
					{
						LigneS1 = LigneS1 + 1;
						LigneS[(int)Math.Round(LigneS1), 1] = Convert.ToString(14);
						LigneS[(int)Math.Round(LigneS1), 2] = Convert.ToString(2);
						LigneS[(int)Math.Round(LigneS1), 3] = "     Nc K1 + Nf Kd Kf";
						LigneS[(int)Math.Round(LigneS1), 4] = Convert.ToString(0);
						LigneS[(int)Math.Round(LigneS1), 5] = Convert.ToString(ipx);
						LigneS[(int)Math.Round(LigneS1), 6] = Convert.ToString(ipy);
					}

					ipy = y1p + Hc1 + (Hc * 3);
					// Shows the numbers behind the formula on the previous line, taken from the
					// governing row.
					Qdo = Microsoft.VisualBasic.Strings.Format(Qqnc, "#0.00") + "*" + Microsoft.VisualBasic.Strings.Format(Qqk1x, "#0.00") + " + " + Microsoft.VisualBasic.Strings.Format(Qqsfx, "#0.00") + "*" + Microsoft.VisualBasic.Strings.Format(Qqkd, "#0.00") + "*" + Microsoft.VisualBasic.Strings.Format(Qqkf, "#0.00");
					graph.DrawString(Qdo, FontTab, EcriTab2, ipx, ipy);
					if (Imprime == 1)
					{
						LigneS1 = LigneS1 + 1;
						LigneS[(int)Math.Round(LigneS1), 1] = Convert.ToString(14);
						LigneS[(int)Math.Round(LigneS1), 2] = Convert.ToString(2);
						LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
						LigneS[(int)Math.Round(LigneS1), 4] = Convert.ToString(0);
						LigneS[(int)Math.Round(LigneS1), 5] = Convert.ToString(ipx);
						LigneS[(int)Math.Round(LigneS1), 6] = Convert.ToString(ipy);
					}

					ipy = y1p + Hc1 + (Hc * 4);
					Qdo = "     " + Microsoft.VisualBasic.Strings.Format(Nflambe, "#0.00") + " Kg/mm² sens XY";
					graph.DrawString(Qdo, FontTab, EcriTab1, ipx, ipy);
					if (Imprime == 1)
					{
						LigneS1 = LigneS1 + 1;
						LigneS[(int)Math.Round(LigneS1), 1] = Convert.ToString(14);
						LigneS[(int)Math.Round(LigneS1), 2] = Convert.ToString(1);
						LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
						LigneS[(int)Math.Round(LigneS1), 4] = Convert.ToString(0);
						LigneS[(int)Math.Round(LigneS1), 5] = Convert.ToString(ipx);
						LigneS[(int)Math.Round(LigneS1), 6] = Convert.ToString(ipy);
					}

				}
			}
		}


		/// <summary>
		/// Computes the Eurocode 3 style buckling resistance NbRd. It uses Ie, L, Mela, Se and the
		/// section row Cara as they stand when called.
		/// </summary>
		private void Ec3_intermed1()
		{
			Ncr = ( ((Math.Pow(Math.PI, 2)) * Mela * 10 * Ie * 10000) / Math.Pow((L * 1000), 2));
			// Maps the grade code in CR1 column 12 to fyEc3. Any other code leaves fyEc3 at its
			// previous value.
			if (CR1[(int)Math.Round(Cara), 12] == 24 || CR1[(int)Math.Round(Cara), 12] == 235)
				fyEc3 = 235;
			if (CR1[(int)Math.Round(Cara), 12] == 28 || CR1[(int)Math.Round(Cara), 12] == 275)
				fyEc3 = 275;
			if (CR1[(int)Math.Round(Cara), 12] == 36 || CR1[(int)Math.Round(Cara), 12] == 355)
				fyEc3 = 355;
			
		  
			// For sections of type 2, CR1 column 13 and Typetableau 9 each swap the curve between
			// b and c.
			if (CR1[(int)Math.Round(Cara), 7] == 2)
            {
                if (CR1[(int)Math.Round(Cara), 13] == 0) 
                {
                    if (Typetableau == 9) 
                    {
                        CouFl = 3;
                        Coufldo = "c";
                    } 
                    else 
                    {
                        CouFl = 2;
                        Coufldo = "b";
                    }
                }
                else
                {
                    if (Typetableau == 9) 
                    {
                        CouFl = 2;
                        Coufldo = "b";
                    } 
                    else 
                    {
                        CouFl = 3;
                        Coufldo = "c";
                    }
                }
            }

            if (CR1[(int)Math.Round(Cara), 7] == 1)
            {   
				NomProfil = Module1.TableauDeStruct[(int)Math.Round(CR1[(int)Math.Round(Cara), 5])].nom;
				CouFl = 3;
				Coufldo = "c";
				alphaLTd = 0.76;

				if (Microsoft.VisualBasic.Strings.Left(NomProfil, 1) == "I" || Microsoft.VisualBasic.Strings.Left(NomProfil, 1) == "H")
				{
	
					hEc3 = Module1.TableauDeStruct[(int)Math.Round(CR1[(int)Math.Round(Cara), 5])].hauteur;
					bEc3 = Module1.TableauDeStruct[(int)Math.Round(CR1[(int)Math.Round(Cara), 5])].largeur;
					if (CR1[(int)Math.Round(Cara), 13] == 0)
					{
						if (Typetableau == 9)  
						{
							if((hEc3 / bEc3 > 1.2)) 
							{
								CouFl = 2;
								Coufldo = "b";
							}
							else 
							{
								CouFl = 3;
								Coufldo = "c";
								}
						}
						else 
						{
							if((hEc3 / bEc3 > 1.2)) 
							{
								CouFl = 1;
								Coufldo = "a";
							}
							else 
							{
								CouFl = 2;
								Coufldo = "b";
							}
						}
					}
					else
					{
						if (Typetableau == 9)  
						{
							if((hEc3 / bEc3 > 1.2)) 
							{
								CouFl = 1;
								Coufldo = "a";
							}
							else 
							{
								CouFl = 2;
								Coufldo = "b";
							}
						}
						else 
						{
							if((hEc3 / bEc3 > 1.2)) 
							{
								CouFl = 2;
								Coufldo = "b";
							}
							else 
							{
								CouFl = 3;
								Coufldo = "c";
							}
						}
					}

				}
				if (Microsoft.VisualBasic.Strings.Left(NomProfil, 1) == "T")   
				{
					CouFl = 3;
					Coufldo = "c";
				}

			}
			lambdaRED = Math.Sqrt((Se * 100 * fyEc3) / Ncr);
			// CouFl 0 to 4 selects the Eurocode 3 imperfection factors for curves a0, a, b, c and
			// d. Any other value leaves alphaIMPERF unchanged.
			if (CouFl == 0)
				alphaIMPERF = 0.13;
			if (CouFl == 1)
				alphaIMPERF = 0.21;
			if (CouFl == 2)
				alphaIMPERF = 0.34;
			if (CouFl == 3)
				alphaIMPERF = 0.49;
			if (CouFl == 4)
				alphaIMPERF = 0.76;


			phiEc3 = 0.5 * (1 + alphaIMPERF * (lambdaRED - 0.2) + (Math.Pow(lambdaRED, 2)));
			// Example: lambdaRED = 1.0 on curve b gives phi = 1.136 and khi = 0.597. At lambdaRED
			// 0.2 or below, khi is capped at 1.
			khiREDUC = Math.Min(1, 1 / (phiEc3 + Math.Sqrt(Math.Pow(phiEc3, 2) - Math.Pow(lambdaRED, 2))));
			gammaM1 = 1;
			// gammaM1 is fixed at 1, so NbRd is khi times the plastic term Se*100*fyEc3, divided
			// by 10.
			NbRd = khiREDUC * Se * 100 * fyEc3 / gammaM1 / 10;
		}  //Ec3_intermed1
    }
}
