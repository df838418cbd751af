/*
 * Prints one page of a structural calculation report each time the print engine raises PrintPage.
 * Each page gets a licence watermark and a framed header, then either the drawing page or the next
 * stretch of text. Paging works by replay: every call walks all sections in the same order and
 * bumps the shared counter Rp once per printable item. It draws only the items whose count exceeds
 * Reprendre, the count saved when the last page filled up. When posY passes 1040 the method saves
 * Rp into Reprendre, advances Page, sets HasMorePages and returns, so the next call skips
 * everything already printed. The text covers model data and load hypotheses and, when ListCalc is
 * non-zero, a listing of displacements, bar end forces, support actions and combination results,
 * computed from shared arrays such as Cfi, Cci, Q37, CB1 and CH1 on each call that reaches them.
 */
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Printing;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.Win32;
using System.Windows.Forms;

namespace DravaVia
{
	public partial class Form1 : System.Windows.Forms.Form
	{
		/// <summary>
		/// Items are identified only by their position in the Rp count, so every call must
		/// increment Rp for the same items in the same order. The increments depend on model data
		/// only, never on posY or on the page, which keeps the count stable from call to call. In
		/// the calculation listing the arithmetic sits outside the Reprendre &lt; Rp tests, so the
		/// running totals come out the same whichever rows end up drawn.
		/// </summary>
		private void PrintDocument6_PrintPage(object sender, System.Drawing.Printing.PrintPageEventArgs e)
		{
			string label = null;
			Pen framePen;
			SolidBrush headerBrush;
			int chargePos;
			System.DateTime printDate;
			int headerTop;
			int lineStep;
			StringFormat rightAlign;
			Font smallFont;
			Font smallBoldFont;
			Font textFont;
			Font boldFont;
			Font footFont;
			Font titleFont;
			string[] profileNames;
			string kindLabel;
			int marginX;
			int col1;
			int col10;
			int col11;
			int col12;
			int col13;
			int col14;
			int caseX;
			int col2;
			int col3;
			int col4;
			int col5;
			int col6;
			int col7;
			int col8;
			int col9;
			int posY;
			double caseNo;
			double loadType;
			double loadItem;
			double loadValue;
			double loadCoef1;
			double loadCoef2;
			Rectangle clipRect;
			int planY;
			int view3DY;
			double[] sums;
			double endShift;
			double[,] stiffness;
			double rowIndex;
			double[,] work;
			double factor;
			int farRow;
			double[,] endValues;
			double[] barEnds;
			double[,] endForces;
			double[] areas;
			double[] moduli;
			double[] barTypes;
			int comboRow;
			double[] supportSums;
			double[] caseDisp;
			double[] forceList;
			double[] nodeFlags;
			double barAngle;
			// limit1 to limit42 hold loop bounds, each evaluated once when its for loop starts, so
			// a bound does not move while the loop body runs.
			int limit1;
			int limit2;
			int limit3;
			int limit4;
			int limit5;
			int limit6;
			int limit7;
			int limit8;
			int limit9;
			int limit10;
			int limit11;
			int limit12;
			int limit13;
			int limit14;
			int limit15;
			int limit16;
			int limit17;
			int limit18;
			int limit19;
			int limit20;
			int limit21;
			int limit22;
			int limit23;
			int limit24;
			int limit25;
			int limit26;
			int limit27;
			int limit28;
			int limit29;
			int limit30;
			int limit31;
			int limit32;
			int limit33;
			int limit34;
			int limit35;
			int limit36;
			int limit37;
			int limit38;
			int limit39;
			int limit40;
			int limit41;
			int limit42;
			// Watermark choice: OKbase 0 draws the limited-version text with LIMITnoeud, OKbase 1
			// the evaluation text, and OKbase 2 with OKisical 0 the trial text. OKbase 2 with
			// OKisical 2 draws the unregistered text only while InscriptionFaite is false; any
			// other combination draws no watermark.
			bool cond = Module1.OKbase == 0;
			if (cond)
			{
				// The shift by 90 and the 55° rotation lay the large text diagonally across the
				// page. Undoing the rotation first and then the translation, in reverse order,
				// puts the transform back as it was for everything drawn later.
				e.Graphics.TranslateTransform(90f, 0f);
				e.Graphics.RotateTransform(55f);
				e.Graphics.DrawString("   Version limitée " + Conversions.ToString(Module1.LIMITnoeud) + " noeuds", new System.Drawing.Font("Impact", 75f, System.Drawing.FontStyle.Bold), Brushes.LightGray, 0f, 0f);
				e.Graphics.RotateTransform(-55f);
				e.Graphics.TranslateTransform(-90f, 0f);
			}
			cond = Module1.OKbase == 1;
			if (cond)
			{
				e.Graphics.TranslateTransform(90f, 0f);
				e.Graphics.RotateTransform(55f);
				e.Graphics.DrawString("   Version d'évaluation ", new System.Drawing.Font("Impact", 75f, System.Drawing.FontStyle.Bold), Brushes.Gray, 0f, 0f);
				e.Graphics.RotateTransform(-55f);
				e.Graphics.TranslateTransform(-90f, 0f);
			}
			cond = Module1.OKbase == 2 & Module1.OKisical == 0;
			if (cond)
			{
				e.Graphics.TranslateTransform(90f, 0f);
				e.Graphics.RotateTransform(55f);
				e.Graphics.DrawString("   Version d'ESSAI " + Conversions.ToString(Module1.LIMITnoeud) + " noeuds", new System.Drawing.Font("Impact", 75f, System.Drawing.FontStyle.Bold), Brushes.LightGray, 0f, 0f);
				e.Graphics.RotateTransform(-55f);
				e.Graphics.TranslateTransform(-90f, 0f);
			}
			cond = Module1.OKbase == 2 & Module1.OKisical == 2;
			if (cond)
			{
				e.Graphics.TranslateTransform(90f, 0f);
				e.Graphics.RotateTransform(55f);
				cond = !Module1.InscriptionFaite;
				if (cond)
					e.Graphics.DrawString("   Version non enregistrée ", new System.Drawing.Font("Impact", 75f, System.Drawing.FontStyle.Bold), Brushes.LightGray, 0f, 0f);
				e.Graphics.RotateTransform(-55f);
				e.Graphics.TranslateTransform(-90f, 0f);
			}
			// lineStep is the vertical advance per text row: 14, or 12 in the compact mode
			// PrintEcriList == 1, which also shrinks textFont from 8 to 7 points.
			framePen = new Pen(Color.Black, 1f);
			printDate = System.DateTime.Now;
			lineStep = 14;
			cond = PrintEcriList == 1;
			if (cond)
				lineStep = 12;
			marginX = 63;
			smallFont = new Font("Lucida Console", 6f);
			smallBoldFont = new Font("Lucida Console", 6f, FontStyle.Bold);
			textFont = new Font("Lucida Console", 8f);
			cond = PrintEcriList == 1;
			if (cond)
				textFont = new Font("Lucida Console", 7f);
			boldFont = new Font("Lucida Console", 8f, FontStyle.Bold);
			footFont = new Font("Lucida Console", 9f);
			titleFont = new Font("Lucida Console", 9f, FontStyle.Bold);
			// rightAlign draws right to left, so a string drawn at a point ends at that x. Numeric
			// columns use it so their digits line up on the right edge; for example, each X
			// coordinate ends at col2.
			rightAlign = new StringFormat();
			rightAlign.FormatFlags = StringFormatFlags.DirectionRightToLeft;
			// Clears any clip left on the Graphics so the frame and header print in full.
			e.Graphics.ResetClip();
			// headerTop moves the frame and title band 40 below the top strip. The outer frame
			// spans y 60 to 1110, and its first 40 units form the light-blue band holding
			// Hypodo[1] on the left and the page number on the right.
			headerTop = 40;
			e.Graphics.DrawRectangle(framePen, 20, 20 + headerTop, 750, 1090 - headerTop);
			e.Graphics.DrawRectangle(framePen, 20, 20 + headerTop, 750, 40);
			headerBrush = new SolidBrush(Color.LightBlue);
			e.Graphics.FillRectangle(headerBrush, 20, 20 + headerTop, 750, 40);
			Qdo = Module1.Hypodo[1];
			e.Graphics.DrawString(Qdo, new Font("Arial", 12f, FontStyle.Bold), Brushes.Black, 35f, 30 + headerTop);
			Qdo = "page " + Page;
			e.Graphics.DrawString(Qdo, new Font("Arial", 11f, FontStyle.Bold), Brushes.Black, 700f, 30 + headerTop);
			// Top strip: three outlines of widths 750, 500 and 200 from the same left corner split
			// it into cells, with the program name and version at x 45 and the print time at x
			// 545.
			e.Graphics.DrawRectangle(framePen, 20, 25, 750, 20);
			e.Graphics.DrawRectangle(framePen, 20, 25, 200, 20);
			e.Graphics.DrawRectangle(framePen, 20, 25, 500, 20);
			Qdo = "ATOMCAD + ISICAL v." + Module1.NomVersion;
			e.Graphics.DrawString(Qdo, new Font("Arial", 8f), Brushes.Black, 45f, 30f);
			e.Graphics.DrawString("Le " + Conversions.ToString(printDate), new Font("Arial", 9f), Brushes.Black, 545f, 28f);
			// The client, city, reference, job and date block is drawn only when Reprendre is 0,
			// and posY then starts at 220 to clear it. Otherwise text starts at 115, just under
			// the title band.
			cond = Reprendre == 0;
			if (cond)
			{
				e.Graphics.DrawRectangle(framePen, 20, 60 + headerTop, 375, 40);
				e.Graphics.DrawRectangle(framePen, 20, 60 + headerTop, 750, 40);
				e.Graphics.DrawString("Client : ", new Font("Arial", 12f), Brushes.Black, 25f, 70 + headerTop);
				e.Graphics.DrawString(Module1.Tnom1, new Font("Arial", 12f, FontStyle.Bold), Brushes.Black, 85f, 70 + headerTop);
				e.Graphics.DrawString("Ville : ", new Font("Arial", 12f), Brushes.Black, 400f, 70 + headerTop);
				e.Graphics.DrawString(Module1.Tville1, new Font("Arial", 12f, FontStyle.Bold), Brushes.Black, 445f, 70 + headerTop);
				e.Graphics.DrawRectangle(framePen, 20, 100 + headerTop, 375, 40);
				e.Graphics.DrawRectangle(framePen, 20, 100 + headerTop, 750, 40);
				e.Graphics.DrawString("Ref. : ", new Font("Arial", 12f), Brushes.Black, 25f, 110 + headerTop);
				e.Graphics.DrawString(Module1.Tref[1], new Font("Arial", 12f, FontStyle.Bold), Brushes.Black, 85f, 110 + headerTop);
				e.Graphics.DrawString("Aff. : ", new Font("Arial", 12f), Brushes.Black, 400f, 110 + headerTop);
				e.Graphics.DrawString(Module1.Taff1, new Font("Arial", 12f, FontStyle.Bold), Brushes.Black, 445f, 110 + headerTop);
				e.Graphics.DrawString(Module1.Tdate1, new Font("Arial", 12f), Brushes.Black, 600f, 110 + headerTop);
			}
			cond = !(Reprendre == 0);
			if (cond)
				posY = 115;
			else
			{
				posY = 220;
			}
			// The whole drawing page is the first counted item: with Reprendre at 0, Rp becomes 1
			// and this branch runs. It sets Reprendre to 1, so later calls skip it and begin the
			// text with Rp at 2.
			Rp = Rp + 1;
			cond = Reprendre < Rp;
			if (cond)
			{
				// Clip window for the 3D view. Rectangle takes x, y, width and height, so it
				// covers x 27 to 768 and y 182 to 627.
				cliX1i = 27;
				cliY1i = 182;
				cliX2i = 741;
				cliY2i = 445;
				clipRect = new Rectangle(cliX1i, cliY1i, cliX2i, cliY2i);
				e.Graphics.SetClip(clipRect);
				view3DY = 205;
				planY = 660;
				// Each view follows the same order: set ModeIsi and typdess, call regenere(), set
				// Imprime to 1 and zero LigneP1, LigneC1, IPolyg1 and LigneS1. Then call epure(),
				// reset Imprime, set Rapp to 0.51 and draw at the given vertical origin: 205 for
				// the 3D view, 660 for the plan.
				ModeIsi = "3D";
				typdess = "3D";
				regenere();
				Imprime = 1d;
				LigneP1 = 0d;
				LigneC1 = 0d;
				IPolyg1 = 0;
				LigneS1 = 0d;
				epure();
				Imprime = 0d;
				Rapp = 0.51d;
				SRisi3D1(e, view3DY);
				e.Graphics.ResetClip();
				cliX1i = 27;
				cliY1i = 182;
				cliX2i = 741;
				// The plan clip keeps the same top-left corner but has height 924, reaching y
				// 1106, just inside the frame bottom at 1110.
				cliY2i = 924;
				clipRect = new Rectangle(cliX1i, cliY1i, cliX2i, cliY2i);
				e.Graphics.SetClip(clipRect);
				ModeIsi = "2D";
				typdess = "PLAN";
				regenere();
				Imprime = 1d;
				LigneP1 = 0d;
				LigneC1 = 0d;
				IPolyg1 = 0;
				LigneS1 = 0d;
				epure();
				Imprime = 0d;
				Rapp = 0.51d;
				SRisi3D2(e, planY);
				checked
				{
					// Plan labels: LigneS1 is zeroed before epure() and read here as the row
					// count. Each LigneS row gives a kind in column 1, a colour index in column 2,
					// the text in column 3 and coordinates in columns 5 and 6. Only kinds 7 and 8
					// are drawn.
					for (i = 1, limit1 = (int)Math.Round(LigneS1); i <= limit1; i++)
					{
						// The colour is row coul of rgbstand, read as three components. It is used
						// only when PrintCouleur2 is 1; otherwise the labels print black.
						coul = Conversions.ToInteger(LigneS[i, 2]);
						rb1 = (int)Math.Round(rgbstand[coul, 1]);
						rb2 = (int)Math.Round(rgbstand[coul, 2]);
						rb3 = (int)Math.Round(rgbstand[coul, 3]);
						cond = Conversions.ToDouble(LigneS[i, 1]) == 7d | Conversions.ToDouble(LigneS[i, 1]) == 8d;
						if (cond)
						{
							PenFont = new Font("Lucida Console", 6f, FontStyle.Regular);
							CsizeH = 11;
							CsizeL = 5;
							cond = PrintCouleur2 == 1d;
							if (cond)
								drawBrush = new SolidBrush(Color.FromArgb(rb1, rb2, rb3));
							else
							{
								drawBrush = new SolidBrush(Color.Black);
							}
							Qdo = LigneS[i, 3];
							// Model coordinates are scaled by Rapp (0.51) and offset, x by 25 and
							// y by planY. For example, a point at (400, 200) lands at (229, 762).
							x1p = (int)Math.Round(25d + Conversions.ToDouble(LigneS[i, 5]) * Rapp);
							y1p = (int)Math.Round(planY + Conversions.ToDouble(LigneS[i, 6]) * Rapp);
							// Kind 7 places the text so it ends 3 units left of the point and one
							// character height (11) above it, counting 5 units per character.
							// "B12" at x1p 300 is therefore drawn from x 282. Kind 8 starts the
							// text at the point itself.
							cond = Conversions.ToDouble(LigneS[i, 1]) == 7d;
							if (cond)
								e.Graphics.DrawString(Qdo, PenFont, drawBrush, x1p - Strings.Len(Qdo) * CsizeL - 3, y1p - CsizeH);
							cond = Conversions.ToDouble(LigneS[i, 1]) == 8d;
							if (cond)
								e.Graphics.DrawString(Qdo, PenFont, drawBrush, x1p, y1p);
						}
					}
				}
				// regenere() runs once more after the plan labels. Reprendre then takes Rp, which
				// is 1, so the next call goes straight to the text.
				regenere();
				e.Graphics.ResetClip();
				Reprendre = Rp;
				Page = Page + 1;
				e.HasMorePages = true;
			}
			else
			{
				// Text pages: from here on each title block, row and spacer takes its own Rp. A
				// block is drawn only when Reprendre < Rp, that is, when it was not printed on an
				// earlier page.
				Rp = Rp + 1;
				cond = Reprendre < Rp;
				if (cond)
				{
					cond = TypCal == 0;
					if (cond)
						Qdo = "DONNEES GENERALES";
					cond = TypCal == 1;
					if (cond)
						Qdo = "DONNEES GENERALES - calculs selon CM66";
					cond = TypCal == 2;
					if (cond)
						Qdo = "DONNEES GENERALES - calculs selon EUROCODE";
					// Each section title is followed by a dashed underline half a line lower, then
					// posY advances so the body starts below it.
					e.Graphics.DrawString(Qdo, titleFont, Brushes.Black, marginX, posY);
					posY = (int)Math.Round(posY + lineStep * 0.5d);
					Qdo = "-----------------";
					e.Graphics.DrawString(Qdo, titleFont, Brushes.Black, marginX, posY);
					posY = posY + lineStep * 2;
					// x 410 is the right half of the line, used for the supports count beside the
					// nodes count and the combinations count beside the cases count.
					col1 = 410;
					Qdo = "NOMBRE DE NOEUDS ------------   " + N1i;
					e.Graphics.DrawString(Qdo, textFont, Brushes.Black, marginX, posY);
					Qdo = "NOMBRE DE NOEUDS SUPPORTS ---   " + S1i;
					e.Graphics.DrawString(Qdo, textFont, Brushes.Black, col1, posY);
					posY = posY + lineStep;
					Qdo = "NOMBRE DE BARRES ------------   " + B1i;
					e.Graphics.DrawString(Qdo, textFont, Brushes.Black, marginX, posY);
					posY = posY + lineStep;
					Qdo = "NOMBRE DE CAS DE CHARGES ----   " + C1i;
					e.Graphics.DrawString(Qdo, textFont, Brushes.Black, marginX, posY);
					Qdo = "NOMBRE DE COMBINAISONS ------   " + C2i;
					e.Graphics.DrawString(Qdo, textFont, Brushes.Black, col1, posY);
					posY = posY + lineStep * 2;
				}
				Rp = Rp + 1;
				cond = Reprendre < Rp;
				if (cond)
				{
					Qdo = "COORDONNEES DES NOEUDS";
					e.Graphics.DrawString(Qdo, titleFont, Brushes.Black, marginX, posY);
					posY = (int)Math.Round(posY + lineStep * 0.5d);
					Qdo = "----------------------";
					e.Graphics.DrawString(Qdo, titleFont, Brushes.Black, marginX, posY);
					posY = posY + lineStep;
					Qdo = "NOEUD     X en M       Y en M                    NOEUD     X en M       Y en M";
					e.Graphics.DrawString(Qdo, boldFont, Brushes.Black, marginX, posY);
					posY = (int)Math.Round(posY + lineStep * 1.5d);
				}
				// Positions where the right-aligned node number, X and Y end: 86, 177 and 268 for
				// the left node, 433, 523 and 618 for the right node.
				col1 = 86;
				col2 = 177;
				col3 = 268;
				col4 = 433;
				col5 = 523;
				col6 = 618;
				// Nodes print two per row. When N1i is odd, the pair loop stops at N1i - 1 and the
				// last node gets a row of its own: N1i = 5 gives rows (1,2), (3,4) and then 5,
				// while N1i = 4 gives (1,2) and (3,4).
				cond = !(N1i / 2d == Conversion.Int(N1i / 2d));
				checked
				{
					if (cond)
					{
						for (i = 1, limit2 = N1i - 1; i <= limit2; i += 2)
						{
							Rp = Rp + 1;
							cond = Reprendre < Rp;
							if (cond)
							{
								e.Graphics.DrawString(Conversions.ToString(i), textFont, Brushes.Black, col1, posY, rightAlign);
								e.Graphics.DrawString(Strings.Format(NN1[i, 1], "#0.000"), textFont, Brushes.Black, col2, posY, rightAlign);
								e.Graphics.DrawString(Strings.Format(NN1[i, 2], "#0.000"), textFont, Brushes.Black, col3, posY, rightAlign);
								e.Graphics.DrawString(Conversions.ToString(i + 1), textFont, Brushes.Black, col4, posY, rightAlign);
								e.Graphics.DrawString(Strings.Format(NN1[i + 1, 1], "#0.000"), textFont, Brushes.Black, col5, posY, rightAlign);
								e.Graphics.DrawString(Strings.Format(NN1[i + 1, 2], "#0.000"), textFont, Brushes.Black, col6, posY, rightAlign);
								posY = posY + lineStep;
								// The overflow check comes after drawing, so the row that crossed
								// 1040 is already on this page. Saving its own count in Reprendre
								// makes the next page start with the following row. Rp returns to
								// 0 because the next call replays the count from the start.
								cond = posY > 1040;
								if (cond)
								{
									Reprendre = Rp;
									Page = Page + 1;
									e.HasMorePages = true;
									Rp = 0;
									return;
								}
							}
						}
						// Lone last node of an odd count, drawn in the left columns only.
						Rp = Rp + 1;
						cond = Reprendre < Rp;
						if (cond)
						{
							e.Graphics.DrawString(Conversions.ToString(N1i), textFont, Brushes.Black, col1, posY, rightAlign);
							e.Graphics.DrawString(Strings.Format(NN1[N1i, 1], "#0.000"), textFont, Brushes.Black, col2, posY, rightAlign);
							e.Graphics.DrawString(Strings.Format(NN1[N1i, 2], "#0.000"), textFont, Brushes.Black, col3, posY, rightAlign);
							posY = posY + lineStep;
						}
					}
					else
					{
						for (i = 1, limit3 = N1i; i <= limit3; i += 2)
						{
							Rp = Rp + 1;
							cond = Reprendre < Rp;
							if (cond)
							{
								e.Graphics.DrawString(Conversions.ToString(i), textFont, Brushes.Black, col1, posY, rightAlign);
								e.Graphics.DrawString(Strings.Format(NN1[i, 1], "#0.000"), textFont, Brushes.Black, col2, posY, rightAlign);
								e.Graphics.DrawString(Strings.Format(NN1[i, 2], "#0.000"), textFont, Brushes.Black, col3, posY, rightAlign);
								e.Graphics.DrawString(Conversions.ToString(i + 1), textFont, Brushes.Black, col4, posY, rightAlign);
								e.Graphics.DrawString(Strings.Format(NN1[i + 1, 1], "#0.000"), textFont, Brushes.Black, col5, posY, rightAlign);
								e.Graphics.DrawString(Strings.Format(NN1[i + 1, 2], "#0.000"), textFont, Brushes.Black, col6, posY, rightAlign);
								posY = posY + lineStep;
								cond = posY > 1040;
								if (cond)
								{
									Reprendre = Rp;
									Page = Page + 1;
									e.HasMorePages = true;
									Rp = 0;
									return;
								}
							}
						}
					}
					// Spacer lines between sections take their own counts, so a gap already
					// printed before a break is not repeated at the top of the next page.
					Rp = Rp + 1;
					cond = Reprendre < Rp;
					if (cond)
						posY = posY + lineStep;
					Rp = Rp + 1;
					cond = Reprendre < Rp;
					if (cond)
					{
						Qdo = "DEFINITION DES BARRES";
						e.Graphics.DrawString(Qdo, titleFont, Brushes.Black, marginX, posY);
						posY = (int)Math.Round(posY + lineStep * 0.5d);
						Qdo = "---------------------";
						e.Graphics.DrawString(Qdo, titleFont, Brushes.Black, marginX, posY);
						posY = posY + lineStep;
						Q1do = "BARRE Ori. Ext.  PROFIL      RENF.  INERTIE    I/v  SECTION     ELAST.        HT   LG   AILE  AME";
						Q2do = "                              mm       cm4     cm3     cm2      kg/mm2        mm   mm    mm    mm";
						e.Graphics.DrawString(Q1do, boldFont, Brushes.Black, marginX, posY);
						posY = posY + lineStep;
						e.Graphics.DrawString(Q2do, boldFont, Brushes.Black, marginX, posY);
						posY = (int)Math.Round(posY + lineStep * 1.5d);
					}
					// profileNames maps a section number to its catalogue name: a non-zero
					// CR1[i,5] is used as an index into Module1.TableauDeStruct, and 0 gives an
					// empty name. The array has 101 slots, so section numbers 1 to 100 fit.
					profileNames = new string[101];
					col1 = 79;
					col2 = 114;
					col3 = 149;
					col4 = 169;
					col5 = 291;
					col6 = 362;
					col7 = 422;
					col8 = 476;
					col9 = 567;
					col10 = 640;
					col11 = 671;
					col12 = 715;
					col13 = 759;
					col14 = 580;
					for (i = 1, limit4 = C3i; i <= limit4; i++)
					{
						cond = CR1[i, 5] == 0d;
						if (cond)
							profileNames[i] = "";
						else
						{
							CodeProfil = (int)Math.Round(CR1[i, 5]);
							profileNames[i] = Module1.TableauDeStruct[CodeProfil].nom;
						}
					}
					for (i = 1, limit5 = B1i; i <= limit5; i++)
					{
						// TB1[i] gives the CR1 section row j used by bar i. A CR1[j,7] value of 2
						// or 3 adds a PRS or Bois tag.
						j = (int)Math.Round(TB1[i]);
						kindLabel = "";
						cond = CR1[j, 7] == 2d;
						if (cond)
							kindLabel = "PRS";
						cond = CR1[j, 7] == 3d;
						if (cond)
							kindLabel = "Bois";
						Rp = Rp + 1;
						cond = Reprendre < Rp;
						if (cond)
						{
							e.Graphics.DrawString(Conversions.ToString(i), textFont, Brushes.Black, col1, posY, rightAlign);
							e.Graphics.DrawString(Conversions.ToString(BB1[i, 1]), textFont, Brushes.Black, col2, posY, rightAlign);
							e.Graphics.DrawString(Conversions.ToString(BB1[i, 2]), textFont, Brushes.Black, col3, posY, rightAlign);
							// The columns follow the header. RENF. comes from CR1[j,6], INERTIE
							// from [j,2], I/v from [j,4] and SECTION from [j,3]. ELAST. prints as
							// [j,1]/[j,12], and HT, LG, AILE and AME come from [j,16] to [j,19].
							e.Graphics.DrawString(profileNames[j], textFont, Brushes.Black, col4, posY);
							e.Graphics.DrawString(Conversions.ToString(CR1[j, 6]), textFont, Brushes.Black, col5, posY, rightAlign);
							e.Graphics.DrawString(Conversions.ToString(CR1[j, 2]), textFont, Brushes.Black, col6, posY, rightAlign);
							e.Graphics.DrawString(Conversions.ToString(CR1[j, 4]), textFont, Brushes.Black, col7, posY, rightAlign);
							e.Graphics.DrawString(Strings.Format(CR1[j, 3], "#0.0"), textFont, Brushes.Black, col8, posY, rightAlign);
							Qdo = Conversions.ToString(CR1[j, 1]) + "/" + Conversions.ToString(CR1[j, 12]);
							e.Graphics.DrawString(Qdo, textFont, Brushes.Black, col9, posY, rightAlign);
							e.Graphics.DrawString(kindLabel, textFont, Brushes.Black, col14, posY);
							e.Graphics.DrawString(Conversions.ToString(CR1[j, 16]), textFont, Brushes.Black, col10, posY, rightAlign);
							e.Graphics.DrawString(Conversions.ToString(CR1[j, 17]), textFont, Brushes.Black, col11, posY, rightAlign);
							e.Graphics.DrawString(Strings.Format(CR1[j, 18], "#0.0"), textFont, Brushes.Black, col12, posY, rightAlign);
							e.Graphics.DrawString(Strings.Format(CR1[j, 19], "#0.0"), textFont, Brushes.Black, col13, posY, rightAlign);
							posY = posY + lineStep;
							cond = posY > 1040;
							if (cond)
							{
								Reprendre = Rp;
								Page = Page + 1;
								e.HasMorePages = true;
								Rp = 0;
								return;
							}
						}
					}
					Rp = Rp + 1;
					cond = Reprendre < Rp;
					if (cond)
						posY = posY + lineStep;
					Rp = Rp + 1;
					cond = Reprendre < Rp;
					if (cond)
					{
						Qdo = "ARTICULATION DES BARRES";
						e.Graphics.DrawString(Qdo, titleFont, Brushes.Black, marginX, posY);
						posY = (int)Math.Round(posY + lineStep * 0.5d);
						Qdo = "-----------------------";
						e.Graphics.DrawString(Qdo, titleFont, Brushes.Black, marginX, posY);
						posY = posY + lineStep;
					}
					// Articulations come from AR1. When both ends are 0, one line names both end
					// nodes. Otherwise each end whose AR1 value is 0 gets its own line naming that
					// node, and a bar with neither end at 0 prints nothing.
					col1 = marginX;
					col2 = 170;
					col3 = 283;
					for (i = 1, limit6 = B1i; i <= limit6; i++)
					{
						cond = AR1[i, 1] == 0d & AR1[i, 2] == 0d;
						if (cond)
						{
							Rp = Rp + 1;
							cond = Reprendre < Rp;
							if (cond)
							{
								e.Graphics.DrawString("BARRE  " + Conversions.ToString(i), textFont, Brushes.Black, col1, posY);
								e.Graphics.DrawString("NOEUD  " + Conversions.ToString(BB1[i, 1]), textFont, Brushes.Black, col2, posY);
								e.Graphics.DrawString("NOEUD  " + Conversions.ToString(BB1[i, 2]), textFont, Brushes.Black, col3, posY);
								posY = posY + lineStep;
								cond = posY > 1040;
								if (cond)
								{
									Reprendre = Rp;
									Page = Page + 1;
									e.HasMorePages = true;
									Rp = 0;
									return;
								}
							}
						}
						else
						{
							cond = AR1[i, 1] == 0d;
							if (cond)
							{
								Rp = Rp + 1;
								cond = Reprendre < Rp;
								if (cond)
								{
									e.Graphics.DrawString("BARRE  " + Conversions.ToString(i), textFont, Brushes.Black, col1, posY);
									e.Graphics.DrawString("NOEUD  " + Conversions.ToString(BB1[i, 1]), textFont, Brushes.Black, col2, posY);
									posY = posY + lineStep;
									cond = posY > 1040;
									if (cond)
									{
										Reprendre = Rp;
										Page = Page + 1;
										e.HasMorePages = true;
										Rp = 0;
										return;
									}
								}
							}
							cond = AR1[i, 2] == 0d;
							if (cond)
							{
								Rp = Rp + 1;
								cond = Reprendre < Rp;
								if (cond)
								{
									e.Graphics.DrawString("BARRE  " + Conversions.ToString(i), textFont, Brushes.Black, col1, posY);
									e.Graphics.DrawString("NOEUD  " + Conversions.ToString(BB1[i, 2]), textFont, Brushes.Black, col2, posY);
									posY = posY + lineStep;
									cond = posY > 1040;
									if (cond)
									{
										Reprendre = Rp;
										Page = Page + 1;
										e.HasMorePages = true;
										Rp = 0;
										return;
									}
								}
							}
						}
					}
					Rp = Rp + 1;
					cond = Reprendre < Rp;
					if (cond)
						posY = posY + lineStep;
					// The blocked-node lines appear only if at least one node has a DN1 value
					// other than 1000 in column 1 or 2.
					bool anyBlocked = false;
					for (i1 = 1, limit7 = N1i; i1 <= limit7; i1++)
					{
						cond = !(DN1[i1, 1] == 1000d) | !(DN1[i1, 2] == 1000d);
						if (cond)
						{
							anyBlocked = true;
							break;
						}
					}
					if (anyBlocked)
					{
						// For each node: both values different from 1000 prints nothing. Only
						// column 1 different prints "Bloqué en X", and only column 2 different
						// prints "Bloqué en Y".
						for (i1 = 1, limit8 = N1i; i1 <= limit8; i1++)
						{
							cond = !(DN1[i1, 1] == 1000d) & !(DN1[i1, 2] == 1000d);
							if (cond)
							{

							}
							else
							{
								cond = !(DN1[i1, 1] == 1000d);
								if (cond)
								{
									Rp = Rp + 1;
									cond = Reprendre < Rp;
									if (cond)
									{
										e.Graphics.DrawString("NOEUD  " + Conversions.ToString(i1) + "  Bloqué en X (horizontal)", boldFont, Brushes.Black, col1, posY);
										posY = posY + lineStep;
									}
								}
								else
								{
									cond = !(DN1[i1, 2] == 1000d);
									if (cond)
									{
										Rp = Rp + 1;
										cond = Reprendre < Rp;
										if (cond)
										{
											e.Graphics.DrawString("NOEUD  " + Conversions.ToString(i1) + "  Bloqué en Y (vertical)", boldFont, Brushes.Black, col1, posY);
											posY = posY + lineStep;
										}
									}
								}
							}
						}
						Rp = Rp + 1;
						cond = Reprendre < Rp;
						if (cond)
							posY = posY + lineStep;
					}
					// With TypCal 2 the title points to the heading page. The detailed loads
					// (covering, snow, wind, span and weight) are printed only for TypCal 1.
					Rp = Rp + 1;
					cond = Reprendre < Rp;
					if (cond)
					{
						cond = !(TypCal == 2);
						if (cond)
							Qdo = "HYPOTHESES GENERALES";
						else
						{
							Qdo = "HYPOTHESES GENERALES : (voir page d'en-tête)";
						}
						e.Graphics.DrawString(Qdo, titleFont, Brushes.Black, marginX, posY);
						posY = (int)Math.Round(posY + lineStep * 0.5d);
						Qdo = "--------------------";
						e.Graphics.DrawString(Qdo, titleFont, Brushes.Black, marginX, posY);
						posY = posY + lineStep;
						cond = TypCal == 1;
						if (cond)
						{
							// Hypodo[11] names the covering load and falls back to "Couverture"
							// when empty. Items 14 to 17 are two optional named loads, each
							// printed only when its value text is not "0".
							cond = !(Operators.CompareString(Module1.Hypodo[11], "", false) == 0);
							if (cond)
								Qdo = Module1.Hypodo[11];
							else
							{
								Qdo = "Couverture";
							}
							Qdo = Qdo + " : " + Module1.Hypodo[12] + " kg/m2    Ossature : " + Module1.Hypodo[13] + " kg/m2";
							e.Graphics.DrawString(Qdo, textFont, Brushes.Black, marginX, posY);
							posY = posY + lineStep;
							cond = !(Operators.CompareString(Module1.Hypodo[15], "0", false) == 0) | !(Operators.CompareString(Module1.Hypodo[17], "0", false) == 0);
							if (cond)
							{
								Qdo = "";
								cond = !(Operators.CompareString(Module1.Hypodo[15], "0", false) == 0);
								if (cond)
									Qdo = Module1.Hypodo[14] + " : " + Module1.Hypodo[15] + " kg/m2";
								cond = !(Operators.CompareString(Module1.Hypodo[17], "0", false) == 0);
								if (cond)
									Qdo = Qdo + "   " + Module1.Hypodo[16] + " : " + Module1.Hypodo[17] + " kg/m2";
								e.Graphics.DrawString(Qdo, textFont, Brushes.Black, marginX, posY);
								posY = posY + lineStep;
							}
							// Snow line: when Hypodo[22] equals 2000, only the imposed normal and
							// extreme values are printed. Any other value prints the region and
							// altitude, then the normal, extreme and accidental values, with
							// Hypodo[22] as the last.
							cond = Conversions.ToDouble(Module1.Hypodo[22]) == 2000d;
							if (cond)
							{
								Qdo = "Neige normale imposée : " + Module1.Hypodo[20] + " kg/m2    Neige extrême imposée : " + Module1.Hypodo[21] + " kg/m2";
								e.Graphics.DrawString(Qdo, textFont, Brushes.Black, marginX, posY);
								posY = posY + lineStep;
							}
							else
							{
								Qdo = "NEIGE région : " + Module1.Hypodo[18] + "  Altitude : " + Module1.Hypodo[19] + " m";
								e.Graphics.DrawString(Qdo, textFont, Brushes.Black, marginX, posY);
								posY = posY + lineStep;
								Qdo = "Neige normale : " + Module1.Hypodo[20] + " kg/m2    Neige extrême : " + Module1.Hypodo[21] + " kg/m2    Neige accidentelle : " + Module1.Hypodo[22] + " kg/m2";
								e.Graphics.DrawString(Qdo, textFont, Brushes.Black, marginX, posY);
								posY = posY + lineStep;
							}
							Qdo = "VENT région : " + Module1.Hypodo[24] + "   Coeff. SITE : " + Module1.Hypodo[25] + "   PRESSION de BASE : " + Module1.Hypodo[26] + " kg/m2";
							e.Graphics.DrawString(Qdo, textFont, Brushes.Black, marginX, posY);
							posY = posY + lineStep;
							Qdo = "Vent normal : " + Module1.Hypodo[27] + " km/h     Vent extrême : " + Module1.Hypodo[28] + " km/h";
							e.Graphics.DrawString(Qdo, textFont, Brushes.Black, marginX, posY);
							posY = posY + lineStep;
							Qdo = "Longueur TRAVEE : " + Module1.Hypodo[29] + " m      Coeff. CONTINUITE PANNES : " + Module1.Hypodo[30];
							e.Graphics.DrawString(Qdo, textFont, Brushes.Black, marginX, posY);
							posY = posY + lineStep;
							// The structure weight sums, over every bar, the distance between its
							// end nodes in NN1 times CR1[section, 9]. A bar from (0, 0) to (3, 4)
							// with CR1 value 20 adds 5 × 20 = 100; the total is rounded to whole
							// kg.
							Poids = 0d;
							for (jj = 1, limit9 = B1i; jj <= limit9; jj++)
							{
								Lg = Math.Sqrt(Math.Pow(NN1[(int)Math.Round(BB1[jj, 1]), 1] - NN1[(int)Math.Round(BB1[jj, 2]), 1], 2d) + Math.Pow(NN1[(int)Math.Round(BB1[jj, 1]), 2] - NN1[(int)Math.Round(BB1[jj, 2]), 2], 2d));
								j = (int)Math.Round(TB1[jj]);
								Poids = Poids + Lg * CR1[j, 9];
							}
							Qdo = "Poids brut STRUCTURE :   " + Conversions.ToString(Math.Round(Poids, 0)) + " kg";
							e.Graphics.DrawString(Qdo, textFont, Brushes.Black, marginX, posY);
						}
						// The whole hypotheses block is one counted item. If it crosses 1040, the
						// next page starts at CAS DE CHARGES.
						posY = posY + lineStep * 2;
						cond = posY > 1040;
						if (cond)
						{
							Reprendre = Rp;
							Page = Page + 1;
							e.HasMorePages = true;
							Rp = 0;
							return;
						}
					}
					Rp = Rp + 1;
					cond = Reprendre < Rp;
					if (cond)
					{
						Qdo = "CAS DE CHARGES";
						e.Graphics.DrawString(Qdo, titleFont, Brushes.Black, marginX, posY);
						posY = (int)Math.Round(posY + lineStep * 0.5d);
						Qdo = "--------------";
						e.Graphics.DrawString(Qdo, titleFont, Brushes.Black, marginX, posY);
						posY = posY + lineStep;
					}
					caseX = 150;
					// Load-case categories 1 to 8 hold up to 12 entries each in Cs. Categories 1
					// to 3 always print their heading, the others only when their first entry is
					// non-zero, and only non-zero entries are listed.
					for (j = 1; j <= 8; j++)
					{
						cond = !(Cs[j, 1] == 0d) | j < 4;
						if (cond)
						{
							Rp = Rp + 1;
							cond = Reprendre < Rp;
							if (cond)
							{
								Qdo = "Catégorie " + Conversions.ToString(j);
								e.Graphics.DrawString(Qdo, boldFont, Brushes.Black, marginX, posY);
								posY = posY + lineStep;
							}
							for (jj = 1; jj <= 12; jj++)
							{
								cond = !(Cs[j, jj] == 0d);
								if (cond)
								{
									Rp = Rp + 1;
									cond = Reprendre < Rp;
									if (cond)
									{
										// Ncc is set before NomCasCharges() and NomCcDo is read
										// after it. Case numbers below 10 get an extra space so
										// the quoted names line up.
										Ncc = (int)Math.Round(Cs[j, jj]);
										NomCasCharges();
										cond = Cs[j, jj] < 10d;
										if (cond)
											Qdo = "Cc " + Conversions.ToString(Cs[j, jj]) + "  '" + Csdo[j, jj] + "'    " + NomCcDo;
										else
										{
											Qdo = "Cc" + Conversions.ToString(Cs[j, jj]) + "  '" + Csdo[j, jj] + "'    " + NomCcDo;
										}
										e.Graphics.DrawString(Qdo, textFont, Brushes.Black, caseX, posY);
										posY = posY + lineStep;
										cond = posY > 1040;
										if (cond)
										{
											Reprendre = Rp;
											Page = Page + 1;
											e.HasMorePages = true;
											Rp = 0;
											return;
										}
									}
								}
							}
						}
					}
					Rp = Rp + 1;
					cond = Reprendre < Rp;
					if (cond)
						posY = posY + lineStep;
					Rp = Rp + 1;
					cond = Reprendre < Rp;
					if (cond)
					{
						Qdo = "DESCRIPTION DES CAS DE CHARGES";
						e.Graphics.DrawString(Qdo, titleFont, Brushes.Black, marginX, posY);
						posY = (int)Math.Round(posY + lineStep * 0.5d);
						Qdo = "------------------------------";
						e.Graphics.DrawString(Qdo, titleFont, Brushes.Black, marginX, posY);
						posY = posY + lineStep;
						Qdo = "CAS Charges   DESIGNATION           NOEUD     BARRE     VALEUR (Kg ou M.Kg ou Kg/ml) ";
						e.Graphics.DrawString(Qdo, boldFont, Brushes.Black, marginX, posY);
						posY = (int)Math.Round(posY + lineStep * 1.5d);
					}
					col1 = marginX + 10;
					col2 = 145;
					col3 = 350;
					col4 = 415;
					col5 = 465;
					col6 = 540;
					col7 = 630;
					// chargePos walks CH1 six values per record: case, type, item, value and two
					// coefficients. i2 holds the last printed case, so a blank line goes in
					// whenever caseNo rises above it; records for cases 1, 1, 2 put a gap before
					// the third.
					i2 = 1;
					chargePos = 1;
					for (i1 = 1, limit10 = C4i; i1 <= limit10; i1++)
					{
						caseNo = CH1[chargePos];
						loadType = CH1[chargePos + 1];
						loadItem = CH1[chargePos + 2];
						loadValue = CH1[chargePos + 3];
						loadCoef1 = CH1[chargePos + 4];
						loadCoef2 = CH1[chargePos + 5];
						chargePos = chargePos + 6;
						// Per the labels, types 1 to 3 are node loads, 4 to 7 point actions on a
						// bar, 8 to 10 uniform loads, 11 to 13 partial uniform loads and 14 the
						// expansion case.
						cond = loadType == 1d;
						if (cond)
							label = "FORCE AU NOEUD  X";
						cond = loadType == 2d;
						if (cond)
							label = "FORCE AU NOEUD  Y";
						cond = loadType == 3d;
						if (cond)
							label = "MOMENT AU NOEUD ";
						cond = loadType == 4d;
						if (cond)
							label = "FORCE SUR BARRE X";
						cond = loadType == 5d;
						if (cond)
							label = "FORCE SUR BARRE Y";
						cond = loadType == 6d;
						if (cond)
							label = "FORCE SUR BARRE L";
						cond = loadType == 7d;
						if (cond)
							label = "MOMENT SUR BARRE";
						cond = loadType == 8d;
						if (cond)
							label = "CHARGE UNIFORME X";
						cond = loadType == 9d;
						if (cond)
							label = "CHARGE UNIFORME Y";
						cond = loadType == 10d;
						if (cond)
							label = "CHARGE UNIFORME L";
						cond = loadType == 11d;
						if (cond)
							label = "CHARGE UNIF. PARTIEL X";
						cond = loadType == 12d;
						if (cond)
							label = "CHARGE UNIF. PARTIEL Y";
						cond = loadType == 13d;
						if (cond)
							label = "CHARGE UNIF. PARTIEL L";
						cond = loadType == 14d;
						if (cond)
							label = "DILATATION + ou -";
						Rp = Rp + 1;
						cond = Reprendre < Rp;
						if (cond)
						{
							cond = caseNo > i2;
							if (cond)
							{
								posY = posY + lineStep;
								i2 = (int)Math.Round(caseNo);
							}
							cond = caseNo < 10d;
							if (cond)
								e.Graphics.DrawString(Conversions.ToString(caseNo) + "  " + Ccdo[(int)Math.Round(caseNo)], textFont, Brushes.Black, marginX, posY);
							else
							{
								e.Graphics.DrawString(Conversions.ToString(caseNo) + " " + Ccdo[(int)Math.Round(caseNo)], textFont, Brushes.Black, marginX, posY);
							}
							e.Graphics.DrawString(label, textFont, Brushes.Black, col2, posY);
							// Below type 4, the item goes under NOEUD (col3) and the value at
							// col5. Types 4 to 7 put the item under BARRE (col4) and add loadCoef1
							// as a distance in metres from the bar's first node, BB1[item, 1].
							cond = loadType < 4d;
							if (cond)
							{
								e.Graphics.DrawString(Conversions.ToString(loadItem), textFont, Brushes.Black, col3, posY, rightAlign);
								e.Graphics.DrawString(Conversions.ToString(loadValue), textFont, Brushes.Black, col5, posY);
							}
							else
							{
								cond = loadType < 8d;
								if (cond)
								{
									e.Graphics.DrawString(Conversions.ToString(loadItem), textFont, Brushes.Black, col4, posY, rightAlign);
									Qdo = Conversions.ToString(loadValue) + "  à " + Strings.Format(loadCoef1, "#0.000") + " M du Noeud " + Conversions.ToString(BB1[(int)Math.Round(loadItem), 1]);
									e.Graphics.DrawString(Qdo, textFont, Brushes.Black, col5, posY);
								}
								else
								{
									// Types 11 to 13 print the item and value. For types 8 to 10
									// and 14, a loadCoef1 of 9999 prints the item and value alone.
									// Otherwise they print only when loadCoef2 is not 9999,
									// followed by coefficients when either coefficient is
									// non-zero.
									cond = loadType >= 11d & loadType <= 13d;
									if (cond)
									{
										e.Graphics.DrawString(Conversions.ToString(loadItem), textFont, Brushes.Black, col4, posY, rightAlign);
										e.Graphics.DrawString(Conversions.ToString(loadValue), textFont, Brushes.Black, col5, posY);
									}
									cond = loadType < 11d | loadType == 14d;
									if (cond)
									{
										cond = loadCoef1 == 9999d;
										if (cond)
										{
											e.Graphics.DrawString(Conversions.ToString(loadItem), textFont, Brushes.Black, col4, posY, rightAlign);
											e.Graphics.DrawString(Conversions.ToString(loadValue), textFont, Brushes.Black, col5, posY);
										}
										else
										{
											cond = !(loadCoef2 == 9999d);
											if (cond)
											{
												e.Graphics.DrawString(Conversions.ToString(loadItem), textFont, Brushes.Black, col4, posY, rightAlign);
												e.Graphics.DrawString(Conversions.ToString(loadValue), textFont, Brushes.Black, col5, posY);
												cond = !(loadCoef1 == 0d) | !(loadCoef2 == 0d);
												if (cond)
												{
													// Coefficient captions depend on the first letter of
													// the case name Ccdo[caseNo]. "V" shows Ce and Ci,
													// or Cpnet when loadCoef2 is 0. "N" under TypCal 2
													// shows loadCoef1 as Mu ori.
													cond = Operators.CompareString(Conversions.ToString(Ccdo[(int)Math.Round(caseNo)][0]), "V", false) == 0;
													if (cond)
													{
														cond = !(loadCoef2 == 0d);
														if (cond)
														{
															e.Graphics.DrawString("Ce=", textFont, Brushes.Black, col6, posY);
															e.Graphics.DrawString(Strings.Format(loadCoef1, "#0.00"), textFont, Brushes.Black, col6 + 30, posY);
															e.Graphics.DrawString("Ci=", textFont, Brushes.Black, col7, posY);
															e.Graphics.DrawString(Strings.Format(loadCoef2, "#0.00"), textFont, Brushes.Black, col7 + 30, posY);
														}
														else
														{
															e.Graphics.DrawString("Cpnet", textFont, Brushes.Black, col6, posY);
															e.Graphics.DrawString(Strings.Format(loadCoef1, "#0.00"), textFont, Brushes.Black, col6 + 40, posY);
														}
													}
													cond = Operators.CompareString(Conversions.ToString(Ccdo[(int)Math.Round(caseNo)][0]), "N", false) == 0 & TypCal == 2;
													if (cond)
													{
														e.Graphics.DrawString("Mu ori=", textFont, Brushes.Black, col6, posY);
														e.Graphics.DrawString(Strings.Format(loadCoef1, "#0.00"), textFont, Brushes.Black, col6 + 60, posY);
													}
												}
											}
										}
									}
								}
							}
							posY = posY + lineStep;
							cond = posY > 1040;
							if (cond)
							{
								Reprendre = Rp;
								Page = Page + 1;
								e.HasMorePages = true;
								Rp = 0;
								return;
							}
						}
					}
					Rp = Rp + 1;
					cond = Reprendre < Rp;
					if (cond)
						posY = posY + lineStep;
					Rp = Rp + 1;
					cond = Reprendre < Rp;
					if (cond)
					{
						Qdo = "COMBINAISONS DES CAS DE CHARGES";
						e.Graphics.DrawString(Qdo, titleFont, Brushes.Black, marginX, posY);
						posY = (int)Math.Round(posY + lineStep * 0.5d);
						Qdo = "-------------------------------";
						e.Graphics.DrawString(Qdo, titleFont, Brushes.Black, marginX, posY);
						posY = posY + lineStep;
					}
					col1 = marginX + 10;
					col2 = 125;
					// Each combination lists its terms from CB1 rows (combination, case,
					// coefficient) as case name and coefficient. Rows for lower combinations are
					// passed over and the first row for a higher one ends the scan, so CB1 must be
					// sorted by combination number.
					for (i2 = 1, limit11 = C2i; i2 <= limit11; i2++)
					{
						Rp = Rp + 1;
						cond = Reprendre < Rp;
						if (cond)
						{
							Qdo = "N° " + Conversions.ToString(i2) + " :";
							label = "";
							e.Graphics.DrawString(Qdo, smallFont, Brushes.Black, col1, posY);
							for (i1 = 1, limit12 = C5i; i1 <= limit12; i1++)
							{
								cond = CB1[i1, 1] < i2;
								if (cond)
								{

								}
								else
								{
									cond = CB1[i1, 1] > i2;
									if (cond)
										break;
									// Under TypCal 2, a term whose CbE entry is not -1 also shows
									// "x Psi/" followed by that entry.
									cond = TypCal == 0 | TypCal == 1;
									if (cond)
										label = label + Ccdo[(int)Math.Round(CB1[i1, 2])] + " x" + Conversions.ToString(CB1[i1, 3]) + "  ";
									else
									{
										cond = CbE[i1] == -1d;
										if (cond)
											label = label + Ccdo[(int)Math.Round(CB1[i1, 2])] + " x" + Conversions.ToString(CB1[i1, 3]) + "  ";
										else
										{
											label = label + Ccdo[(int)Math.Round(CB1[i1, 2])] + " x" + Conversions.ToString(CB1[i1, 3]) + " x Psi/" + Conversions.ToString(CbE[i1]) + " ";
										}
									}
								}
							}
							e.Graphics.DrawString(label, smallFont, Brushes.Black, col2, posY);
							// Combination rows use the 6-point font and step two units less than
							// lineStep.
							posY = posY + lineStep - 2;
							cond = posY > 1040;
							if (cond)
							{
								Reprendre = Rp;
								Page = Page + 1;
								e.HasMorePages = true;
								Rp = 0;
								return;
							}
						}
					}
					Rp = Rp + 1;
					cond = Reprendre < Rp;
					if (cond)
						posY = posY + lineStep;
					// With ListCalc 0 the report ends here with the footer and no further page is
					// requested. Otherwise the footer is one more counted item that also forces a
					// page break, so the calculation listing always starts on a fresh page. Once
					// that item is behind Reprendre, the else branch computes and prints the
					// listing.
					cond = ListCalc == 0;
					if (cond)
						e.Graphics.DrawString("FIN des HYPOTHESES", footFont, Brushes.Black, marginX, 1080f);
					else
					{
						Rp = Rp + 1;
						cond = Reprendre < Rp;
						if (cond)
						{
							e.Graphics.DrawString("FIN des HYPOTHESES", footFont, Brushes.Black, marginX, 1080f);
							Reprendre = Rp;
							Page = Page + 1;
							e.HasMorePages = true;
						}
						else
						{
							// Scratch arrays are sized for the model. endValues and endForces hold
							// rows for both bar ends over C1i cases (40 rows, so up to 20 cases),
							// and caseDisp holds three values per case (up to 26 cases).
							// supportSums holds three values per node and case, and forceList six
							// per bar and case. work is used twice: first as per-end accumulators,
							// later as a C2i by C1i table of combination factors.
							barEnds = new double[3];
							endValues = new double[41, 4];
							endForces = new double[41, 4];
							work = new double[1501, 27];
							sums = new double[4];
							stiffness = new double[10, 4];
							caseDisp = new double[79];
							nodeFlags = new double[N1i + 1];
							areas = new double[B1i + 1];
							moduli = new double[B1i + 1];
							barTypes = new double[B1i + 1];
							supportSums = new double[N1i * C1i * 3 + 1];
							forceList = new double[B1i * C1i * 6 + 1];
							// J2 restarts at 1 on each call and indexes forceList as it is filled
							// below.
							J1 = 1;
							J2 = 1;
							// The listing uses a tighter step: 12, or 10 in the compact mode.
							cond = PrintEcriList == 0;
							if (cond)
								lineStep = 12;
							else
							{
								lineStep = 10;
							}
							col1 = 70;
							col2 = 140;
							col3 = 244;
							col4 = 400;
							col5 = 540;
							// An Afi[1] of 0 hides the per-case displacement table and its
							// heading.
							cond = Afi[1] == 0d;
							if (cond)
							{

							}
							else
							{
								Rp = Rp + 1;
								cond = Reprendre < Rp;
								if (cond)
								{
									Qdo = "DEPLACEMENTS et ROTATION des NOEUDS par CAS de CHARGES";
									e.Graphics.DrawString(Qdo, boldFont, Brushes.Black, marginX, posY);
									posY = (int)Math.Round(posY + lineStep * 0.75d);
									Qdo = "------------------------------------------------------";
									e.Graphics.DrawString(Qdo, boldFont, Brushes.Black, marginX, posY);
									posY = posY + lineStep;
								}
							}
							// Support nodes, those listed in NS1, are skipped. Every other node
							// reads three values per case from Cfi starting at 1 + (node - 1) ×
							// C1i × 3; with C1i = 2, node 3 uses entries 13 to 15 for case 1 and
							// 16 to 18 for case 2.
							for (i1 = 1, limit13 = N1i; i1 <= limit13; i1++)
							{
								bool isSupport = false;
								for (i2 = 1, limit14 = S1i; i2 <= limit14; i2++)
								{
									cond = i1 == NS1[i2];
									if (cond)
									{
										isSupport = true;
										break;
									}
								}
								if (!isSupport)
								{
									checked
									{
										Biz = 1 + (i1 - 1) * C1i * 3;
										Libe[1] = "Noeud";
										Libe[2] = "CC n°";
										Libe[3] = "X mm";
										Libe[4] = "Y mm";
										Libe[5] = "Rot.°";
										for (i2 = 1, limit15 = C1i; i2 <= limit15; i2++)
										{
											x = Cfi[Biz];
											Biz = Biz + 1;
											y = Cfi[Biz];
											Biz = Biz + 1;
											z = Cfi[Biz];
											Biz = Biz + 1;
											cond = Afi[1] == 0d;
											if (cond)
											{

											}
											else
											{
												Rp = Rp + 1;
												cond = Reprendre < Rp;
												if (cond)
												{
													e.Graphics.DrawString(Libe[1], smallFont, Brushes.Black, col1 - 35, posY);
													e.Graphics.DrawString(Conversions.ToString(i1), smallFont, Brushes.Black, col1, posY);
													e.Graphics.DrawString(Libe[2], smallFont, Brushes.Black, col2 - 35, posY);
													e.Graphics.DrawString(Conversions.ToString(i2), smallFont, Brushes.Black, col2, posY);
													e.Graphics.DrawString(Libe[3], smallFont, Brushes.Black, col3 - 35, posY);
													// Translations are multiplied by 10 for the mm
													// columns, and the rotation is converted from
													// radians to degrees.
													e.Graphics.DrawString(Strings.Format(x * 10d, "#0.0"), smallFont, Brushes.Black, col3, posY);
													e.Graphics.DrawString(Libe[4], smallFont, Brushes.Black, col4 - 35, posY);
													e.Graphics.DrawString(Strings.Format(y * 10d, "#0.0"), smallFont, Brushes.Black, col4, posY);
													e.Graphics.DrawString(Libe[5], smallFont, Brushes.Black, col5 - 35, posY);
													e.Graphics.DrawString(Strings.Format(z * 180d / Math.PI, "#0.00"), smallFont, Brushes.Black, col5, posY);
													// Clearing Libe after a drawn row means only the
													// first drawn row of each node shows the captions;
													// later rows print numbers only.
													for (jj = 1; jj <= 20; jj++)
														Libe[jj] = "";
													posY = posY + lineStep;
													cond = posY > 1040;
													if (cond)
													{
														Reprendre = Rp;
														Page = Page + 1;
														e.HasMorePages = true;
														Rp = 0;
														return;
													}
												}
											}
										}
									}
									// Non-support nodes leave here when Afi[1] is 0. The counted
									// blank line below is therefore reached by support nodes and,
									// when the table is shown, by listed nodes.
									cond = Afi[1] == 0d;
									if (cond)
										continue;
								}
								Rp = Rp + 1;
								cond = Reprendre < Rp;
								if (cond)
									posY = posY + lineStep;
							}
							cond = Afi[1] == 0d;
							if (cond)
							{

							}
							else
							{
								Rp = Rp + 1;
								cond = Reprendre < Rp;
								if (cond)
									posY = posY + lineStep;
							}
							Rp = Rp + 1;
							cond = Reprendre < Rp;
							if (cond)
							{
								Qdo = "DEPLACEMENTS et ROTATION des NOEUDS par COMBINAISON";
								e.Graphics.DrawString(Qdo, boldFont, Brushes.Black, marginX, posY);
								posY = (int)Math.Round(posY + lineStep * 0.75d);
								Qdo = "---------------------------------------------------";
								e.Graphics.DrawString(Qdo, boldFont, Brushes.Black, marginX, posY);
								posY = posY + lineStep;
								// A threshold note is printed when Afi[2] is not 1, since 1 lists
								// every combination.
								cond = !(Afi[2] == 1d);
								if (cond)
								{
									Qdo = "( EDITE SEULEMENT les DEPLACEMENTS > " + Conversions.ToString(Afi[2]) + " mm )";
									e.Graphics.DrawString(Qdo, boldFont, Brushes.Black, marginX, posY);
									posY = posY + lineStep;
								}
							}
							for (i1 = 1, limit16 = N1i; i1 <= limit16; i1++)
							{
								bool isSupport = false;
								for (i2 = 1, limit17 = S1i; i2 <= limit17; i2++)
								{
									cond = i1 == NS1[i2];
									if (cond)
									{
										isSupport = true;
										break;
									}
								}
								if (!isSupport)
								{
									// The node's per-case values are first copied from Cfi into
									// caseDisp at 1 + (case - 1) × 3, so each combination can
									// reread them.
									Biz = 1 + (i1 - 1) * C1i * 3;
									for (i2 = 1, limit18 = C1i; i2 <= limit18; i2++)
									{
										caseDisp[1 + (i2 - 1) * 3] = Cfi[Biz];
										Biz = Biz + 1;
										caseDisp[2 + (i2 - 1) * 3] = Cfi[Biz];
										Biz = Biz + 1;
										caseDisp[3 + (i2 - 1) * 3] = Cfi[Biz];
										Biz = Biz + 1;
									}
									Libe[1] = "Noeud";
									Libe[2] = "Combi";
									Libe[3] = "X mm";
									Libe[4] = "Y mm";
									Libe[5] = "Rot.°";
									for (i4 = 1, limit19 = C2i; i4 <= limit19; i4++)
									{
										x = 0d;
										y = 0d;
										z = 0d;
										// A combination adds each case's values times a factor for
										// every CB1 row matching both the combination and the
										// case. Outside TypCal 2, the factor is 0.5 for case 2
										// with a coefficient below 1 and 1 otherwise: case 2 at
										// 0.8 gives 0.5, case 2 at 1.2 gives 1. Under TypCal 2 the
										// factor is the CbE entry, or 1 when that entry is -1.
										for (i2 = 1, limit20 = C1i; i2 <= limit20; i2++)
										{
											for (i3 = 1, limit21 = C5i; i3 <= limit21; i3++)
											{
												cond = CB1[i3, 1] == i4 & CB1[i3, 2] == i2;
												if (cond)
												{

												}
												else
												{
													continue;
												}
												cond = !(TypCal == 2);
												if (cond)
												{
													cond = CB1[i3, 2] == 2d & CB1[i3, 3] < 1d;
													if (cond)
														factor = 0.5d;
													else
													{
														factor = 1d;
													}
												}
												else
												{
													cond = CbE[i3] == -1d;
													if (cond)
														factor = 1d;
													else
													{
														factor = 1d * CbE[i3];
													}
												}
												x = x + caseDisp[1 + (i2 - 1) * 3] * factor;
												y = y + caseDisp[2 + (i2 - 1) * 3] * factor;
												z = z + caseDisp[3 + (i2 - 1) * 3] * factor;
											}
										}
										// When Afi[2] is not 1, a combination is skipped if both
										// translations in mm fall below it; rotation is not
										// tested. With Afi[2] = 5, x = 0.3 and y = -0.6 give 3 and
										// 6 mm, so the row prints.
										cond = Afi[2] == 1d;
										if (cond)
										{

										}
										else
										{
											cond = Math.Abs(x * 10d) < Afi[2] & Math.Abs(y * 10d) < Afi[2];
											if (cond)
												continue;
										}
										Rp = Rp + 1;
										cond = Reprendre < Rp;
										if (cond)
										{
											e.Graphics.DrawString(Libe[1], smallFont, Brushes.Black, col1 - 35, posY);
											e.Graphics.DrawString(Conversions.ToString(i1), smallFont, Brushes.Black, col1, posY);
											e.Graphics.DrawString(Libe[2], smallFont, Brushes.Black, col2 - 35, posY);
											e.Graphics.DrawString(Conversions.ToString(i4), smallFont, Brushes.Black, col2, posY);
											e.Graphics.DrawString(Libe[3], smallFont, Brushes.Black, col3 - 35, posY);
											e.Graphics.DrawString(Strings.Format(x * 10d, "#0.0"), smallFont, Brushes.Black, col3, posY);
											e.Graphics.DrawString(Libe[4], smallFont, Brushes.Black, col4 - 35, posY);
											e.Graphics.DrawString(Strings.Format(y * 10d, "#0.0"), smallFont, Brushes.Black, col4, posY);
											e.Graphics.DrawString(Libe[5], smallFont, Brushes.Black, col5 - 35, posY);
											e.Graphics.DrawString(Strings.Format(z * 180d / Math.PI, "#0.00"), smallFont, Brushes.Black, col5, posY);
											for (jj = 1; jj <= 20; jj++)
												Libe[jj] = "";
											posY = posY + lineStep;
											cond = posY > 1040;
											if (cond)
											{
												Reprendre = Rp;
												Page = Page + 1;
												e.HasMorePages = true;
												Rp = 0;
												return;
											}
										}
									}
									// This uses the totals of the last combination only: when both
									// are below Afi[2], the node's blank line is skipped.
									cond = Math.Abs(x * 10d) < Afi[2] & Math.Abs(y * 10d) < Afi[2];
									if (cond)
										continue;
								}
								Rp = Rp + 1;
								cond = Reprendre < Rp;
								if (cond)
									posY = posY + lineStep;
							}
							Rp = Rp + 1;
							cond = Reprendre < Rp;
							if (cond)
								posY = posY + lineStep;
							// nodeFlags marks the nodes whose bar end forces feed the support
							// table: every node in NS1, plus any node whose DN1 columns 1 and 2 do
							// not add up to 2000.
							for (i1 = 1, limit22 = N1i; i1 <= limit22; i1++)
							{
								nodeFlags[i1] = 0d;
								cond = !(DN1[i1, 1] + DN1[i1, 2] == 2000d);
								if (cond)
									nodeFlags[i1] = 1d;
							}
							for (i1 = 1, limit23 = S1i; i1 <= limit23; i1++)
								nodeFlags[(int)Math.Round(NS1[i1])] = 1d;
							// For each bar, areas takes CR1 column 3 (printed under SECTION, cm2)
							// and moduli takes column 4 (printed under I/v, cm3) of its section
							// TB1.
							for (i1 = 1, limit24 = B1i; i1 <= limit24; i1++)
								barTypes[i1] = TB1[i1];
							for (i1 = 1, limit25 = C3i; i1 <= limit25; i1++)
							{
								for (i2 = 1, limit26 = B1i; i2 <= limit26; i2++)
								{
									cond = barTypes[i2] == i1;
									if (cond)
									{
										areas[i2] = CR1[i1, 3];
										moduli[i2] = CR1[i1, 4];
									}
								}
							}
							// supportSums holds, per flagged node and case, three running totals
							// built from every bar end at that node. It is zeroed once and filled
							// in bar order below.
							for (i1 = 1, limit27 = N1i * C1i * 3; i1 <= limit27; i1++)
								supportSums[i1] = 0d;
							col1 = 70;
							col2 = 130;
							col3 = 197;
							col4 = 267;
							col5 = 346;
							col6 = 420;
							col7 = 524;
							col8 = 590;
							col9 = 685;
							cond = Afi[3] == 0d;
							if (cond)
							{

							}
							else
							{
								Rp = Rp + 1;
								cond = Reprendre < Rp;
								if (cond)
								{
									Qdo = "EFFORTS DANS LES BARRES par CAS DE CHARGES";
									e.Graphics.DrawString(Qdo, boldFont, Brushes.Black, marginX, posY);
									posY = (int)Math.Round(posY + lineStep * 0.75d);
									Qdo = "------------------------------------------";
									e.Graphics.DrawString(Qdo, boldFont, Brushes.Black, marginX, posY);
									posY = (int)Math.Round(posY + lineStep * 1.5d);
								}
							}
							// For each bar, Q37 supplies the end nodes (columns 1 and 3) and an
							// angle in radians (column 10, passed to Cos and Sin). Columns 11 to
							// 37 give nine rows of three coefficients that go into stiffness.
							for (i1 = 1, limit28 = B1i; i1 <= limit28; i1++)
							{
								barEnds[1] = Q37[i1, 1];
								barEnds[2] = Q37[i1, 3];
								barAngle = Q37[i1, 10];
								ii = 11;
								i2 = 1;
								do
								{
									for (i3 = 1; i3 <= 3; i3++)
									{
										stiffness[i2, i3] = Q37[i1, ii];
										ii = ii + 1;
									}
									i2 = i2 + 1;
								}
								while (!(i2 > 9));
								// For each flagged end, that end's work rows are preloaded with
								// the node's running totals from supportSums, one row per case.
								// The first end uses rows 1 to C1i and the second end rows C1i + 1
								// to 2·C1i.
								for (i2 = 1; i2 <= 2; i2++)
								{
									cond = nodeFlags[(int)Math.Round(barEnds[i2])] == 0d;
									if (cond)
									{

									}
									else
									{
										checked
										{
											j = (int)Math.Round(1d + (barEnds[i2] - 1d) * 3d * C1i);
											for (i3 = 1 + (i2 - 1) * C1i, limit29 = i2 * C1i; i3 <= limit29; i3++)
											{
												work[i3, 1] = supportSums[j];
												work[i3, 2] = supportSums[j + 1];
												work[i3, 3] = supportSums[j + 2];
												j = j + 3;
											}
										}
									}
								}
								// endValues takes the displacement triples of both end nodes from
								// Cfi in the same row layout, first end then second end.
								for (i2 = 1; i2 <= 2; i2++)
								{
									checked
									{
										ii = (int)Math.Round(1d + (barEnds[i2] - 1d) * 3d * C1i);
										for (i3 = 1 + (i2 - 1) * C1i, limit30 = i2 * C1i; i3 <= limit30; i3++)
										{
											endValues[i3, 1] = Cfi[ii];
											endValues[i3, 2] = Cfi[ii + 1];
											endValues[i3, 3] = Cfi[ii + 2];
											ii = ii + 3;
										}
									}
								}
								for (i2 = 1, limit31 = C1i; i2 <= limit31; i2++)
								{
									checked
									{
										// Cci holds six values per bar and case, three for each
										// end, starting at 1 + (case - 1) × B1i × 6 + (bar - 1) ×
										// 6. With B1i = 5, bar 2 in case 3 starts at entry 67.
										ii = 1 + (i2 - 1) * B1i * 6 + (i1 - 1) * 6;
										farRow = i2 + C1i;
										endForces[i2, 1] = Cci[ii];
										endForces[i2, 2] = Cci[ii + 1];
										endForces[i2, 3] = Cci[ii + 2];
										endForces[farRow, 1] = Cci[ii + 3];
										endForces[farRow, 2] = Cci[ii + 4];
										endForces[farRow, 3] = Cci[ii + 5];
										ii = ii + 6;
										sums[1] = 0d;
										sums[2] = 0d;
										sums[3] = 0d;
										// Near-end sums use stiffness rows 1 to 3 against the near
										// end's own displacements and rows 4 to 6 against the far
										// end's. The far end reads rows 4 to 6 transposed against
										// the near end and rows 7 to 9 against its own.
										for (i3 = 1; i3 <= 3; i3++)
										{
											x = i3 + 3;
											for (i4 = 1; i4 <= 3; i4++)
												sums[i3] = sums[i3] + stiffness[i3, i4] * endValues[i2, i4] + stiffness[(int)Math.Round(x), i4] * endValues[farRow, i4];
										}
										// Each end starts from its negated Cci values. The first
										// two sums are applied through barAngle and the third
										// directly, subtracted at the near end and added at the
										// far end.
										endForces[i2, 1] = -endForces[i2, 1] - sums[1] * Math.Cos(barAngle) - sums[2] * Math.Sin(barAngle);
										endForces[i2, 2] = -endForces[i2, 2] - sums[1] * Math.Sin(barAngle) + sums[2] * Math.Cos(barAngle);
										endForces[i2, 3] = -endForces[i2, 3] - sums[3];
										sums[1] = 0d;
										sums[2] = 0d;
										sums[3] = 0d;
										for (i3 = 7; i3 <= 9; i3++)
										{
											x = i3 - 6;
											for (i4 = 1; i4 <= 3; i4++)
											{
												y = i4 + 3;
												sums[(int)Math.Round(x)] = sums[(int)Math.Round(x)] + stiffness[(int)Math.Round(y), (int)Math.Round(x)] * endValues[i2, i4] + stiffness[i3, i4] * endValues[farRow, i4];
											}
										}
										endForces[farRow, 1] = -endForces[farRow, 1] + sums[1] * Math.Cos(barAngle) + sums[2] * Math.Sin(barAngle);
										endForces[farRow, 2] = -endForces[farRow, 2] + sums[1] * Math.Sin(barAngle) - sums[2] * Math.Cos(barAngle);
										endForces[farRow, 3] = -endForces[farRow, 3] + sums[3];
										// For a flagged end, the result is turned back through
										// barAngle and added into that end's work row, so each bar
										// meeting a node adds its share to the node's totals. The
										// far-end moment is subtracted.
										cond = nodeFlags[(int)Math.Round(barEnds[1])] == 0d;
										if (cond)
										{

										}
										else
										{
											sums[1] = endForces[i2, 1] * Math.Cos(barAngle) + endForces[i2, 2] * Math.Sin(barAngle);
											sums[2] = endForces[i2, 1] * Math.Sin(barAngle) - endForces[i2, 2] * Math.Cos(barAngle);
											work[i2, 1] = work[i2, 1] + sums[1];
											work[i2, 2] = work[i2, 2] + sums[2];
											work[i2, 3] = work[i2, 3] + endForces[i2, 3];
										}
										cond = nodeFlags[(int)Math.Round(barEnds[2])] == 0d;
										if (cond)
										{

										}
										else
										{
											sums[1] = -(endForces[farRow, 1] * Math.Cos(barAngle)) - endForces[farRow, 2] * Math.Sin(barAngle);
											sums[2] = -(endForces[farRow, 1] * Math.Sin(barAngle)) + endForces[farRow, 2] * Math.Cos(barAngle);
											work[farRow, 1] = work[farRow, 1] + sums[1];
											work[farRow, 2] = work[farRow, 2] + sums[2];
											work[farRow, 3] = work[farRow, 3] - endForces[farRow, 3];
										}
									}
								}
								Libe[1] = "Barre";
								Libe[2] = "Noeud";
								Libe[3] = "CC n°";
								Libe[4] = "N kg";
								Libe[5] = "T kg";
								Libe[6] = "M mkg";
								Libe[7] = "n";
								Libe[8] = "nf";
								Libe[9] = "n+nf";
								limit32 = C1i * 2;
								// Rows 1 to C1i belong to the first end and the rest to the
								// second; i3 is the case and i4 the end. With C1i = 3, row 5 is
								// case 2 at the second end.
								for (i2 = 1; i2 <= limit32; i2++)
								{
									i3 = i2 - C1i;
									i4 = 2;
									cond = i3 <= 0;
									if (cond)
									{
										i3 = i2;
										i4 = 1;
									}
									// n = N / (area × 100) and nf = M / (I/v × 100), both in
									// kg/mm2 with N in kg and M stored in kg·cm (it prints divided
									// by 100 as m·kg). n+nf adds their absolute values: N = 5000
									// on 20 cm2 gives 2.50, M = 100000 on 50 cm3 gives 20.00, and
									// the total is 22.50.
									x = endForces[i2, 1] / (areas[i1] * 100d);
									cond = x < 0d;
									if (cond)
										x1 = -x;
									else
									{
										x1 = x;
									}
									y = endForces[i2, 3] / (moduli[i1] * 100d);
									cond = y < 0d;
									if (cond)
										y1 = -y;
									else
									{
										y1 = y;
									}
									z = x1 + y1;
									// An Afi[3] of 0 hides the per-case force table.
									cond = Afi[3] == 0d;
									if (cond)
									{

									}
									else
									{
										Rp = Rp + 1;
										cond = Reprendre < Rp;
										if (cond)
										{
											e.Graphics.DrawString(Libe[1], smallFont, Brushes.Black, col1 - 35, posY);
											e.Graphics.DrawString(Conversions.ToString(i1), smallFont, Brushes.Black, col1, posY);
											e.Graphics.DrawString(Libe[2], smallFont, Brushes.Black, col2 - 35, posY);
											e.Graphics.DrawString(Conversions.ToString(barEnds[i4]), smallFont, Brushes.Black, col2, posY);
											e.Graphics.DrawString(Libe[3], smallFont, Brushes.Black, col3 - 35, posY);
											e.Graphics.DrawString(Conversions.ToString(i3), smallFont, Brushes.Black, col3, posY);
											e.Graphics.DrawString(Libe[4], smallFont, Brushes.Black, col4 - 30, posY);
											e.Graphics.DrawString(Strings.Format(endForces[i2, 1], "#0"), smallFont, Brushes.Black, col4, posY);
											e.Graphics.DrawString(Libe[7], smallFont, Brushes.Black, col5 - 10, posY);
											e.Graphics.DrawString(Strings.Format(x, "#0.00"), smallFont, Brushes.Black, col5, posY);
											e.Graphics.DrawString(Libe[5], smallFont, Brushes.Black, col6 - 30, posY);
											e.Graphics.DrawString(Strings.Format(endForces[i2, 2], "#0"), smallFont, Brushes.Black, col6, posY);
											e.Graphics.DrawString(Libe[6], smallFont, Brushes.Black, col7 - 35, posY);
											e.Graphics.DrawString(Strings.Format(endForces[i2, 3] / 100d, "#0"), smallFont, Brushes.Black, col7, posY);
											e.Graphics.DrawString(Libe[8], smallFont, Brushes.Black, col8 - 15, posY);
											e.Graphics.DrawString(Strings.Format(y, "#0.00"), smallFont, Brushes.Black, col8, posY);
											e.Graphics.DrawString(Libe[9], smallFont, Brushes.Black, col9 - 55, posY);
											e.Graphics.DrawString(Strings.Format(z, "#0.00"), smallFont, Brushes.Black, col9, posY, rightAlign);
											for (jj = 1; jj <= 20; jj++)
												Libe[jj] = "";
											posY = posY + lineStep;
											cond = posY > 1040;
											if (cond)
											{
												Reprendre = Rp;
												Page = Page + 1;
												e.HasMorePages = true;
												Rp = 0;
												return;
											}
										}
									}
									// forceList stores each row's three values whether or not the
									// row was drawn. The combination table below can then rebuild
									// them in the same bar, end and case order.
									forceList[J2] = endForces[i2, 1];
									forceList[J2 + 1] = endForces[i2, 2];
									forceList[J2 + 2] = endForces[i2, 3];
									J2 = J2 + 3;
								}
								// The updated work rows go back into supportSums, so the next bar
								// at the same node continues from these totals.
								for (i2 = 1; i2 <= 2; i2++)
								{
									cond = nodeFlags[(int)Math.Round(barEnds[i2])] == 0d;
									if (cond)
									{

									}
									else
									{
										checked
										{
											j = (int)Math.Round(1d + (barEnds[i2] - 1d) * 3d * C1i);
											for (i3 = 1 + (i2 - 1) * C1i, limit33 = i2 * C1i; i3 <= limit33; i3++)
											{
												supportSums[j] = work[i3, 1];
												supportSums[j + 1] = work[i3, 2];
												supportSums[j + 2] = work[i3, 3];
												j = j + 3;
											}
										}
									}
								}
								cond = Afi[3] == 0d;
								if (cond)
								{

								}
								else
								{
									Rp = Rp + 1;
									cond = Reprendre < Rp;
									if (cond)
										posY = posY + lineStep;
								}
							}
							cond = Afi[3] == 0d;
							if (cond)
							{

							}
							else
							{
								Rp = Rp + 1;
								cond = Reprendre < Rp;
								if (cond)
									posY = posY + lineStep;
							}
							col1 = 70;
							col2 = 150;
							col3 = 260;
							col4 = 420;
							col5 = 545;
							Rp = Rp + 1;
							cond = Reprendre < Rp;
							if (cond)
							{
								Qdo = " ACTIONS AUX APPUIS par CAS DE CHARGES";
								e.Graphics.DrawString(Qdo, boldFont, Brushes.Black, marginX, posY);
								posY = (int)Math.Round(posY + lineStep * 0.75d);
								Qdo = "--------------------------------------";
								e.Graphics.DrawString(Qdo, boldFont, Brushes.Black, marginX, posY);
								posY = posY + lineStep;
								Qdo = "NOEUD    CAS CHARGE  ACTION HORIZONT. (Kg)  ACTION VERTIC. (kg)  MOMENT (m.kg)";
								e.Graphics.DrawString(Qdo, boldFont, Brushes.Black, marginX, posY);
								posY = (int)Math.Round(posY + lineStep * 1.5d);
							}
							// Support actions print one row per flagged node and case from
							// supportSums, with the moment divided by 100. The vertical action
							// adds qqq: the value of the last CH1 record of type 2 for this case
							// and node, or 0 if there is none.
							for (i1 = 1, limit34 = N1i; i1 <= limit34; i1++)
							{
								cond = nodeFlags[i1] == 0d;
								if (cond)
								{

								}
								else
								{
									j = checked(1 + (i1 - 1) * 3 * C1i);
									for (i2 = 1, limit35 = C1i; i2 <= limit35; i2++)
									{
										qqq = 0d;
										for (jjj = 1, limit36 = C4i * 6; jjj <= limit36; jjj = jjj + 6)
										{
											cond = CH1[jjj] == i2 & CH1[jjj + 1] == 2d & CH1[jjj + 2] == i1;
											if (cond)
												qqq = CH1[jjj + 3];
										}
										x = supportSums[j];
										y = supportSums[j + 1] + qqq;
										z = supportSums[j + 2];
										j = j + 3;
										Rp = Rp + 1;
										cond = Reprendre < Rp;
										if (cond)
										{
											e.Graphics.DrawString(Conversions.ToString(i1), smallFont, Brushes.Black, col1, posY);
											e.Graphics.DrawString(Conversions.ToString(i2), smallFont, Brushes.Black, col2, posY);
											e.Graphics.DrawString(Strings.Format(x, "#0"), smallFont, Brushes.Black, col3, posY);
											e.Graphics.DrawString(Strings.Format(y, "#0"), smallFont, Brushes.Black, col4, posY);
											e.Graphics.DrawString(Strings.Format(z / 100d, "#0"), smallFont, Brushes.Black, col5, posY);
											posY = posY + lineStep;
											cond = posY > 1040;
											if (cond)
											{
												Reprendre = Rp;
												Page = Page + 1;
												e.HasMorePages = true;
												Rp = 0;
												return;
											}
										}
									}
									Rp = Rp + 1;
									cond = Reprendre < Rp;
									if (cond)
										posY = posY + lineStep;
								}
							}
							Rp = Rp + 1;
							cond = Reprendre < Rp;
							if (cond)
								posY = posY + lineStep;
							col1 = 70;
							col2 = 130;
							col3 = 197;
							col4 = 267;
							col5 = 346;
							col6 = 420;
							col7 = 524;
							col8 = 590;
							col9 = 700;
							Rp = Rp + 1;
							cond = Reprendre < Rp;
							if (cond)
							{
								cond = TypCal == 2;
								if (cond)
									Qdo = "EFFORTS DANS LES BARRES par COMBINAISON ( Eurocode 3 )";
								else
								{
									Qdo = "EFFORTS DANS LES BARRES par COMBINAISON";
								}
								e.Graphics.DrawString(Qdo, boldFont, Brushes.Black, marginX, posY);
								posY = (int)Math.Round(posY + lineStep * 0.75d);
								Qdo = "---------------------------------------";
								e.Graphics.DrawString(Qdo, boldFont, Brushes.Black, marginX, posY);
								posY = (int)Math.Round(posY + lineStep * 1.5d);
								cond = !(Afi[4] == 1d);
								if (cond)
								{
									cond = TypCal == 2;
									if (cond)
										Qdo = "( SEULEMENT pour les COEFFICIENTS MAXI > " + Conversions.ToString(Afi[4]) + " )";
									else
									{
										Qdo = "( SEULEMENT pour les CONTRAINTES > " + Conversions.ToString(Afi[4]) + " kg/mm2 )";
									}
									e.Graphics.DrawString(Qdo, boldFont, Brushes.Black, marginX, posY);
									posY = (int)Math.Round(posY + lineStep * 1.5d);
								}
							}
							// J2 restarts so forceList is read back in the order it was written.
							j = 1;
							J2 = 1;
							for (i1 = 1, limit37 = C2i; i1 <= limit37; i1++)
							{
								for (i2 = 1, limit38 = C1i; i2 <= limit38; i2++)
									work[i1, i2] = 0d;
							}
							// work becomes the combination factor table, with work[combination,
							// case] summing CB1 coefficients. Under TypCal 2 a coefficient is
							// multiplied by its CbE entry unless that entry is -1; a CB1 row (2,
							// 3, 1.5) with CbE 0.7 adds 1.05 to work[2, 3].
							comboRow = 1;
							while (true)
							{
								cond = comboRow > C5i;
								if (cond)
								{
									break;
								}
								x = CB1[comboRow, 1];
								y = CB1[comboRow, 2];
								z = CB1[comboRow, 3];
								cond = !(TypCal == 2);
								if (cond)
								{
									work[(int)Math.Round(x), (int)Math.Round(y)] = work[(int)Math.Round(x), (int)Math.Round(y)] + z;
								}
								else
								{
									cond = CbE[comboRow] == -1d;
									if (cond)
									{
										work[(int)Math.Round(x), (int)Math.Round(y)] = work[(int)Math.Round(x), (int)Math.Round(y)] + z;
									}
									else
									{
										work[(int)Math.Round(x), (int)Math.Round(y)] = work[(int)Math.Round(x), (int)Math.Round(y)] + z * CbE[comboRow];
									}
								}
								comboRow = comboRow + 1;
							}
							// For each bar, endValues is refilled from forceList with its 2·C1i
							// rows of N, T and M, and endShift selects the second end's rows. Each
							// combination total is the sum of factor × case value: 1.35 × 1000 +
							// 1.5 × 400 gives N = 1950.
							for (i1 = 1, limit39 = B1i; i1 <= limit39; i1++)
							{
								for (i2 = 1, limit40 = C1i * 2; i2 <= limit40; i2++)
								{
									endValues[i2, 1] = forceList[J2];
									endValues[i2, 2] = forceList[J2 + 1];
									endValues[i2, 3] = forceList[J2 + 2];
									J2 = J2 + 3;
								}
								checked
								{
									for (i2 = 1; i2 <= 2; i2++)
									{
										endShift = (i2 - 1) * C1i;
										Libe[1] = "Barre";
										Libe[2] = "Noeud";
										Libe[3] = "Combi";
										Libe[4] = "N kg";
										Libe[5] = "T kg";
										Libe[6] = "M mkg";
										Libe[7] = "n";
										Libe[8] = "nf";
										Libe[9] = "n+nf";
										for (i3 = 1, limit41 = C2i; i3 <= limit41; i3++)
										{
											x = 0d;
											y = 0d;
											z = 0d;
											for (i4 = 1, limit42 = C1i; i4 <= limit42; i4++)
											{
												cond = work[i3, i4] == 0d;
												if (cond)
												{

												}
												else
												{
													rowIndex = i4 + endShift;
													x = x + work[i3, i4] * endValues[(int)Math.Round(rowIndex), 1];
													y = y + work[i3, i4] * endValues[(int)Math.Round(rowIndex), 2];
													z = z + work[i3, i4] * endValues[(int)Math.Round(rowIndex), 3];
												}
											}
											// B37cEC3() runs for every combination row, filtered
											// or drawn, with NoBa set to the bar's section. CoVed,
											// CoNed and CoMed are read after the call.
											NoBa = TB1[i1];
											B37cEC3();
											x1 = x / (areas[i1] * 100d);
											cond = x1 < 0d;
											if (cond)
												x2 = -x1;
											else
											{
												x2 = x1;
											}
											y1 = z / (moduli[i1] * 100d);
											cond = y1 < 0d;
											if (cond)
												y2 = -y1;
											else
											{
												y2 = y1;
											}
											z1 = x2 + y2;
											// An Afi[4] of 1 lists every row. Otherwise, outside
											// TypCal 2, a row is skipped when n+nf is below
											// Afi[4]; when Ec3 is 1, it is skipped when the
											// largest of CoVed, CoNed and CoMed is below Afi[4].
											cond = Afi[4] == 1d;
											if (cond)
											{

											}
											else
											{
												cond = !(TypCal == 2) & z1 < Afi[4];
												if (cond)
													continue;
												cond = Ec3 == 1d;
												if (cond)
												{
													q = Math.Max(CoVed, CoNed);
													qq = Math.Max(q, CoMed);
													cond = qq < Afi[4];
													if (cond)
														continue;
												}
											}
											Rp = Rp + 1;
											cond = Reprendre < Rp;
											if (cond)
											{
												e.Graphics.DrawString(Libe[1], smallFont, Brushes.Black, col1 - 35, posY);
												e.Graphics.DrawString(Conversions.ToString(i1), smallFont, Brushes.Black, col1, posY);
												e.Graphics.DrawString(Libe[2], smallFont, Brushes.Black, col2 - 35, posY);
												e.Graphics.DrawString(Conversions.ToString(BB1[i1, i2]), smallFont, Brushes.Black, col2, posY);
												e.Graphics.DrawString(Libe[3], smallFont, Brushes.Black, col3 - 35, posY);
												e.Graphics.DrawString(Conversions.ToString(i3), smallFont, Brushes.Black, col3, posY);
												// With Ec3 equal to 1, the row shows N, T and M,
												// each followed by its coefficient, in bold when the
												// coefficient is 1 or more.
												cond = Ec3 == 1d;
												if (cond)
												{
													Qdo = "CL" + Conversions.ToString(ClasseEc3);
													Qdo = Qdo + "  T " + Conversions.ToString(CoVed) + "  N " + Conversions.ToString(CoNed) + "  M";
													cond = !(Ved2 == 0d);
													if (cond)
														Qdo = Qdo + "+T";
													cond = !(Ned2 == 0d);
													if (cond)
														Qdo = Qdo + "+N";
													Qdo = Qdo + " " + Conversions.ToString(CoMed);
													cond = C1i > 4;
													if (cond)
														Qdo = Qdo + " (CM66 " + Conversions.ToString(Math.Round(z1, 1)) + ")";
													e.Graphics.DrawString(Libe[4], smallFont, Brushes.Black, col4 - 30, posY);
													e.Graphics.DrawString(Strings.Format(x, "#0"), smallFont, Brushes.Black, col4, posY);
													cond = CoNed < 1d;
													if (cond)
														e.Graphics.DrawString(Conversions.ToString(CoNed), smallFont, Brushes.Black, col4 + 50, posY);
													else
													{
														e.Graphics.DrawString(Conversions.ToString(CoNed), smallBoldFont, Brushes.Black, col4 + 50, posY);
													}
													e.Graphics.DrawString(Libe[5], smallFont, Brushes.Black, col6 - 30, posY);
													e.Graphics.DrawString(Strings.Format(y, "#0"), smallFont, Brushes.Black, col6, posY);
													cond = CoVed < 1d;
													if (cond)
														e.Graphics.DrawString(Conversions.ToString(CoVed), smallFont, Brushes.Black, col6 + 50, posY);
													else
													{
														e.Graphics.DrawString(Conversions.ToString(CoVed), smallBoldFont, Brushes.Black, col6 + 50, posY);
													}
													e.Graphics.DrawString(Libe[6], smallFont, Brushes.Black, col8 - 35, posY);
													e.Graphics.DrawString(Strings.Format(z / 100d, "#0"), smallFont, Brushes.Black, col8, posY);
													cond = CoMed < 1d;
													if (cond)
														e.Graphics.DrawString(Conversions.ToString(CoMed), smallFont, Brushes.Black, col8 + 50, posY);
													else
													{
														e.Graphics.DrawString(Conversions.ToString(CoMed), smallBoldFont, Brushes.Black, col8 + 50, posY);
													}
												}
												else
												{
													e.Graphics.DrawString(Libe[4], smallFont, Brushes.Black, col4 - 30, posY);
													e.Graphics.DrawString(Strings.Format(x, "#0"), smallFont, Brushes.Black, col4, posY);
													e.Graphics.DrawString(Libe[7], smallFont, Brushes.Black, col5 - 10, posY);
													e.Graphics.DrawString(Strings.Format(x1, "#0.00"), smallFont, Brushes.Black, col5, posY);
													e.Graphics.DrawString(Libe[5], smallFont, Brushes.Black, col6 - 30, posY);
													e.Graphics.DrawString(Strings.Format(y, "#0"), smallFont, Brushes.Black, col6, posY);
													e.Graphics.DrawString(Libe[6], smallFont, Brushes.Black, col7 - 35, posY);
													e.Graphics.DrawString(Strings.Format(z / 100d, "#0"), smallFont, Brushes.Black, col7, posY);
													e.Graphics.DrawString(Libe[8], smallFont, Brushes.Black, col8 - 15, posY);
													e.Graphics.DrawString(Strings.Format(y1, "#0.00"), smallFont, Brushes.Black, col8, posY);
													e.Graphics.DrawString(Libe[9], smallFont, Brushes.Black, col9 - 55, posY);
													// Otherwise n+nf is compared with CR1 column 12 of
													// the bar's section, the second value of the ELAST.
													// column. At or above that limit, the total prints
													// in bold followed by "> " and the limit.
													cond = z1 < CR1[(int)Math.Round(TB1[i1]), 12];
													if (cond)
														e.Graphics.DrawString(Strings.Format(z1, "#0.00"), smallFont, Brushes.Black, col9, posY, rightAlign);
													else
													{
														e.Graphics.DrawString(Strings.Format(z1, "#0.00"), smallBoldFont, Brushes.Black, col9, posY, rightAlign);
														Qdo = "  > " + Conversions.ToString(CR1[(int)Math.Round(TB1[i1]), 12]);
														e.Graphics.DrawString(Qdo, smallBoldFont, Brushes.Black, col9, posY);
													}
												}
												for (jj = 1; jj <= 20; jj++)
													Libe[jj] = "";
												posY = posY + lineStep;
												cond = posY > 1040;
												if (cond)
												{
													Reprendre = Rp;
													Page = Page + 1;
													e.HasMorePages = true;
													Rp = 0;
													return;
												}
											}
										}
									}
									Rp = Rp + 1;
									cond = Reprendre < Rp;
									if (cond)
										posY = posY + lineStep;
								}
							}
							// Footer of the last listing page; this path leaves HasMorePages
							// unset, so printing stops after it.
							e.Graphics.DrawString("FIN listing CALCULS", footFont, Brushes.Black, marginX, 1080f);
							Ncc = 0;
						}
					}
				}
			}
			// Rp returns to 0 so the next call replays its count from the start; the drawing-page
			// branch also ends here.
			Rp = 0;
		}
	}
}
