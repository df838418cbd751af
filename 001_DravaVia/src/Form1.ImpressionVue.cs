/*
 * Prints one page of a drawing: an optional title block with a logo, then either the current view
 * or, in composition mode, each stored view in turn on the same page. For each view it restores
 * the saved page extents, derives the pixels-per-millimetre ratio and the view's right and bottom
 * edges, and sets an optional clip. It then runs regenere, the optional grille and epure, and
 * draws the records left in LigneP, IPolyg and LigneC. Layers are drawn in a fixed order so later
 * ones sit on top: plain lines, polygons, thick lines, dotted shared edges, dash-dot lines, then
 * haloed texts. Nearly all state is form fields shared with those routines, and e.HasMorePages is
 * never set, so all views land on one page.
 */
using System;
using System.Drawing;
using System.Drawing.Printing;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
	public partial class Form1 : global::System.Windows.Forms.Form
	{
		/// <summary>
		/// In composition mode the do-while below walks every stored view within this single call,
		/// and returns from inside the loop after the last one with PassCompo back at 0.
		/// </summary>
		private void PrintDocument1_PrintPage(object sender, global::System.Drawing.Printing.PrintPageEventArgs e)
		{
			int errorLine = 0;
			// 3.937 equals 100/25.4, the number of hundredths of an inch in a millimetre, which is
			// the default unit of a printer Graphics, so millimetre sizes are multiplied by it.
			double mmToPrint = 3.937;
			int boxHeight;
			int boxWidth;
			// pen draws the title block grid at width 1, pen2 the thin frame round the version
			// cell, and pen3 the dashed frame that marks the clip area.
			Pen pen = new Pen(Color.Black, 1f);
			Pen pen2 = new Pen(Color.Black, 0.5f);
			Pen pen3 = new Pen(Color.Black, 0.5f);
			pen3.DashPattern = TraitMixte;
			// Any clip is cleared first, then a 20-unit horizontal and an 8-unit vertical stroke
			// are drawn from the graphics origin.
			e.Graphics.ResetClip();
			e.Graphics.DrawLine(new Pen(Color.Black, 1f), 0, 0, 20, 0);
			e.Graphics.DrawLine(new Pen(Color.Black, 1f), 0, 0, 0, 8);
			// The title block is drawn only when Typecartouche is 1 and PassCompo is 0; it is
			// drawn before the view loop, so it appears at most once per call.
			if (Typecartouche == 1 & PassCompo == 0d)
			{
				int margin = 2;
				// The scaled values are written back into posicaX and posicay, so from here on
				// they hold print units. For example, 10 mm gives 10 × 3.937 = 39.37, which rounds
				// to 39.
				posicaX = (int)Math.Round(posicaX * mmToPrint);
				posicay = (int)Math.Round(posicay * mmToPrint);
				// The block is 270 × 16 mm, which gives 1063 × 63 units.
				boxWidth = (int)Math.Round(270.0 * mmToPrint);
				boxHeight = (int)Math.Round(16.0 * mmToPrint);
				e.Graphics.DrawRectangle(pen, posicaX, posicay, boxWidth, boxHeight);
				// Three columns are laid out. The left 70 mm holds the logo, BWecole lies 70 mm in
				// from the right edge, and the middle part is split at BWprof. With posicaX = 39,
				// BWgene = 39 + 275.59 → 315 and BWecole = 39 + 1063 − 275.59 → 826.
				int BWgene = (int)Math.Round((double)posicaX + 70.0 * mmToPrint);
				int yTop = posicay;
				int HyCDT = posicay + boxHeight;
				e.Graphics.DrawLine(pen, BWgene, yTop, BWgene, HyCDT);
				int BWecole = (int)Math.Round((double)posicaX + (double)boxWidth - 70.0 * mmToPrint);
				e.Graphics.DrawLine(pen, BWecole, yTop, BWecole, HyCDT);
				// BWeleve is 6 mm below the top edge and separates the title strip from the lower
				// cells. With posicay = 39 it is 39 + 23.62 → 63.
				int BWeleve = (int)Math.Round((double)posicay + 6.0 * mmToPrint);
				// Math.Round rounds halves to even, so (315 + 826) / 2 = 570.5 gives 570.
				int BWprof = (int)Math.Round((double)(BWgene + BWecole) / 2.0);
				e.Graphics.DrawLine(pen, BWprof, BWeleve, BWprof, HyCDT);
				e.Graphics.DrawLine(pen, BWgene, BWeleve, posicaX + boxWidth, BWeleve);
				// BWdate lies 20 mm from the right edge (1023 in the example), and BYdate is
				// halfway between BWeleve and the bottom: (102 + 63) / 2 = 82.5, which gives 82.
				int BWdate = (int)Math.Round((double)posicaX + (double)boxWidth - 20.0 * mmToPrint);
				int BYdate = (int)Math.Round((double)(HyCDT + BWeleve) / 2.0);
				e.Graphics.DrawLine(pen, BWdate, BWeleve, BWdate, HyCDT);
				e.Graphics.DrawLine(pen, BWecole, BYdate, BWdate, BYdate);
				// Texts are placed from the grid values above with small offsets in units of
				// margin (2 units), so moving a grid line moves its texts with it.
				e.Graphics.DrawString("    Atomcad", new Font("Arial", 8f), Brushes.Black, (float)BWdate, (float)(BWeleve + margin + margin));
				e.Graphics.DrawString("     v." + Module1.NomVersion, new Font("Arial", 8f), Brushes.Black, (float)BWdate, (float)BYdate);
				e.Graphics.DrawString(" " + Module1.Tnom1, new Font("Arial", 10f), Brushes.Black, (float)BWgene, (float)(BWeleve + margin));
				e.Graphics.DrawString(" " + Module1.Tville1, new Font("Arial", 10f), Brushes.Black, (float)BWgene, (float)BYdate);
				e.Graphics.DrawString(" " + Module1.Tref[1], new Font("Arial", 10f), Brushes.Black, (float)BWprof, (float)(BWeleve + margin * 5));
				// CompareString treats null as an empty string, so a null or empty Tdate1 prints
				// the current date and time instead.
				if (Operators.CompareString(Module1.Tdate1, "", false) == 0)
				{
					DateTime printDate = DateTime.Now;
					e.Graphics.DrawString(" Le " + Conversions.ToString(printDate), new Font("Arial", 10f), Brushes.Black, (float)BWecole, (float)(BWeleve + margin));
				}
				else
				{
					e.Graphics.DrawString(" Le " + Module1.Tdate1, new Font("Arial", 10f), Brushes.Black, (float)BWecole, (float)(BWeleve + margin));
				}
				// The scale line is skipped for 3D views. For example, EchSous1 = 200 gives q =
				// 100 / 200 = 0.5 cm per metre, rounded to one decimal.
				if (Operators.CompareString(typdess, "3D", false) != 0)
				{
					q = Math.Round(100.0 / EchSous1, 1);
					e.Graphics.DrawString(" Ech. 1/" + Conversions.ToString(EchSous1) + "  (" + Conversions.ToString(q) + " cm/m )   -  " + FormatPrint, new Font("Arial", 10f), Brushes.Black, (float)BWecole, (float)(BYdate + margin));
				}
				// A null or empty Noplan prints only Taff1; otherwise the plan number is appended.
				if (Operators.CompareString(Noplan, null, false) == 0)
				{
					Qdo = Module1.Taff1;
				}
				else
				{
					Qdo = Module1.Taff1 + "  -  plan n° " + Noplan;
				}
				e.Graphics.DrawString(" " + Qdo, new Font("Arial", 12f), Brushes.Black, (float)BWecole, (float)(yTop + margin));
				e.Graphics.DrawString(" " + Labelcartouche, new Font("Arial", 12f, FontStyle.Bold), Brushes.Black, (float)BWgene, (float)(yTop + margin));
				// The frame sits 2 units inside the cell to the right of BWdate and below BWeleve
				// on every side.
				int frameWidth = posicaX + boxWidth - BWdate - 4;
				int frameHeight = HyCDT - BWeleve - 4;
				e.Graphics.DrawRectangle(pen2, BWdate + 2, BWeleve + 2, frameWidth, frameHeight);
				// The logo fills the left 70 mm column minus a 2-unit margin on each side.
				int logoWidth = (int)Math.Round(70.0 * mmToPrint - 4.0);
				int logoHeight = boxHeight - 4;
				try
				{
					// Backslashes in the path are turned into forward slashes. Any failure to load
					// or draw shows a message, and the page continues without a logo.
					Image image = Image.FromFile((Module1.dossinstal + "\\logoatomcad.bmp").Replace("\\", "/"));
					Point topLeft = new Point(posicaX + 2, posicay + 2);
					Point topRight = new Point(posicaX + 2 + logoWidth, posicay + 2);
					Point bottomLeft = new Point(posicaX + 2, posicay + 2 + logoHeight);
					// With three points, DrawImage maps the image to the upper-left, upper-right
					// and lower-left corners, so the bitmap is stretched to logoWidth ×
					// logoHeight.
					e.Graphics.DrawImage(image, new Point[]
					{
						topLeft,
						topRight,
						bottomLeft
					});
				}
				catch (global::System.Exception ex)
				{
					ProjectData.SetProjectError(ex, errorLine);
					Interaction.MsgBox("Il n'y a pas de LOGO 'logoatomcad.bmp' ", MsgBoxStyle.OkOnly, "Atomcad");
					ProjectData.ClearProjectError();
				}
			}
			// Composition starts from view 0 on each call, so a reprint walks the list from the
			// beginning.
			if (ImprCompo == 1d)
			{
				PassCompo = 0d;
				Icompo = 0;
			}
			// When ImprCompo is not 1, the body runs once for the current view only.
			do
			{
				if (ImprCompo == 1d)
				{
					// Once Icompo has reached NmemCo, the method returns. With NmemCo = 3, passes
					// load views 1, 2 and 3, and the fourth pass returns; with NmemCo = 0 nothing
					// is drawn.
					if (Icompo == NmemCo)
					{
						PassCompo = 0d;
						return;
					}
					PassCompo = 1d;
					Icompo++;
					// Ncompo selects the row of MemCo and Icompo the view within it. LiMemDo,
					// LiMemImprime and SR77a run only after both fields are set.
					MemVue = MemCo[(int)Math.Round((double)Ncompo), Icompo];
					MemVueImpr = MemCo[(int)Math.Round((double)Ncompo), Icompo];
					LiMemDo();
					LiMemImprime();
					SR77a();
				}
				// The extents are reset from the saved copies at the start of each view, so every
				// view is scaled from the same page values.
				Xtotmm = Xtotmmsos;
				Module1.Xtotpix = Xtotpixsos;
				Module1.Ytotpix = Ytotpixsos;
				// rapix is pixels per millimetre. For example, 1000 pixels over 200 mm gives 5,
				// and every per-type ratio is set to the same value.
				rapix = (double)Module1.Xtotpix / Xtotmm;
				rapixP = rapix;
				rapixQ = rapix;
				rapixL = rapix;
				rapixT = rapix;
				rapixS = rapix;
				// Only the active drawing type gets new extents. Its right edge is left + Xtotmm,
				// and its bottom edge keeps the pixel aspect ratio: with Xtotmm = 200, Xtotpix =
				// 1000 and Ytotpix = 700, bottom = top − 140.
				if (Operators.CompareString(typdess, "PLAN", false) == 0)
				{
					XgmmP = XgmmP;
					XdmmP = Xtotmm + XgmmP;
					YhmmP = YhmmP;
					YbmmP = YhmmP - Xtotmm * ((double)Module1.Ytotpix / (double)Module1.Xtotpix);
				}
				if (Operators.CompareString(typdess, "QQ", false) == 0)
				{
					XgmmQ = XgmmQ;
					XdmmQ = Xtotmm + XgmmQ;
					YhmmQ = YhmmQ;
					YbmmQ = YhmmQ - Xtotmm * ((double)Module1.Ytotpix / (double)Module1.Xtotpix);
				}
				if (Operators.CompareString(typdess, "LONG", false) == 0)
				{
					XgmmL = XgmmL;
					XdmmL = Xtotmm + XgmmL;
					YhmmL = YhmmL;
					YbmmL = YhmmL - Xtotmm * ((double)Module1.Ytotpix / (double)Module1.Xtotpix);
				}
				if (Operators.CompareString(typdess, "TRANS", false) == 0)
				{
					XgmmT = XgmmT;
					XdmmT = Xtotmm + XgmmT;
					YhmmT = YhmmT;
					YbmmT = YhmmT - Xtotmm * ((double)Module1.Ytotpix / (double)Module1.Xtotpix);
				}
				if (Operators.CompareString(typdess, "3D", false) == 0)
				{
					XgmmS = XgmmS;
					XdmmS = Xtotmm + XgmmS;
					YhmmS = YhmmS;
					YbmmS = YhmmS - Xtotmm * ((double)Module1.Ytotpix / (double)Module1.Xtotpix);
				}
				// The clip corner converts from drawing millimetres, where y grows upward, to
				// pixels, where y grows downward. This is why x subtracts the left edge while y
				// subtracts from the top edge.
				if (Cliping == 1)
				{
					if (Operators.CompareString(typdess, "PLAN", false) == 0)
					{
						// With XgmmP = 0, cliX1mm = 20 and rapix = 5, cliX1i = 100. If typdess
						// matches none of these branches, the previous cliX1i and cliY1i are kept.
						cliX1i = (int)Math.Round(-XgmmP * rapix + cliX1mm * rapix);
						cliY1i = (int)Math.Round(YhmmP * rapix - cliY1mm * rapix);
					}
					if (Operators.CompareString(typdess, "LONG", false) == 0)
					{
						cliX1i = (int)Math.Round(-XgmmL * rapix + cliX1mm * rapix);
						cliY1i = (int)Math.Round(YhmmL * rapix - cliY1mm * rapix);
					}
					if (Operators.CompareString(typdess, "TRANS", false) == 0)
					{
						cliX1i = (int)Math.Round(-XgmmT * rapix + cliX1mm * rapix);
						cliY1i = (int)Math.Round(YhmmT * rapix - cliY1mm * rapix);
					}
					if (Operators.CompareString(typdess, "3D", false) == 0)
					{
						cliX1i = (int)Math.Round(-XgmmS * rapix + cliX1mm * rapix);
						cliY1i = (int)Math.Round(YhmmS * rapix - cliY1mm * rapix);
					}
					if (Operators.CompareString(typdess, "QQ", false) == 0)
					{
						cliX1i = (int)Math.Round(-XgmmQ * rapix + cliX1mm * rapix);
						cliY1i = (int)Math.Round(YhmmQ * rapix - cliY1mm * rapix);
					}
					// cliX2mm and cliY2mm are scaled without any origin offset because the
					// Rectangle takes them as width and height, not as a second corner.
					cliX2i = (int)Math.Round(cliX2mm * rapix);
					cliY2i = (int)Math.Round(cliY2mm * rapix);
					Rectangle clipRect = new Rectangle(cliX1i, cliY1i, cliX2i, cliY2i);
					e.Graphics.SetClip(clipRect);
					// Inside checked, an overflow in the 1-unit inset arithmetic throws
					// OverflowException instead of wrapping around.
					checked
					{
						e.Graphics.DrawRectangle(pen3, cliX1i + 1, cliY1i + 1, cliX2i - 2, cliY2i - 2);
					}
				}
				// The counts are zeroed after regenere() and before grille() and epure(). The
				// loops below then read them as the numbers of line, polygon and text records to
				// print.
				regenere();
				LigneP1 = 0.0;
				LigneC1 = 0.0;
				IPolyg1 = 0;
				LigneS1 = 0.0;
				if (GrillePrint == 1)
				{
					grille();
				}
				epure();
				// This first pass draws every line record. LigneP columns are: 1 colour, 2–5 end
				// points, 6 line type, 7 width code, 8 end-circle flag, 9 thick-overlay code.
				int lastLine = (int)Math.Round(LigneP1);
				for (i = 1; i <= lastLine; i++)
				{
					coul = (int)Math.Round(LigneP[i, 1]);
					x1p = (int)Math.Round(LigneP[i, 2]);
					y1p = (int)Math.Round(LigneP[i, 3]);
					x2p = (int)Math.Round(LigneP[i, 4]);
					y2p = (int)Math.Round(LigneP[i, 5]);
					TypeLigne = LigneP[i, 6];
					EpLigne = LigneP[i, 7];
					Style1Cote = (int)Math.Round(LigneP[i, 8]);
					// Width code 1 becomes 0.5 and code 2 becomes 1.5; any other value is used
					// directly as the pen width.
					if (EpLigne == 1d)
					{
						EpLigne = 0.5;
					}
					else
					{
						if (EpLigne == 2d)
						{
							EpLigne = 1.5;
						}
					}
					// coul must be a valid row of rgbstand. The RGB values are used only when
					// PrintCouleur is 1; otherwise lines print in black.
					rb1 = (int)Math.Round(rgbstand[coul, 1]);
					rb2 = (int)Math.Round(rgbstand[coul, 2]);
					rb3 = (int)Math.Round(rgbstand[coul, 3]);
					if (PrintCouleur == 1d)
					{
						myPen = new Pen(Color.FromArgb(rb1, rb2, rb3), (float)EpLigne);
					}
					else
					{
						myPen = new Pen(Color.Black, (float)EpLigne);
					}
					myPen.DashStyle = global::System.Drawing.Drawing2D.DashStyle.Solid;
					if (TypeLigne == 2d)
					{
						myPen.DashPattern = TraitMixte;
					}
					e.Graphics.DrawLine(myPen, x1p, y1p, x2p, y2p);
					// End circles have diameter TailleS1 × ZoomTxt × ZoomTxt2 × RatioBase, at
					// least 1, and are drawn at both ends of the line.
					if (Style1Cote == 1)
					{
						TailleS10 = TailleS1;
						TailleS10 = (int)Math.Round((double)TailleS10 * ZoomTxt * ZoomTxt2 * RatioBase);
						xp = (int)Math.Round((double)x1p - (double)TailleS10 / 2.0);
						yp = (int)Math.Round((double)y1p - (double)TailleS10 / 2.0);
						if (TailleS10 < 1)
						{
							TailleS10 = 1;
						}
						e.Graphics.DrawArc(myPen, xp, yp, TailleS10, TailleS10, 0, 360);
						xp = (int)Math.Round((double)x2p - (double)TailleS10 / 2.0);
						yp = (int)Math.Round((double)y2p - (double)TailleS10 / 2.0);
						e.Graphics.DrawArc(myPen, xp, yp, TailleS10, TailleS10, 0, 360);
					}
				}
				// IPolyg is a flat array of 50-slot records. Slots 1–4 hold the vertex count, fill
				// colour, outline-only flag and bar colour; slots 5–10 are skipped; slots 11–50
				// hold 20 (x, y) pairs.
				if (IPolyg1 != 0)
				{
					Nq = 0;
					Npointi = 0;
					int lastPolygon = IPolyg1;
					for (i1 = 1; i1 <= lastPolygon; i1++)
					{
						Pg3d1 = (int)Math.Round(IPolyg[Nq + 1]);
						coul = (int)Math.Round(IPolyg[Nq + 2]);
						FillEdge = (int)Math.Round(IPolyg[Nq + 3]);
						coulBarre = (int)Math.Round(IPolyg[Nq + 4]);
						Nq += 10;
						j = 1;
						// All 20 pairs are always read, whatever the vertex count. For example,
						// the second polygon starts at Nq = 50: its header is slots 51–54 and its
						// coordinates are slots 61–100.
						do
						{
							Nq++;
							py[j, 1] = IPolyg[Nq];
							Nq++;
							py[j, 2] = IPolyg[Nq];
							j++;
						}
						while (j <= 20);
						rb1 = (int)Math.Round(rgbstand[coul, 1]);
						rb2 = (int)Math.Round(rgbstand[coul, 2]);
						rb3 = (int)Math.Round(rgbstand[coul, 3]);
						// When CheckBox25 is ticked, every polygon is filled white instead of with
						// its colour.
						if (!CheckBox25.Checked)
						{
							PlumeFill = new SolidBrush(Color.FromArgb(rb1, rb2, rb3));
						}
						else
						{
							PlumeFill = new SolidBrush(Color.White);
						}
						// In colour mode the bar pen uses coulBarre's colour at width 1, otherwise
						// black at 0.7. CheckBox40 forces black at 0.5 even in colour mode.
						if (coulBarre != 0)
						{
							rb1 = (int)Math.Round(rgbstand[coulBarre, 1]);
							rb2 = (int)Math.Round(rgbstand[coulBarre, 2]);
							rb3 = (int)Math.Round(rgbstand[coulBarre, 3]);
							if (PrintCouleur == 1d)
							{
								PlumeBarre = new Pen(Color.FromArgb(rb1, rb2, rb3), 1f);
							}
							else
							{
								PlumeBarre = new Pen(Color.Black, 0.7f);
							}
							bool thinBars = CheckBox40.Checked;
							if (thinBars)
							{
								PlumeBarre = new Pen(Color.Black, 0.5f);
							}
						}
						// rb1–rb3 still hold coulBarre's RGB when coulBarre is nonzero, and the
						// fill colour's RGB otherwise. The edge pen therefore takes its colour
						// from whichever was looked up last.
						if (PrintCouleur == 1d)
						{
							PlumeEdge = new Pen(Color.FromArgb(rb1, rb2, rb3), 1f);
						}
						else
						{
							PlumeEdge = new Pen(Color.Black, 0.7f);
						}
						// Outline-only polygons draw each edge i → i+1, then close from the last
						// vertex back to the first; they get no fill and no bar outline.
						if (FillEdge == 1)
						{
							int lastEdge = Pg3d1 - 1;
							for (i = 1; i <= lastEdge; i++)
							{
								x1p = (int)Math.Round(py[i, 1]);
								y1p = (int)Math.Round(py[i, 2]);
								x2p = (int)Math.Round(py[i + 1, 1]);
								y2p = (int)Math.Round(py[i + 1, 2]);
								e.Graphics.DrawLine(PlumeEdge, x1p, y1p, x2p, y2p);
							}
							x1p = (int)Math.Round(py[Pg3d1, 1]);
							y1p = (int)Math.Round(py[Pg3d1, 2]);
							x2p = (int)Math.Round(py[1, 1]);
							y2p = (int)Math.Round(py[1, 2]);
							e.Graphics.DrawLine(PlumeEdge, x1p, y1p, x2p, y2p);
						}
						else
						{
							PointF vertex1 = new PointF((float)py[1, 1], (float)py[1, 2]);
							PointF vertex2 = new PointF((float)py[2, 1], (float)py[2, 2]);
							PointF vertex3 = new PointF((float)py[3, 1], (float)py[3, 2]);
							PointF vertex4 = new PointF((float)py[4, 1], (float)py[4, 2]);
							PointF vertex5 = new PointF((float)py[5, 1], (float)py[5, 2]);
							PointF vertex6 = new PointF((float)py[6, 1], (float)py[6, 2]);
							PointF vertex7 = new PointF((float)py[7, 1], (float)py[7, 2]);
							PointF vertex8 = new PointF((float)py[8, 1], (float)py[8, 2]);
							PointF vertex9 = new PointF((float)py[9, 1], (float)py[9, 2]);
							PointF vertex10 = new PointF((float)py[10, 1], (float)py[10, 2]);
							PointF vertex11 = new PointF((float)py[11, 1], (float)py[11, 2]);
							PointF vertex12 = new PointF((float)py[12, 1], (float)py[12, 2]);
							PointF vertex13 = new PointF((float)py[13, 1], (float)py[13, 2]);
							PointF vertex14 = new PointF((float)py[14, 1], (float)py[14, 2]);
							PointF vertex15 = new PointF((float)py[15, 1], (float)py[15, 2]);
							PointF vertex16 = new PointF((float)py[16, 1], (float)py[16, 2]);
							PointF vertex17 = new PointF((float)py[17, 1], (float)py[17, 2]);
							PointF vertex18 = new PointF((float)py[18, 1], (float)py[18, 2]);
							PointF vertex19 = new PointF((float)py[19, 1], (float)py[19, 2]);
							PointF vertex20 = new PointF((float)py[20, 1], (float)py[20, 2]);
							// Each case fills the first Pg3d1 vertices, so only 3 to 20 vertices
							// give a fill. Any other count skips the fill but still draws the bar
							// outline.
							int vertexCase = Pg3d1 - 3;
							switch (vertexCase)
							{
							case 0:
							{
								PointF[] points = new PointF[]
								{
									vertex1,
									vertex2,
									vertex3
								};
								e.Graphics.FillPolygon(PlumeFill, points);
								break;
							}
							case 1:
							{
								PointF[] points = new PointF[]
								{
									vertex1,
									vertex2,
									vertex3,
									vertex4
								};
								e.Graphics.FillPolygon(PlumeFill, points);
								break;
							}
							case 2:
							{
								PointF[] points = new PointF[]
								{
									vertex1,
									vertex2,
									vertex3,
									vertex4,
									vertex5
								};
								e.Graphics.FillPolygon(PlumeFill, points);
								break;
							}
							case 3:
							{
								PointF[] points = new PointF[]
								{
									vertex1,
									vertex2,
									vertex3,
									vertex4,
									vertex5,
									vertex6
								};
								e.Graphics.FillPolygon(PlumeFill, points);
								break;
							}
							case 4:
							{
								PointF[] points = new PointF[]
								{
									vertex1,
									vertex2,
									vertex3,
									vertex4,
									vertex5,
									vertex6,
									vertex7
								};
								e.Graphics.FillPolygon(PlumeFill, points);
								break;
							}
							case 5:
							{
								PointF[] points = new PointF[]
								{
									vertex1,
									vertex2,
									vertex3,
									vertex4,
									vertex5,
									vertex6,
									vertex7,
									vertex8
								};
								e.Graphics.FillPolygon(PlumeFill, points);
								break;
							}
							case 6:
							{
								PointF[] points = new PointF[]
								{
									vertex1,
									vertex2,
									vertex3,
									vertex4,
									vertex5,
									vertex6,
									vertex7,
									vertex8,
									vertex9
								};
								e.Graphics.FillPolygon(PlumeFill, points);
								break;
							}
							case 7:
							{
								PointF[] points = new PointF[]
								{
									vertex1,
									vertex2,
									vertex3,
									vertex4,
									vertex5,
									vertex6,
									vertex7,
									vertex8,
									vertex9,
									vertex10
								};
								e.Graphics.FillPolygon(PlumeFill, points);
								break;
							}
							case 8:
							{
								PointF[] points = new PointF[]
								{
									vertex1,
									vertex2,
									vertex3,
									vertex4,
									vertex5,
									vertex6,
									vertex7,
									vertex8,
									vertex9,
									vertex10,
									vertex11
								};
								e.Graphics.FillPolygon(PlumeFill, points);
								break;
							}
							case 9:
							{
								PointF[] points = new PointF[]
								{
									vertex1,
									vertex2,
									vertex3,
									vertex4,
									vertex5,
									vertex6,
									vertex7,
									vertex8,
									vertex9,
									vertex10,
									vertex11,
									vertex12
								};
								e.Graphics.FillPolygon(PlumeFill, points);
								break;
							}
							case 10:
							{
								PointF[] points = new PointF[]
								{
									vertex1,
									vertex2,
									vertex3,
									vertex4,
									vertex5,
									vertex6,
									vertex7,
									vertex8,
									vertex9,
									vertex10,
									vertex11,
									vertex12,
									vertex13
								};
								e.Graphics.FillPolygon(PlumeFill, points);
								break;
							}
							case 11:
							{
								PointF[] points = new PointF[]
								{
									vertex1,
									vertex2,
									vertex3,
									vertex4,
									vertex5,
									vertex6,
									vertex7,
									vertex8,
									vertex9,
									vertex10,
									vertex11,
									vertex12,
									vertex13,
									vertex14
								};
								e.Graphics.FillPolygon(PlumeFill, points);
								break;
							}
							case 12:
							{
								PointF[] points = new PointF[]
								{
									vertex1,
									vertex2,
									vertex3,
									vertex4,
									vertex5,
									vertex6,
									vertex7,
									vertex8,
									vertex9,
									vertex10,
									vertex11,
									vertex12,
									vertex13,
									vertex14,
									vertex15
								};
								e.Graphics.FillPolygon(PlumeFill, points);
								break;
							}
							case 13:
							{
								PointF[] points = new PointF[]
								{
									vertex1,
									vertex2,
									vertex3,
									vertex4,
									vertex5,
									vertex6,
									vertex7,
									vertex8,
									vertex9,
									vertex10,
									vertex11,
									vertex12,
									vertex13,
									vertex14,
									vertex15,
									vertex16
								};
								e.Graphics.FillPolygon(PlumeFill, points);
								break;
							}
							case 14:
							{
								PointF[] points = new PointF[]
								{
									vertex1,
									vertex2,
									vertex3,
									vertex4,
									vertex5,
									vertex6,
									vertex7,
									vertex8,
									vertex9,
									vertex10,
									vertex11,
									vertex12,
									vertex13,
									vertex14,
									vertex15,
									vertex16,
									vertex17
								};
								e.Graphics.FillPolygon(PlumeFill, points);
								break;
							}
							case 15:
							{
								PointF[] points = new PointF[]
								{
									vertex1,
									vertex2,
									vertex3,
									vertex4,
									vertex5,
									vertex6,
									vertex7,
									vertex8,
									vertex9,
									vertex10,
									vertex11,
									vertex12,
									vertex13,
									vertex14,
									vertex15,
									vertex16,
									vertex17,
									vertex18
								};
								e.Graphics.FillPolygon(PlumeFill, points);
								break;
							}
							case 16:
							{
								PointF[] points = new PointF[]
								{
									vertex1,
									vertex2,
									vertex3,
									vertex4,
									vertex5,
									vertex6,
									vertex7,
									vertex8,
									vertex9,
									vertex10,
									vertex11,
									vertex12,
									vertex13,
									vertex14,
									vertex15,
									vertex16,
									vertex17,
									vertex18,
									vertex19
								};
								e.Graphics.FillPolygon(PlumeFill, points);
								break;
							}
							case 17:
							{
								PointF[] points = new PointF[]
								{
									vertex1,
									vertex2,
									vertex3,
									vertex4,
									vertex5,
									vertex6,
									vertex7,
									vertex8,
									vertex9,
									vertex10,
									vertex11,
									vertex12,
									vertex13,
									vertex14,
									vertex15,
									vertex16,
									vertex17,
									vertex18,
									vertex19,
									vertex20
								};
								e.Graphics.FillPolygon(PlumeFill, points);
								break;
							}
							}
							// The bar outline uses the same edge order as the outline-only branch.
							// Each edge can also be recorded in Pointi as x1, y1, x2, y2 and
							// colour for the dotted pass.
							if (coulBarre != 0)
							{
								int lastBar = Pg3d1 - 1;
								for (i = 1; i <= lastBar; i++)
								{
									x1p = (int)Math.Round(py[i, 1]);
									y1p = (int)Math.Round(py[i, 2]);
									x2p = (int)Math.Round(py[i + 1, 1]);
									y2p = (int)Math.Round(py[i + 1, 2]);
									e.Graphics.DrawLine(PlumeBarre, x1p, y1p, x2p, y2p);
									// Edges are recorded only when FullPex is 1, the view is not
									// 3D, PointiNON and PasPointi are 0, and fewer than 29900
									// edges are stored; edges past that limit are drawn but not
									// recorded.
									if (FullPex == 1 & Operators.CompareString(typdess, "3D", false) != 0 & PointiNON == 0 & PasPointi == 0 & Npointi < 29900)
									{
										Npointi++;
										Pointi[Npointi, 1] = (double)x1p;
										Pointi[Npointi, 2] = (double)y1p;
										Pointi[Npointi, 3] = (double)x2p;
										Pointi[Npointi, 4] = (double)y2p;
										Pointi[Npointi, 5] = (double)coulBarre;
									}
								}
								x1p = (int)Math.Round(py[Pg3d1, 1]);
								y1p = (int)Math.Round(py[Pg3d1, 2]);
								x2p = (int)Math.Round(py[1, 1]);
								y2p = (int)Math.Round(py[1, 2]);
								e.Graphics.DrawLine(PlumeBarre, x1p, y1p, x2p, y2p);
								if (FullPex == 1 & Operators.CompareString(typdess, "3D", false) != 0 & PointiNON == 0 & PasPointi == 0 & Npointi < 29900)
								{
									Npointi++;
									Pointi[Npointi, 1] = (double)x1p;
									Pointi[Npointi, 2] = (double)y1p;
									Pointi[Npointi, 3] = (double)x2p;
									Pointi[Npointi, 4] = (double)y2p;
									Pointi[Npointi, 5] = (double)coulBarre;
								}
							}
						}
					}
				}
				// Lines with a nonzero column 9 are drawn again above the polygons. Column 9's
				// code 1 or 2 gives width 0.5 or 1.5, and any other nonzero value keeps column 7's
				// raw width; no end circles are drawn here.
				int lastThickLine = (int)Math.Round(LigneP1);
				for (i = 1; i <= lastThickLine; i++)
				{
					if (LigneP[i, 9] != 0d)
					{
						coul = (int)Math.Round(LigneP[i, 1]);
						x1p = (int)Math.Round(LigneP[i, 2]);
						y1p = (int)Math.Round(LigneP[i, 3]);
						x2p = (int)Math.Round(LigneP[i, 4]);
						y2p = (int)Math.Round(LigneP[i, 5]);
						TypeLigne = LigneP[i, 6];
						EpLigne = LigneP[i, 7];
						if (LigneP[i, 9] == 1d)
						{
							EpLigne = 0.5;
						}
						if (LigneP[i, 9] == 2d)
						{
							EpLigne = 1.5;
						}
						rb1 = (int)Math.Round(rgbstand[coul, 1]);
						rb2 = (int)Math.Round(rgbstand[coul, 2]);
						rb3 = (int)Math.Round(rgbstand[coul, 3]);
						if (PrintCouleur == 1d)
						{
							myPen = new Pen(Color.FromArgb(rb1, rb2, rb3), (float)EpLigne);
						}
						else
						{
							myPen = new Pen(Color.Black, (float)EpLigne);
						}
						myPen.DashStyle = global::System.Drawing.Drawing2D.DashStyle.Solid;
						if (TypeLigne == 2d)
						{
							myPen.DashPattern = TraitMixte;
						}
						e.Graphics.DrawLine(myPen, x1p, y1p, x2p, y2p);
					}
				}
				// Stored bar edges are drawn again as 0.5-wide dotted lines using TraitPointi, so
				// outlines stay visible over fills drawn later.
				if (Npointi != 0 & PasPointi == 0)
				{
					Npointi2 = 0;
					int lastHidden = Npointi;
					for (j = 1; j <= lastHidden; j++)
					{
						q = Pointi[j, 5];
						rb1 = (int)Math.Round(rgbstand[(int)Math.Round(q), 1]);
						rb2 = (int)Math.Round(rgbstand[(int)Math.Round(q), 2]);
						rb3 = (int)Math.Round(rgbstand[(int)Math.Round(q), 3]);
						if (PrintCouleur == 1d)
						{
							myPen = new Pen(Color.FromArgb(rb1, rb2, rb3), 0.5f);
						}
						else
						{
							myPen = new Pen(Color.Black, 0.5f);
						}
						myPen.DashPattern = TraitPointi;
						x1p = (int)Math.Round(Pointi[j, 1]);
						y1p = (int)Math.Round(Pointi[j, 2]);
						x2p = (int)Math.Round(Pointi[j, 3]);
						y2p = (int)Math.Round(Pointi[j, 4]);
						int lastStored = Npointi2;
						bool alreadyDrawn = false;
						// An edge is skipped when its reverse has already been drawn, as happens
						// with a side shared by two neighbouring polygons. For example, after
						// (10,20)→(30,40) is drawn, (30,40)→(10,20) is skipped. An edge repeated
						// in the same direction is drawn again.
						for (jj = 1; jj <= lastStored; jj++)
						{
							if (x1p == Pointi2[jj, 3] & y1p == Pointi2[jj, 4] & x2p == Pointi2[jj, 1] & y2p == Pointi2[jj, 2])
							{
								alreadyDrawn = true;
								break;
							}
						}
						if (!alreadyDrawn)
						{
							e.Graphics.DrawLine(myPen, x1p, y1p, x2p, y2p);
							Npointi2++;
							Pointi2[Npointi2, 1] = x1p;
							Pointi2[Npointi2, 2] = y1p;
							Pointi2[Npointi2, 3] = x2p;
							Pointi2[Npointi2, 4] = y2p;
						}
					}
				}
				// Dash-dot lines (type 2) are drawn a second time, with their end circles, so they
				// stay above fills and dotted edges.
				int lastAxisLine = (int)Math.Round(LigneP1);
				for (i = 1; i <= lastAxisLine; i++)
				{
					if (LigneP[i, 6] == 2d)
					{
						coul = (int)Math.Round(LigneP[i, 1]);
						x1p = (int)Math.Round(LigneP[i, 2]);
						y1p = (int)Math.Round(LigneP[i, 3]);
						x2p = (int)Math.Round(LigneP[i, 4]);
						y2p = (int)Math.Round(LigneP[i, 5]);
						TypeLigne = LigneP[i, 6];
						EpLigne = LigneP[i, 7];
						Style1Cote = (int)Math.Round(LigneP[i, 8]);
						if (EpLigne == 1d)
						{
							EpLigne = 0.5;
						}
						else
						{
							if (EpLigne == 2d)
							{
								EpLigne = 1.5;
							}
						}
						rb1 = (int)Math.Round(rgbstand[coul, 1]);
						rb2 = (int)Math.Round(rgbstand[coul, 2]);
						rb3 = (int)Math.Round(rgbstand[coul, 3]);
						if (PrintCouleur == 1d)
						{
							myPen = new Pen(Color.FromArgb(rb1, rb2, rb3), (float)EpLigne);
						}
						else
						{
							myPen = new Pen(Color.Black, (float)EpLigne);
						}
						myPen.DashStyle = global::System.Drawing.Drawing2D.DashStyle.Solid;
						if (TypeLigne == 2d)
						{
							myPen.DashPattern = TraitMixte;
						}
						e.Graphics.DrawLine(myPen, x1p, y1p, x2p, y2p);
						if (Style1Cote == 1)
						{
							TailleS10 = TailleS1;
							TailleS10 = (int)Math.Round((double)TailleS10 * ZoomTxt * ZoomTxt2 * RatioBase);
							xp = (int)Math.Round((double)x1p - (double)TailleS10 / 2.0);
							yp = (int)Math.Round((double)y1p - (double)TailleS10 / 2.0);
							if (TailleS10 < 1)
							{
								TailleS10 = 1;
							}
							e.Graphics.DrawArc(myPen, xp, yp, TailleS10, TailleS10, 0, 360);
							xp = (int)Math.Round((double)x2p - (double)TailleS10 / 2.0);
							yp = (int)Math.Round((double)y2p - (double)TailleS10 / 2.0);
							e.Graphics.DrawArc(myPen, xp, yp, TailleS10, TailleS10, 0, 360);
						}
					}
				}
				// LigneC columns are: 1 colour, 2–3 anchor, 4 text, 5 size, 6 angle in degrees, 7
				// anchor code, 8 circle flag, 10 font flag.
				int lastText = (int)Math.Round(LigneC1);
				for (i = 1; i <= lastText; i++)
				{
					coul = Conversions.ToInteger(LigneC[i, 1]);
					xpm = Conversions.ToInteger(LigneC[i, 2]);
					ypm = Conversions.ToInteger(LigneC[i, 3]);
					LgCotedo = LigneC[i, 4];
					Csize = Conversions.ToInteger(LigneC[i, 5]);
					// The size is scaled by RatioEcri × RatioImprime and kept at least 1, since a
					// Font needs a positive size.
					Csize = (int)Math.Round((double)Csize * RatioEcri * RatioImprime);
					if (Csize < 1)
					{
						Csize = 1;
					}
					Ldir = Conversions.ToDouble(LigneC[i, 6]);
					Lorg = Conversions.ToInteger(LigneC[i, 7]);
					rb1 = (int)Math.Round(rgbstand[coul, 1]);
					rb2 = (int)Math.Round(rgbstand[coul, 2]);
					rb3 = (int)Math.Round(rgbstand[coul, 3]);
					StringFormat stringFormat = new StringFormat();
					// Anchor codes 9 and 30 lay the text out right to left.
					if (Lorg == 9 | Lorg == 30)
					{
						stringFormat.FormatFlags = StringFormatFlags.DirectionRightToLeft;
					}
					SolidBrush textBrush = new SolidBrush(Color.FromArgb(rb1, rb2, rb3));
					SolidBrush haloBrush = new SolidBrush(Color.White);
					if (PrintCouleur == 1d)
					{
						textBrush = new SolidBrush(Color.FromArgb(rb1, rb2, rb3));
					}
					else
					{
						textBrush = new SolidBrush(Color.Black);
					}
					string fontName;
					// A value of 1 in column 10 picks Courier New; otherwise FontEnCours is used.
					if (Conversions.ToDouble(LigneC[i, 10]) == 1d)
					{
						fontName = "Courier New";
					}
					else
					{
						fontName = FontEnCours;
					}
					Font textFont = new Font(fontName, (float)Csize, FontStyle.Regular);
					// The translation below uses xpmLorg and ypmLorg, and reads them only after
					// LorgTexte() has run.
					LorgTexte();
					// A white bold copy is drawn at the anchor and at four diagonal 1-unit
					// offsets. This forms a halo that masks lines under the text.
					textFont = new Font(fontName, (float)Csize, FontStyle.Bold);
					e.Graphics.TranslateTransform((float)xpmLorg, (float)ypmLorg);
					e.Graphics.RotateTransform((float)Ldir);
					e.Graphics.DrawString(LgCotedo, textFont, haloBrush, 0f, 0f, stringFormat);
					e.Graphics.DrawString(LgCotedo, textFont, haloBrush, 1f, 1f, stringFormat);
					e.Graphics.DrawString(LgCotedo, textFont, haloBrush, 1f, -1f, stringFormat);
					e.Graphics.DrawString(LgCotedo, textFont, haloBrush, -1f, 1f, stringFormat);
					e.Graphics.DrawString(LgCotedo, textFont, haloBrush, -1f, -1f, stringFormat);
					// The rotation is undone before the translation, the reverse of how they were
					// applied, which returns the transform to its state before the halo.
					e.Graphics.RotateTransform((float)(-Ldir));
					e.Graphics.TranslateTransform((float)(0 - xpmLorg), (float)(0 - ypmLorg));
					// The regular-weight text is drawn in its colour, or in black when not
					// printing in colour, with the same transform as the halo so it sits centred
					// on it.
					textFont = new Font(fontName, (float)Csize, FontStyle.Regular);
					e.Graphics.TranslateTransform((float)xpmLorg, (float)ypmLorg);
					e.Graphics.RotateTransform((float)Ldir);
					e.Graphics.DrawString(LgCotedo, textFont, textBrush, 0f, 0f, stringFormat);
					e.Graphics.RotateTransform((float)(-Ldir));
					e.Graphics.TranslateTransform((float)(0 - xpmLorg), (float)(0 - ypmLorg));
					// The circle uses the record's colour even when not printing in colour. It is
					// placed from xpm and ypm, not the anchor-adjusted point: Csize 10 gives
					// diameter 22 with its corner at xpm − 10.5 and ypm − 11.
					if (Conversions.ToDouble(LigneC[i, 8]) == 1d)
					{
						myPen = new Pen(Color.FromArgb(rb1, rb2, rb3), 1f);
						TailleS10 = (int)Math.Round((double)Csize * 2.2);
						xp = (int)Math.Round((double)xpm - (double)Csize * 1.05);
						yp = (int)Math.Round((double)ypm - (double)Csize * 1.1);
						if (TailleS10 < 1)
						{
							TailleS10 = 1;
						}
						e.Graphics.DrawArc(myPen, xp, yp, TailleS10, TailleS10, 0, 360);
					}
				}
				// The clip is cleared after each view so the next stored view is not cut by this
				// view's clip rectangle.
				e.Graphics.ResetClip();
			}
			while (ImprCompo == 1d);
		}
	}
}
