/*
 * Draws the current structure model onto the shared Graphics object `graph`: a frame, optional
 * diagrams, nodes, bars, supports, articulations, numbers, section captions, loads, result labels
 * and tables, each chosen by form fields such as TypAffi, ModeIsi, CouFondIsi, EcranIsi and
 * Imprime. Every model point is mapped to pixels the same way: x = Xgpix + X*rapix and y = Yhpix -
 * Y*rapix, with the P scale in 2D and the S scale in 3D after conversion3d2d has projected the
 * point. The bar pass keeps each bar's trimmed pixel endpoints in MemBa, and the later passes for
 * articulations, bar numbers, captions, the load redraw and result labels read them, so that pass
 * must run before them. When Imprime is 1, each drawn item is also appended as one row of strings
 * to LigneS, with LigneS1 as the running row count. Node and bar positions are also appended to
 * axy, axym and Bselec.
 */
using System;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
	public partial class Form1 : System.Windows.Forms.Form
	{
		/// <summary>
		/// Takes no parameters and returns nothing; all input and output goes through members of
		/// the form. Loop counters such as i1, j and N are members rather than locals, so the
		/// routines called inside the loops run while those members hold the current index.
		/// </summary>
		private void DessIsical()
		{
			System.Drawing.SolidBrush brush;
			// Right-to-left layout is applied only to stress labels that must extend leftward from
			// their anchor point, so the text ends at the anchor instead of starting there.
			System.Drawing.StringFormat format = new System.Drawing.StringFormat();
			format.FormatFlags = System.Drawing.StringFormatFlags.DirectionRightToLeft;
			// Red is the default brush, and the diagram header text drawn in the TypAffi 4 branch
			// uses it.
			brush = new System.Drawing.SolidBrush(System.Drawing.Color.Red);
			System.Drawing.Font font = new System.Drawing.Font("Lucida Console", 8f, System.Drawing.FontStyle.Regular);
			// The loop bounds are copied into limit and innerLimit before each loop, because a C#
			// for condition is re-evaluated on every pass and the called routines run while these
			// loops are active.
			int limit;
			int innerLimit;
			bool found;

			// The border is drawn only for screen output (Imprime 0). It is a fixed 2-pixel
			// rectangle from (2,2) to (1438,850) in device pixels and does not depend on the model
			// scale.
			if (Imprime == 0)
			{
				myPen = new System.Drawing.Pen(System.Drawing.Color.OliveDrab, 2f);
				graph.DrawLine(myPen, 2, 2, 1438, 2);
				graph.DrawLine(myPen, 1438, 2, 1438, 850);
				graph.DrawLine(myPen, 1438, 850, 2, 850);
				graph.DrawLine(myPen, 2, 850, 2, 2);
			}

			// This branch runs only in 2D. DiagMom 0 runs a Tdiag 0 pass and then a Tdiag 1 pass
			// over every case, DiagMom -1 runs only the Tdiag 1 pass, and any other value draws
			// the single case DiagC2 with Tdiag 2.
			if (TypAffi == 4 & ModeIsi == "2D")
			{
				if (DiagMom == 0 | DiagMom == -1)
				{
					if (DiagMom == 0)
					{
						// These values are set, and Maxi and DiagC2 are reset to zero, only for
						// DiagMom 0, before the Tdiag 0 pass over cases 1..C2i.
						Echd = 20;
						Nodiag = 7;
						Cdiag = 0.2;
						DiagC2 = 0;
						Maxi = 0;
						Tdiag = 0;
						{
							limit = C2i;
							// i1 carries the case number, 1 to C2i, while SRdiagmoment runs.
							for (i1 = 1; i1 <= limit; i1++) SRdiagmoment();
						}
					}
					// The Tdiag 1 pass runs for both DiagMom 0 and -1, after any Tdiag 0 pass.
					Tdiag = 1;
					{
						limit = C2i;
						for (i1 = 1; i1 <= limit; i1++) SRdiagmoment();
					}
					font = new System.Drawing.Font("Lucida Console", 10f, System.Drawing.FontStyle.Regular);
					// Rx1 = Ry1 = 0 places the title relative to the model origin. For example,
					// XgmmP = -500, YhmmP = 3000 and rapixP = 0.2 give Xgpix = 100 and Yhpix =
					// 600, so the origin maps to pixel (100,600) and the title is drawn at
					// (140,620).
					Rx1 = 0;
					Ry1 = 0;
					// XgmmP maps to pixel column 0 and YhmmP maps to pixel row 0, and y is
					// subtracted because screen rows grow downward.
					Xgpix = -XgmmP * rapixP;
					Yhpix = YhmmP * rapixP;
					x1p = (int)Math.Round(Xgpix + Rx1 * rapixP);
					y1p = (int)Math.Round(Yhpix - Ry1 * rapixP);
					xp = x1p + 40;
					yp = y1p + 20;
					// The header text is drawn only when EcranIsi is 0, although the anchor is
					// computed in every case.
					if (EcranIsi == 0)
					{
						Qdo = "ENVELOPPE des MOMENTS";
						graph.DrawString(Qdo, font, brush, (float)xp, (float)yp);
					}
				}
				else
				{
					// Draws only the case DiagC2. i1 is set to that case before SRdiagmoment runs.
					Tdiag = 2;
					i1 = DiagC2;
					SRdiagmoment();

					font = new System.Drawing.Font("Lucida Console", 10f, System.Drawing.FontStyle.Regular);
					Rx1 = 0;
					Ry1 = 0;
					Xgpix = -XgmmP * rapixP;
					Yhpix = YhmmP * rapixP;
					x1p = (int)Math.Round(Xgpix + Rx1 * rapixP);
					y1p = (int)Math.Round(Yhpix - Ry1 * rapixP);
					xp = x1p + 40;
					yp = y1p + 20;
					if (EcranIsi == 0)
					{
						// The header shows the case number followed by Q4do.
						Qdo = "N° " + Conversions.ToString(DiagC2) + " : " + Q4do;
						graph.DrawString(Qdo, font, brush, (float)xp, (float)yp);
					}
				}
			}

			// Deformed shape in 2D. Each node is moved by its displacement (columns 3 and 4 of
			// Mdp) times Depanime*10, and the bars are redrawn between the moved nodes.
			if (TypAffi == 5 & ModeIsi == "2D")
			{
				if (DiagDef == 0)
				{
					myPen = new System.Drawing.Pen(System.Drawing.Color.Violet, 1f);
					// Mdp holds C2i consecutive rows per node, so starting N at 1 and stepping by
					// C2i picks case 1 for every node. With C2i = 3 this reads rows 1, 4, 7 and so
					// on.
					N = 1;
					{
						limit = N1i;
						for (j = 1; j <= limit; j++)
						{
							// Nxya receives the displaced node positions in model units. The
							// undisplaced coordinates in NN2d are left unchanged.
							Nxya[j, 1] = NN2d[j, 1] + Mdp[N, 3] * Depanime * 10;
							Nxya[j, 2] = NN2d[j, 2] + Mdp[N, 4] * Depanime * 10;
							N = N + C2i;
						}
					}
					{
						limit = B1i;
						for (j = 1; j <= limit; j++)
						{
							// BB1 holds the start and end node numbers of each bar as doubles, so
							// they are rounded to get array indices.
							Rx1 = Nxya[(int)Math.Round(BB1[j, 1]), 1];
							Ry1 = Nxya[(int)Math.Round(BB1[j, 1]), 2];
							Rx2 = Nxya[(int)Math.Round(BB1[j, 2]), 1];
							Ry2 = Nxya[(int)Math.Round(BB1[j, 2]), 2];
							Xgpix = -XgmmP * rapixP;
							Yhpix = YhmmP * rapixP;
							x1p = (int)Math.Round(Xgpix + Rx1 * rapixP);
							y1p = (int)Math.Round(Yhpix - Ry1 * rapixP);
							x2p = (int)Math.Round(Xgpix + Rx2 * rapixP);
							y2p = (int)Math.Round(Yhpix - Ry2 * rapixP);
							graph.DrawLine(myPen, x1p, y1p, x2p, y2p);
						}
					}
				}
				else
				{
					myPen = new System.Drawing.Pen(System.Drawing.Color.Violet, 1f);
					// CheckBox58 enables the per-node displacement labels that are drawn further
					// down. Their font size and colour depend on CouFondIsi.
					if (CheckBox58.Checked)
					{
						if (CouFondIsi == 0)
						{
							font = new System.Drawing.Font("Lucida Console", 8f, System.Drawing.FontStyle.Regular);
							CsizeH = 12;
							CsizeL = 7;
							brush = new System.Drawing.SolidBrush(System.Drawing.Color.Yellow);
						}
						else
						{
							font = new System.Drawing.Font("Lucida Console", 10f, System.Drawing.FontStyle.Regular);
							CsizeH = 14;
							CsizeL = 8;
							brush = new System.Drawing.SolidBrush(System.Drawing.Color.Black);
						}
					}

					// Starting at DiagC2 instead of 1 picks that case for every node. With C2i = 3
					// and DiagC2 = 2 this reads rows 2, 5, 8 and so on.
					N = DiagC2;
					{
						limit = N1i;
						for (j = 1; j <= limit; j++)
						{
							Nxya[j, 1] = NN2d[j, 1] + Mdp[N, 3] * Depanime * 10;
							Nxya[j, 2] = NN2d[j, 2] + Mdp[N, 4] * Depanime * 10;
							// Nxyb keeps the displacement times 10, rounded to a whole number, as
							// label text. It does not use the Depanime magnification, so a value
							// of 0.237 is shown as 2.
							Nxyb[j, 1] = System.Math.Round(Mdp[N, 3] * 10, 0);
							Nxyb[j, 2] = System.Math.Round(Mdp[N, 4] * 10, 0);
							N = N + C2i;
						}
					}
					{
						limit = B1i;
						for (j = 1; j <= limit; j++)
						{
							Rx1 = Nxya[(int)Math.Round(BB1[j, 1]), 1];
							Ry1 = Nxya[(int)Math.Round(BB1[j, 1]), 2];
							Rx2 = Nxya[(int)Math.Round(BB1[j, 2]), 1];
							Ry2 = Nxya[(int)Math.Round(BB1[j, 2]), 2];
							Xgpix = -XgmmP * rapixP;
							Yhpix = YhmmP * rapixP;
							x1p = (int)Math.Round(Xgpix + Rx1 * rapixP);
							y1p = (int)Math.Round(Yhpix - Ry1 * rapixP);
							x2p = (int)Math.Round(Xgpix + Rx2 * rapixP);
							y2p = (int)Math.Round(Yhpix - Ry2 * rapixP);
							graph.DrawLine(myPen, x1p, y1p, x2p, y2p);
							// In print mode each deformed bar is also appended to LigneS with both
							// pixel endpoints in columns 5 to 8.
							if (Imprime == 1)
							{
								LigneS1++;
								LigneS[(int)Math.Round((double)LigneS1), 1] = Conversions.ToString(15);
								LigneS[(int)Math.Round((double)LigneS1), 2] = Conversions.ToString(6);
								LigneS[(int)Math.Round((double)LigneS1), 3] = Conversions.ToString(0);
								LigneS[(int)Math.Round((double)LigneS1), 4] = Conversions.ToString(0);
								LigneS[(int)Math.Round((double)LigneS1), 5] = Conversions.ToString(x1p);
								LigneS[(int)Math.Round((double)LigneS1), 6] = Conversions.ToString(y1p);
								LigneS[(int)Math.Round((double)LigneS1), 7] = Conversions.ToString(x2p);
								LigneS[(int)Math.Round((double)LigneS1), 8] = Conversions.ToString(y2p);
								LigneS[(int)Math.Round((double)LigneS1), 9] = Conversions.ToString(1);
							}

						}
					}
					// Each label is drawn at the displaced node position as "x/y" from Nxyb, for
					// example "2/-5".
					if (CheckBox58.Checked)
					{
						{
							limit = N1i;
							for (j = 1; j <= limit; j++)
							{
								Rx1 = Nxya[j, 1];
								Ry1 = Nxya[j, 2];
								Xgpix = -XgmmP * rapixP;
								Yhpix = YhmmP * rapixP;
								x1p = (int)Math.Round(Xgpix + Rx1 * rapixP);
								y1p = (int)Math.Round(Yhpix - Ry1 * rapixP);
								xp = x1p;
								yp = y1p;
								Maxix = Nxyb[j, 1];
								Maxiy = Nxyb[j, 2];
								Qdo = Conversions.ToString(Maxix) + "/" + Conversions.ToString(Maxiy);
								graph.DrawString(Qdo, font, brush, (float)xp, (float)yp);
								if (Imprime == 1)
								{
									LigneS1++;
									LigneS[(int)Math.Round((double)LigneS1), 1] = Conversions.ToString(110);
									LigneS[(int)Math.Round((double)LigneS1), 2] = Conversions.ToString(152);
									LigneS[(int)Math.Round((double)LigneS1), 3] = Qdo;
									LigneS[(int)Math.Round((double)LigneS1), 4] = Conversions.ToString(0);
									LigneS[(int)Math.Round((double)LigneS1), 5] = Conversions.ToString(xp);
									LigneS[(int)Math.Round((double)LigneS1), 6] = Conversions.ToString(yp);
									LigneS[(int)Math.Round((double)LigneS1), 7] = Conversions.ToString(0);
									LigneS[(int)Math.Round((double)LigneS1), 8] = Conversions.ToString(0);
									LigneS[(int)Math.Round((double)LigneS1), 9] = Conversions.ToString(0);
								}
							}
						}
					}


					// This title block is the same as in the moment branch: it is drawn 40 pixels
					// right and 20 pixels down from the model origin, and only when EcranIsi is 0.
					font = new System.Drawing.Font("Lucida Console", 10f, System.Drawing.FontStyle.Regular);
					Rx1 = 0;
					Ry1 = 0;
					Xgpix = -XgmmP * rapixP;
					Yhpix = YhmmP * rapixP;
					x1p = (int)Math.Round(Xgpix + Rx1 * rapixP);
					y1p = (int)Math.Round(Yhpix - Ry1 * rapixP);
					xp = x1p + 40;
					yp = y1p + 20;
					if (EcranIsi == 0)
					{
						Qdo = "N° " + Conversions.ToString(DiagC2) + " : " + Q4do;
						graph.DrawString(Qdo, font, brush, (float)xp, (float)yp);
					}
				}
			}

			// The node circles are drawn with a pen whose colour depends on CouFondIsi and whose
			// width is EpTraitIsi.
			if (CouFondIsi == 0)

				myPen = new System.Drawing.Pen(System.Drawing.Color.LimeGreen, EpTraitIsi);
			else

				myPen = new System.Drawing.Pen(System.Drawing.Color.ForestGreen, EpTraitIsi);

			myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid;
			{
				limit = N1i;
				for (j = 1; j <= limit; j++)
				{
					// In 3D, conversion3d2d runs on Rx1, Ry1 and Rz1, and the projected point is
					// read back from x1pp and y1pp using the S scale.
					if (ModeIsi == "3D")
					{
						Rx1 = NN3d[j, 1];
						Ry1 = NN3d[j, 2];
						Rz1 = NN3d[j, 3];
						Xgpix = -XgmmS * rapixS;
						Yhpix = YhmmS * rapixS;
						conversion3d2d();
						x1p = (int)Math.Round(Xgpix + x1pp * rapixS);
						y1p = (int)Math.Round(Yhpix - y1pp * rapixS);
					}

					if (ModeIsi == "2D")
					{
						Rx1 = NN2d[j, 1];
						Ry1 = NN2d[j, 2];
						Xgpix = -XgmmP * rapixP;
						Yhpix = YhmmP * rapixP;
						x1p = (int)Math.Round(Xgpix + Rx1 * rapixP);
						y1p = (int)Math.Round(Yhpix - Ry1 * rapixP);
						// Only 2D nodes are appended to axy, together with their pixel and model
						// coordinates. The index axy1 only grows here and is not reset in this
						// method.
						axy1++;
						axy[axy1, 1] = x1p;
						axy[axy1, 2] = y1p;
						axy[axy1, 3] = Rx1;
						axy[axy1, 4] = Ry1;
						axy[axy1, 5] = 0;
						axy[axy1, 6] = 0;
						axy[axy1, 7] = 0;
					}
					// DrawArc takes a bounding box, so subtracting half the size centres the
					// circle on the node. With TailleNoeud 8 and x1p 100, the box spans x 96 to
					// 104.
					xp = (int)Math.Round(x1p - TailleNoeud / 2d);
					yp = (int)Math.Round(y1p - TailleNoeud / 2d);
					graph.DrawArc(myPen, xp, yp, TailleNoeud, TailleNoeud, 0, 360);
					// LigneS columns 1 to 10 hold the item code, the codes in columns 2 to 4,
					// pixel coordinates in columns 5 to 8 and further codes after that. Each kind
					// of item in this method writes its own fixed values in the code columns.
					if (Imprime == 1)
					{
						LigneS1++;
						LigneS[(int)Math.Round((double)LigneS1), 1] = Conversions.ToString(2);
						LigneS[(int)Math.Round((double)LigneS1), 2] = Conversions.ToString(76);
						LigneS[(int)Math.Round((double)LigneS1), 3] = Conversions.ToString(0);
						LigneS[(int)Math.Round((double)LigneS1), 4] = Conversions.ToString(0);
						LigneS[(int)Math.Round((double)LigneS1), 5] = Conversions.ToString(x1p);
						LigneS[(int)Math.Round((double)LigneS1), 6] = Conversions.ToString(y1p);
						LigneS[(int)Math.Round((double)LigneS1), 7] = Conversions.ToString(0);
						LigneS[(int)Math.Round((double)LigneS1), 8] = Conversions.ToString(0);
						LigneS[(int)Math.Round((double)LigneS1), 9] = Conversions.ToString(0);
					}
					// Every node gets a row in axym in both 2D and 3D. It holds its pixel
					// position, the value 992 in column 3 and the node number in column 6; bar
					// rows further down use 991, which keeps the two kinds apart.
					axy1m++;
					axym[axy1m, 1] = x1p;
					axym[axy1m, 2] = y1p;
					axym[axy1m, 3] = 992;
					axym[axy1m, 4] = 0;
					axym[axy1m, 5] = 0;
					axym[axy1m, 6] = j;
					axym[axy1m, 7] = 0;
					axym[axy1m, 8] = 0;
				}
			}

			// The bar pen depends on CouFondIsi. For CouFondIsi 0 it is rebuilt for each bar
			// inside the loop. Otherwise the width is 3, or 4 in 3D, and the same pen is reused
			// for all bars.
			FillBrush = new System.Drawing.SolidBrush(System.Drawing.Color.BlueViolet);
			if (CouFondIsi == 0)
				myPen = new System.Drawing.Pen(System.Drawing.Color.BlueViolet, EpTraitIsi);
			else
			{
				myPen = new System.Drawing.Pen(System.Drawing.Color.BlueViolet, 3f);
				if (ModeIsi == "3D")
					myPen = new System.Drawing.Pen(System.Drawing.Color.BlueViolet, 4f);
			}
			{
				limit = B1i;
				for (j = 1; j <= limit; j++)
				{
					if (CouFondIsi == 0)
					{
						myPen = new System.Drawing.Pen(System.Drawing.Color.BlueViolet, EpTraitIsi);
						myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid;
						// A bar whose section row in CR1 has column 7 equal to 1 and a non-zero
						// column 6 is drawn in MediumOrchid, one unit wider. The same test adds
						// the "R " caption further down and skips the bar in the stress labels.
						if (TB1[j] != 0)
						{
							if (CR1[(int)Math.Round(TB1[j]), 7] == 1 && CR1[(int)Math.Round(TB1[j]), 6] != 0)
								myPen = new System.Drawing.Pen(System.Drawing.Color.MediumOrchid, (EpTraitIsi + 1));
						}
					}

					// TEN[j,1] equal to 1 selects the TraitMixte dash pattern. Otherwise the style
					// is set back to solid, which matters when the same pen object is reused for
					// the next bar.
					if (TEN[j, 1] == 1)
						myPen.DashPattern = TraitMixte;
					else
						myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid;
					if (ModeIsi == "3D")
					{
						Rx1 = NN3d[(int)Math.Round(BB1[j, 1]), 1];
						Ry1 = NN3d[(int)Math.Round(BB1[j, 1]), 2];
						Rz1 = NN3d[(int)Math.Round(BB1[j, 1]), 3];
						Rx2 = NN3d[(int)Math.Round(BB1[j, 2]), 1];
						Ry2 = NN3d[(int)Math.Round(BB1[j, 2]), 2];
						Rz2 = NN3d[(int)Math.Round(BB1[j, 2]), 3];
						Xgpix = -XgmmS * rapixS;
						Yhpix = YhmmS * rapixS;
						conversion3d2d();
						x1p = (int)Math.Round(Xgpix + x1pp * rapixS);
						y1p = (int)Math.Round(Yhpix - y1pp * rapixS);
						x2p = (int)Math.Round(Xgpix + x2pp * rapixS);
						y2p = (int)Math.Round(Yhpix - y2pp * rapixS);
					}

					if (ModeIsi == "2D")
					{
						Rx1 = NN2d[(int)Math.Round(BB1[j, 1]), 1];
						Ry1 = NN2d[(int)Math.Round(BB1[j, 1]), 2];
						Rx2 = NN2d[(int)Math.Round(BB1[j, 2]), 1];
						Ry2 = NN2d[(int)Math.Round(BB1[j, 2]), 2];
						Xgpix = -XgmmP * rapixP;
						Yhpix = YhmmP * rapixP;
						x1p = (int)Math.Round(Xgpix + Rx1 * rapixP);
						y1p = (int)Math.Round(Yhpix - Ry1 * rapixP);
						x2p = (int)Math.Round(Xgpix + Rx2 * rapixP);
						y2p = (int)Math.Round(Yhpix - Ry2 * rapixP);
					}

					// The angle comes from the pixel deltas through Atan, so it lies between -π/2
					// and π/2. The direction test below decides which end moves which way, and
					// vertical bars use their own branch instead of this angle.
					Ag = Math.Atan((Conversion.Val(y2p.ToString()) - Conversion.Val(y1p.ToString())) / (Conversion.Val(x2p.ToString()) - Conversion.Val(x1p.ToString())));
					// q is how many pixels are trimmed from each end so the bar stops at the edge
					// of the node circle. It is 6 when printing and TailleNoeud on screen.
					if (Imprime == 1)
						q = 6;
					else
					{

						q = TailleNoeud;
					}
					if (x1p == x2p)
					{
						if (y2p > y1p)
						{
							y1p = (int)Math.Round(y1p + q);
							y2p = (int)Math.Round(y2p - q);
						}
						else
						{
							y1p = (int)Math.Round(y1p - q);
							y2p = (int)Math.Round(y2p + q);
						}
					}
					else if (x2p > x1p)
					{
						x1p = (int)Math.Round(x1p + q * Math.Cos(Ag));
						y1p = (int)Math.Round((double)y1p + q * Math.Sin(Ag));
						x2p = (int)Math.Round(x2p - q * Math.Cos(Ag));
						y2p = (int)Math.Round(y2p - q * Math.Sin(Ag));
					}
					else
					{
						x1p = (int)Math.Round(x1p - q * Math.Cos(Ag));
						y1p = (int)Math.Round(y1p - q * Math.Sin(Ag));
						x2p = (int)Math.Round(x2p + q * Math.Cos(Ag));
						y2p = (int)Math.Round(y2p + q * Math.Sin(Ag));
					}

					graph.DrawLine(myPen, x1p, y1p, x2p, y2p);
					// MemBa holds the trimmed endpoints. The articulation circles, bar numbers,
					// captions, load redraw and stress labels further down all read these values
					// instead of the node centres.
					MemBa[j, 1] = x1p;
					MemBa[j, 2] = y1p;
					MemBa[j, 3] = x2p;
					MemBa[j, 4] = y2p;
					if (Imprime == 1)
					{
						LigneS1++;
						// Column 3 is 2 and column 10 is 2 for a mixed-line bar; otherwise both
						// are 0.
						LigneS[(int)Math.Round((double)LigneS1), 1] = Conversions.ToString(1);
						LigneS[(int)Math.Round((double)LigneS1), 2] = Conversions.ToString(214);
						LigneS[(int)Math.Round((double)LigneS1), 3] = Conversions.ToString(0);
						if (TEN[j, 1] == 1)
							LigneS[(int)Math.Round((double)LigneS1), 3] = Conversions.ToString(2);
						LigneS[(int)Math.Round((double)LigneS1), 4] = Conversions.ToString(0);
						LigneS[(int)Math.Round((double)LigneS1), 5] = Conversions.ToString(x1p);
						LigneS[(int)Math.Round((double)LigneS1), 6] = Conversions.ToString(y1p);
						LigneS[(int)Math.Round((double)LigneS1), 7] = Conversions.ToString(x2p);
						LigneS[(int)Math.Round((double)LigneS1), 8] = Conversions.ToString(y2p);
						LigneS[(int)Math.Round((double)LigneS1), 9] = Conversions.ToString(2);
						if (TEN[j, 1] == 1)
							LigneS[(int)Math.Round((double)LigneS1), 10] = Conversions.ToString(2);
						else
						{
							LigneS[(int)Math.Round((double)LigneS1), 10] = Conversions.ToString(0);
						}
					}
					// The bar arrows are drawn only when CouFondIsi is 0, after Ag and the trimmed
					// endpoints have been set.
					if (CouFondIsi == 0)
						FlecheBarre();

					// A row for the bar is appended to axym. It holds the midpoint of the trimmed
					// bar, the value 991, the bar number and the start pixel.
					axy1m++;
					axym[axy1m, 1] = (x1p + x2p) / 2d;
					axym[axy1m, 2] = (y1p + y2p) / 2d;
					axym[axy1m, 3] = 991;
					axym[axy1m, 4] = 0;
					axym[axy1m, 5] = 0;
					axym[axy1m, 6] = j;
					axym[axy1m, 7] = x1p;
					axym[axy1m, 8] = y1p;
					// With DecaBA 1 the point moves halfway toward the start, to the quarter
					// point. For x1p 108 and x2p 192 the midpoint 150 becomes 129. Bselec is
					// updated only when DecaBA is not 1.
					if (DecaBA == 1)
					{
						axym[axy1m, 1] = (x1p + axym[axy1m, 1]) / 2;
						axym[axy1m, 2] = (y1p + axym[axy1m, 2]) / 2;
					}
					else
					{
						Bselec[j, 1] = axym[axy1m, 1];
						Bselec[j, 2] = axym[axy1m, 2];
					}


				}
			}

			// VeriSelec runs after every node and bar row has been appended to axym and Bselec.
			VeriSelec();

			if (ModeIsi == "3D")
			{
				myPen = new System.Drawing.Pen(System.Drawing.Color.DeepSkyBlue, 2f);
				// A value of -1 in Stx0 or Stx1 means the point is not drawn. Each point that is
				// drawn gets a circle of twice TailleNoeud, centred on its projection.
				if (Stx0 != -1)
				{
					Rx1 = Stx0;
					Ry1 = Sty0;
					Rz1 = Stz0;
					Xgpix = -XgmmS * rapixS;
					Yhpix = YhmmS * rapixS;
					conversion3d2d();
					x1p = (int)Math.Round(Xgpix + x1pp * rapixS);
					y1p = (int)Math.Round(Yhpix - y1pp * rapixS);
					xp = x1p - TailleNoeud;
					yp = y1p - TailleNoeud;
					checked
					{
						graph.DrawArc(myPen, xp, yp, TailleNoeud * 2, TailleNoeud * 2, 0, 360);
					}
					if (Imprime == 1)
					{
						LigneS1++;
						LigneS[(int)Math.Round((double)LigneS1), 1] = Conversions.ToString(6);
						LigneS[(int)Math.Round((double)LigneS1), 2] = Conversions.ToString(134);
						LigneS[(int)Math.Round((double)LigneS1), 3] = Conversions.ToString(0);
						LigneS[(int)Math.Round((double)LigneS1), 4] = Conversions.ToString(0);
						LigneS[(int)Math.Round((double)LigneS1), 5] = Conversions.ToString(x1p);
						LigneS[(int)Math.Round((double)LigneS1), 6] = Conversions.ToString(y1p);
						LigneS[(int)Math.Round((double)LigneS1), 7] = Conversions.ToString(0);
						LigneS[(int)Math.Round((double)LigneS1), 8] = Conversions.ToString(0);
						LigneS[(int)Math.Round((double)LigneS1), 9] = Conversions.ToString(0);
					}
				}

				if (Stx1 != -1)
				{
					Rx1 = Stx1;
					Ry1 = Sty1;
					Rz1 = Stz1;
					Xgpix = -XgmmS * rapixS;
					Yhpix = YhmmS * rapixS;
					conversion3d2d();
					x1p = (int)Math.Round(Xgpix + x1pp * rapixS);
					y1p = (int)Math.Round(Yhpix - y1pp * rapixS);
					xp = x1p - TailleNoeud;
					yp = y1p - TailleNoeud;
					checked
					{
						graph.DrawArc(myPen, xp, yp, TailleNoeud * 2, TailleNoeud * 2, 0, 360);
					}
					// The second point does not start a new row. Its pixel is written into columns
					// 7 and 8 of the current last row of LigneS.
					if (Imprime == 1)
					{

						LigneS[(int)Math.Round((double)LigneS1), 7] = Conversions.ToString(x1p);
						LigneS[(int)Math.Round((double)LigneS1), 8] = Conversions.ToString(y1p);
					}
				}
			}

			if (ModeIsi == "2D")
			{
				// Supports in 2D: each node listed in NS1 (S1i entries) gets a filled red square
				// of side TailleSupport, centred on the node.
				FillBrush = new System.Drawing.SolidBrush(System.Drawing.Color.Red);
				{
					limit = S1i;
					for (j = 1; j <= limit; j++)
					{
						Rx1 = NN2d[(int)Math.Round(NS1[j]), 1];
						Ry1 = NN2d[(int)Math.Round(NS1[j]), 2];
						Xgpix = -XgmmP * rapixP;
						Yhpix = YhmmP * rapixP;
						x1p = (int)Math.Round(Xgpix + Rx1 * rapixP);
						y1p = (int)Math.Round(Yhpix - Ry1 * rapixP);
						xp = (int)Math.Round(x1p - TailleSupport / 2d);
						yp = (int)Math.Round(y1p - TailleSupport / 2d);
						graph.FillRectangle(FillBrush, xp, yp, TailleSupport, TailleSupport);
						if (Imprime == 1)
						{
							LigneS1++;
							LigneS[(int)Math.Round((double)LigneS1), 1] = Conversions.ToString(3);
							LigneS[(int)Math.Round((double)LigneS1), 2] = Conversions.ToString(1);
							LigneS[(int)Math.Round((double)LigneS1), 3] = Conversions.ToString(0);
							LigneS[(int)Math.Round((double)LigneS1), 4] = Conversions.ToString(0);
							LigneS[(int)Math.Round((double)LigneS1), 5] = Conversions.ToString(x1p);
							LigneS[(int)Math.Round((double)LigneS1), 6] = Conversions.ToString(y1p);
							LigneS[(int)Math.Round((double)LigneS1), 7] = Conversions.ToString(0);
							LigneS[(int)Math.Round((double)LigneS1), 8] = Conversions.ToString(0);
							LigneS[(int)Math.Round((double)LigneS1), 9] = Conversions.ToString(0);
						}
					}
				}

				{
					limit = N1i;
					for (j = 1; j <= limit; j++)
					{
						// A value of 1000 in DN1 means that direction has no symbol. A node is
						// drawn here if either column differs from 1000, and each column adds its
						// own symbol.
						if (DN1[j, 1] != 1000 | DN1[j, 2] != 1000)
						{
							Rx1 = NN2d[j, 1];
							Ry1 = NN2d[j, 2];
							Xgpix = -XgmmP * rapixP;
							Yhpix = YhmmP * rapixP;
							x1p = (int)Math.Round(Xgpix + Rx1 * rapixP);
							y1p = (int)Math.Round(Yhpix - Ry1 * rapixP);
							// A column-2 symbol is a triangle with its apex at the node and a base
							// TailleSupport2 below, spanning ±TailleSupport2. Three circles of
							// size TailleGliss are drawn along the base at x - S2, x and x + S2.
							if (DN1[j, 2] != 1000)
							{
								myPen = new System.Drawing.Pen(System.Drawing.Color.Red, 1f);
								checked
								{
									graph.DrawLine(myPen, x1p, y1p, x1p - TailleSupport2, y1p + TailleSupport2);

									graph.DrawLine(myPen, x1p - TailleSupport2, y1p + TailleSupport2, x1p + TailleSupport2, y1p + TailleSupport2);

									graph.DrawLine(myPen, x1p, y1p, x1p + TailleSupport2, y1p + TailleSupport2);
								}

								myPen = new System.Drawing.Pen(System.Drawing.Color.Red, 2f);
								xp = (int)Math.Round(x1p - TailleGliss / 2d);
								yp = (int)Math.Round(y1p + TailleSupport2 - TailleGliss / 2d);
								graph.DrawArc(myPen, xp, yp, TailleGliss, TailleGliss, 0, 360);
								xp = (int)Math.Round(x1p - TailleSupport2 - TailleGliss / 2d);
								graph.DrawArc(myPen, xp, yp, TailleGliss, TailleGliss, 0, 360);
								xp = (int)Math.Round(x1p + TailleSupport2 - TailleGliss / 2d);
								graph.DrawArc(myPen, xp, yp, TailleGliss, TailleGliss, 0, 360);
								if (Imprime == 1)
								{
									LigneS1++;
									LigneS[(int)Math.Round((double)LigneS1), 1] = Conversions.ToString(4);
									LigneS[(int)Math.Round((double)LigneS1), 2] = Conversions.ToString(1);
									LigneS[(int)Math.Round((double)LigneS1), 3] = Conversions.ToString(1);
									LigneS[(int)Math.Round((double)LigneS1), 4] = Conversions.ToString(0);
									LigneS[(int)Math.Round((double)LigneS1), 5] = Conversions.ToString(x1p);
									LigneS[(int)Math.Round((double)LigneS1), 6] = Conversions.ToString(y1p);
								}
							}

							// A column-1 symbol is a vertical line from y - S2 to y + S2 through
							// the node, with three circles of size TailleGliss centred on it at y
							// - S2, y and y + S2.
							if (DN1[j, 1] != 1000)
							{
								myPen = new System.Drawing.Pen(System.Drawing.Color.Red, 1f);
								checked
								{
									graph.DrawLine(myPen, x1p, y1p - TailleSupport2, x1p, y1p + TailleSupport2);
								}
								myPen = new System.Drawing.Pen(System.Drawing.Color.Red, 2f);
								xp = (int)Math.Round(x1p - TailleGliss / 2d);
								yp = (int)Math.Round(y1p - TailleGliss / 2d);
								graph.DrawArc(myPen, xp, yp, TailleGliss, TailleGliss, 0, 360);
								yp = (int)Math.Round(y1p + TailleSupport2 - TailleGliss / 2d);
								graph.DrawArc(myPen, xp, yp, TailleGliss, TailleGliss, 0, 360);
								yp = (int)Math.Round(y1p - TailleSupport2 - TailleGliss / 2d);
								graph.DrawArc(myPen, xp, yp, TailleGliss, TailleGliss, 0, 360);
								if (Imprime == 1)
								{
									LigneS1++;
									LigneS[(int)Math.Round((double)LigneS1), 1] = Conversions.ToString(4);
									LigneS[(int)Math.Round((double)LigneS1), 2] = Conversions.ToString(1);
									LigneS[(int)Math.Round((double)LigneS1), 3] = Conversions.ToString(2);
									LigneS[(int)Math.Round((double)LigneS1), 4] = Conversions.ToString(0);
									LigneS[(int)Math.Round((double)LigneS1), 5] = Conversions.ToString(x1p);
									LigneS[(int)Math.Round((double)LigneS1), 6] = Conversions.ToString(y1p);
								}
							}
						}
					}
				}
			}

			if (ModeIsi == "2D" | ModeIsi == "3D")
			{
				myPen = new System.Drawing.Pen(System.Drawing.Color.Yellow, 1f);
				{
					limit = B1i;
					for (j = 1; j <= limit; j++)
					{
						// AR1 equal to 0 at a bar end puts a yellow circle of size TailleArtic on
						// the trimmed endpoint stored in MemBa, not on the node centre.
						if (AR1[j, 1] == 0)
						{
							x1p = (int)Math.Round(MemBa[j, 1]);
							y1p = (int)Math.Round(MemBa[j, 2]);
							xp = (int)Math.Round(MemBa[j, 1] - TailleArtic / 2d);
							yp = (int)Math.Round(MemBa[j, 2] - TailleArtic / 2d);
							graph.DrawArc(myPen, xp, yp, TailleArtic, TailleArtic, 0, 360);
							if (Imprime == 1)
							{
								LigneS1++;
								LigneS[(int)Math.Round((double)LigneS1), 1] = Conversions.ToString(5);
								LigneS[(int)Math.Round((double)LigneS1), 2] = Conversions.ToString(30);
								LigneS[(int)Math.Round((double)LigneS1), 3] = Conversions.ToString(0);
								LigneS[(int)Math.Round((double)LigneS1), 4] = Conversions.ToString(0);
								LigneS[(int)Math.Round((double)LigneS1), 5] = Conversions.ToString(x1p);
								LigneS[(int)Math.Round((double)LigneS1), 6] = Conversions.ToString(y1p);
								LigneS[(int)Math.Round((double)LigneS1), 7] = Conversions.ToString(0);
								LigneS[(int)Math.Round((double)LigneS1), 8] = Conversions.ToString(0);
								LigneS[(int)Math.Round((double)LigneS1), 9] = Conversions.ToString(0);
							}
						}

						if (AR1[j, 2] == 0)
						{
							x1p = (int)Math.Round(MemBa[j, 3]);
							y1p = (int)Math.Round(MemBa[j, 4]);
							xp = (int)Math.Round(MemBa[j, 3] - TailleArtic / 2d);
							yp = (int)Math.Round(MemBa[j, 4] - TailleArtic / 2d);
							graph.DrawArc(myPen, xp, yp, TailleArtic, TailleArtic, 0, 360);
							if (Imprime == 1)
							{
								LigneS1++;
								LigneS[(int)Math.Round((double)LigneS1), 1] = Conversions.ToString(5);
								LigneS[(int)Math.Round((double)LigneS1), 2] = Conversions.ToString(30);
								LigneS[(int)Math.Round((double)LigneS1), 3] = Conversions.ToString(0);
								LigneS[(int)Math.Round((double)LigneS1), 4] = Conversions.ToString(0);
								LigneS[(int)Math.Round((double)LigneS1), 5] = Conversions.ToString(x1p);
								LigneS[(int)Math.Round((double)LigneS1), 6] = Conversions.ToString(y1p);
								LigneS[(int)Math.Round((double)LigneS1), 7] = Conversions.ToString(0);
								LigneS[(int)Math.Round((double)LigneS1), 8] = Conversions.ToString(0);
								LigneS[(int)Math.Round((double)LigneS1), 9] = Conversions.ToString(0);
							}
						}
					}
				}
			}


			if (EcranIsi == 0)
			{

				// Labels are drawn only on screen output with EcranIsi 0. AffiBetN 2 or 3 shows
				// bar numbers and 1 or 3 shows node numbers; CouFondIsi 1 or print mode turns both
				// on.
				if (AffiBetN != 0 | CouFondIsi == 1 | Imprime == 1)
				{
					if (CouFondIsi == 0)
					{
						font = new System.Drawing.Font("Lucida Console", 8f, System.Drawing.FontStyle.Regular);
						CsizeH = 12;
						CsizeL = 7;
					}
					else
					{
						font = new System.Drawing.Font("Lucida Console", 12f, System.Drawing.FontStyle.Regular);
						CsizeH = 16;
						CsizeL = 10;
					}
					if (AffiBetN == 3 | AffiBetN == 2 | CouFondIsi == 1 | Imprime == 1)
					{
						if (CouFondIsi == 0)
							brush = new System.Drawing.SolidBrush(System.Drawing.Color.White);
						else
						{
							brush = new System.Drawing.SolidBrush(System.Drawing.Color.Black);
						}
						{
							limit = B1i;
							for (j = 1; j <= limit; j++)
							{
								x1p = (int)Math.Round(MemBa[j, 1]);
								y1p = (int)Math.Round(MemBa[j, 2]);
								x2p = (int)Math.Round(MemBa[j, 3]);
								y2p = (int)Math.Round(MemBa[j, 4]);
								// The bar number sits at the midpoint of the trimmed bar, shifted
								// 2 pixels right, or at the quarter point when DecaBA is 1,
								// matching the axym position.
								xp = (int)Math.Round((x1p + x2p) / 2d);
								yp = (int)Math.Round((y1p + y2p) / 2d);
								if (DecaBA == 1)
								{
									xp = (int)Math.Round((x1p + xp) / 2d);
									yp = (int)Math.Round((double)(y1p + yp) / 2);
								}
								Qdo = Conversions.ToString(j);
								// Numbers are not drawn in 3D with CouFondIsi 1.
								if (ModeIsi == "3D" & CouFondIsi == 1)
								{
								}
								else
								{

									graph.DrawString(Qdo, font, brush, (float)(xp + 2), (float)yp);
									if (Imprime == 1)
									{
										LigneS1++;
										LigneS[(int)Math.Round((double)LigneS1), 1] = Conversions.ToString(8);
										LigneS[(int)Math.Round((double)LigneS1), 2] = Conversions.ToString(152);
										LigneS[(int)Math.Round((double)LigneS1), 3] = Conversions.ToString(j);
										LigneS[(int)Math.Round((double)LigneS1), 4] = Conversions.ToString(0);
										LigneS[(int)Math.Round((double)LigneS1), 5] = Conversions.ToString(xp);
										LigneS[(int)Math.Round((double)LigneS1), 6] = Conversions.ToString(yp);
										LigneS[(int)Math.Round((double)LigneS1), 7] = Conversions.ToString(0);
										LigneS[(int)Math.Round((double)LigneS1), 8] = Conversions.ToString(0);
										LigneS[(int)Math.Round((double)LigneS1), 9] = Conversions.ToString(0);
									}
								}
							}
						}
					}
					if (AffiBetN == 3 | AffiBetN == 1 | CouFondIsi == 1 | Imprime == 1)
					{
						if (CouFondIsi == 0)
							brush = new System.Drawing.SolidBrush(System.Drawing.Color.LimeGreen);
						else
						{
							brush = new System.Drawing.SolidBrush(System.Drawing.Color.Black);
						}
						{
							limit = N1i;
							for (j = 1; j <= limit; j++)
							{
								if (ModeIsi == "3D")
								{
									Rx1 = NN3d[j, 1];
									Ry1 = NN3d[j, 2];
									Rz1 = NN3d[j, 3];
									Xgpix = -XgmmS * rapixS;
									Yhpix = YhmmS * rapixS;
									conversion3d2d();
									x1p = (int)Math.Round(Xgpix + x1pp * rapixS);
									y1p = (int)Math.Round(Yhpix - y1pp * rapixS);
								}
								if (ModeIsi == "2D")
								{
									Rx1 = NN2d[j, 1];
									Ry1 = NN2d[j, 2];
									Xgpix = -XgmmP * rapixP;
									Yhpix = YhmmP * rapixP;
									x1p = (int)Math.Round(Xgpix + Rx1 * rapixP);
									y1p = (int)Math.Round(Yhpix - Ry1 * rapixP);
								}
								Qdo = Conversions.ToString(j);
								if (ModeIsi == "3D" & CouFondIsi == 1)
								{
								}
								else
								{

									checked
									{
										// The node number ends left of and above the node. With
										// "12", CsizeL 7 and CsizeH 12, it starts at x1p - 17 and
										// y1p - 12. checked makes an overflow throw instead of
										// wrapping.
										graph.DrawString(Qdo, font, brush, (float)(x1p - Conversions.ToInteger(Strings.Len(Qdo)) * CsizeL - 3), (float)(y1p - CsizeH));
									}
									if (Imprime == 1)
									{
										LigneS1++;
										LigneS[(int)Math.Round((double)LigneS1), 1] = Conversions.ToString(7);
										LigneS[(int)Math.Round((double)LigneS1), 2] = Conversions.ToString(74);
										LigneS[(int)Math.Round((double)LigneS1), 3] = Conversions.ToString(j);
										LigneS[(int)Math.Round((double)LigneS1), 4] = Conversions.ToString(0);
										LigneS[(int)Math.Round((double)LigneS1), 5] = Conversions.ToString(x1p);
										LigneS[(int)Math.Round((double)LigneS1), 6] = Conversions.ToString(y1p);
										LigneS[(int)Math.Round((double)LigneS1), 7] = Conversions.ToString(0);
										LigneS[(int)Math.Round((double)LigneS1), 8] = Conversions.ToString(0);
										LigneS[(int)Math.Round((double)LigneS1), 9] = Conversions.ToString(0);
									}
								}
							}
						}
					}
				}
			}

			if (ModeIsi == "2D" | ModeIsi == "3D")
			{
				// Section captions are drawn when CaracFait is 0, when editing (ModiCarac 1), when
				// AffiProfils is 1 or when printing. Only bars with a non-zero section index in
				// TB1 get one, and the blue line over the bar is drawn only for CaracFait 0 or
				// ModiCarac 1.
				if (CaracFait == 0 | ModiCarac == 1 | AffiProfils == 1 | Imprime == 1)
				{
					myPen = new System.Drawing.Pen(System.Drawing.Color.DodgerBlue, 2f);
					if (CouFondIsi == 0)
					{
						brush = new System.Drawing.SolidBrush(System.Drawing.Color.DodgerBlue);
						font = new System.Drawing.Font("Lucida Console", 8f, System.Drawing.FontStyle.Regular);
					}
					else
					{
						brush = new System.Drawing.SolidBrush(System.Drawing.Color.DarkBlue);
						font = new System.Drawing.Font("Lucida Console", 9f, System.Drawing.FontStyle.Regular);
					}
					CsizeH = 12;
					CsizeL = 7;
					{
						limit = B1i;
						for (j = 1; j <= limit; j++)
						{
							if (TB1[j] != 0)
							{
								if (ModiCarac == 1)
								{
									// While editing, bars flagged in TB1modi are shown in red at 9
									// pt and the others in blue at 8 pt.
									if (TB1modi[j] == 1)
									{
										brush = new System.Drawing.SolidBrush(System.Drawing.Color.Red);
										font = new System.Drawing.Font("Lucida Console", 9f, System.Drawing.FontStyle.Regular);
									}
									else
									{
										brush = new System.Drawing.SolidBrush(System.Drawing.Color.DodgerBlue);
										font = new System.Drawing.Font("Lucida Console", 8f, System.Drawing.FontStyle.Regular);
									}
								}
								x1p = (int)Math.Round(MemBa[j, 1]);
								y1p = (int)Math.Round(MemBa[j, 2]);
								x2p = (int)Math.Round(MemBa[j, 3]);
								y2p = (int)Math.Round(MemBa[j, 4]);
								if (CaracFait == 0 | ModiCarac == 1)
									graph.DrawLine(myPen, x1p, y1p, x2p, y2p);
								// The comparison is done in decimal so vertical bars skip the
								// division. -1.57 rad is about -90°, after the conversion to
								// degrees below.
								if (decimal.Compare(Math.Round((decimal)x2p, 6), Math.Round((decimal)x1p, 6)) == 0)
									Ldir = -1.57;
								else
								{
									Ldir = Math.Atan((Conversion.Val(y2p.ToString()) - Conversion.Val(y1p.ToString())) / (Conversion.Val(x2p.ToString()) - Conversion.Val(x1p.ToString())));
								}
								Ldir = Ldir * 180 / 3.141592653589793;
								// q is reused here to hold the section index from TB1, replacing
								// the trim distance it held in the bar pass.
								q = TB1[j];
								Q1do = "";
								Q2do = "";
								// Column 7 of CR1 selects the caption form. 0 gives "Manuel" with
								// the index. 1 gives a name from Module1.TableauDeStruct with
								// optional "/Y", "2 " and "R " parts. 2 gives two "AxB" products
								// of columns 16×19 and 17×18. 3 gives "Bois" with columns 16 and
								// 17 divided by 10.
								if (CR1[(int)Math.Round(q), 7] == 0)
								{
									Q1do = "Manuel";
									Q2do = Conversions.ToString(q);
								}
								if (CR1[(int)Math.Round(q), 7] == 1)
								{
									Q1do = Module1.TableauDeStruct[(int)Math.Round(CR1[(int)Math.Round(q), 5])].nom;
									if (CR1[(int)Math.Round(q), 13] == 1)
										Q1do = Q1do + "/Y";
									if (CR1[(int)Math.Round(q), 8] == 2)
										Q1do = "2 " + Q1do;
									if (CR1[(int)Math.Round(q), 6] != 0)
										Q2do = "R " + Conversions.ToString(CR1[(int)Math.Round(q), 14]);
								}
								if (CR1[(int)Math.Round(q), 7] == 2)
								{
									Q1do = Conversions.ToString(CR1[(int)Math.Round(q), 16]) + "x" + Conversions.ToString(CR1[(int)Math.Round(q), 19]);
									Q2do = Conversions.ToString(CR1[(int)Math.Round(q), 17]) + "x" + Conversions.ToString(CR1[(int)Math.Round(q), 18]);
								}
								if (CR1[(int)Math.Round(q), 7] == 3)
								{
									Q1do = "Bois";
									Q2do = Conversions.ToString(CR1[(int)Math.Round(q), 16] / 10) + "x" + Conversions.ToString(CR1[(int)Math.Round(q), 17] / 10);
								}
								xp = (int)Math.Round((x1p + x2p) / 2d);
								yp = (int)Math.Round((y1p + y2p) / 2d);
								// L is the trimmed pixel length times 1.3. A bar 84 pixels long
								// gives L = 109.2, so a 6-character Q1do needing 6 × 7 = 42 pixels
								// fits and is drawn. A bar too short for Q1do gets no caption at
								// all.
								L = Math.Sqrt(checked(System.Math.Pow(x2p - x1p, 2) + System.Math.Pow(y2p - y1p, 2)));
								L *= 1.3;

								if (L > checked(CsizeL * Strings.Len(Q1do)))
								{
									// The origin is moved to the bar midpoint and rotated to the
									// bar angle. Q1do is drawn centred above the line and Q2do
									// centred 2 pixels below it. The rotation is undone before the
									// translation, because the transforms apply in reverse order.
									graph.TranslateTransform((float)xp, (float)yp);
									graph.RotateTransform((float)Ldir);
									checked
									{
										graph.DrawString(Q1do, font, brush, (float)(0 - Strings.Len(Q1do) * CsizeL / 2d), (float)(0 - CsizeH));
									}
									if (Operators.CompareString(Q2do, "", false) != 0)

										graph.DrawString(Q2do, font, brush, (float)(0 - checked(CsizeL * Strings.Len(Q2do)) / 2d), 2f);

									graph.RotateTransform((float)(-Ldir));
									checked
									{
										graph.TranslateTransform(0 - xp, 0 - yp);
									}
									if (Imprime == 1)
									{
										LigneS1++;
										LigneS[(int)Math.Round((double)LigneS1), 1] = Conversions.ToString(9);
										LigneS[(int)Math.Round((double)LigneS1), 2] = Conversions.ToString(134);
										LigneS[(int)Math.Round((double)LigneS1), 3] = Conversions.ToString(0);
										LigneS[(int)Math.Round((double)LigneS1), 4] = Conversions.ToString(0);
										LigneS[(int)Math.Round((double)LigneS1), 5] = Conversions.ToString(xp);
										LigneS[(int)Math.Round((double)LigneS1), 6] = Conversions.ToString(yp);
										LigneS[(int)Math.Round((double)LigneS1), 7] = Q1do;
										LigneS[(int)Math.Round((double)LigneS1), 8] = Q2do;
										LigneS[(int)Math.Round((double)LigneS1), 9] = Conversions.ToString(Ldir);
									}
								}
							}
						}
					}
				}
			}

			if (ModeIsi == "2D")
			{
				// When Ncc is not 0, SRdessincharges draws the loads with the settings prepared
				// here. The bars and arrows are then drawn again from MemBa, so they end up over
				// what it drew.
				if (Ncc != 0)
				{
					myPen = new System.Drawing.Pen(System.Drawing.Color.Red, 1f);
					brush = new System.Drawing.SolidBrush(System.Drawing.Color.Red);
					PlumeFill = new System.Drawing.SolidBrush(System.Drawing.Color.DarkOrange);
					PlumeEdge = new System.Drawing.Pen(System.Drawing.Color.Red, 1f);
					font = new System.Drawing.Font("Lucida Console", 8f, System.Drawing.FontStyle.Regular);
					CsizeH = 12;
					CsizeL = 7;
					// CUnif1 is read from NumericUpDown94 just before SRdessincharges runs. MaxUR,
					// Depuistab and Echcc are reset here.
					CUnif1 = System.Convert.ToDouble(NumericUpDown94.Value);
					MaxUR = 0;
					Depuistab = 0;
					Echcc = 1;
					TaillePonc2 = TaillePonc;
					Tafl2 = TaFl;
					SRdessincharges(font);
					FillBrush = new System.Drawing.SolidBrush(System.Drawing.Color.BlueViolet);
					myPen = new System.Drawing.Pen(System.Drawing.Color.BlueViolet, EpTraitIsi);
					{
						limit = B1i;
						for (j = 1; j <= limit; j++)
						{
							x1p = (int)Math.Round(MemBa[j, 1]);
							y1p = (int)Math.Round(MemBa[j, 2]);
							x2p = (int)Math.Round(MemBa[j, 3]);
							y2p = (int)Math.Round(MemBa[j, 4]);
							graph.DrawLine(myPen, x1p, y1p, x2p, y2p);
							Ag = Math.Atan((Conversion.Val(y2p.ToString()) - Conversion.Val(y1p.ToString())) / (Conversion.Val(x2p.ToString()) - Conversion.Val(x1p.ToString())));
							FlecheBarre();
						}
					}
				}
			}


			// Stress labels in 2D, one per bar end. i2 1 is the start and i2 2 is the end, and Biz
			// walks Mef in blocks of C2i rows, one block per bar end.
			if (TypAffi == 1 & ModeIsi == "2D")
			{
				if (EcranIsi == 0)
				{
					brush = new System.Drawing.SolidBrush(System.Drawing.Color.Yellow);
					font = new System.Drawing.Font("Lucida Console", 8f, System.Drawing.FontStyle.Regular);
					CsizeH = 11;
					CsizeL = 7;
				}
				else
				{
					brush = new System.Drawing.SolidBrush(System.Drawing.Color.Black);
					font = new System.Drawing.Font("Lucida Console", 12f, System.Drawing.FontStyle.Regular);
					CsizeH = 16;
					CsizeL = 10;
				}
				Biz = 0;
				{
					limit = B1i;
					for (i1 = 1; i1 <= limit; i1++)
					{
						// Biz grows by C2i after every end, even a skipped one, so the blocks stay
						// aligned. With C2i 3, bar 2 end 1 reads rows 7 to 9.
						i2 = 1;
						do
						{
							// Bars whose section row has column 7 equal to 1 and a non-zero column
							// 6 get no stress label.
							if (!(CR1[(int)Math.Round(TB1[i1]), 7] == 1 & CR1[(int)Math.Round(TB1[i1]), 6] != 0))
							{
								Maxnf = 0;
								{
									innerLimit = C2i;
									for (i3 = 1; i3 <= innerLimit; i3++)
									{
										// Maxnf is the largest value over all C2i cases: columns
										// 11, 13 and 15 when column 10 is 1, otherwise column 9.
										// Ec3 keeps the flag of the last case scanned.
										if (Mef[Biz + i3, 10] == 1)
										{
											Ec3 = 1;
											CoVed = Mef[Biz + i3, 11];
											CoNed = Mef[Biz + i3, 13];
											CoMed = Mef[Biz + i3, 15];
											q = System.Math.Max(CoVed, CoNed);
											qq = System.Math.Max(q, CoMed);
											if (Maxnf < qq)
												Maxnf = qq;
										}
										else
										{
											Ec3 = 0;
											Nf = Mef[Biz + i3, 9];
											if (Maxnf < Nf)
												Maxnf = Nf;
										}
									}
								}
								// When Ec3 is 1, a value of 1 or more is red. For example, cases
								// giving 0.42, 0.87 and 1.03 yield Maxnf 1.03, which rounds to
								// 1.0, so it is shown red as "1".
								if (Ec3 == 1)
								{
									if (Maxnf >= 1)
									{
										brush = new System.Drawing.SolidBrush(System.Drawing.Color.Red);
										LS7 = 1;
										Maxnf = System.Math.Round(Maxnf, 1);
									}
									else
									{
										brush = new System.Drawing.SolidBrush(System.Drawing.Color.Yellow);
										LS7 = 0;
										Maxnf = System.Math.Round(Maxnf, 1);
									}
									Qdo = Conversions.ToString(Maxnf);
								}
								else
								{
									// Otherwise the limit is column 12 of the section row. Above 5
									// the value is rounded to a whole number, else to one decimal.
									// Nf 23.46 with limit 24 shows "23" in yellow, and anything
									// above the limit is red.
									if (CR1[(int)Math.Round(TB1[i1]), 12] > 5)
										Maxnf = System.Math.Round(Maxnf, 0);

									else
										Maxnf = System.Math.Round(Maxnf, 1);

									LS7 = 0;
									if (Maxnf > CR1[(int)Math.Round(TB1[i1]), 12])
									{
										brush = new System.Drawing.SolidBrush(System.Drawing.Color.Red);
										LS7 = 1;
									}
									else
									{
										brush = new System.Drawing.SolidBrush(System.Drawing.Color.Yellow);
									}
									Qdo = Conversions.ToString(Maxnf);
								}

								// With EcranIsi 1 all stress labels are black. LS7 still records
								// whether the value was over its limit.
								if (EcranIsi == 1)
									brush = new System.Drawing.SolidBrush(System.Drawing.Color.Black);
								// Zero results are not drawn. LS8 becomes 2 whenever the
								// right-to-left format was used.
								if (Maxnf != 0)
								{
									x1p = (int)Math.Round(MemBa[i1, 1]);
									y1p = (int)Math.Round(MemBa[i1, 2]);
									x2p = (int)Math.Round(MemBa[i1, 3]);
									y2p = (int)Math.Round(MemBa[i1, 4]);
									LS8 = 1;
									if (i2 == 1)
									{
										// At a vertical bar end the label is centred on x and
										// placed beyond the articulation circle, on the side away
										// from the bar. When either zoom flag is set, the offset
										// uses TailleArtic + 4.
										if (x1p == x2p)
										{
											xp = (int)Math.Round(x1p - CsizeL * Strings.Len(Qdo) / 2d);
											if (zoomF8 == 0 & zoomF == 0)
											{
												if (y2p < y1p)
													yp = (int)Math.Round(y1p - TailleArtic / 2d - CsizeH);
												else
													yp = (int)Math.Round(y1p + TailleArtic / 2d);
											}
											else if (y2p < y1p)
												yp = (int)Math.Round(y1p - (TailleArtic + 4) / 2d - CsizeH);
											else
												yp = (int)Math.Round(y1p + (TailleArtic + 4) / 2d);
											graph.DrawString(Qdo, font, brush, (float)xp, (float)yp);
										}
										else
										{
											// At a non-vertical end the label is vertically
											// centred on the end and sits on the bar's side of it.
											// When it must extend leftward, the right-to-left
											// format is used.
											yp = (int)Math.Round(y1p - CsizeH / 2d);
											if (zoomF8 == 0 & zoomF == 0)
											{
												if (x2p > x1p)
												{
													xp = (int)Math.Round(x1p + TailleArtic / 2d);
													graph.DrawString(Qdo, font, brush, (float)xp, (float)yp);
												}
												else
												{
													xp = (int)Math.Round(x1p - TailleArtic / 2d);
													graph.DrawString(Qdo, font, brush, (float)xp, (float)yp, format);
													LS8 = 2;
												}
											}
											else if (x2p > x1p)
											{
												xp = (int)Math.Round(x1p + TailleArtic + 2d);
												graph.DrawString(Qdo, font, brush, (float)xp, (float)yp);
											}
											else
											{
												xp = (int)Math.Round(x1p - TailleArtic + 2d);
												graph.DrawString(Qdo, font, brush, (float)xp, (float)yp, format);
												LS8 = 2;
											}
										}
										if (Imprime == 1)
										{
											LigneS1++;
											LigneS[(int)Math.Round((double)LigneS1), 1] = Conversions.ToString(10);
											LigneS[(int)Math.Round((double)LigneS1), 2] = Conversions.ToString(152);
											LigneS[(int)Math.Round((double)LigneS1), 3] = Qdo;
											LigneS[(int)Math.Round((double)LigneS1), 4] = Conversions.ToString(0);
											LigneS[(int)Math.Round((double)LigneS1), 5] = Conversions.ToString(xp);
											LigneS[(int)Math.Round((double)LigneS1), 6] = Conversions.ToString(yp);
											LigneS[(int)Math.Round((double)LigneS1), 7] = Conversions.ToString(LS7);
											LigneS[(int)Math.Round((double)LigneS1), 8] = Conversions.ToString(LS8);
											LigneS[(int)Math.Round((double)LigneS1), 9] = Conversions.ToString(0);
										}
									}
									else
									{
										// Same placement for the end point, mirrored. The label
										// goes on the side pointing back along the bar toward the
										// start.
										if (x1p == x2p)
										{
											xp = (int)Math.Round(x2p - CsizeL * Strings.Len(Qdo) / 2d);
											if (zoomF8 == 0 & zoomF == 0)
											{
												if (y2p < y1p)
													yp = (int)Math.Round(y2p + TailleArtic / 2d);
												else
													yp = (int)Math.Round(y2p - TailleArtic / 2d - CsizeH);
											}
											else if (y2p < y1p)
												yp = (int)Math.Round(y2p + (TailleArtic + 4) / 2d);
											else
												yp = (int)Math.Round(y2p - (TailleArtic + 4) / 2d - CsizeH);
											graph.DrawString(Qdo, font, brush, (float)xp, (float)yp);
										}
										else
										{
											yp = (int)Math.Round(y2p - CsizeH / 2d);
											if (zoomF8 == 0 & zoomF == 0)
											{
												if (x2p > x1p)
												{
													xp = (int)Math.Round(x2p - TailleArtic / 2d);
													graph.DrawString(Qdo, font, brush, (float)xp, (float)yp, format);
													LS8 = 2;
												}
												else
												{
													xp = (int)Math.Round(x2p + TailleArtic / 2d);
													graph.DrawString(Qdo, font, brush, (float)xp, (float)yp);
												}
											}
											else if (x2p > x1p)
											{
												xp = (int)Math.Round(x2p - (TailleArtic + 4) / 2d);
												graph.DrawString(Qdo, font, brush, (float)xp, (float)yp, format);
												LS8 = 2;
											}
											else
											{
												xp = (int)Math.Round(x2p + (TailleArtic + 4) / 2d);
												graph.DrawString(Qdo, font, brush, (float)xp, (float)yp);
											}
										}
										if (Imprime == 1)
										{
											LigneS1++;
											LigneS[(int)Math.Round((double)LigneS1), 1] = Conversions.ToString(10);
											LigneS[(int)Math.Round((double)LigneS1), 2] = Conversions.ToString(152);
											LigneS[(int)Math.Round((double)LigneS1), 3] = Qdo;
											LigneS[(int)Math.Round((double)LigneS1), 4] = Conversions.ToString(0);
											LigneS[(int)Math.Round((double)LigneS1), 5] = Conversions.ToString(xp);
											LigneS[(int)Math.Round((double)LigneS1), 6] = Conversions.ToString(yp);
											LigneS[(int)Math.Round((double)LigneS1), 7] = Conversions.ToString(LS7);
											LigneS[(int)Math.Round((double)LigneS1), 8] = Conversions.ToString(LS8);
											LigneS[(int)Math.Round((double)LigneS1), 9] = Conversions.ToString(0);
										}
									}
								}
							}
							Biz = Biz + C2i;
							i2++;
						} while (i2 <= 2);
					}
				}

				font = new System.Drawing.Font("Lucida Console", 10f, System.Drawing.FontStyle.Regular);
				Rx1 = 0;
				Ry1 = 0;
				Xgpix = -XgmmP * rapixP;
				Yhpix = YhmmP * rapixP;
				x1p = (int)Math.Round(Xgpix + Rx1 * rapixP);
				y1p = (int)Math.Round(Yhpix - Ry1 * rapixP);
				xp = x1p + 40;
				yp = y1p + 20;
				if (EcranIsi == 0)
				{

					// TypCal 2 selects the coefficient header; any other value selects the stress
					// header.
					if (TypCal == 2)
						Qdo = "Eurocode 3 : Coeff. MAXI sans flambement, doit être < 1 (contrainte Kg/mm² si Ec3 pas reconnu) ";
					else
					{
						Qdo = "CONTRAINTES MAXI (sans flambement) en Kg/mm²";
					}
					graph.DrawString(Qdo, font, brush, (float)xp, (float)yp);
				}
			}


			// Displacement labels in 2D: for each node, the largest signed x and y displacement
			// over the cases, shown ×10 as "x/y" below and right of the node.
			if (TypAffi == 2 & ModeIsi == "2D")
			{
				if (EcranIsi == 0)
				{
					brush = new System.Drawing.SolidBrush(System.Drawing.Color.Yellow);
					font = new System.Drawing.Font("Lucida Console", 8f, System.Drawing.FontStyle.Regular);
				}
				else
				{
					brush = new System.Drawing.SolidBrush(System.Drawing.Color.Black);
					font = new System.Drawing.Font("Lucida Console", 12f, System.Drawing.FontStyle.Regular);
				}
				{
					limit = N1i;
					for (N = 1; N <= limit; N++)
					{
						found = false;
						{
							innerLimit = checked(N1i * C2i);
							// Finds the first Mdp row whose column 1 equals the node number. After
							// break, j still holds that row. A node with no row is skipped.
							for (j = 1; j <= innerLimit; j++)
							{
								if (Mdp[j, 1] == N)
								{
									found = true;
									break;
								}
							}
						}
						if (!found)
							continue;

						Maxix = 0;
						Maxiy = 0;
						{
							innerLimit = C2i;
							// This reads the C2i rows that start at the found row, so each node's
							// case rows must be consecutive. Column 3 and column 4 are scanned for
							// the largest absolute value, the signed value is kept and the case
							// number is stored in Maxdep.
							for (jj = 1; jj <= innerLimit; jj++)
							{
								if (Math.Abs(Mdp[checked(j - 1 + jj), 3]) > Math.Abs(Maxix))
								{
									Maxix = Mdp[checked(j - 1 + jj), 3];
									Maxdep[N, 3] = jj;
								}
								if (Math.Abs(Mdp[checked(j - 1 + jj), 4]) > Math.Abs(Maxiy))
								{
									Maxiy = Mdp[checked(j - 1 + jj), 4];
									Maxdep[N, 4] = jj;
								}
							}
						}
						// For example, x values 0.12, -0.31 and 0.05 give Maxix -0.31 from case 2.
						// Maxdep gets -3.1, and the label shows "-3".
						Maxix = Maxix * 10;
						Maxiy = Maxiy * 10;
						Maxdep[N, 1] = Maxix;
						Maxdep[N, 2] = Maxiy;
						Maxix = System.Math.Round(Maxix, 0);
						Maxiy = System.Math.Round(Maxiy, 0);
						// The label is skipped only when both rounded values are 0.
						if (Maxix != 0 | Maxiy != 0)
						{
							Qdo = Conversions.ToString(Maxix) + "/" + Conversions.ToString(Maxiy);
							Rx1 = NN2d[N, 1];
							Ry1 = NN2d[N, 2];
							Xgpix = -XgmmP * rapixP;
							Yhpix = YhmmP * rapixP;
							x1p = (int)Math.Round(Xgpix + Rx1 * rapixP);
							y1p = (int)Math.Round(Yhpix - Ry1 * rapixP);
							xp = (int)Math.Round(x1p + TailleNoeud / 2d);
							yp = (int)Math.Round(y1p + TailleNoeud / 2d);
							graph.DrawString(Qdo, font, brush, (float)xp, (float)yp);
							if (Imprime == 1)
							{
								LigneS1++;
								LigneS[(int)Math.Round((double)LigneS1), 1] = Conversions.ToString(11);
								LigneS[(int)Math.Round((double)LigneS1), 2] = Conversions.ToString(152);
								LigneS[(int)Math.Round((double)LigneS1), 3] = Qdo;
								LigneS[(int)Math.Round((double)LigneS1), 4] = Conversions.ToString(0);
								LigneS[(int)Math.Round((double)LigneS1), 5] = Conversions.ToString(xp);
								LigneS[(int)Math.Round((double)LigneS1), 6] = Conversions.ToString(yp);
								LigneS[(int)Math.Round((double)LigneS1), 7] = Conversions.ToString(0);
								LigneS[(int)Math.Round((double)LigneS1), 8] = Conversions.ToString(0);
								LigneS[(int)Math.Round((double)LigneS1), 9] = Conversions.ToString(0);
							}
						}
					}
				}

				font = new System.Drawing.Font("Lucida Console", 10f, System.Drawing.FontStyle.Regular);
				Rx1 = 0;
				Ry1 = 0;
				Xgpix = -XgmmP * rapixP;
				Yhpix = YhmmP * rapixP;
				x1p = (int)Math.Round(Xgpix + Rx1 * rapixP);
				y1p = (int)Math.Round(Yhpix - Ry1 * rapixP);
				xp = x1p + 40;
				yp = y1p + 20;
				if (EcranIsi == 0)
				{
					Qdo = "DEPLACEMENTS MAXI X/Y en Mm";
					graph.DrawString(Qdo, font, brush, (float)xp, (float)yp);
				}

			}


			if (TypAffi == 3 & ModeIsi == "2D")
			{
				// Scans table slots 1 to 50 of Ftab for the first slot whose column 1 is 0. Ana1
				// is set only when such a slot is found, and slots 1 to Ana1 - 1 are drawn.
				for (j = 1; j <= 50; j++)
				{
					if (Ana[Ftab, j, 1] == 0)
					{
						Ana1 = j;
						break;
					}
				}
				if (CouFondIsi == 0)
				{
					EcriTab1 = new System.Drawing.SolidBrush(System.Drawing.Color.Firebrick);
					EcriTab2 = new System.Drawing.SolidBrush(System.Drawing.Color.DarkGreen);
				}
				else
				{
					EcriTab1 = new System.Drawing.SolidBrush(System.Drawing.Color.Black);
					EcriTab2 = new System.Drawing.SolidBrush(System.Drawing.Color.Black);
				}
				{

					limit = checked(Ana1 - 1);
					for (i1 = 1; i1 <= limit; i1++)
					{
						// Cell height Hc and width Lc depend on the zoom flags. When C1i is below
						// 3, Lc is widened to 8 or 10.
						if (zoomF8 == 0 & zoomF == 0)
						{
							FontTab = new System.Drawing.Font("Lucida Console", 7f, System.Drawing.FontStyle.Regular);
							Hc = 12;
							Hc1 = 3;
							Lc = 6;
							if (C1i < 3)
								Lc = 8;
						}
						else
						{
							FontTab = new System.Drawing.Font("Lucida Console", 8f, System.Drawing.FontStyle.Regular);
							Hc = 14;
							Hc1 = 3;
							Lc = 7;
							if (C1i < 3)
								Lc = 10;
						}
						// Column 2 holds the table type, columns 4 and 5 hold NbTab and NTab, and
						// columns 6 and 7 give the model position of the top-left corner. Columns
						// 8 and 9 give the size, which most types replace below.
						Typetableau = (int)Math.Round(Ana[Ftab, i1, 2]);
						NbTab = (int)Math.Round(Ana[Ftab, i1, 4]);
						NTab = (int)Math.Round(Ana[Ftab, i1, 5]);
						Ltab = (int)Math.Round(Ana[Ftab, i1, 8]);
						Htab = (int)Math.Round(Ana[Ftab, i1, 9]);
						Rx1 = Ana[Ftab, i1, 6];
						Ry1 = Ana[Ftab, i1, 7];
						Xgpix = -XgmmP * rapixP;
						Yhpix = YhmmP * rapixP;
						xp = (int)Math.Round(Xgpix + Rx1 * rapixP);
						yp = (int)Math.Round(Yhpix - Ry1 * rapixP);
						// Type 3 keeps the stored size and copies its placement and scale values
						// into members before TableauBase and SRcascharges run.
						if (Typetableau == 3)
						{
							xpcc = xp;
							ypcc = yp;
							Afficeci = (int)Math.Round(Ana[Ftab, i1, 10]);
							Espcc = Ana[Ftab, i1, 13];
							Largcc = (int)Math.Round(Ana[Ftab, i1, 14]);
							Echcc = Ana[Ftab, i1, 15];
							Esparang = (int)Math.Round(Ana[Ftab, i1, 16]);
							TableauBase();
							SRcascharges();
						}

						if (Typetableau == 2)
						{

							TraitRappel1();
							// For example, Lc 6 gives a width of 8 × 6 × 4 = 192. With Hc 12 and
							// C1i 4 the height is 12 × 6 = 72.
							Ltab = checked(8 * Lc * 4);
							Htab = checked(Hc * (C1i + 2));
							TableauBase();
							DescentesCharges();
						}

						if (Typetableau == 4)
						{

							Ltab = checked(32 * Lc);
							Htab = checked(Hc * 19);
							TableauBase();
							hypothesesCM66();
						}

						if (Typetableau == -1)
						{

							TraitRappel1();
							Ltab = checked(6 * Lc + 8 * Lc);
							Htab = checked(Hc * 4);
							TableauBase();
							NXYpartiels();
						}

						if (Typetableau == 1)
						{

							TraitRappel1();
							NXYracc = Ana[Ftab, i1, 10];
							// With NXYracc 1, NXY_racc sets CcRacc flags. The flagged cases are
							// then numbered 1, 2 and so on in CcRacc2, and only they count toward
							// the width. Lc 6 with 2 flagged cases gives 36 + 48 + 96 = 180.
							if (NXYracc == 1)
							{
								{
									innerLimit = C1i;
									for (j = 1; j <= innerLimit; j++)
									{
										CcRacc[j] = 0;
										CcRacc2[j] = 0;
									}
								}
								C1iRacc = 0;
								NXY_racc();
								{
									innerLimit = C1i;
									for (j = 1; j <= innerLimit; j++)
									{
										if (CcRacc[j] == 1)
										{
											C1iRacc++;
											CcRacc2[j] = C1iRacc;
										}
									}
								}
								Ltab = (int)Math.Round(checked(6 * Lc + 8 * Lc + 8 * Lc * C1iRacc));
							}
							else
							{
								Ltab = checked(6 * Lc + 8 * Lc + 8 * Lc * C1i);
							}
							Htab = checked(Hc * 10);
							TableauBase();
							NXYcomplets();
						}

						if (Typetableau == 5)
						{

							TraitRappel1();
							Ltab = checked(39 * Lc);
							Htab = checked(Hc * 6);
							TableauBase();
							EffortsMaxi();
						}

						if (Typetableau == 6)
						{

							TraitRappel2();
							Ltab = checked(24 * Lc);
							Htab = checked(Hc * 3);
							TableauBase();
							flambementXY();
						}

						// Types 8 and 9 are handled identically: the same fields are read, then
						// TraitRappel3, a 24 × 3 cell size and flambement89.
						if (Typetableau == 8)
						{
							J1isi = (int)Math.Round(Ana[Ftab, i1, 13]);
							J2isi = (int)Math.Round(Ana[Ftab, i1, 14]);
							Nbetu = (int)Math.Round(Ana[Ftab, i1, 15]);
							L10 = Ana[Ftab, i1, 16];
							TraitRappel3();
							Ltab = checked(24 * Lc);
							Htab = checked(Hc * 3);
							TableauBase();
							flambement89();
						}

						if (Typetableau == 9)
						{
							J1isi = (int)Math.Round(Ana[Ftab, i1, 13]);
							J2isi = (int)Math.Round(Ana[Ftab, i1, 14]);
							Nbetu = (int)Math.Round(Ana[Ftab, i1, 15]);
							L10 = Ana[Ftab, i1, 16];
							TraitRappel3();
							Ltab = checked(24 * Lc);
							Htab = checked(Hc * 3);
							TableauBase();
							flambement89();
						}

						// Types 7, 15 and 17 read their extra values from columns 13 onward. Then
						// TraitRappel3, TableauBase and their own drawing routine run.
						if (Typetableau == 7)
						{
							J1isi = (int)Math.Round(Ana[Ftab, i1, 13]);
							J2isi = (int)Math.Round(Ana[Ftab, i1, 14]);
							Jisw = Ana[Ftab, i1, 15];
							Jis = Ana[Ftab, i1, 16];
							Jise = Ana[Ftab, i1, 17];
							Jinw = Ana[Ftab, i1, 18];
							Jin = Ana[Ftab, i1, 19];
							Jine = Ana[Ftab, i1, 20];
							Dev1 = Ana[Ftab, i1, 21];
							Dev2 = Ana[Ftab, i1, 22];
							Nbsw = Ana[Ftab, i1, 23];
							Nbs = Ana[Ftab, i1, 24];
							Nbse = Ana[Ftab, i1, 25];
							Nbnw = Ana[Ftab, i1, 26];
							Nbn = Ana[Ftab, i1, 27];
							Nbne = Ana[Ftab, i1, 28];
							Nbetu = (int)Math.Round(Ana[Ftab, i1, 29]);
							TraitRappel3();
							Ltab = checked(33 * Lc);
							Htab = checked(Hc * 5);
							TableauBase();
							FlambeDeverse();
						}

						if (Typetableau == 15)
						{
							J1isi = (int)Math.Round(Ana[Ftab, i1, 13]);
							J2isi = (int)Math.Round(Ana[Ftab, i1, 14]);
							Jisw = Ana[Ftab, i1, 15];
							Jis = Ana[Ftab, i1, 16];
							Jise = Ana[Ftab, i1, 17];
							Jinw = Ana[Ftab, i1, 18];
							Jin = Ana[Ftab, i1, 19];
							Jine = Ana[Ftab, i1, 20];
							TLcrZ = Ana[Ftab, i1, 21];
							TLcrLT = Ana[Ftab, i1, 22];
							Nbsw = Ana[Ftab, i1, 23];
							Nbs = Ana[Ftab, i1, 24];
							Nbse = Ana[Ftab, i1, 25];
							Nbnw = Ana[Ftab, i1, 26];
							Nbn = Ana[Ftab, i1, 27];
							Nbne = Ana[Ftab, i1, 28];
							Nbetu = (int)Math.Round(Ana[Ftab, i1, 29]);
							ModeInsta = Ana[Ftab, i1, 30];
							TraitRappel3();
							Ltab = checked(38 * Lc);
							Htab = checked(Hc * 8);
							TableauBase();
							FlambePotEc3();
						}

						if (Typetableau == 17)
						{
							J1isi = (int)Math.Round(Ana[Ftab, i1, 13]);
							J2isi = (int)Math.Round(Ana[Ftab, i1, 14]);
							Nbetu = (int)Math.Round(Ana[Ftab, i1, 15]);
							TLcrZ = Ana[Ftab, i1, 16];
							TLcrLT = Ana[Ftab, i1, 17];
							TraitRappel3();
							Ltab = checked(38 * Lc);
							Htab = checked(Hc * 9);
							TableauBase();
							DeversTraEc3();
						}

						// Types 10, 11 and 13 copy NbTab and NTab into NbTabZ and NTabZ before
						// their drawing routine runs. Like types 3, 12 and 14, they keep the
						// stored size.
						if (Typetableau == 10)
						{

							TraitRappel1();
							Nbpot = Ana[Ftab, i1, 13];
							Hass = Ana[Ftab, i1, 14];
							Lplat = Ana[Ftab, i1, 15];
							Tp = Ana[Ftab, i1, 16];
							Bfb = Ana[Ftab, i1, 17];
							Tfb = Ana[Ftab, i1, 18];
							Twb = Ana[Ftab, i1, 19];
							Raid1 = Ana[Ftab, i1, 20];
							Raid2 = Ana[Ftab, i1, 21];
							Bl0 = Ana[Ftab, i1, 22];
							Bl1 = Ana[Ftab, i1, 23];
							Bl2 = Ana[Ftab, i1, 24];
							Dbou = Ana[Ftab, i1, 25];
							Dtrou = Ana[Ftab, i1, 26];
							Clbou = Ana[Ftab, i1, 27];
							Ebou = Ana[Ftab, i1, 28];
							Hr = Ana[Ftab, i1, 29];
							Nbou = Ana[Ftab, i1, 30];
							NbTabZ = NbTab;
							NTabZ = NTab;
							TableauBase();
							CalculJarret();
						}

						if (Typetableau == 11)
						{

							TraitRappel1();
							Hass = Ana[Ftab, i1, 14];
							Lplat = Ana[Ftab, i1, 15];
							Tp = Ana[Ftab, i1, 16];
							Bl0 = Ana[Ftab, i1, 22];
							Bl1 = Ana[Ftab, i1, 23];
							Bl2 = Ana[Ftab, i1, 24];
							Dbou = Ana[Ftab, i1, 25];
							Dtrou = Ana[Ftab, i1, 26];
							Clbou = Ana[Ftab, i1, 27];
							Ebou = Ana[Ftab, i1, 28];
							Hr = Ana[Ftab, i1, 29];
							Nbou = Ana[Ftab, i1, 30];
							NbTabZ = NbTab;
							NTabZ = NTab;
							TableauBase();
							CalculCle();
						}
						if (Typetableau == 12)
						{
							TraitRappel1();
							Dbou = Ana[Ftab, i1, 13];
							NbouE3 = Ana[Ftab, i1, 14];
							EminiE3 = Ana[Ftab, i1, 15];
							NplanE3 = Ana[Ftab, i1, 16];
							Clbou = Ana[Ftab, i1, 17];
							NormeE3 = Ana[Ftab, i1, 18];
							TableauBase();
							CalculCV();
						}
						if (Typetableau == 13)
						{
							TraitRappel1();
							Attapieds = Ana[Ftab, i1, 13];
							EPplat = Ana[Ftab, i1, 14];
							LGplat = Ana[Ftab, i1, 15];
							HTplat = Ana[Ftab, i1, 16];
							Dbou = Ana[Ftab, i1, 17];
							NbouE3 = Ana[Ftab, i1, 18];
							Clbou = Ana[Ftab, i1, 19];
							GcE3 = Ana[Ftab, i1, 20];
							L1E3 = Ana[Ftab, i1, 21];
							L2E3 = Ana[Ftab, i1, 22];
							RcintreE3 = Ana[Ftab, i1, 23];
							D1E3 = Ana[Ftab, i1, 24];
							Eaxecanne = Ana[Ftab, i1, 25];
							Epraidiss = Ana[Ftab, i1, 26];
							Htraidiss = Ana[Ftab, i1, 27];
							NbTabZ = NbTab;
							NTabZ = NTab;
							TableauBase();
							CalculPieds();
						}
						if (Typetableau == 14)
						{
							TypeBou = Ana[Ftab, i1, 13];
							Dbou = Ana[Ftab, i1, 14];
							Clbou = Ana[Ftab, i1, 15];
							EminiE3 = Ana[Ftab, i1, 16];
							GcE3 = Ana[Ftab, i1, 17];
							L1E3 = Ana[Ftab, i1, 18];
							L2E3 = Ana[Ftab, i1, 19];
							RcintreE3 = Ana[Ftab, i1, 20];
							D1E3 = Ana[Ftab, i1, 21];
							TableauBase();
							CalculUnBoulon();
						}
					}
				}

				// Slot 50 of Ftab receives the current P-view scale and the four extent values.
				// Because the search at the top of this branch scans up to 50, a non-zero rapixP
				// in column 1 means slot 50 is never taken as empty.
				Ana[Ftab, 50, 1] = rapixP;
				Ana[Ftab, 50, 2] = XgmmP;
				Ana[Ftab, 50, 3] = XdmmP;
				Ana[Ftab, 50, 4] = YhmmP;
				Ana[Ftab, 50, 5] = YbmmP;
			}
		}
	}
}
