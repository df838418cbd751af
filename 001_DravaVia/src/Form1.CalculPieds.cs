/*
 * Checks a support's anchorage against the Mef result table and writes the verdicts as text lines.
 * CalculPieds first calls SR51190, which finds the Mef block for NbTabZ/NTabZ and extracts its
 * extreme values, then SR51625, which derives bolt capacities and the concrete limit Pbet. It then
 * draws one of two sets of lines, chosen by Attapieds. Every line is drawn on graph at (ipx, ipy),
 * and when Imprime is 1.0 it is also recorded as a new LigneS row. All state passes through form
 * fields rather than parameters, so this call order decides which values each step sees.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
	public partial class Form1 : Form
	{
		/// <summary>
		/// Holds the smaller of FtrdE3 and FtE3 in the ARTICULATION branch before NaE3 is also
		/// taken into account.
		/// </summary>
		private double q;

		private double x;

		private int x1p;

		private int y1p;

		private int j;

		private int jj;

		private int ipy;

		private int ipx;

		/// <summary>
		/// Index of the last filled LigneS row; each recorded line increments it first, so new rows
		/// land at LigneS1 + 1 onward.
		/// </summary>
		private double LigneS1;

		/// <summary>
		/// Only the exact value 1.0 makes drawn lines also be recorded into LigneS; any other value
		/// only draws.
		/// </summary>
		private double Imprime;



		private double L1;

		private double L2;

		private double R;

		/// <summary>
		/// Drawing surface for every text line; it is written to unconditionally, so it must be set
		/// before CalculPieds runs.
		/// </summary>
		private Graphics graph;

		private int B1i;

		private int C2i;


		/// <summary>
		/// NbTabZ and NTabZ form the key SR51190 matches against Mef columns 1 and 2 to find the
		/// block of rows to scan.
		/// </summary>
		private int NbTabZ;

		private int NTabZ;

		/// <summary>
		/// Vertical step added to ipy after each drawn line.
		/// </summary>
		private int Hc;

		/// <summary>
		/// Vertical offset of the first line below y1p.
		/// </summary>
		private int Hc1;

		/// <summary>
		/// Horizontal unit: the text starts one Lc right of x1p, and the headings are shifted by
		/// further multiples of it.
		/// </summary>
		private int Lc;

		private double Mboul;

		private double Tboul;

		private double Nboul;

		private double Ec3;

		private double Dbou;

		private double AsE3;

		private double Clbou;

		private double Fyb;

		private double Fub;

		private double GcE3;

		private double L1E3;

		private double L2E3;

		private double D1E3;

		private double RcintreE3;

		private double NaE3;

		private double Sred1E3;

		private double FtrdE3;

		private double FtE3;

		private double NbouE3;

		/// <summary>
		/// Selects the report variant: 2.0 gives the ENCASTREMENT lines, 1.0 the ARTICULATION
		/// lines, and any other value draws nothing after the shared computations.
		/// </summary>
		private double Attapieds;

		private double EPplat;

		private double LGplat;

		private double HTplat;

		private double Eaxecanne;

		private double Epraidiss;

		private double Htraidiss;

		/// <summary>
		/// Signed Mef column-6 value of largest magnitude from SR51190; CalculPieds replaces it
		/// with its absolute value before sizing Sbeche.
		/// </summary>
		private double Tmaxi;

		private double Npression;

		private double Tpression;

		private double Nsouleve;

		private double Tsouleve;

		/// <summary>
		/// Set by SR51625 from GcE3; it is the limit in both pressure checks and the base of the
		/// Sbeche division.
		/// </summary>
		private double Pbet;

		private double soulevecapa;

		private double pression;

		private double Cannecapa;

		private double Cannetravaille;

		private double Sigmab;

		private double Sbeche;

		/// <summary>
		/// Result of SR51787.
		/// </summary>
		private double Zeromini;

		private double Hprime;

		private double Nequi;

		private double LE3;

		private double BE3;

		private double hE3;

		private double AE3E3;

		private Font FontTab;

		private SolidBrush EcriTab1;

		private SolidBrush EcriTab2;

		private void CalculPieds()
		{
			// Text origin: one Lc right of x1p and Hc1 below y1p; overflow in these checked sums
			// throws OverflowException.
			ipx = checked(x1p + Lc);
			ipy = checked(y1p + Hc1);
			// Order matters: SR51190 supplies the loads compared below, and SR51625 supplies the
			// capacities and Pbet that both branches read.
			SR51190();
			SR51625();
			if (Attapieds == 2.0)
			{
				// Only this branch calls SR51757; Cannecapa, Cannetravaille and Sigmab, read
				// further down, are not assigned by SR51190 or SR51625.
				SR51757();
				string[] parts = new string[8]
				{
					"ENCASTREMENT avec ",
					Conversions.ToString(NbouE3),
					" CANNES diam. ",
					Conversions.ToString(Dbou),
					" classe ",
					Conversions.ToString(Clbou),
					"  Entraxe ",
					Conversions.ToString(Eaxecanne)
				};
				Qdo = string.Concat(parts);
				// The heading is drawn two Lc right of the following lines, and the recorded x
				// below repeats that offset so printed and drawn positions agree.
				graph.DrawString(Qdo, FontTab, EcriTab2, checked(ipx + Lc * 2), ipy);
				if (Imprime == 1.0)
				{
					LigneS1 += 1.0;
					// Each recorded row fills columns 1 to 6 with the constant 14, the brush code
					// (2 for EcriTab2, 1 for EcriTab1), the text, 0, x and y, all as strings;
					// column 0 is left untouched.
					LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
					LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(2);
					LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
					LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
					LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(checked(ipx + Lc * 2));
					LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
				}
				ipy = checked(ipy + Hc);
				string[] parts2 = new string[11]
				{
					"( BETON=",
					Conversions.ToString(GcE3),
					" kg/m3  L1=",
					Conversions.ToString(L1E3),
					" L2=",
					Conversions.ToString(L2E3),
					" R=",
					Conversions.ToString(RcintreE3),
					" Dist./bord=",
					Conversions.ToString(D1E3),
					" )"
				};
				Qdo = string.Concat(parts2);
				graph.DrawString(Qdo, FontTab, EcriTab2, (float)ipx, (float)ipy);
				if (Imprime == 1.0)
				{
					LigneS1 += 1.0;
					LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
					LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(2);
					LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
					LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
					LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
					LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
				}
				ipy = checked(ipy + Hc);
				string[] parts3 = new string[10]
				{
					"PLATINE ",
					Conversions.ToString(LGplat),
					" x ",
					Conversions.ToString(HTplat),
					" x ",
					Conversions.ToString(EPplat),
					"  Raidisseurs ",
					Conversions.ToString(Epraidiss),
					" x ",
					Conversions.ToString(Htraidiss)
				};
				Qdo = string.Concat(parts3);
				graph.DrawString(Qdo, FontTab, EcriTab1, (float)ipx, (float)ipy);
				if (Imprime == 1.0)
				{
					LigneS1 += 1.0;
					LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
					LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(1);
					LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
					LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
					LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
					LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
				}
				ipy = checked(ipy + Hc);
				Qdo = "Vérification la plus défavorable de NFP22430 / Ec3 / CM66";
				graph.DrawString(Qdo, FontTab, EcriTab2, (float)ipx, (float)ipy);
				if (Imprime == 1.0)
				{
					LigneS1 += 1.0;
					LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
					LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(2);
					LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
					LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
					LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
					LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
				}
				ipy = checked(ipy + Hc);
				// Strict comparison: a capacity equal to Cannetravaille falls into the NE CONVIENT
				// PAS text.
				if (Cannecapa > Cannetravaille)
				{
					string[] parts4 = new string[7]
					{
						"RESISTANCE des ",
						Conversions.ToString(NbouE3 / 2.0),
						" CANNES SOULEVEES = ",
						Conversions.ToString(Cannecapa),
						" kg > ",
						Conversions.ToString(Cannetravaille),
						"  CONVIENT !"
					};
					Qdo = string.Concat(parts4);
				}
				else
				{
					string[] parts5 = new string[7]
					{
						"RESISTANCE des ",
						Conversions.ToString(NbouE3 / 2.0),
						" CANNES SOULEVEES = ",
						Conversions.ToString(Cannecapa),
						" kg < ",
						Conversions.ToString(Cannetravaille),
						"  NE CONVIENT PAS !"
					};
					Qdo = string.Concat(parts5);
				}
				graph.DrawString(Qdo, FontTab, EcriTab1, (float)ipx, (float)ipy);
				if (Imprime == 1.0)
				{
					LigneS1 += 1.0;
					LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
					LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(1);
					LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
					LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
					LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
					LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
				}
				ipy = checked(ipy + Hc);
				// Strict again: Sigmab equal to Pbet is reported as NE CONVIENT PAS.
				if (Sigmab < Pbet)
				{
					string[] parts6 = new string[5]
					{
						"PRESSION SUR BETON = ",
						Conversions.ToString(Sigmab),
						" < ",
						Conversions.ToString(Pbet),
						" kg/cm2, CONVIENT !"
					};
					Qdo = string.Concat(parts6);
				}
				else
				{
					string[] parts7 = new string[5]
					{
						"PRESSION SUR BETON = ",
						Conversions.ToString(Sigmab),
						" > ",
						Conversions.ToString(Pbet),
						" kg/cm2, NE CONVIENT PAS !"
					};
					Qdo = string.Concat(parts7);
				}
				graph.DrawString(Qdo, FontTab, EcriTab1, (float)ipx, (float)ipy);
				if (Imprime == 1.0)
				{
					LigneS1 += 1.0;
					LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
					LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(1);
					LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
					LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
					LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
					LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
				}
				ipy = checked(ipy + Hc);
				// Sbeche = Int(|Tmaxi| / (Pbet / 2)); for example, Tmaxi = -900 and Pbet = 45 give
				// 900 / 22.5 = 40. A Pbet of 0 makes this double division infinite.
				Tmaxi = Math.Abs(Tmaxi);
				Sbeche = Conversion.Int(Tmaxi / (Pbet * 0.5));
				string[] parts8 = new string[5]
				{
					"BECHE pour EFFORT HORIZ. = ",
					Conversions.ToString(Tmaxi),
					" kg  (env. ",
					Conversions.ToString(Sbeche),
					" cm2 +3 cm de garde)"
				};
				Qdo = string.Concat(parts8);
				graph.DrawString(Qdo, FontTab, EcriTab1, (float)ipx, (float)ipy);
				if (Imprime == 1.0)
				{
					LigneS1 += 1.0;
					LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
					LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(1);
					LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
					LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
					LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
					LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
				}
			}
			if (Attapieds == 1.0)
			{
				string[] parts9 = new string[6]
				{
					"ARTICULATION avec ",
					Conversions.ToString(NbouE3),
					" CANNES diam. ",
					Conversions.ToString(Dbou),
					" classe ",
					Conversions.ToString(Clbou)
				};
				Qdo = string.Concat(parts9);
				// The ARTICULATION heading sits seven Lc to the right, further than the
				// ENCASTREMENT heading.
				graph.DrawString(Qdo, FontTab, EcriTab2, checked(ipx + Lc * 7), ipy);
				if (Imprime == 1.0)
				{
					LigneS1 += 1.0;
					LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
					LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(2);
					LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
					LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
					LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(checked(ipx + Lc * 7));
					LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
				}
				ipy = checked(ipy + Hc);
				string[] parts10 = new string[11]
				{
					"( BETON=",
					Conversions.ToString(GcE3),
					" kg/m3  L1=",
					Conversions.ToString(L1E3),
					" L2=",
					Conversions.ToString(L2E3),
					" R=",
					Conversions.ToString(RcintreE3),
					" Dist./bord=",
					Conversions.ToString(D1E3),
					" )"
				};
				Qdo = string.Concat(parts10);
				graph.DrawString(Qdo, FontTab, EcriTab2, (float)ipx, (float)ipy);
				if (Imprime == 1.0)
				{
					LigneS1 += 1.0;
					LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
					LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(2);
					LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
					LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
					LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
					LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
				}
				ipy = checked(ipy + Hc);
				Qdo = "Vérification la plus défavorable de NFP22430 / Ec3 / CM66";
				graph.DrawString(Qdo, FontTab, EcriTab2, (float)ipx, (float)ipy);
				if (Imprime == 1.0)
				{
					LigneS1 += 1.0;
					LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
					LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(2);
					LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
					LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
					LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
					LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
				}
				ipy = checked(ipy + Hc);
				// Per-bolt capacity is the smallest of FtrdE3, FtE3 and NaE3, multiplied by the
				// bolt count: 125440, 117600 and 2520 with NbouE3 = 4 give 10080.
				q = Math.Min(FtrdE3, FtE3);
				soulevecapa = Math.Min(q, NaE3);
				soulevecapa *= NbouE3;
				// Strict: equal capacity and Nsouleve are reported as NE CONVIENT PAS.
				if (soulevecapa > Nsouleve)
				{
					string[] parts11 = new string[5]
					{
						"RESISTANCE au SOULEVEMENT = ",
						Conversions.ToString(soulevecapa),
						" kg > ",
						Conversions.ToString(Nsouleve),
						"  CONVIENT !"
					};
					Qdo = string.Concat(parts11);
				}
				else
				{
					string[] parts12 = new string[5]
					{
						"RESISTANCE au SOULEVEMENT = ",
						Conversions.ToString(soulevecapa),
						" kg < ",
						Conversions.ToString(Nsouleve),
						"  NE CONVIENT PAS !"
					};
					Qdo = string.Concat(parts12);
				}
				graph.DrawString(Qdo, FontTab, EcriTab1, (float)ipx, (float)ipy);
				if (Imprime == 1.0)
				{
					LigneS1 += 1.0;
					LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
					LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(1);
					LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
					LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
					LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
					LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
				}
				ipy = checked(ipy + Hc);
				string[] parts13 = new string[6]
				{
					"PLATINE ",
					Conversions.ToString(LGplat),
					" x ",
					Conversions.ToString(HTplat),
					" x ",
					Conversions.ToString(EPplat)
				};
				Qdo = string.Concat(parts13);
				graph.DrawString(Qdo, FontTab, EcriTab1, (float)ipx, (float)ipy);
				if (Imprime == 1.0)
				{
					LigneS1 += 1.0;
					LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
					LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(1);
					LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
					LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
					LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
					LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
				}
				ipy = checked(ipy + Hc);
				// Divides the magnitude of the most negative column-4 value by the plate area over
				// 100, then truncates: Npression = -10000, LGplat = 200 and HTplat = 250 give
				// 10000 / 500 = 20.
				pression = Math.Abs(Npression) / (LGplat * HTplat / 100.0);
				pression = Conversion.Int(pression);
				// Strict: a pressure exactly equal to Pbet is reported as NE CONVIENT PAS.
				if (pression < Pbet)
				{
					string[] parts14 = new string[5]
					{
						"PRESSION SUR BETON = ",
						Conversions.ToString(pression),
						" < ",
						Conversions.ToString(Pbet),
						" kg/cm2, CONVIENT !"
					};
					Qdo = string.Concat(parts14);
				}
				else
				{
					string[] parts15 = new string[5]
					{
						"PRESSION SUR BETON = ",
						Conversions.ToString(pression),
						" > ",
						Conversions.ToString(Pbet),
						" kg/cm2, NE CONVIENT PAS !"
					};
					Qdo = string.Concat(parts15);
				}
				graph.DrawString(Qdo, FontTab, EcriTab1, (float)ipx, (float)ipy);
				if (Imprime == 1.0)
				{
					LigneS1 += 1.0;
					LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
					LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(1);
					LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
					LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
					LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
					LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
				}
				ipy = checked(ipy + Hc);
				// Same sizing as in the ENCASTREMENT branch; Attapieds cannot match both branches,
				// so Tmaxi is made absolute only once per call.
				Tmaxi = Math.Abs(Tmaxi);
				Sbeche = Conversion.Int(Tmaxi / (Pbet * 0.5));
				string[] parts16 = new string[5]
				{
					"BECHE pour EFFORT HORIZ. = ",
					Conversions.ToString(Tmaxi),
					" kg  (env. ",
					Conversions.ToString(Sbeche),
					" cm2 +3 cm de garde)"
				};
				Qdo = string.Concat(parts16);
				graph.DrawString(Qdo, FontTab, EcriTab1, (float)ipx, (float)ipy);
				if (Imprime == 1.0)
				{
					LigneS1 += 1.0;
					LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
					LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(1);
					LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
					LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
					LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
					LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
				}
			}
		}

		/// <summary>
		/// Searches rows 1 to B1i * 2 * C2i for the first Mef row whose columns 1 and 2 equal
		/// NbTabZ and NTabZ. It then scans the C2i rows starting at that row for extreme values in
		/// columns 7, 6 and 4, and floors the results with Conversion.Int.
		/// </summary>
		private void SR51190()
		{
			int limite = checked(B1i * 2 * C2i);
			j = 1;
			// If no row matches, the loop ends with j = limite + 1, and the scans below start from
			// that row.
			while (j <= limite)
			{
				if (Mef[j, 1] == NbTabZ && Mef[j, 2] == NTabZ)
				{
					break;
				}
				j = checked(j + 1);
			}
			// These fields are reset so an earlier call cannot leak in; Tboul and Nboul are not
			// reset, so they keep old values when every column-7 value in the block is zero.
			Tmaxi = 0.0;
			Mboul = 0.0;
			Npression = 0.0;
			Tpression = 0.0;
			Nsouleve = 0.0;
			Tsouleve = 0.0;
			int fin1 = C2i;
			// Keeps the row with the largest |column 7| and takes columns 6 and 4 from that same
			// row; because the comparison is strict, ties keep the earliest row.
			for (jj = 1; jj <= fin1; jj = checked(jj + 1))
			{
				if (Math.Abs(Mboul) < Math.Abs(Mef[checked(j - 1 + jj), 7]))
				{
					Mboul = Mef[checked(j - 1 + jj), 7];
					Tboul = Mef[checked(j - 1 + jj), 6];
					Nboul = Mef[checked(j - 1 + jj), 4];
				}
			}
			int fin2 = C2i;
			for (jj = 1; jj <= fin2; jj = checked(jj + 1))
			{
				// Tracks column 6 by magnitude but stores it with its sign, so -500 beats 300.
				if (Math.Abs(Tmaxi) < Math.Abs(Mef[checked(j - 1 + jj), 6]))
				{
					Tmaxi = Mef[checked(j - 1 + jj), 6];
				}
			}
			int fin3 = C2i;
			for (jj = 1; jj <= fin3; jj = checked(jj + 1))
			{
				// Nsouleve starts at 0, so it stays 0 unless some column-4 value is positive;
				// Tsouleve comes from the same row as the winner.
				if (Mef[checked(j - 1 + jj), 4] > Nsouleve)
				{
					Nsouleve = Mef[checked(j - 1 + jj), 4];
					Tsouleve = Mef[checked(j - 1 + jj), 6];
				}
			}
			int fin4 = C2i;
			for (jj = 1; jj <= fin4; jj = checked(jj + 1))
			{
				// Mirror of the previous scan: only negative column-4 values can replace the 0
				// start, so Npression ends at 0 or below.
				if (Mef[checked(j - 1 + jj), 4] < Npression)
				{
					Npression = Mef[checked(j - 1 + jj), 4];
					Tpression = Mef[checked(j - 1 + jj), 6];
				}
			}
			// Conversion.Int floors, so negative values move away from zero (-3.5 becomes -4). A
			// Mboul that rounds to 0 is forced to exactly 0, and Nboul and Tboul are then left
			// unfloored.
			if (Math.Round(Mboul) == 0.0)
			{
				Mboul = 0.0;
			}
			else
			{
				Mboul = Conversion.Int(Mboul);
				Nboul = Conversion.Int(Nboul);
				Tboul = Conversion.Int(Tboul);
			}
			Tmaxi = Conversion.Int(Tmaxi);
			Npression = Conversion.Int(Npression);
			Tpression = Conversion.Int(Tpression);
			Nsouleve = Conversion.Int(Nsouleve);
			Tsouleve = Conversion.Int(Tsouleve);
		}

		/// <summary>
		/// Calls AsBoulon and GeneralBoulon first, then reads AsE3, Fyb, Fub, GcE3, Dbou, D1E3,
		/// L1E3, L2E3 and RcintreE3 to set FtrdE3, FtE3, NaE3 and Pbet.
		/// </summary>
		private void SR51625()
		{
			AsBoulon();
			GeneralBoulon();
			// With AsE3 = 245, Fyb = 640 and Fub = 800: Sred1E3 = 640, FtrdE3 = Int(245 * 640 /
			// 1.25) = 125440, and FtE3 = Int(0.9 * 245 * 800 / 1.5) = 117600.
			Sred1E3 = Math.Min(Fyb, Fub);
			FtrdE3 = Conversion.Int(AsE3 * Sred1E3 / 1.25);
			FtE3 = Conversion.Int(0.9 * AsE3 * Fub / 1.5);
			// Example: GcE3 = 250, Dbou = 20, D1E3 = 100, L1E3 = 200, RcintreE3 = 50 and L2E3 = 40
			// give 0.275 * (20 / 1.44) * 660 ≈ 2520.8, which Int turns into 2520. D1E3 = 0 makes
			// the squared term infinite, and NaE3 becomes 0 for a positive Dbou.
			NaE3 = 0.1 * (1.0 + 7.0 * GcE3 / 1000.0) * (Dbou / Math.Pow(1.0 + Dbou / D1E3, 2.0)) * (L1E3 + 6.4 * RcintreE3 + 3.5 * L2E3);
			NaE3 = Conversion.Int(NaE3);
			// Only the exact GcE3 values 250, 300, 350 and 400 set Pbet (to 45, 57, 67.5 and 75);
			// any other value leaves Pbet as it was.
			if (GcE3 == 250.0)
			{
				Pbet = 45.0;
			}
			if (GcE3 == 300.0)
			{
				Pbet = 57.0;
			}
			if (GcE3 == 350.0)
			{
				Pbet = 67.5;
			}
			if (GcE3 == 400.0)
			{
				Pbet = 75.0;
			}
		}

		/// <summary>
		/// Evaluates Hprime^3 + 3(LE3 - hE3)Hprime^2 + 6 Nequi AE3E3 (LE3 / BE3)(Hprime - hE3) into
		/// Zeromini, which is zero when Hprime is a root of that cubic. For example, Hprime = hE3
		/// leaves 3 LE3 hE3^2 - 2 hE3^3, and BE3 = 0 makes the ratio term infinite.
		/// </summary>
		private void SR51787()
		{
			Zeromini = Math.Pow(Hprime, 3.0) + 3.0 * (LE3 - hE3) * Math.Pow(Hprime, 2.0) + 6.0 * Nequi * AE3E3 * (LE3 / BE3) * Hprime - 6.0 * Nequi * AE3E3 * (LE3 / BE3) * hE3;
		}
	}
}
