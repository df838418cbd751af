/*
 * Draws a diagram of per-bar end values, taken from one column of Mef, as offsets set square to
 * each bar of a 2D model, together with arrowheads and leader lines, on the form's graph surface.
 * SRdiagmoment walks every bar. It either only scans for the largest absolute end value (Tdiag 0)
 * or builds a four-corner outline from node coordinates and scaled values, which it fills or
 * strokes in gold and may label. FlecheBarre draws a chevron on a segment, and the three
 * TraitRappel methods draw leader lines from the current (xp, yp) to a bar end, a bar midpoint or
 * both nodes of a bar. None of them take parameters: callers set Form1 fields such as Nodiag,
 * Cdiag, Tdiag, x1p..y2p, Ag, NbTab, xp, yp, J1isi and J2isi first, and the methods overwrite
 * shared scratch fields such as xp1, yp1, Ldir and xp. When Imprime equals 1, each primitive is
 * also appended as a row of LigneS at the incremented counter LigneS1.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Drawing;
using System.Windows.Forms;

namespace DravaVia
{
	public partial class Form1 : System.Windows.Forms.Form
	{
































		/// <summary>
		/// Scratch pixel points for FlecheBarre and the TraitRappel methods; TraitRappel2 and
		/// TraitRappel3 leave the leader-line end in xp1/yp1, so their values don't survive from
		/// one call to the next.
		/// </summary>
		private int xp1;

		private int yp1;

		private int xp2;

		private int yp2;

		private int xp3;

		private int yp3;

		private int xp4;

		private int yp4;









		/// <summary>
		/// Per-bar pixel endpoints, read at row NbTab: columns 1 and 2 hold the first end, 3 and 4
		/// the second.
		/// </summary>
		private double[,] MemBa;


		/// <summary>
		/// Half-size arrow offsets from FlecheBarre: PoncH = −(TailleBarre/2)·sin Ag and PoncV =
		/// (TailleBarre/2)·cos Ag.
		/// </summary>
		private int PoncH;

		private int PoncV;


		/// <summary>
		/// Model-space corners of one bar's outline, rows 1 to 4 in the order node J1, offset at
		/// J1, offset at J2, node J2; index 0 is unused.
		/// </summary>
		private double[,] Ch;







		/// <summary>
		/// Largest absolute end value met during a Tdiag 0 pass; it is only ever raised here, so it
		/// must be set before that pass.
		/// </summary>
		private double Maxi;

		/// <summary>
		/// Model coordinates of the two offset corners of the current bar.
		/// </summary>
		private double Mj1x;

		private double Mj1y;

		private double Mj2x;

		private double Mj2y;

		/// <summary>
		/// Multiplier turning an end value into a model-space offset length.
		/// </summary>
		private double Cdiag;

		/// <summary>
		/// Column of Mef that supplies the end values.
		/// </summary>
		private int Nodiag;

		/// <summary>
		/// Pass mode: 0 only updates Maxi, 1 fills each outline, 2 strokes it and can add value
		/// labels.
		/// </summary>
		private int Tdiag;

		/// <summary>
		/// Pixel version of Ch, in the same row order.
		/// </summary>
		private int[,] Chp;



		private void SRdiagmoment()
		{
			System.Drawing.PointF pointF;
			System.Drawing.PointF pointF2;
			System.Drawing.PointF pointF3;
			System.Drawing.PointF pointF4;
			int num;
			System.Drawing.PointF[] array;
			checked
			{
				// CouFondIsi 0 selects small lime-green text, and any other value selects larger
				// black text; CsizeL and CsizeH are the assumed character width and height in
				// pixels, used to fit and place labels.
				if (CouFondIsi == 0)
				{
					PenFont = new System.Drawing.Font("Lucida Console", 8f, System.Drawing.FontStyle.Regular);
					CsizeH = 12;
					CsizeL = 7;
					drawBrush = new System.Drawing.SolidBrush(System.Drawing.Color.LimeGreen);
				}
				else
				{
					PenFont = new System.Drawing.Font("Lucida Console", 10f, System.Drawing.FontStyle.Regular);
					CsizeH = 14;
					CsizeL = 8;
					drawBrush = new System.Drawing.SolidBrush(System.Drawing.Color.Black);
				}
				// Q2do stays empty and is written as it is into column 8 of label rows.
				Q1do = "";
				Q2do = "";
				// B is the row offset into Mef: bar k reads rows i1 + 2·C2i·(k−1) and that row
				// plus C2i. With i1 = 1 and C2i = 3, bar 1 reads rows 1 and 4, and bar 2 reads
				// rows 7 and 10.
				B = 0.0;
				num = B1i;
				i2 = 1;
				while (i2 <= num)
				{
					J1 = (int)Math.Round(BB1[i2, 1]);
					J2 = (int)Math.Round(BB1[i2, 2]);
					Mj1 = Mef[(int)Math.Round(B + (double)i1), Nodiag];
					Mj2 = Mef[(int)Math.Round(B + (double)i1 + (double)C2i), Nodiag];
					if (Tdiag == 0)
					{
						if (Math.Abs(Mj1) > Maxi)
						{
							Maxi = Math.Abs(Mj1);
						}
						if (Math.Abs(Mj2) > Maxi)
						{
							Maxi = Math.Abs(Mj2);
						}
					}
					else
					{
						// Comparing x at 3 decimals sends near-vertical bars here, so the else
						// branch always has a nonzero x difference to divide by; vertical bars
						// shift along +x by value × Cdiag.
						if (Math.Round(NN2d[J1, 1], 3) == Math.Round(NN2d[J2, 1], 3))
						{
							Mj1x = NN2d[J1, 1] + Mj1 * Cdiag;
							Mj1y = NN2d[J1, 2];
							Mj2x = NN2d[J2, 1] + Mj2 * Cdiag;
							Mj2y = NN2d[J2, 2];
						}
						else
						{
							// Horizontal bars shift along +y instead.
							if (Math.Round(NN2d[J1, 2], 3) == Math.Round(NN2d[J2, 2], 3))
							{
								Mj1y = NN2d[J1, 2] + Mj1 * Cdiag;
								Mj1x = NN2d[J1, 1];
								Mj2y = NN2d[J2, 2] + Mj2 * Cdiag;
								Mj2x = NN2d[J2, 1];
							}
							else
							{
								// Atan returns an angle in (−90°, 90°), so the normal (−sin Ag,
								// cos Ag) always points to positive y, and the offset side doesn't
								// depend on which node is J1. With slope 1 (Ag 45°), value 10 and
								// Cdiag 0.1, the J1 corner moves by (−0.707, +0.707).
								Ag = Math.Atan((NN2d[J2, 2] - NN2d[J1, 2]) / (NN2d[J2, 1] - NN2d[J1, 1]));
								Mj1x = NN2d[J1, 1] - Mj1 * Cdiag * Math.Sin(Ag);
								Mj1y = NN2d[J1, 2] + Mj1 * Cdiag * Math.Cos(Ag);
								Mj2x = NN2d[J2, 1] - Mj2 * Cdiag * Math.Sin(Ag);
								Mj2y = NN2d[J2, 2] + Mj2 * Cdiag * Math.Cos(Ag);
							}
						}
						Ch[1, 1] = NN2d[J1, 1];
						Ch[1, 2] = NN2d[J1, 2];
						Ch[2, 1] = Mj1x;
						Ch[2, 2] = Mj1y;
						Ch[3, 1] = Mj2x;
						Ch[3, 2] = Mj2y;
						Ch[4, 1] = NN2d[J2, 1];
						Ch[4, 2] = NN2d[J2, 2];
						j = 1;
						// Model to pixel: px = −XgmmP·rapixP + x·rapixP and py = YhmmP·rapixP −
						// y·rapixP, flipping y because screen y grows downward. With XgmmP 10,
						// YhmmP 50 and rapixP 2, the point (15, 20) maps to (10, 60); inside
						// checked, an out-of-range int conversion throws OverflowException.
						do
						{
							Rx1 = Ch[j, 1];
							Ry1 = Ch[j, 2];
							Xgpix = (0.0 - XgmmP) * rapixP;
							Yhpix = YhmmP * rapixP;
							Chp[j, 1] = (int)Math.Round(Xgpix + Rx1 * rapixP);
							Chp[j, 2] = (int)Math.Round(Yhpix - Ry1 * rapixP);
							j = j + 1;
						}
						while (j <= 4);
						if (Tdiag == 1)
						{
							PlumeFill = new System.Drawing.SolidBrush(System.Drawing.Color.Gold);
							pointF = new System.Drawing.PointF((float)Chp[1, 1], (float)Chp[1, 2]);
							pointF2 = new System.Drawing.PointF((float)Chp[2, 1], (float)Chp[2, 2]);
							pointF3 = new System.Drawing.PointF((float)Chp[3, 1], (float)Chp[3, 2]);
							pointF4 = new System.Drawing.PointF((float)Chp[4, 1], (float)Chp[4, 2]);
							array = new System.Drawing.PointF[]
							{
								pointF,
								pointF2,
								pointF3,
								pointF4
							};
							graph.FillPolygon(PlumeFill, array);
							// Each polygon vertex gets its own LigneS row, with the vertex index 1
							// to 4 in column 4; LigneS1 is incremented before writing, so rows
							// follow on from the last one used.
							if (Imprime == 1.0)
							{
								j = 1;
								do
								{
									LigneS1 += 1.0;
									LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(17);
									LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(40);
									LigneS[(int)Math.Round(LigneS1), 3] = Conversions.ToString(0);
									LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(j);
									LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(Chp[j, 1]);
									LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(Chp[j, 2]);
									LigneS[(int)Math.Round(LigneS1), 7] = Conversions.ToString(0);
									LigneS[(int)Math.Round(LigneS1), 8] = Conversions.ToString(0);
									LigneS[(int)Math.Round(LigneS1), 9] = Conversions.ToString(1);
									j = j + 1;
								}
								while (j <= 4);
							}
						}
						if (Tdiag == 2)
						{
							myPen = new Pen(System.Drawing.Color.Gold, 1f);
							j = 1;
							// Strokes sides 1–2, 2–3 and 3–4 only, so the side lying along the bar
							// itself is not drawn.
							do
							{
								graph.DrawLine(myPen, Chp[j, 1], Chp[j, 2], Chp[j + 1, 1], Chp[j + 1, 2]);
								if (Imprime == 1.0)
								{
									LigneS1 += 1.0;
									LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(16);
									LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(40);
									LigneS[(int)Math.Round(LigneS1), 3] = Conversions.ToString(0);
									LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
									LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(Chp[j, 1]);
									LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(Chp[j, 2]);
									LigneS[(int)Math.Round(LigneS1), 7] = Conversions.ToString(Chp[j + 1, 1]);
									LigneS[(int)Math.Round(LigneS1), 8] = Conversions.ToString(Chp[j + 1, 2]);
									LigneS[(int)Math.Round(LigneS1), 9] = Conversions.ToString(1);
								}
								j = j + 1;
							}
							while (j <= 3);
							// Labels each end value along the side from its node to its offset
							// corner: 1→2 for Mj1 and 4→3 for Mj2.
							if (CheckBox58.Checked)
							{
								x1p = Chp[1, 1];
								y1p = Chp[1, 2];
								x2p = Chp[2, 1];
								y2p = Chp[2, 2];
								// Equal x means a vertical side; −1.57 rad (about −90°) stands in
								// for the slope and avoids a division by zero.
								if (Math.Round(new decimal(x2p), 6) == Math.Round(new decimal(x1p), 6))
								{
									Ldir = -1.57;
								}
								else
								{
									Ldir = Math.Atan((double)(y2p - y1p) / (double)(x2p - x1p));
								}
								Ldir = Ldir * 180.0 / 3.1415926535897931;
								xp = (int)Math.Round((double)(x1p + x2p) / 2.0);
								yp = (int)Math.Round((double)(y1p + y2p) / 2.0);
								L = Math.Sqrt(Math.Pow((double)(x2p - x1p), 2.0) + Math.Pow((double)(y2p - y1p), 2.0));
								// L is 1.3 × the side length in pixels, and the label is drawn
								// only if L exceeds the estimated text width. For a 20 px side L
								// is 26, so "150" (3 × 7 = 21 px) is drawn and "-1500" (35 px) is
								// skipped.
								L *= 1.3;
								Q1do = Conversions.ToString(Math.Round(Mj1, 0));
								if (L > (double)(Strings.Len(Q1do) * CsizeL))
								{
									// Translating before rotating centres the text on the side's
									// midpoint, running along the side and lifted CsizeH above it;
									// undoing both in reverse order restores graph's transform for
									// later drawing.
									graph.TranslateTransform(xp, yp);
									graph.RotateTransform((float)Ldir);
									graph.DrawString(Q1do, PenFont, drawBrush, (float)(0.0 - (double)(Strings.Len(Q1do) * CsizeL) / 2.0), (float)(0 - CsizeH));
									graph.RotateTransform((float)(0.0 - Ldir));
									graph.TranslateTransform(0 - xp, 0 - yp);
									if (Imprime == 1.0)
									{
										LigneS1 += 1.0;
										LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(160);
										LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(134);
										LigneS[(int)Math.Round(LigneS1), 3] = Conversions.ToString(0);
										LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
										LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(xp);
										LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(yp);
										LigneS[(int)Math.Round(LigneS1), 7] = Q1do;
										LigneS[(int)Math.Round(LigneS1), 8] = Q2do;
										LigneS[(int)Math.Round(LigneS1), 9] = Conversions.ToString(Ldir);
									}
								}
								x1p = Chp[4, 1];
								y1p = Chp[4, 2];
								x2p = Chp[3, 1];
								y2p = Chp[3, 2];
								if (Math.Round(new decimal(x2p), 6) == Math.Round(new decimal(x1p), 6))
								{
									Ldir = -1.57;
								}
								else
								{
									Ldir = Math.Atan((double)(y2p - y1p) / (double)(x2p - x1p));
								}
								Ldir = Ldir * 180.0 / 3.1415926535897931;
								xp = (int)Math.Round((double)(x1p + x2p) / 2.0);
								yp = (int)Math.Round((double)(y1p + y2p) / 2.0);
								L = Math.Sqrt(Math.Pow((double)(x2p - x1p), 2.0) + Math.Pow((double)(y2p - y1p), 2.0));
								L *= 1.3;
								Q1do = Conversions.ToString(Math.Round(Mj2, 0));
								if (L > (double)(Strings.Len(Q1do) * CsizeL))
								{
									graph.TranslateTransform(xp, yp);
									graph.RotateTransform((float)Ldir);
									graph.DrawString(Q1do, PenFont, drawBrush, (float)(0.0 - (double)(Strings.Len(Q1do) * CsizeL) / 2.0), (float)(0 - CsizeH));
									graph.RotateTransform((float)(0.0 - Ldir));
									graph.TranslateTransform(0 - xp, 0 - yp);
									if (Imprime == 1.0)
									{
										LigneS1 += 1.0;
										LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(160);
										LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(134);
										LigneS[(int)Math.Round(LigneS1), 3] = Conversions.ToString(0);
										LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
										LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(xp);
										LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(yp);
										LigneS[(int)Math.Round(LigneS1), 7] = Q1do;
										LigneS[(int)Math.Round(LigneS1), 8] = Q2do;
										LigneS[(int)Math.Round(LigneS1), 9] = Conversions.ToString(Ldir);
									}
								}
							}
						}
					}
					// B advances by two blocks of C2i rows per bar in every mode, so the Mef rows
					// stay aligned with the bars.
					B += (double)(C2i * 2);
					i2 = i2 + 1;
				}
			}
		}

		/// <summary>
		/// Draws a two-stroke arrowhead with myPen, pointing from (x1p, y1p) toward (x2p, y2p) and
		/// sized by TailleBarre, at the segment midpoint, or at the quarter point nearest point 1
		/// when DecaBA is 1 (x from 0 to 100: first 50, then 25).
		/// </summary>
		private void FlecheBarre()
		{
			checked
			{
				xp = (int)Math.Round((double)(x1p + x2p) / 2.0);
				yp = (int)Math.Round((double)(y1p + y2p) / 2.0);
				if (DecaBA == 1.0)
				{
					xp = (int)Math.Round((double)(x1p + xp) / 2.0);
					yp = (int)Math.Round((double)(y1p + yp) / 2.0);
				}
				// Screen y grows downward, so y1p > y2p means the arrow points up: the tip sits
				// half a size above (xp, yp) and the wings half a size below on each side; x2p
				// equals xp here because x1p equals x2p.
				if (x1p == x2p)
				{
					if (y1p > y2p)
					{
						xp1 = xp;
						yp1 = (int)Math.Round((double)yp - (double)TailleBarre / 2.0);
						xp2 = (int)Math.Round((double)xp - (double)TailleBarre / 2.0);
						yp2 = (int)Math.Round((double)yp + (double)TailleBarre / 2.0);
						graph.DrawLine(myPen, xp1, yp1, xp2, yp2);
						xp2 = (int)Math.Round((double)x2p + (double)TailleBarre / 2.0);
						graph.DrawLine(myPen, xp1, yp1, xp2, yp2);
					}
					else
					{
						xp1 = xp;
						yp1 = (int)Math.Round((double)yp + (double)TailleBarre / 2.0);
						xp2 = (int)Math.Round((double)xp - (double)TailleBarre / 2.0);
						yp2 = (int)Math.Round((double)yp - (double)TailleBarre / 2.0);
						graph.DrawLine(myPen, xp1, yp1, xp2, yp2);
						xp2 = (int)Math.Round((double)x2p + (double)TailleBarre / 2.0);
						graph.DrawLine(myPen, xp1, yp1, xp2, yp2);
					}
				}
				else if (y1p == y2p)
				{
					// The tip sits half a size along the direction of travel, with wings half a
					// size back, above and below.
					if (x2p > x1p)
					{
						xp1 = (int)Math.Round((double)xp + (double)TailleBarre / 2.0);
						yp1 = yp;
						xp2 = (int)Math.Round((double)xp - (double)TailleBarre / 2.0);
						yp2 = (int)Math.Round((double)yp - (double)TailleBarre / 2.0);
						graph.DrawLine(myPen, xp1, yp1, xp2, yp2);
						yp2 = (int)Math.Round((double)yp + (double)TailleBarre / 2.0);
						graph.DrawLine(myPen, xp1, yp1, xp2, yp2);
					}
					else
					{
						xp1 = (int)Math.Round((double)xp - (double)TailleBarre / 2.0);
						yp1 = yp;
						xp2 = (int)Math.Round((double)xp + (double)TailleBarre / 2.0);
						yp2 = (int)Math.Round((double)yp - (double)TailleBarre / 2.0);
						graph.DrawLine(myPen, xp1, yp1, xp2, yp2);
						yp2 = (int)Math.Round((double)yp + (double)TailleBarre / 2.0);
						graph.DrawLine(myPen, xp1, yp1, xp2, yp2);
					}
				}
				else
				{
					// Uses the Ag field as last assigned before the call. Because atan only spans
					// ±90°, x2p > x1p decides which end gets the tip. With Ag 0 and TailleBarre
					// 10, PoncH is 0 and PoncV is 5, giving tip (xp+5, yp) and wings (xp−5, yp∓5),
					// the same as the horizontal case.
					PoncH = (int)Math.Round(-((double)TailleBarre / 2.0) * Math.Sin(Ag));
					PoncV = (int)Math.Round((double)TailleBarre / 2.0 * Math.Cos(Ag));
					if (x2p > x1p)
					{
						xp1 = xp + PoncV;
						yp1 = yp - PoncH;
						xp2 = xp - PoncV;
						yp2 = yp + PoncH;
					}
					else
					{
						xp1 = xp - PoncV;
						yp1 = yp + PoncH;
						xp2 = xp + PoncV;
						yp2 = yp - PoncH;
					}
					xp3 = xp2 - PoncH;
					yp3 = yp2 - PoncV;
					xp4 = xp2 + PoncH;
					yp4 = yp2 + PoncV;
					graph.DrawLine(myPen, xp1, yp1, xp3, yp3);
					graph.DrawLine(myPen, xp1, yp1, xp4, yp4);
				}
			}
		}

		/// <summary>
		/// Draws a leader line with LineTab from (xp, yp) to the end of bar NbTab whose node is
		/// NTab: the first MemBa end when BB1's first node column equals NTab, otherwise the
		/// second. Logged rows fill only columns 1, 2 and 5 to 8, so columns 3, 4 and 9 keep
		/// whatever that LigneS row already held.
		/// </summary>
		private void TraitRappel1()
		{
			checked
			{
				x1p = (int)Math.Round(MemBa[NbTab, 1]);
				y1p = (int)Math.Round(MemBa[NbTab, 2]);
				x2p = (int)Math.Round(MemBa[NbTab, 3]);
				y2p = (int)Math.Round(MemBa[NbTab, 4]);
				if (BB1[NbTab, 1] == (double)NTab)
				{
					graph.DrawLine(LineTab, xp, yp, x1p, y1p);
					if (Imprime == 1.0)
					{
						LigneS1 += 1.0;
						LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(13);
						LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(76);
						LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(xp);
						LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(yp);
						LigneS[(int)Math.Round(LigneS1), 7] = Conversions.ToString(x1p);
						LigneS[(int)Math.Round(LigneS1), 8] = Conversions.ToString(y1p);
					}
				}
				else
				{
					graph.DrawLine(LineTab, xp, yp, x2p, y2p);
					if (Imprime == 1.0)
					{
						LigneS1 += 1.0;
						LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(13);
						LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(76);
						LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(xp);
						LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(yp);
						LigneS[(int)Math.Round(LigneS1), 7] = Conversions.ToString(x2p);
						LigneS[(int)Math.Round(LigneS1), 8] = Conversions.ToString(y2p);
					}
				}
			}
		}

		/// <summary>
		/// Draws a leader line from (xp, yp) to the pixel midpoint of bar NbTab and leaves that
		/// midpoint in xp1 and yp1.
		/// </summary>
		private void TraitRappel2()
		{
			checked
			{
				x1p = (int)Math.Round(MemBa[NbTab, 1]);
				y1p = (int)Math.Round(MemBa[NbTab, 2]);
				x2p = (int)Math.Round(MemBa[NbTab, 3]);
				y2p = (int)Math.Round(MemBa[NbTab, 4]);
				xp1 = (int)Math.Round((double)(x1p + x2p) / 2.0);
				yp1 = (int)Math.Round((double)(y1p + y2p) / 2.0);
				graph.DrawLine(LineTab, xp, yp, xp1, yp1);
				if (Imprime == 1.0)
				{
					LigneS1 += 1.0;
					LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(13);
					LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(76);
					LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(xp);
					LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(yp);
					LigneS[(int)Math.Round(LigneS1), 7] = Conversions.ToString(xp1);
					LigneS[(int)Math.Round(LigneS1), 8] = Conversions.ToString(yp1);
				}
			}
		}

		/// <summary>
		/// Draws two leader lines from (xp, yp), one to node J1isi and one to node J2isi, mapping
		/// model coordinates with the same pixel formula as SRdiagmoment; Rx1, Ry1, xp1 and yp1 end
		/// up holding node J2isi.
		/// </summary>
		private void TraitRappel3()
		{
			Rx1 = NN2d[J1isi, 1];
			Ry1 = NN2d[J1isi, 2];
			Xgpix = (0.0 - XgmmP) * rapixP;
			Yhpix = YhmmP * rapixP;
			checked
			{
				xp1 = (int)Math.Round(Xgpix + Rx1 * rapixP);
				yp1 = (int)Math.Round(Yhpix - Ry1 * rapixP);
				graph.DrawLine(LineTab, xp, yp, xp1, yp1);
				if (Imprime == 1.0)
				{
					LigneS1 += 1.0;
					LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(13);
					LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(76);
					LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(xp);
					LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(yp);
					LigneS[(int)Math.Round(LigneS1), 7] = Conversions.ToString(xp1);
					LigneS[(int)Math.Round(LigneS1), 8] = Conversions.ToString(yp1);
				}
				Rx1 = NN2d[J2isi, 1];
				Ry1 = NN2d[J2isi, 2];
				Xgpix = (0.0 - XgmmP) * rapixP;
				Yhpix = YhmmP * rapixP;
				xp1 = (int)Math.Round(Xgpix + Rx1 * rapixP);
				yp1 = (int)Math.Round(Yhpix - Ry1 * rapixP);
				graph.DrawLine(LineTab, xp, yp, xp1, yp1);
				if (Imprime == 1.0)
				{
					LigneS1 += 1.0;
					LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(13);
					LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(76);
					LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(xp);
					LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(yp);
					LigneS[(int)Math.Round(LigneS1), 7] = Conversions.ToString(xp1);
					LigneS[(int)Math.Round(LigneS1), 8] = Conversions.ToString(yp1);
				}
			}
		}
	}
}
