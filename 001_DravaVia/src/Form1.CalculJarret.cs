/*
 * Writes a column of result lines about a bolted joint onto graph and, when Imprime is 1, also
 * appends each line to LigneS. CalculJarret looks up two section profiles from TableauDeStruct
 * through CR1 and TB1, prints bolt, plate and haunch data already held in fields, then runs the SR
 * and bolt routines and derives bolt limits, moment and shear capacities and three checks from
 * their results. Each line lands below the previous one, starting at ipx and a y taken from y1p,
 * Hc1 and Hc. State passes only through form fields, so the order of calls inside CalculJarret
 * matters.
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
		/// Row of TableauDeStruct for the beam profile, taken from column 5 of CR1 and kept as a
		/// double, so every use rounds it back to an int.
		/// </summary>
		private double Proftra;

		private double Htr;

		private double Ltr;

		private double Amtr;

		private double Aitr;

		/// <summary>
		/// Printed in the heading line; not assigned in CalculJarret.
		/// </summary>
		private double Hass;

		private double Lplat;

		private double Tp;

		/// <summary>
		/// Zero selects the branch with no outer bolt row: SR50086 runs and N0n is forced to 0. Any
		/// other value runs SR50113 and is printed as the outer bolt distance.
		/// </summary>
		private double Bl0;

		private double Bl1;

		private double Bl2;

		/// <summary>
		/// Compared with exactly 22430 and 22460. It picks the "classe" or "classe HR" label, how
		/// Pv is computed and which shear formula is shown. Any other value leaves Pv and Tranchant
		/// as they were.
		/// </summary>
		private double Hr;

		private double Nbou;

		private double Bfb;

		private double Tfb;

		private double Twb;

		private double Raid1;

		private double Raid2;

		private double Ebou;

		private double Fy;

		private double Acb;

		/// <summary>
		/// Per-bolt limit, 0.8 times AsE3 times Fyb or Sred depending on Hr. It caps every row
		/// value N0n, N1n and N2n.
		/// </summary>
		private double Pv;

		private double Same;

		private double Saile;

		private double Ampo;

		private double Bi1;

		private double Bc1;

		private double Bc3;

		private double Be1;

		private double Rc;

		/// <summary>
		/// N0n, N1n and N2n are per-row bolt values, each the smallest of Pv and the matching Be,
		/// Bi or Bc values.
		/// </summary>
		private double N0n;

		private double N1n;

		private double N2n;

		/// <summary>
		/// Ratio set before each SR50440 call: 1 for the first run, then Mboul / Mcapa for the
		/// second.
		/// </summary>
		private double Rcapa;

		private double Mcapa;

		private double Ncapa;

		/// <summary>
		/// Mcapa from the run with Rcapa = 1, printed against Mboul.
		/// </summary>
		private double Mcapaori;

		private double Mcapajuste;

		private double Tranchant;

		private double Frot;

		private double Ncapajuste;

		private double Q2;

		private double Acb1;

		private double Acc;

		private double Bi2;

		private double Bi4;

		private double Bc2;

		private double Bc4;

		private double Bi3;

		private double Be2;

		/// <summary>
		/// Index into TB1 whose entry picks the CR1 row for the column profile.
		/// </summary>
		private double Nbpot;

		private double Profpot;

		/// <summary>
		/// Column web value Ncapajuste / Acc, truncated with Conversion.Int.
		/// </summary>
		private double Q1;

		private double Aw;

		private double Q3;




		private void CalculJarret()
		{
			// Sets the text origin. checked makes an int overflow throw OverflowException instead
			// of wrapping. The y starts half a line (Hc * 0.5) below y1p + Hc1.
			ipx = checked(x1p + Lc);
			ipy = checked((int)Math.Round((double)y1p + (double)Hc1 + (double)Hc * 0.5));
			SR49510();
			// Profile lookups go TB1, then CR1 column 5, then a TableauDeStruct row. Math.Round on
			// these doubles rounds halves to even, so the stored values must already be whole
			// numbers to land on the intended row.
			Profpot = CR1[(int)Math.Round(TB1[(int)Math.Round(Nbpot)]), 5];
			NomProfil = Module1.TableauDeStruct[(int)Math.Round(Profpot)].nom;
			Hpo = Module1.TableauDeStruct[(int)Math.Round(Profpot)].hauteur;
			Lpo = Module1.TableauDeStruct[(int)Math.Round(Profpot)].largeur;
			Aipo = Module1.TableauDeStruct[(int)Math.Round(Profpot)].aile;
			Ampo = Module1.TableauDeStruct[(int)Math.Round(Profpot)].ame;
			Spo = Module1.TableauDeStruct[(int)Math.Round(Profpot)].section;
			// Same chain with NbTabZ gives the beam profile; only its dimensions are read, not its
			// name.
			Proftra = CR1[(int)Math.Round(TB1[NbTabZ]), 5];
			Htr = Module1.TableauDeStruct[(int)Math.Round(Proftra)].hauteur;
			Ltr = Module1.TableauDeStruct[(int)Math.Round(Proftra)].largeur;
			Aitr = Module1.TableauDeStruct[(int)Math.Round(Proftra)].aile;
			Amtr = Module1.TableauDeStruct[(int)Math.Round(Proftra)].ame;
			Qdo = "Jarret Ht." + Conversions.ToString(Hass) + " sur Poteau " + NomProfil;
			// Heading is drawn with EcriTab2 and shifted Lc * 10 to the right. Its LigneS row
			// stores 2 in column 2 where the body lines store 1.
			graph.DrawString(Qdo, FontTab, 	EcriTab2, 	checked((float)(ipx + Lc * 10)), 	ipy);
			if (Imprime == 1.0)
 {
				// Each recorded line fills one LigneS row: 14, brush code, text, 0, x, y. LigneS1
				// holds the last row used and is incremented before writing.
				LigneS1++;
				LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
				LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(2);
				LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
				LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
				LigneS[(int)Math.Round(LigneS1), 5] =  Conversions.ToString(ipx + Lc * 10);
				LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
			}
			// Two line heights after the heading, one after every other line.
			ipy = checked(ipy + Hc * 2);
			if (Hr ==22430.0)
 {
				Qdo = "NF P " + Conversions.ToString(Hr) + " 2x" + Conversions.ToString(Nbou) + " Boul.D." + Conversions.ToString(Dbou) + " classe " + Conversions.ToString(Clbou) + "  Ec." +  Conversions.ToString(Ebou);
			}
			else
 {
				Qdo = "NF P " +  Conversions.ToString(Hr) + " 2x" + Conversions.ToString(Nbou) + " Boul.D." + Conversions.ToString(Dbou) + " classe HR " + Conversions.ToString(Clbou) + "  Ec." + Conversions.ToString(Ebou);
			}
			graph.DrawString(Qdo, 	FontTab, 	EcriTab1, 	checked((float)ipx), 	ipy);
			if (Imprime == 1.0)
 {
				LigneS1++;
				LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
				LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(1);
				LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
				LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
				LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
				LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
			}
			ipy = checked(ipy + Hc);
			// Bl0 == 0 leaves out the outer bolt text.
			if (Bl0 == 0.0)
 {
				Qdo = "1er boulon/haut " + Conversions.ToString(Bl1) + " + tous les " + Conversions.ToString(Bl2);
			}
			else
 {
				Qdo = "1er boulon/haut " + Conversions.ToString(Bl1) + " + tous les " + Conversions.ToString(Bl2) + " + Boul. Ext. à " + Conversions.ToString(Bl0);
			}
			graph.DrawString(Qdo, 	FontTab, 	EcriTab1, 	checked((float)ipx), 	ipy);
			if (Imprime == 1.0)
 {
				LigneS1++;
				LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
				LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(1);
				LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
				LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
				LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
				LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
			}
			ipy = checked(ipy + Hc);
			Qdo = "Platine larg. " + Conversions.ToString(Lplat) + "x" + Conversions.ToString(Tp) + " - Raid.Sup.E." + Conversions.ToString(Raid1) + "  Raid.Inf.E." + Conversions.ToString(Raid2);
			graph.DrawString(Qdo, 	FontTab, 	EcriTab1, 	checked((float)ipx), 	ipy);
			if (Imprime == 1.0)
 {
				LigneS1++;
				LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
				LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(1);
				LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
				LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
				LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
				LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
			}
			ipy = checked(ipy + Hc);
			Qdo = "JARRET : Ame Ep." + Conversions.ToString(Twb) + "  Aile " + Conversions.ToString(Bfb) + "x" + Conversions.ToString(Tfb);
			graph.DrawString(Qdo, 	FontTab, 	EcriTab1, 	checked((float)ipx), 	ipy);
			if (Imprime == 1.0)
 {
				LigneS1++;
				LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
				LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(1);
				LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
				LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
				LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
				LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
			}
			ipy = checked(ipy + Hc);
			// These calls come before the weld line and the Pv step, which read Same, Saile, AsE3,
			// Fyb and Sred. None of those is assigned in CalculJarret.
			SR50050();
			AsBoulon();
			GeneralBoulon();
			SR50167();
			Qdo = "Soudure Platine : Ame 2x" + Conversions.ToString(Same) + "mm  Aile 2x" + Conversions.ToString(Saile) + "mm";
			graph.DrawString(Qdo, 	FontTab, 	EcriTab1, 	checked((float)ipx), 	ipy);
			if (Imprime == 1.0)
 {
				LigneS1++;
				LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
				LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(1);
				LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
				LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
				LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
				LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
			}
			ipy = checked(ipy + Hc);
			SR50185();
			if (Hr == 22460.0)
 {
				Pv = 0.8 * AsE3 * Fyb;
			}
			if (Hr == 22430.0)
 {
				Pv = 0.8 * AsE3 * Sred;
			}
			// Each row value is the minimum over Pv and its limits. With Bl0 = 0, Pv = 9000, Bi1 =
			// 8000 and Bi2 = 8500, N1n = 8000. q is a shared scratch field overwritten here.
			if (Bl0 == 0.0)
 {
				SR50086();
				N0n = 0.0;
				q = Math.Min(Pv, Bi1);
				N1n = Math.Min(q, Bi2);
				q = Math.Min(Pv, Bc1);
				q = Math.Min(q, Bc2);
				q = Math.Min(q, Bc3);
				N2n = Math.Min(q, Bc4);
			}
			else
 {
				SR50113();
				q = Math.Min(Pv, Be1);
				N0n = Math.Min(q, Be2);
				q = Math.Min(Pv, Bi3);
				N1n = Math.Min(q, Bi4);
				q = Math.Min(Pv, Bc1);
				q = Math.Min(q, Bc2);
				q = Math.Min(q, Bc3);
				N2n = Math.Min(q, Bc4);
			}
			// SR50440 runs twice: first with Rcapa = 1 to get the full capacity, then with Rcapa =
			// Mboul / Mcapaori. The second run's Mcapa and Ncapa are kept as the adjusted values
			// used by the checks below. The order matters because the ratio divides by the first
			// result.
			Rcapa = 1.0;
			SR50440();
			Mcapaori = Mcapa;
			Rcapa = Mboul / Mcapa;
			SR50440();
			Mcapajuste = Mcapa;
			Ncapajuste = Ncapa;
			// Conversion.Int rounds down toward negative infinity, so 1234.9 prints as 1234.
			Qdo = "Moment capable = " + Conversions.ToString(Conversion.Int(Mcapaori)) + " m.kg pour " + Conversions.ToString(Mboul) + " demandé";
			graph.DrawString(Qdo, 	FontTab, 	EcriTab1, 	checked((float)ipx), 	ipy);
			if (Imprime == 1.0)
 {
				LigneS1++;
				LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
				LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(1);
				LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
				LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
				LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
				LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
			}
			ipy = checked(ipy + Hc);
			if (Hr == 22460.0)
 {
				Qdo = "Précontrainte / Boulon = " + Conversions.ToString(Conversion.Int(Pv)) + " kg";
				graph.DrawString(Qdo, 	FontTab, 	EcriTab1, 	checked((float)ipx), 	ipy);
				if (Imprime == 1.0)
 {
					LigneS1++;
					LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
					LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(1);
					LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
					LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
					LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
					LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
				}
				ipy = checked(ipy + Hc);
			}
			if (Hr == 22430.0)
 {
				// Example: Nbou = 3, AsE3 = 157 and Sred = 50 give 3*2*157*50/1.54 = 30584.4,
				// printed as 30584. The factor 2 matches the "2x" in the bolt label.
				Tranchant = Conversion.Int(Nbou * 2.0 * AsE3 * Sred / 1.54);
				Qdo = "Tranchant capable = " + Conversions.ToString(Tranchant) + " kg pour " + Conversions.ToString(Tboul) + " demandé";
				graph.DrawString(Qdo, 	FontTab, 	EcriTab1, 	checked((float)ipx), 	ipy);
				if (Imprime == 1.0)
 {
					LigneS1++;
					LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
					LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(1);
					LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
					LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
					LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
					LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
				}
				ipy = checked(ipy + Hc);
			}
			if (Hr == 22460.0)
 {
				// Friction coefficient fixed at 0.3 and shown in the text. With Nbou = 3 and Pv =
				// 10000: 3*2*1.1*10000*0.3 = 19800.
				Frot = 0.3;
				Tranchant = Conversion.Int(Nbou * 2.0 * 1.1 * Pv * Frot);
				Qdo = "Tranchant capable = " + Conversions.ToString(Tranchant) + " kg pour " + Conversions.ToString(Tboul) + " demandé, F.=" + Conversions.ToString(Frot);
				graph.DrawString(Qdo, 	FontTab, 	EcriTab1, 	checked((float)ipx), 	ipy);
				if (Imprime == 1.0)
 {
					LigneS1++;
					LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
					LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(1);
					LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
					LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
					LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
					LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
				}
				ipy = checked(ipy + Hc);
			}
			// Acc and Acb are divisors not assigned in CalculJarret.
			Q1 = Conversion.Int(Ncapajuste / Acc);
			Qdo = "Compression âme poteau = " + Conversions.ToString(Q1) + " kg/mm2";
			graph.DrawString(Qdo, 	FontTab, 	EcriTab1, 	checked((float)ipx), 	ipy);
			if (Imprime == 1.0)
 {
				LigneS1++;
				LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
				LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(1);
				LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
				LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
				LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
				LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
			}
			ipy = checked(ipy + Hc);
			// Q2 is truncated before the test, so 24.9 against Fy = 24 counts as passing. If it
			// fails, Acb1 is the extra area that brings the value down to Fy: Acb = 1000, Q2 = 30
			// and Fy = 24 give 1000*30/24 - 1000 = 250.
			Q2 = Conversion.Int(Ncapajuste / Acb);
			if (Q2 > Fy)
 {
				Acb1 = Conversion.Int(Acb * Q2 / Fy - Acb);
				Qdo = "Compression aile jarret = " + Conversions.ToString(Conversion.Int(Ncapajuste)) + " kg > " + Conversions.ToString(Conversion.Int(Fy * Acb)) + " ---> +" + Conversions.ToString(Acb1) + "mm2";
			}
			else
 {
				Qdo = "Compression aile jarret = " + Conversions.ToString(Conversion.Int(Ncapajuste)) + " kg < " + Conversions.ToString(Conversion.Int(Fy * Acb)) + " convient !";
			}
			graph.DrawString(Qdo, 	FontTab, 	EcriTab1, 	checked((float)ipx), 	ipy);
			if (Imprime == 1.0)
 {
				LigneS1++;
				LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
				LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(1);
				LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
				LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
				LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
				LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
			}
			ipy = checked(ipy + Hc);
			// Aw is Spo scaled by 100, minus 2 * Lpo * Aipo, plus (Ampo + 2*Rc) * Aipo. Example:
			// Spo = 50, Lpo = 200, Aipo = 10, Ampo = 6 and Rc = 12 give 5000 - 4000 + 300 = 1300.
			// With Fy = 24, Q3 = 0.47*1300*24 = 14664, and Ncapajuste above that prints "raidir
			// !".
			Aw = Spo * 100.0 - Lpo * Aipo * 2.0 + (Ampo + Rc * 2.0) * Aipo;
			Q3 = Conversion.Int(0.47 * Aw * Fy);
			if (Ncapajuste > Q3)
 {
				Qdo = "Cisaillement âme poteau : " + Conversions.ToString(Conversion.Int(Ncapajuste)) + " kg > " + Conversions.ToString(Q3) + " raidir !";
			}
			else
 {
				Qdo = "Cisaillement âme poteau : " + Conversions.ToString(Conversion.Int(Ncapajuste)) + " kg < " + Conversions.ToString(Q3) + " convient !";
			}
			graph.DrawString(Qdo, 	FontTab, 	EcriTab1, 	checked((float)ipx), 	ipy);
			if (Imprime == 1.0)
 {
				LigneS1++;
				LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
				LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(1);
				LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
				LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
				LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
				LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
			}
		}
	}

}
