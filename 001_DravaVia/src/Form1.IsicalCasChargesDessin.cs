/*
 * Draws every load case side by side as a small scaled copy of the bar structure, each with its
 * own loads and a "Cc" label, in one row or, when Esparang is nonzero, in two rows split about
 * halfway. Each case and its bars are also recorded in LigneS when Imprime is 1. VeriSelec
 * separately flags selections whose two end values repeat.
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



















		private Pen PlumeEdge;







		private int TaillePonc2;

		private int Tafl2;



		/// <summary>
		/// Selection rows are read from index 1 to B1i; columns 1 and 2 hold the pair that
		/// VeriSelec compares.
		/// </summary>
		private double[,] Bselec;


		private double CUnif1;

		private double MaxUR;

		private double Rappcc;

		private double Espcc;

		private int Depuistab;

		private int Largcc;

		private int Esparang;

		private int xpcc;

		private int ypcc;

		private int Jjdep;

		private int Jjfin;

		private int xpccp;

		private int ypccp;

		private double DecaBA;



		private void VeriSelec()
		{
			// The check runs only while DecaBA is still 0, so once a repeat has been found, later
			// calls do nothing.
			if (DecaBA == 0.0)
			{
				int num = 1;
				int num2 = checked(B1i - 1);
				int num3 = num;
				while (true)
				{
					j = num3;
					if (j > num2)
					{
						break;
					}
					int num4 = checked(j + 1);
					int num5 = B1i;
					int num6 = num4;
					while (true)
					{
						jj = num6;
						if (jj > num5)
						{
							break;
						}
						// A repeat means the same column 1 and column 2 values in two different
						// rows; the first match sets the flag, ticks CheckBox61 and stops the
						// search.
						if (Bselec[j, 1] == Bselec[jj, 1] && Bselec[j, 2] == Bselec[jj, 2])
						{
							DecaBA = 1.0;
							CheckBox61.Checked = true;
							return;
						}
						num6 = checked(jj + 1);
					}
					num3 = checked(j + 1);
				}
			}
		}

		private void SRcascharges()
		{
			int num;
			int num2;
			if (Esparang == 0)
			{
				Jjdep = 1;
				Jjfin = C1i;
			}
			else
			{
				Jjdep = 1;
				// The first row takes the rounded-up half of C1i: for C1i = 5, Int(2.5) = 2
				// differs from 2.5, so Jjfin = 3 and the second row draws cases 4 and 5.
				if (Math.Round(Conversion.Int((double)C1i / 2.0), 2) == Math.Round((double)C1i / 2.0, 2))
				{
					Jjfin = checked((int)Math.Round(Conversion.Int((double)C1i / 2.0)));
				}
				else
				{
					Jjfin = checked((int)Math.Round(Conversion.Int((double)C1i / 2.0) + 1.0));
				}
			}
			xpccp = xpcc;
			ypccp = ypcc;
			// Scale of a miniature relative to a 290 base width; for example, Largcc = 145 gives
			// 0.5.
			Rappcc = (double)Largcc / 290.0;
			Depuistab = 1;
			Tafl2 = 4;
			TaillePonc2 = 15;
			CUnif1 = 1.0;
			MaxUR = 0.0;
			while (true)
			{
				int num3 = Jjdep;
				num = Jjfin;
				int num4 = num3;
				while (true)
				{
					jj = num4;
					if (jj > num)
					{
						break;
					}
					myPen = new Pen(Color.Red, 1f);
					drawBrush = new SolidBrush(Color.Red);
					PlumeFill = new SolidBrush(Color.DarkOrange);
					PlumeEdge = new Pen(Color.Red, 1f);
					PenFont = new Font("Lucida Console", 6f, FontStyle.Regular);
					CsizeH = 11;
					CsizeL = 5;
					FontTab = new Font("Lucida Console", 8f, FontStyle.Regular);
					Ncc = jj;
					// Ncc is set to the current case before this call, and it is reset to 0 once
					// every case has been drawn.
					SRdessincharges(PenFont);
					myPen = new Pen(Color.BlueViolet, 2f);
					int num5 = 1;
					num2 = B1i;
					int num6 = num5;
					while (true)
					{
						j = num6;
						if (j > num2)
						{
							break;
						}
						// Both ends of bar j are node numbers stored as doubles in BB1, so they
						// are rounded to index NN2d.
						Rx1 = NN2d[checked((int)Math.Round(BB1[j, 1])), 1] * Rappcc;
						Ry1 = NN2d[checked((int)Math.Round(BB1[j, 1])), 2] * Rappcc;
						Rx2 = NN2d[checked((int)Math.Round(BB1[j, 2])), 1] * Rappcc;
						Ry2 = NN2d[checked((int)Math.Round(BB1[j, 2])), 2] * Rappcc;
						x1p = checked((int)Math.Round((double)xpccp + Rx1 * rapixP));
						// Screen y grows downward, so model y is subtracted from the case origin.
						y1p = checked((int)Math.Round((double)ypccp - Ry1 * rapixP));
						x2p = checked((int)Math.Round((double)xpccp + Rx2 * rapixP));
						y2p = checked((int)Math.Round((double)ypccp - Ry2 * rapixP));
						graph.DrawLine(myPen, x1p, y1p, x2p, y2p);
						// Each bar is stored as one LigneS row holding its two pixel endpoints,
						// which keeps the recorded rows in the same order as the drawing.
						if (Imprime == 1.0)
						{
							LigneS1 += 1.0;
							LigneS[checked((int)Math.Round(LigneS1)), 1] = Conversions.ToString(18);
							LigneS[checked((int)Math.Round(LigneS1)), 2] = Conversions.ToString(152);
							LigneS[checked((int)Math.Round(LigneS1)), 3] = Conversions.ToString(0);
							LigneS[checked((int)Math.Round(LigneS1)), 4] = Conversions.ToString(0);
							LigneS[checked((int)Math.Round(LigneS1)), 5] = Conversions.ToString(x1p);
							LigneS[checked((int)Math.Round(LigneS1)), 6] = Conversions.ToString(y1p);
							LigneS[checked((int)Math.Round(LigneS1)), 7] = Conversions.ToString(x2p);
							LigneS[checked((int)Math.Round(LigneS1)), 8] = Conversions.ToString(y2p);
							LigneS[checked((int)Math.Round(LigneS1)), 9] = Conversions.ToString(2);
						}
						num6 = checked(j + 1);
					}
					checked
					{
						graph.DrawString("Cc" + Conversions.ToString(jj) + " " + Ccdo[jj], FontTab, EcriTab1, (float)(xpccp + 10), (float)(ypccp + 5));
					}
					if (Imprime == 1.0)
					{
						LigneS1 += 1.0;
						LigneS[checked((int)Math.Round(LigneS1)), 1] = Conversions.ToString(19);
						LigneS[checked((int)Math.Round(LigneS1)), 2] = Conversions.ToString(0);
						LigneS[checked((int)Math.Round(LigneS1)), 3] = "Cc" + Conversions.ToString(jj) + " " + Ccdo[jj];
						checked
						{
							LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(xpccp + 10);
						}
						checked
						{
							LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ypccp + 5);
						}
					}
					// Moves the origin right by four times the case width plus four times the
					// spacing, ready for the next case.
					xpccp = checked((int)Math.Round((double)xpccp + ((double)(Largcc * 4) + Espcc * 4.0)));
					num4 = checked(jj + 1);
				}
				// When Jjfin is already C1i, either Esparang is 0 or the second row is done.
				// Otherwise the second row starts back at xpcc, lowered by Esparang * 4.
				if (Jjfin != C1i)
				{
					xpccp = xpcc;
					ypccp = checked(ypcc + Esparang * 4);
					Jjdep = checked(Jjfin + 1);
					Jjfin = C1i;
					continue;
				}
				break;
			}
			Ncc = 0;
			Depuistab = 0;
		}
	}
}
