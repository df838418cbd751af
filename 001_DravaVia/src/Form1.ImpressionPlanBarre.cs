/*
 * Prints one page for the bar in row Itrip of TriPex. The page holds an optional watermark, a
 * title block with logo and job text, and an elevation view above a plan view of the bar's faces,
 * each with a dimension line, end angle and slope notes and a length. The row is copied into Pex
 * at index Pex1 + 1 and split into the f point table. SRfacesFull or SRfacesLeger then builds the
 * faces, which are painted in descending order of their CouFaces third value. FullPex, typdess and
 * Imprime are switched for printing and restored at the end. EchTra keeps the scale once it is
 * chosen, and a bar too long for the drawing width is drawn twice, clipped to each half, with
 * break marks between.
 */
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Printing;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
	public partial class Form1 : System.Windows.Forms.Form
	{
		/// <summary>
		/// e.HasMorePages is not set here, so each call draws one complete page and the job ends
		/// after it.
		/// </summary>
		private void PrintDocument5_PrintPage(object sender, System.Drawing.Printing.PrintPageEventArgs e)
		{
			int boxWidth;
			int xAfterLogo;
			int xDateCol;
			int xMiddle;
			int xVersionCol;
			int boxHeight;
			int yTop;
			int yBottom;
			int yRow;
			int yHalfRow;
			int dotSize;
			int dotRadius;
			int margin;
			double pixelsPerMm;
			int tickUp;
			int tickDown;
			int xDimRight;
			int xDimLeft;
			DateTime now;
			int titleHeight;
			int titleWidth;
			StringFormat rightToLeft;
			StringFormat vertical;
			Font textFont;
			Font boldFont;
			Font smallFont;
			Pen thickPen;
			Pen thinPen;
			int xRight;
			int xLeft;
			int xCenter;
			int xSectionRight;
			int xSectionLeft;
			int yElevation;
			int yElevationDim;
			int yPlan;
			int yPlanDim;
			int yPlanEnd;
			Point[] logoPoints;
			Point logoBottomLeft;
			Image logo;
			Point logoTopLeft;
			Point logoTopRight;
			Rectangle leftClip;
			PointF[] elevationPolygon;
			PointF elevationCorner1;
			PointF elevationCorner2;
			PointF elevationCorner3;
			PointF elevationCorner4;
			PointF[] planPolygon;
			PointF planCorner1;
			PointF planCorner2;
			PointF planCorner3;
			PointF planCorner4;
			Rectangle rightClip;
			// Holds the five pieces of the scale label, which are joined with string.Concat
			// further down.
			var scaleParts = new string[5];
			// OKbase picks which diagonal watermark is drawn, if any. The 0 case shows the
			// LIMITbarre bar limit in the text.
			if (Module1.OKbase == 0)
			{
				// Shift first, then rotate, so the text pivots around (90, 0).
				e.Graphics.TranslateTransform(90f, 0f);
				e.Graphics.RotateTransform(32f);
				e.Graphics.DrawString("   Version limitée " + Conversions.ToString(Module1.LIMITbarre) + " barres", new Font("Impact", 75f, FontStyle.Bold), Brushes.LightGray, 0f, 0f);
				// The rotation and the shift are undone in reverse order, so all later drawing
				// uses plain page coordinates again.
				e.Graphics.RotateTransform(-32f);
				e.Graphics.TranslateTransform(-90f, 0f);
			}
			now = DateTime.Now;
			if (Module1.OKbase == 1)
			{
				e.Graphics.TranslateTransform(90f, 0f);
				e.Graphics.RotateTransform(32f);
				e.Graphics.DrawString("   Version d'évaluation ", new Font("Impact", 75f, FontStyle.Bold), Brushes.Gray, 0f, 0f);
				e.Graphics.RotateTransform(-32f);
				e.Graphics.TranslateTransform(-90f, 0f);
			}
			if (Module1.OKbase == 2)
			{
				e.Graphics.TranslateTransform(90f, 0f);
				e.Graphics.RotateTransform(32f);
				// The expiry message and the registration message are tested separately and share
				// one origin, so both can print on top of each other.
				if (DateTime.Compare(now, Module1.OKDATE) > 0)
					e.Graphics.DrawString("   Version à actualiser ", new Font("Impact", 75f, FontStyle.Bold), Brushes.LightGray, 0f, 0f);
				if (!Module1.InscriptionFaite)
					e.Graphics.DrawString("   Version non enregistrée ", new Font("Impact", 75f, FontStyle.Bold), Brushes.LightGray, 0f, 0f);
				e.Graphics.RotateTransform(-32f);
				e.Graphics.TranslateTransform(-90f, 0f);
			}
			// The right-to-left format is used for the start-side dimension values. The vertical
			// format is used for the angle and slope notes, which run along the extension lines.
			rightToLeft = new StringFormat();
			rightToLeft.FormatFlags = StringFormatFlags.DirectionRightToLeft;
			vertical = new StringFormat();
			vertical.FormatFlags = StringFormatFlags.DirectionVertical;
			// Printer Graphics measures in hundredths of an inch by default, and 100 / 25.4 ≈
			// 3.937, so this turns millimetres into page units.
			pixelsPerMm = 3.937d;
			thickPen = new Pen(Color.Black, 1f);
			thinPen = new Pen(Color.Black, 0.5f);
			textFont = new Font("Arial", 10f);
			boldFont = new Font("Arial", 10f, FontStyle.Bold);
			smallFont = new Font("Lucida Console", 7f);
			// These are fixed layout positions in page units. The default bar ends, 239 and 901,
			// leave 662 units ≈ 168.15 mm for the bar; the section lines sit at 113 and 1027, with
			// separate baselines for elevation, plan and their dimension lines.
			xCenter = 570;
			xLeft = 239;
			xRight = 901;
			xSectionLeft = 113;
			xSectionRight = 1027;
			yElevation = 280;
			yElevationDim = 450;
			yPlan = 635;
			yPlanDim = 555;
			yPlanEnd = 715;
			// Tick lengths above and below a dimension line, and the 2-unit dot drawn at each
			// dimension point.
			tickUp = 25;
			tickDown = 8;
			dotSize = 2;
			dotRadius = 1;
			// Clears any clip left on the Graphics, so the frame and title block draw in full.
			e.Graphics.ResetClip();
			posicaX = 25;
			posicay = 25;
			// The outer frame is 1090 × 748 units from (25, 25), so it ends at x 1115 and y 773.
			e.Graphics.DrawRectangle(thickPen, posicaX, posicay, 1090, 748);
			margin = 2;
			titleWidth = 1090;
			// 16 × 3.937 = 62.99, which rounds to 63, so the title block runs from y 25 to y 88.
			titleHeight = (int)Math.Round(16d * pixelsPerMm);
			e.Graphics.DrawRectangle(thickPen, posicaX, posicay, titleWidth, titleHeight);
			// 25 + 70 × 3.937 = 300.59 → 301. The date column gives 1115 − 275.59 = 839.41 → 839,
			// and the middle gives (301 + 839) / 2 = 570, the same value as xCenter.
			xAfterLogo = (int)Math.Round(posicaX + 70d * pixelsPerMm);
			yTop = posicay;
			yBottom = posicay + titleHeight;
			e.Graphics.DrawLine(thickPen, xAfterLogo, yTop, xAfterLogo, yBottom);
			xDateCol = (int)Math.Round(posicaX + titleWidth - 70d * pixelsPerMm);
			e.Graphics.DrawLine(thickPen, xDateCol, yTop, xDateCol, yBottom);
			// 25 + 23.62 → 49. Further down, yHalfRow = (88 + 49) / 2 = 68.5 becomes 68, because
			// Math.Round rounds halves to the even number.
			yRow = (int)Math.Round(posicay + 6d * pixelsPerMm);
			xMiddle = (int)Math.Round((xAfterLogo + xDateCol) / 2.0d);
			e.Graphics.DrawLine(thickPen, xMiddle, yBottom, xMiddle, yTop);
			e.Graphics.DrawLine(thickPen, xAfterLogo, yRow, posicaX + titleWidth, yRow);
			xVersionCol = (int)Math.Round(posicaX + titleWidth - 20d * pixelsPerMm);
			yHalfRow = (int)Math.Round((yBottom + yRow) / 2.0d);
			e.Graphics.DrawLine(thickPen, xVersionCol, yRow, xVersionCol, yBottom);
			e.Graphics.DrawLine(thickPen, xDateCol, yHalfRow, xVersionCol, yHalfRow);
			// These two dividers split the top row into three cells. The mark, quantity and
			// profile name are drawn in them at +10, +80 and +150.
			e.Graphics.DrawLine(thickPen, xAfterLogo + 70, yTop, xAfterLogo + 70, yRow);
			e.Graphics.DrawLine(thickPen, xAfterLogo + 140, yTop, xAfterLogo + 140, yRow);
			// These texts fill the small box right of xVersionCol (1115 − 78.74 → 1036).
			e.Graphics.DrawString("    Dorvivel", new Font("Arial", 8f), Brushes.Black, xVersionCol, yRow + margin + margin);
			e.Graphics.DrawString("     v." + Module1.NomVersion, new Font("Arial", 8f), Brushes.Black, xVersionCol, yHalfRow);
			e.Graphics.DrawString(" " + Module1.Tnom1, new Font("Arial", 10f), Brushes.Black, xAfterLogo, yRow + margin);
			e.Graphics.DrawString(" " + Module1.Tville1, new Font("Arial", 10f), Brushes.Black, xAfterLogo, yHalfRow);
			e.Graphics.DrawString(" " + Module1.Tref[1], new Font("Arial", 10f), Brushes.Black, xMiddle, yRow + margin * 5);
			e.Graphics.DrawString("Le   " + Module1.Tdate1, new Font("Arial", 9f), Brushes.Black, xDateCol + 20, yRow + margin);
			Noplan = Conversions.ToString(i1);
			if (Operators.CompareString(Noplan, null, false) == 0)
				Qdo = "Affaire : " + Module1.Taff1;
			else
				Qdo = "Affaire : " + Module1.Taff1;
			// The job text sits at the top of the date column, above the date and the scale label.
			e.Graphics.DrawString(Qdo, new Font("Arial", 12f), Brushes.Black, xDateCol + 20, yTop + margin);
			// A thin frame inset 2 units inside the version box: 1115 − 1036 − 4 = 75 wide and 88
			// − 49 − 4 = 35 high.
			boxWidth = posicaX + titleWidth - xVersionCol - 4;
			boxHeight = yBottom - yRow - 4;
			e.Graphics.DrawRectangle(thinPen, xVersionCol + 2, yRow + 2, boxWidth, boxHeight);
			// The logo box is 70 × 3.937 − 4 = 271.59 → 272 wide and 63 − 4 = 59 high.
			boxWidth = (int)Math.Round(70d * pixelsPerMm - 4d);
			boxHeight = titleHeight - 4;
			try
			{
				// The path is built from dossinstal, then every backslash is replaced by a forward
				// slash before loading.
				logo = Image.FromFile((Module1.dossinstal + "\\logodorvivel.bmp").Replace("\\", "/"));
				logoTopLeft = new Point(posicaX + 2, posicay + 2);
				logoTopRight = new Point(posicaX + 2 + boxWidth, posicay + 2);
				logoBottomLeft = new Point(posicaX + 2, posicay + 2 + boxHeight);
				// With three points, DrawImage maps the image's top-left, top-right and
				// bottom-left corners to them, so it is stretched to fill the box.
				logoPoints = new Point[] { logoTopLeft, logoTopRight, logoBottomLeft };
				e.Graphics.DrawImage(logo, logoPoints);
			}
			catch (Exception cm)
			{
				// Any failure to load or draw the logo only shows a message box. The rest of the
				// page is still drawn.
				ProjectData.SetProjectError(cm);
				Interaction.MsgBox("Il n'y a pas de LOGO 'logodorvivel.bmp' ", MsgBoxStyle.OkOnly, "Dorvivel");
				ProjectData.ClearProjectError();
			}
			// Column 2 holds the profile code. 1000 selects a plain bar described by columns 4 to
			// 6; any other code indexes TableauDeStruct.
			CodeProfil = (int)Math.Round(TriPex[Itrip, 2]);
			if (!(CodeProfil == 1000))
			{
				NomProfil = Module1.TableauDeStruct[CodeProfil].nom;
				PoidsProfil = Conversions.ToString(Module1.TableauDeStruct[CodeProfil].poid);
				SurfProfil = Conversions.ToString(Module1.TableauDeStruct[CodeProfil].peinture);
				Aipex = Module1.TableauDeStruct[CodeProfil].aile;
				Ampex = Module1.TableauDeStruct[CodeProfil].ame;
				// When column 3 is 1, the catalogue aile and ame values are doubled.
				if (TriPex[Itrip, 3] == 1d)
				{
					Aipex *= 2d;
					Ampex *= 2d;
				}
				// The HT, LG and density texts stay empty for catalogue profiles and are filled
				// only in the bar branch.
				HTprofil = "";
				LGprofil = "";
				Densprofil = "";
				Q1do = NomProfil;
			}
			else
			{
				// Example: columns 4, 5 and 6 of 100, 10 and 7.85 give "Barre 100 x 10", a weight
				// of 100 × 10 × 7.85 / 1000 = 7.85 and a surface of (100 + 10) × 2 / 1000 = 0.22.
				NomProfil = "Barre " + Conversions.ToString(TriPex[Itrip, 4]) + " x " + Conversions.ToString(TriPex[Itrip, 5]);
				PoidsProfil = Conversions.ToString(TriPex[Itrip, 4] * TriPex[Itrip, 5] * TriPex[Itrip, 6] / 1000d);
				SurfProfil = Conversions.ToString((TriPex[Itrip, 4] + TriPex[Itrip, 5]) * 2 / 1000.0d);
				Aipex = 0d;
				Ampex = 0d;
				HTprofil = Conversions.ToString(TriPex[Itrip, 4]);
				LGprofil = Conversions.ToString(TriPex[Itrip, 5]);
				Densprofil = Conversions.ToString(TriPex[Itrip, 6]);
				Q1do = NomProfil;
			}
			Htpex = TriPex[Itrip, 4];
			Lgpex = TriPex[Itrip, 5];
			// The mark prefix is "B" when column 98 is 0, and otherwise the character with that
			// code. Columns 99 and 100 add up to two more characters, and 100 is read only if 99
			// is non-zero.
			if (TriPex[Itrip, 98] == 0d)
				Qdo = "B";
			else
				Qdo = Conversions.ToString(Strings.Chr((int)Math.Round(TriPex[Itrip, 98])));
			if (!(TriPex[Itrip, 99] == 0d))
			{
				Qdo += Conversions.ToString(Strings.Chr((int)Math.Round(TriPex[Itrip, 99])));
				if (!(TriPex[Itrip, 100] == 0d))
					Qdo += Conversions.ToString(Strings.Chr((int)Math.Round(TriPex[Itrip, 100])));
			}
			// The row index ends the mark, so row 7 with column 98 at 0 prints "B7".
			Qdo += Conversions.ToString(Itrip);
			e.Graphics.DrawString(Qdo, boldFont, Brushes.Black, xAfterLogo + 10, yTop + margin * 2);
			e.Graphics.DrawString("Qté " + Conversions.ToString(TriPex[Itrip, 1]), textFont, Brushes.Black, xAfterLogo + 80, yTop + margin * 2);
			// Column 96 is printed as the overall length and is reused below for the length
			// figures.
			e.Graphics.DrawString("Lg. Hors Tout : " + Conversions.ToString(TriPex[Itrip, 96]), textFont, Brushes.Black, xMiddle + 10, yTop + margin * 2);
			e.Graphics.DrawString(Q1do, boldFont, Brushes.Black, xAfterLogo + 150, yTop + margin * 2);
			// A scale is chosen only while EchTra is 0: 1/10 for heights under 270, else 1/20. The
			// value then stays for later pages.
			if (EchTra == 0d)
			{
				if (Htpex < 270d)
					EchTra = 10d;
				else
					EchTra = 20d;
			}
			// At EchTra 20 the label reads "Ech. 1/20  -  5 cm/m".
			scaleParts[0] = "Ech. 1/";
			scaleParts[1] = Conversions.ToString(EchTra);
			scaleParts[2] = "  -  ";
			scaleParts[3] = Conversions.ToString(100d / EchTra);
			scaleParts[4] = " cm/m";
			Qdo = string.Concat(scaleParts);
			e.Graphics.DrawString(Qdo, new Font("Arial", 9f), Brushes.Black, xDateCol + 20, yHalfRow + margin);
			// The current FullPex and typdess are saved here and put back after the drawing.
			FullPexSos = FullPex;
			FullPex = 1;
			typdessSos = typdess;
			Imprime = 1d;
			// Columns 15 and 18 give the bar's x span. Example: a span of 1500 at 1/10 is 150 mm,
			// under 168.15 mm, so the ends become 570 ∓ 75 × 3.937 = 275 and 865, and no clipping
			// is needed.
			if ((TriPex[Itrip, 18] - TriPex[Itrip, 15]) / EchTra < (xRight - xLeft) / pixelsPerMm)
			{
				xLeft = (int)Math.Round(570d - (TriPex[Itrip, 18] - TriPex[Itrip, 15]) / EchTra / 2 * pixelsPerMm);
				xRight = (int)Math.Round(570d + (TriPex[Itrip, 18] - TriPex[Itrip, 15]) / EchTra / 2 * pixelsPerMm);
				FaireClip = 0;
			}
			else
			{
				// The span is too wide, so the first pass is clipped to x 25 to 566, left of the
				// break gap. The bar's left end stays at 239.
				FaireClip = 1;
				cliX1i = posicaX;
				cliY1i = posicay;
				cliX2i = xCenter - 4 - posicaX;
				cliY2i = 748;
				leftClip = new Rectangle(cliX1i, cliY1i, cliX2i, cliY2i);
				e.Graphics.SetClip(leftClip);
			}
			myPen = new Pen(Color.Black, 0.5f);
			myPen.DashPattern = TraitMixte;
			// Dash-dot section lines at the far left and right, as tall as the scaled height
			// Htpex.
			y1p = (int)Math.Round(Htpex / EchTra * pixelsPerMm);
			e.Graphics.DrawLine(myPen, xSectionLeft, yElevation, xSectionLeft, yElevation + y1p);
			e.Graphics.DrawLine(myPen, xSectionRight, yElevation, xSectionRight, yElevation + y1p);
			myPen.DashStyle = DashStyle.Solid;
			// The row goes into the Pex slot just past Pex1, so the face routines read it from
			// Pex[Npex, …].
			Npex = Pex1 + 1;
			j = 1;
			do
			{
				Pex[Npex, j] = TriPex[Itrip, j];
				j += 1;
			}
			while (!(j > 100));
			// Columns 15 to 50, taken three at a time, become points f[1..12]. Column 15 + 3(j −
			// 1) is the first value of each point.
			j = 1;
			do
			{
				f[j, 1] = Pex[Npex, 15 + j * 3 - 3];
				f[j, 2] = Pex[Npex, 15 + j * 3 - 2];
				f[j, 3] = Pex[Npex, 15 + j * 3 - 1];
				j += 1;
			}
			while (!(j > 12));
			// The type in column 3 decides which routine completes the f table: types 1–4, 7 and 8
			// use one, 5 and 6 another. Type 9 uses neither.
			if (Pex[Npex, 3] == 1d | Pex[Npex, 3] == 2d | Pex[Npex, 3] == 3d | Pex[Npex, 3] == 4d | Pex[Npex, 3] == 7d | Pex[Npex, 3] == 8d)
				FullIetUetTGetZ();
			if (Pex[Npex, 3] == 5d | Pex[Npex, 3] == 6d)
				FullCorniere();
			// Type 9 adds eight more points, f[13..20], from columns 55 to 78.
			if (Pex[Npex, 3] == 9d)
			{
				j = 1;
				do
				{
					f[j + 12, 1] = Pex[Npex, 55 + j * 3 - 3];
					f[j + 12, 2] = Pex[Npex, 55 + j * 3 - 2];
					f[j + 12, 3] = Pex[Npex, 55 + j * 3 - 1];
					j += 1;
				}
				while (!(j > 8));
			}
			// Every f value in rows 1 to 36 is rounded to one decimal before the faces are built.
			j = 1;
			do
			{
				f[j, 1] = Math.Round(f[j, 1], 1);
				f[j, 2] = Math.Round(f[j, 2], 1);
				f[j, 3] = Math.Round(f[j, 3], 1);
				j += 1;
			}
			while (!(j > 36));
			// Runs once when FaireClip is 0. When clipping, it runs a second time for the right
			// half and then exits.
			while (true)
			{
				// The face buffers are reset and typdess is set to "LONG" before the elevation
				// faces are built.
				Pg3d1 = 4;
				Nfaces = 0;
				Npointi = 0;
				typdess = "LONG";
				if (Pex[Npex, 3] < 9d)
					SRfacesFull();
				else
					SRfacesLeger();
				// The threshold starts 1000 below the smallest CouFaces third value, so every face
				// can be selected.
				qqq = 1000000d;
				for (j = 1; j <= Nfaces; j++)
				{
					Ut[j] = 0d;
					if (CouFaces[j, 3] < qqq)
						qqq = CouFaces[j, 3];
				}
				qqq -= 1000d;
				// Each turn picks the unused face with the largest third value; among equal values
				// the lowest index wins. Later faces are filled over earlier ones.
				while (true)
				{
					q = qqq;
					qq = 0d;
					for (j = 1; j <= Nfaces; j++)
					{
						if (Ut[j] == 0d)
						{
							if (CouFaces[j, 3] > q)
							{
								q = CouFaces[j, 3];
								qq = j;
							}
						}
					}
					// The loop stops once no unused face is left, or at once when Nfaces is 0.
					if (qq == 0d)
						break;
					Ut[(int)Math.Round(qq)] = 1d;
					srDocu5_coul();
					jj = 1;
					do
					{
						jjj = 1;
						do
						{
							Pg3d[jj, jjj] = Faces[(int)Math.Round(qq), jj, jjj];
							jjj += 1;
						}
						while (!(jjj > 3));
						jj += 1;
					}
					while (!(jj > 4));
					for (i = 1; i <= Pg3d1; i++)
					{
						// Elevation uses face coordinates 1 and 3, scaled to the page. y is
						// subtracted from yElevation, so larger coordinate-3 values print higher
						// up.
						pyp[i, 1] = (int)Math.Round(xLeft + Pg3d[i, 1] / EchTra * pixelsPerMm);
						pyp[i, 2] = (int)Math.Round(yElevation - Pg3d[i, 3] / EchTra * pixelsPerMm);
					}
					elevationCorner1 = new PointF(pyp[1, 1], pyp[1, 2]);
					elevationCorner2 = new PointF(pyp[2, 1], pyp[2, 2]);
					elevationCorner3 = new PointF(pyp[3, 1], pyp[3, 2]);
					elevationCorner4 = new PointF(pyp[4, 1], pyp[4, 2]);
					elevationPolygon = new PointF[] { elevationCorner1, elevationCorner2, elevationCorner3, elevationCorner4 };
					// Each quadrilateral is filled, then outlined in solid 1.2 pens. Every edge is
					// recorded in Pointi for the dotted pass.
					e.Graphics.FillPolygon(PlumeFill, elevationPolygon);
					myPen = new Pen(Color.Black, 1.2f);
					myPen.DashStyle = DashStyle.Solid;
					for (i = 1; i <= Pg3d1 - 1; i++)
					{
						e.Graphics.DrawLine(myPen, pyp[i, 1], pyp[i, 2], pyp[i + 1, 1], pyp[i + 1, 2]);
						Npointi += 1;
						Pointi[Npointi, 1] = pyp[i, 1];
						Pointi[Npointi, 2] = pyp[i, 2];
						Pointi[Npointi, 3] = pyp[i + 1, 1];
						Pointi[Npointi, 4] = pyp[i + 1, 2];
					}
					// The closing edge joins the fourth vertex back to the first.
					e.Graphics.DrawLine(myPen, pyp[1, 1], pyp[1, 2], pyp[Pg3d1, 1], pyp[Pg3d1, 2]);
					Npointi += 1;
					Pointi[Npointi, 1] = pyp[1, 1];
					Pointi[Npointi, 2] = pyp[1, 2];
					Pointi[Npointi, 3] = pyp[Pg3d1, 1];
					Pointi[Npointi, 4] = pyp[Pg3d1, 2];
				}
				// Every recorded edge is redrawn dotted over all fills, so edges covered by a
				// later face still show.
				Npointi2 = 0;
				myPen = new Pen(Color.Black, 0.7f);
				myPen.DashPattern = TraitPointi;
				for (j = 1; j <= Npointi; j++)
				{
					x1p = (int)Math.Round(Pointi[j, 1]);
					y1p = (int)Math.Round(Pointi[j, 2]);
					x2p = (int)Math.Round(Pointi[j, 3]);
					y2p = (int)Math.Round(Pointi[j, 4]);
					bool alreadyDrawn = false;
					for (jj = 1; jj <= Npointi2; jj++)
					{
						// An edge is skipped only when an already drawn edge has the same two ends
						// in reverse order, as when two faces share a side.
						if (x1p == Pointi2[jj, 3] & y1p == Pointi2[jj, 4] & x2p == Pointi2[jj, 1] & y2p == Pointi2[jj, 2])
						{
							alreadyDrawn = true;
							break;
						}
					}
					if (!alreadyDrawn)
					{
						e.Graphics.DrawLine(myPen, x1p, y1p, x2p, y2p);
						Npointi2 += 1;
						Pointi2[Npointi2, 1] = x1p;
						Pointi2[Npointi2, 2] = y1p;
						Pointi2[Npointi2, 3] = x2p;
						Pointi2[Npointi2, 4] = y2p;
					}
				}
				// The same steps repeat for the plan view, with typdess set to "PLAN".
				Pg3d1 = 4;
				Nfaces = 0;
				Npointi = 0;
				typdess = "PLAN";
				if (Pex[Npex, 3] < 9d)
					SRfacesFull();
				else
					SRfacesLeger();
				qqq = 1000000d;
				for (j = 1; j <= Nfaces; j++)
				{
					Ut[j] = 0d;
					if (CouFaces[j, 3] < qqq)
						qqq = CouFaces[j, 3];
				}
				qqq -= 1000d;
				while (true)
				{
					q = qqq;
					qq = 0d;
					for (j = 1; j <= Nfaces; j++)
					{
						if (Ut[j] == 0d)
						{
							if (CouFaces[j, 3] > q)
							{
								q = CouFaces[j, 3];
								qq = j;
							}
						}
					}
					if (qq == 0d)
						break;
					Ut[(int)Math.Round(qq)] = 1d;
					srDocu5_coul();
					jj = 1;
					do
					{
						jjj = 1;
						do
						{
							Pg3d[jj, jjj] = Faces[(int)Math.Round(qq), jj, jjj];
							jjj += 1;
						}
						while (!(jjj > 3));
						jj += 1;
					}
					while (!(jj > 4));
					for (i = 1; i <= Pg3d1; i++)
					{
						pyp[i, 1] = (int)Math.Round(xLeft + Pg3d[i, 1] / EchTra * pixelsPerMm);
						// Plan uses face coordinates 1 and 2, measured up from the yPlan baseline.
						pyp[i, 2] = (int)Math.Round(yPlan - Pg3d[i, 2] / EchTra * pixelsPerMm);
					}
					planCorner1 = new PointF(pyp[1, 1], pyp[1, 2]);
					planCorner2 = new PointF(pyp[2, 1], pyp[2, 2]);
					planCorner3 = new PointF(pyp[3, 1], pyp[3, 2]);
					planCorner4 = new PointF(pyp[4, 1], pyp[4, 2]);
					planPolygon = new PointF[] { planCorner1, planCorner2, planCorner3, planCorner4 };
					e.Graphics.FillPolygon(PlumeFill, planPolygon);
					myPen = new Pen(Color.Black, 1.2f);
					myPen.DashStyle = DashStyle.Solid;
					for (i = 1; i <= Pg3d1 - 1; i++)
					{
						e.Graphics.DrawLine(myPen, pyp[i, 1], pyp[i, 2], pyp[i + 1, 1], pyp[i + 1, 2]);
						Npointi += 1;
						Pointi[Npointi, 1] = pyp[i, 1];
						Pointi[Npointi, 2] = pyp[i, 2];
						Pointi[Npointi, 3] = pyp[i + 1, 1];
						Pointi[Npointi, 4] = pyp[i + 1, 2];
					}
					e.Graphics.DrawLine(myPen, pyp[1, 1], pyp[1, 2], pyp[Pg3d1, 1], pyp[Pg3d1, 2]);
					Npointi += 1;
					Pointi[Npointi, 1] = pyp[1, 1];
					Pointi[Npointi, 2] = pyp[1, 2];
					Pointi[Npointi, 3] = pyp[Pg3d1, 1];
					Pointi[Npointi, 4] = pyp[Pg3d1, 2];
				}
				Npointi2 = 0;
				myPen = new Pen(Color.Black, 0.7f);
				myPen.DashPattern = TraitPointi;
				for (j = 1; j <= Npointi; j++)
				{
					x1p = (int)Math.Round(Pointi[j, 1]);
					y1p = (int)Math.Round(Pointi[j, 2]);
					x2p = (int)Math.Round(Pointi[j, 3]);
					y2p = (int)Math.Round(Pointi[j, 4]);
					bool alreadyDrawn = false;
					for (jj = 1; jj <= Npointi2; jj++)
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
						Npointi2 += 1;
						Pointi2[Npointi2, 1] = x1p;
						Pointi2[Npointi2, 2] = y1p;
						Pointi2[Npointi2, 3] = x2p;
						Pointi2[Npointi2, 4] = y2p;
					}
				}
				// q holds Itrip when SR1_Document4 is called; the loop below then reuses q as a
				// column index.
				q = Itrip;
				SR1_Document4();
				// The dimension ends start at the bar ends, and points that reach past them widen
				// them below.
				xDimLeft = xLeft;
				xDimRight = xRight;
				DepG = 0d;
				DepD = 0d;
				// Columns 21 to 48, in steps of 3, are first point values. Those in the set 24,
				// 27, 36, 39, 48 can lower DepG below 0. The rest can raise DepD by their excess
				// over column 18.
				for (q = 21d; q <= 48d; q += 3d)
				{
					if (q == 24d | q == 27d | q == 36d | q == 39d | q == 48d)
					{
						// Types 3 and 5, and types 4 and 6, each leave out a fixed pair of columns
						// on each side.
						if (TriPex[Itrip, 3] == 3d | TriPex[Itrip, 3] == 5d)
						{
							var condition = q == 27d | q == 39d;
							if (condition)
								continue;
						}
						if (TriPex[Itrip, 3] == 4d | TriPex[Itrip, 3] == 6d)
						{
							if (q == 36d | q == 48d)
								continue;
						}
						if (TriPex[Itrip, (int)Math.Round(q)] < DepG)
							DepG = TriPex[Itrip, (int)Math.Round(q)];
					}
					else
					{
						if (TriPex[Itrip, 3] == 3d | TriPex[Itrip, 3] == 5d)
						{
							if (q == 30d | q == 42d)
								continue;
						}
						if (TriPex[Itrip, 3] == 4d | TriPex[Itrip, 3] == 6d)
						{
							if (q == 33d | q == 45d)
								continue;
						}
						if (TriPex[Itrip, (int)Math.Round(q)] - TriPex[Itrip, 18] > DepD)
							DepD = TriPex[Itrip, (int)Math.Round(q)] - TriPex[Itrip, 18];
					}
				}
				// Type 9 uses extra point triples from column 55 on. This test reads row Itrip.
				if (TriPex[Itrip, 3] == 9d)
				{
					q = 55d;
					do
					{
						if (q == 55d | q == 61d | q == 67d | q == 73d)
						{
							if (TriPex[Itrip, (int)Math.Round(q)] < DepG)
								DepG = TriPex[Itrip, (int)Math.Round(q)];
						}
						else
						{
							if (TriPex[Itrip, (int)Math.Round(q)] - TriPex[Itrip, 18] > DepD)
								DepD = TriPex[Itrip, (int)Math.Round(q)] - TriPex[Itrip, 18];
						}
						q += 3d;
					}
					while (!(q > 76d));
				}
				// Example: a DepG of −50 at 1/10 moves the left dimension end by −5 × 3.937 ≈
				// −19.7 units, to 219 from 239.
				DepG = Math.Round(DepG, 1);
				DepD = Math.Round(DepD, 1);
				if (DepG < 0d)
					xDimLeft = (int)Math.Round(xLeft + DepG / EchTra * pixelsPerMm);
				if (DepD > 0d)
					xDimRight = (int)Math.Round(xRight + DepD / EchTra * pixelsPerMm);
				myPen = new Pen(Color.Black, 0.5f);
				myPen.DashPattern = TraitMixte;
				// Dash-dot extension lines go down from the elevation to its dimension line, and
				// down from the plan dimension line to yPlanEnd.
				e.Graphics.DrawLine(myPen, xDimLeft, yElevation, xDimLeft, yElevationDim);
				e.Graphics.DrawLine(myPen, xDimRight, yElevation, xDimRight, yElevationDim);
				e.Graphics.DrawLine(myPen, xDimLeft, yPlanDim, xDimLeft, yPlanEnd);
				e.Graphics.DrawLine(myPen, xDimRight, yPlanDim, xDimRight, yPlanEnd);
				myPen.DashStyle = DashStyle.Solid;
				// The elevation dimension line has a dot at each end and a tick reaching 25 up and
				// 8 down.
				e.Graphics.DrawLine(thinPen, xDimLeft, yElevationDim, xDimRight, yElevationDim);
				e.Graphics.DrawArc(thickPen, xDimLeft - dotRadius, yElevationDim - dotRadius, dotSize, dotSize, 0, 360);
				e.Graphics.DrawLine(thinPen, xDimLeft, yElevationDim + tickDown, xDimLeft, yElevationDim - tickUp);
				e.Graphics.DrawArc(thickPen, xDimRight - dotRadius, yElevationDim - dotRadius, dotSize, dotSize, 0, 360);
				e.Graphics.DrawLine(thinPen, xDimRight, yElevationDim + tickDown, xDimRight, yElevationDim - tickUp);
				// A non-zero start angle adds a mark BGIdeb in from the left end, with the angle
				// and slope written vertically left of that end.
				if (GIdeb2 != 0d)
				{
					xp = (int)Math.Round(xDimLeft + Math.Abs(BGIdeb / EchTra) * pixelsPerMm);
					e.Graphics.DrawArc(thickPen, xp - dotRadius, yElevationDim - dotRadius, dotSize, dotSize, 0, 360);
					e.Graphics.DrawLine(thinPen, xp, yElevationDim + tickDown, xp, yElevationDim - tickUp);
					x1p = xDimLeft;
					e.Graphics.DrawString("Angle " + Conversions.ToString(GIdeb2) + "°", smallFont, Brushes.Black, x1p - 14, yElevation, vertical);
					e.Graphics.DrawString("Pente " + Conversions.ToString(GIpenDeb) + " %", smallFont, Brushes.Black, x1p - 28, yElevation, vertical);
					// The start value is drawn with the right-to-left format, unlike the end
					// value, and is anchored 2 units left of the dimension end.
					e.Graphics.DrawString(Conversions.ToString(Math.Abs(BGIdeb)), smallFont, Brushes.Black, x1p - 2, yElevationDim - 10, rightToLeft);
				}
				// The end side is handled the same way, with BGIfin measured in from the right end
				// and the notes placed to its right.
				if (GIfin2 != 0d)
				{
					xp = (int)Math.Round(xDimRight - Math.Abs(BGIfin / EchTra) * pixelsPerMm);
					e.Graphics.DrawArc(thickPen, xp - dotRadius, yElevationDim - dotRadius, dotSize, dotSize, 0, 360);
					e.Graphics.DrawLine(thinPen, xp, yElevationDim + tickDown, xp, yElevationDim - tickUp);
					x2p = xDimRight;
					e.Graphics.DrawString("Angle " + Conversions.ToString(GIfin2) + "°", smallFont, Brushes.Black, x2p, yElevation, vertical);
					e.Graphics.DrawString("Pente " + Conversions.ToString(GIpenFin) + " %", smallFont, Brushes.Black, x2p + 14, yElevation, vertical);
					e.Graphics.DrawString(Conversions.ToString(Math.Abs(BGIfin)), smallFont, Brushes.Black, x2p + 2, yElevationDim - 10);
				}
				// The middle length is column 96 less both end offsets. Example: 3000 − 150 − 0 =
				// 2850.
				Lg = TriPex[Itrip, 96];
				if (BGIdeb != 0d)
					Lg -= Math.Abs(BGIdeb);
				if (BGIfin != 0d)
					Lg -= Math.Abs(BGIfin);
				e.Graphics.DrawString(Conversions.ToString(Math.Round(Lg, 1)), smallFont, Brushes.Black, xCenter + 4, yElevationDim - 10);
				// The plan dimension line sits above the plan view, so its ticks are mirrored: 8
				// up and 25 down.
				e.Graphics.DrawLine(thinPen, xDimLeft, yPlanDim, xDimRight, yPlanDim);
				e.Graphics.DrawArc(thickPen, xDimLeft - dotRadius, yPlanDim - dotRadius, dotSize, dotSize, 0, 360);
				e.Graphics.DrawLine(thinPen, xDimLeft, yPlanDim - tickDown, xDimLeft, yPlanDim + tickUp);
				e.Graphics.DrawArc(thickPen, xDimRight - dotRadius, yPlanDim - dotRadius, dotSize, dotSize, 0, 360);
				e.Graphics.DrawLine(thinPen, xDimRight, yPlanDim - tickDown, xDimRight, yPlanDim + tickUp);
				if (PIdeb2 != 0d)
				{
					xp = (int)Math.Round(xDimLeft + Math.Abs(BPIdeb / EchTra) * pixelsPerMm);
					e.Graphics.DrawArc(thickPen, xp - dotRadius, yPlanDim - dotRadius, dotSize, dotSize, 0, 360);
					e.Graphics.DrawLine(thinPen, xp, yPlanDim - tickDown, xp, yPlanDim + tickUp);
					x1p = xDimLeft;
					e.Graphics.DrawString("Angle " + Conversions.ToString(PIdeb2) + "°", smallFont, Brushes.Black, x1p - 14, yPlan - 35, vertical);
					e.Graphics.DrawString("Pente " + Conversions.ToString(PIpenDeb) + " %", smallFont, Brushes.Black, x1p - 28, yPlan - 35, vertical);
					e.Graphics.DrawString(Conversions.ToString(Math.Abs(BPIdeb)), smallFont, Brushes.Black, x1p - 2, yPlanDim - 10, rightToLeft);
				}
				if (PIfin2 != 0d)
				{
					xp = (int)Math.Round(xDimRight - Math.Abs(BPIfin / EchTra) * pixelsPerMm);
					e.Graphics.DrawArc(thickPen, xp - dotRadius, yPlanDim - dotRadius, dotSize, dotSize, 0, 360);
					e.Graphics.DrawLine(thinPen, xp, yPlanDim - tickDown, xp, yPlanDim + tickUp);
					x2p = xDimRight;
					e.Graphics.DrawString("Angle " + Conversions.ToString(PIfin2) + "°", smallFont, Brushes.Black, x2p, yPlan - 35, vertical);
					e.Graphics.DrawString("Pente " + Conversions.ToString(PIpenFin) + " %", smallFont, Brushes.Black, x2p + 14, yPlan - 35, vertical);
					e.Graphics.DrawString(Conversions.ToString(Math.Abs(BPIfin)), smallFont, Brushes.Black, x2p + 2, yPlanDim - 10);
				}
				// The plan length uses the plan offsets BPIdeb and BPIfin.
				Lg = TriPex[Itrip, 96];
				if (BPIdeb != 0d)
					Lg -= Math.Abs(BPIdeb);
				if (BPIfin != 0d)
					Lg -= Math.Abs(BPIfin);
				e.Graphics.DrawString(Conversions.ToString(Math.Round(Lg, 1)), smallFont, Brushes.Black, xCenter + 4, yPlanDim - 10);
				// The loop leaves here after one pass without clipping, or after the second,
				// right-half pass.
				if (!(FaireClip == 1))
					break;
				// The second pass is clipped from xCenter + 4 = 574 to the frame edge, 545 units
				// wide.
				FaireClip = 2;
				cliX1i = xCenter + 4;
				cliY1i = posicay;
				cliX2i = 1090 + posicaX - xCenter;
				cliY2i = 748;
				rightClip = new Rectangle(cliX1i, cliY1i, cliX2i, cliY2i);
				e.Graphics.SetClip(rightClip);
				// xRight is still 901, so the bar shifts until its right end lands there, and the
				// right half shows the bar's far end.
				xLeft = (int)Math.Round(xRight - (TriPex[Itrip, 18] - TriPex[Itrip, 15]) / EchTra * pixelsPerMm);
			}
			// The clip is cleared and pairs of dash-dot break lines are drawn at xCenter ± 4. In
			// plan they run from yPlan − y1p to yPlan + y1p, scaled from Lgpex.
			if (FaireClip == 2)
			{
				e.Graphics.ResetClip();
				myPen = new Pen(Color.Black, 0.5f);
				myPen.DashPattern = TraitMixte;
				y1p = (int)Math.Round(Htpex / EchTra * pixelsPerMm);
				e.Graphics.DrawLine(myPen, xCenter - 4, yElevation - 4, xCenter - 4, yElevation + y1p + 4);
				e.Graphics.DrawLine(myPen, xCenter + 4, yElevation - 4, xCenter + 4, yElevation + y1p + 4);
				y1p = (int)Math.Round(Lgpex / EchTra * pixelsPerMm);
				e.Graphics.DrawLine(myPen, xCenter - 4, yPlan - y1p, xCenter - 4, yPlan + y1p);
				e.Graphics.DrawLine(myPen, xCenter + 4, yPlan - y1p, xCenter + 4, yPlan + y1p);
			}
			// Printing flags are restored, so later screen drawing uses the saved typdess and
			// FullPex again.
			Imprime = 0d;
			typdess = typdessSos;
			FullPex = FullPexSos;
			e.Graphics.ResetClip();
		}
	}
}
