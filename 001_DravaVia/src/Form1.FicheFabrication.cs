/*
 * Draws the accessory selected by Qa on screen, with its point table, labelled segments and
 * developed length, and then lets the user print or preview its fabrication sheet through
 * PrintDocument13. It also handles the naming of numbered Orbico rows, and the cut-list print runs
 * of PrintDocument2. Those runs print either the sheets alone or the sheets followed by the
 * accessories, optionally grouped into packages of plans. Every print run resets the shared paging
 * fields first, so each run starts from page 1. Screen drawing switches typdess to "PLAN" and
 * saves the previous type in typdessSos, which the buttons put back afterwards.
 */
using System;
using System.Drawing;
using System.Drawing.Printing;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
	public partial class Form1
	{

		/// <summary>
		/// Red, green and blue components read from rgbstand for the colour swatch of the current
		/// Orbico row.
		/// </summary>
		private int RR;
		private int VV;
		private int BB;

		/// <summary>
		/// Drawing height in model units, derived from Xtotmm and the pixel aspect ratio so both
		/// axes share one scale.
		/// </summary>
		private double Ytotmm;
		/// <summary>
		/// Pixel anchor for length and angle labels, moved to a segment's midpoint or to one of its
		/// ends before each draw.
		/// </summary>
		private int xpmLorg;
		private int ypmLorg;





		/// <summary>
		/// Next free slot in the current package; the value 21 means the package already holds 20
		/// plans.
		/// </summary>
		private int Lot1;

		/// <summary>
		/// Number of used rows in Orbico; Button213 and Button214 keep Qor between 1 and this
		/// value.
		/// </summary>
		private int Orbico1;

		/// <summary>
		/// Orbico row currently shown in TextBox5, Label74 and PictureBox67.
		/// </summary>
		private int Qor;






		private int NextI1;

		/// <summary>
		/// Column 1 holds a number as text, parsed to index rgbstand and Bicodo; column 2 holds the
		/// user's name for it, empty when unnamed.
		/// </summary>
		private string[,] Orbico;


		/// <summary>
		/// Eac is the thickness from Biac column 50, Devac is the sum of the rounded segment
		/// lengths, and MaxacX and MaxacY are the largest coordinates, which set the scale.
		/// </summary>
		private double Eac;
		private double Devac;
		private double MaxacX;
		private double MaxacY;

		/// <summary>
		/// Biac row Qa stores its point count in column 1 and point k at columns 3k-1 (X), 3k (Y)
		/// and 3k+1 (code), so segment j runs from column jj+1 to jj+5, with jj = 3j-2.
		/// </summary>
		private void VisuAccessEcran()
		{
			Panel29.Visible = false;
			StringFormat We2;
			int eO, eP, eQ, e1, e3, e4, e5;
			string[] Qec;
			int e2;

			if (zoomF8 != 0 | zoomF != 0)
				EffaceZoomF();
			typdessSos = typdess;
			StockEcranOri();
			// The drawing is regenerated in PLAN only when another type was active; callers
			// restore typdessSos afterwards.
			if (Operators.CompareString(typdess, "PLAN", false) != 0)
			{
				typdess = "PLAN";
				regenere();
			}
			efface();
			We2 = new StringFormat();
			We2.FormatFlags = StringFormatFlags.DirectionRightToLeft;

			MaxacX = 0;
			MaxacY = 0;
			Devac = 0;

			jj = 1;
			j = 1;
			// A profile of n points has n-1 segments; callers refuse n = 0.
			e2 = checked((int)Math.Round(Biac[(int)Math.Round(Qa), 1] - 1.0));

			while (j <= e2)
			{
				Rx1 = checked( Biac[(int)Math.Round(Qa), jj + 1]);

				Ry1 = checked( Biac[(int)Math.Round(Qa), jj + 2]);

				Rx2 = checked( Biac[(int)Math.Round(Qa), jj + 4]);

				Ry2 = checked( Biac[(int)Math.Round(Qa), jj + 5]);

				if (MaxacX < Rx1)
					MaxacX = Rx1;
				if (MaxacX < Rx2)
					MaxacX = Rx2;
				if (MaxacY < Ry1)
					MaxacY = Ry1;
				if (MaxacY < Ry2)
					MaxacY = Ry2;

				LgCote = Math.Sqrt(Math.Pow(Rx1 - Rx2, 2) + Math.Pow(Ry1 - Ry2, 2));
				// Each length is rounded before summing, so segments of 10.4 and 10.4 give 20, not
				// the 21 that rounding the 20.8 total would give.
				Devac = Devac + Math.Round(LgCote, 0);



				jj = checked(jj + 3);
				j = checked(j + 1);
			}

			Eac = Biac[checked( (int)Math.Round(Qa)), 50];


			// The drawing spans four times the dominant extent. For MaxacX 100 and MaxacY 40, 100
			// > 76, so Xtotmm = 400; with a screen width Xtotpix of 800 this gives rapixP = 2.
			if (MaxacX > MaxacY * 1.9)
			{
				Xtotmm = MaxacX * 4;
			}
			else
			{
				Xtotmm = MaxacY * 4;
			}

			Ytotmm = Xtotmm * ((double)Module1.Ytotpix / (double)Module1.Xtotpix);
			rapixP = Module1.Xtotpix / Xtotmm;
			// The origin sits 10% from the left and 80% down from the top. For the example above,
			// Xgpix = 40 × 2 = 80, so point (100,0) lands at pixel x 280.
			XgmmP = -Xtotmm / 10;
			XdmmP = Xtotmm * 0.9;
			YhmmP = Ytotmm * 0.8;
			YbmmP = -Ytotmm * 0.2;
			Xgpix = -XgmmP * rapixP;
			Yhpix = YhmmP * rapixP;


			// Table layout in pixels: labels at column 120, then X at 250, Y at 310 and Cote at
			// 370. Headers are at y 80, the first row at 110, and each following row 20 lower.
			eO = 20;
			e5 = 80;
			eP = 70;
			eQ = 120;
			e1 = 250;
			e3 = 310;
			e4 = 370;


			// For Qa equal to 100 the title leaves out the "Rep. N°" prefix.
			if (Qa == 100)
			{
				Qdo = "" + Biacdo[(int)Math.Round(Qa)] + "  -  Dev. " + Conversions.ToString(Devac) + "  -  Ep. " + Conversions.ToString(Eac) + "/100e";
			}
			else
			{
				Qdo = "Rep. N° " + Conversions.ToString(Qa) + "  -  " + Biacdo[(int)Math.Round(Qa)] + "  -  Dev. " + Conversions.ToString(Devac) + "  -  Ep. " + Conversions.ToString(Eac) + "/100e";
			}
			graph.DrawString(Qdo, new Font("Arial", 12.0f, FontStyle.Regular), Brushes.Red, eP, 30);
			graph.DrawString("X", new Font("Arial", 12.0f, FontStyle.Regular), Brushes.White, e1, e5);
			graph.DrawString("Y", new Font("Arial", 12.0f, FontStyle.Regular), Brushes.White, e3, e5);
			graph.DrawString("Cote", new Font("Arial", 12.0f, FontStyle.Regular), Brushes.White, e4, e5);
			e5 = (int)Math.Round(e5 + eO * 1.5);
			graph.DrawString("Point n° " + Conversions.ToString(1), new Font("Arial", 10.0f, FontStyle.Regular), Brushes.White, eQ, (float)e5);
			Rx1 = Biac[checked( (int)Math.Round(Qa)), checked((int)Math.Round(2.0))];
			Ry1 = Biac[checked( (int)Math.Round(Qa)), checked((int)Math.Round(3.0))];
			graph.DrawString(Conversions.ToString(Rx1), new Font("Arial", 10.0f, FontStyle.Regular), Brushes.White, e1, (float)e5);
			graph.DrawString(Conversions.ToString(Ry1), new Font("Arial", 10.0f, FontStyle.Regular), Brushes.White, e3, (float)e5);
			graph.DrawString(Conversions.ToString(0), new Font("Arial", 10.0f, FontStyle.Regular), Brushes.White, e4, (float)e5);
			x1p = checked( (int)Math.Round(Xgpix + Rx1 * rapixP));
			// Screen Y grows downward, so model Y is subtracted from the top offset.
			y1p = checked( (int)Math.Round(Yhpix - Ry1 * rapixP));
			graph.DrawString(Conversions.ToString(1), new Font("Arial", 12.0f, FontStyle.Regular), Brushes.Yellow, x1p, y1p);
			e5 = checked( e5 + eO);

			jj = 1;
			j = 1;
			e2 = checked((int)Math.Round(Biac[checked((int)Math.Round(Qa)), checked((int)Math.Round(1.0))] - 1.0));


			while (j <= e2)
			{
				Rx1 = checked( Biac[(int)Math.Round(Qa), jj + 1]);

				Ry1 = checked( Biac[(int)Math.Round(Qa), jj + 2]);

				Rx2 = checked( Biac[(int)Math.Round(Qa), jj + 4]);

				Ry2 = checked( Biac[(int)Math.Round(Qa), jj + 5]);

				Cac = checked( Biac[(int)Math.Round(Qa), jj + 6]);

				graph.DrawString("Point n° " + Conversions.ToString(checked(j + 1)), new Font("Arial", 10.0f, FontStyle.Regular), Brushes.White, eQ, (float)e5);
				graph.DrawString(Conversions.ToString(Rx2), new Font("Arial", 10.0f, FontStyle.Regular), Brushes.White, e1, (float)e5);
				graph.DrawString(Conversions.ToString(Ry2), new Font("Arial", 10.0f, FontStyle.Regular), Brushes.White, e3, (float)e5);
				graph.DrawString(Conversions.ToString(Cac), new Font("Arial", 10.0f, FontStyle.Regular), Brushes.White, e4, (float)e5);
				e5 = checked( e5 + eO);

				myPen = new Pen(Color.Red, 2.0f);
				// Labels below use the pixel fields x1p, y1p, x2p and y2p as they stand after
				// ligne().
				ligne();
				LgCote = Math.Sqrt(Math.Pow(Rx1 - Rx2, 2) + Math.Pow(Ry1 - Ry2, 2));
				LgCote = Math.Round(LgCote, 0);

				// Comparing at 6 decimals avoids dividing by a zero X difference. The value -1.57
				// gives Ag = round(-89.95) = -90, which the branches below test for.
				if (Math.Round(Rx2, 6) == Math.Round(Rx1, 6))
				{
					Ldir = -1.57;
				}
				else
				{
					Ldir = Math.Atan((Ry2 - Ry1) / (Rx2 - Rx1));
				}
				Ag = Math.Round(Ldir * 180 / Math.PI, 0);


				// Segments of length 2 or less get no point number, length or angle label.
				if (LgCote > 2)
				{
					graph.DrawString(Conversions.ToString(checked(j + 1)), new Font("Arial", 12.0f, FontStyle.Regular), Brushes.Yellow, x2p, y2p);
					xpmLorg = checked( (int)Math.Round((x1p + x2p) / 2.0));
					ypmLorg = checked( (int)Math.Round((y1p + y2p) / 2.0));

					// Codes 4 and 40 to 42 put the length 15 pixels off the segment; codes 6 and
					// 60 to 62 put it on the midpoint itself.
					if (Cac == 4 | Cac == 40 | Cac == 41 | Cac == 42)
					{
						if (Ag == 0)
						{
							graph.DrawString(Conversions.ToString(LgCote), new Font("Arial", 10.0f, FontStyle.Regular), Brushes.White, xpmLorg, checked( ypmLorg - 15));
						}
						else
						{
							// The text is rotated by -Ag because screen Y is flipped, which keeps
							// it parallel to the drawn segment. For -90 it is rotated by Ag
							// instead, so vertical lengths always read the same way.
							graph.TranslateTransform(xpmLorg, ypmLorg);
							if (Ag == -90)
							{
								graph.RotateTransform((float)Ag);
								graph.DrawString(Conversions.ToString(LgCote), new Font("Arial", 10.0f, FontStyle.Regular), Brushes.White, 0, -18);
								graph.RotateTransform((float)(-Ag));
							}
							else
							{
								graph.RotateTransform((float)(-Ag));
								graph.DrawString(Conversions.ToString(LgCote), new Font("Arial", 10.0f, FontStyle.Regular), Brushes.White, -15, -15);
								graph.RotateTransform((float)Ag);
							}
							// The rotation is undone before the translation, in reverse order of
							// application; skipping either step would shift every later drawing on
							// graph.
							graph.TranslateTransform(checked((int)Math.Round(Math.Round(0.0 - xpmLorg))), checked((int)Math.Round(Math.Round(0.0 - ypmLorg))));
						}
					}

					if (Cac == 6 | Cac == 60 | Cac == 61 | Cac == 62)
					{
						if (Ag == 0)
						{
							graph.DrawString(Conversions.ToString(LgCote), new Font("Arial", 10.0f, FontStyle.Regular), Brushes.White, xpmLorg, ypmLorg);
						}
						else
						{
							graph.TranslateTransform(xpmLorg, ypmLorg);
							if (Ag == -90)
							{
								graph.RotateTransform((float)Ag);
								graph.DrawString(Conversions.ToString(LgCote), new Font("Arial", 10.0f, FontStyle.Regular), Brushes.White, 0, 0);
								graph.RotateTransform((float)(-Ag));
							}
							else
							{
								graph.RotateTransform((float)(-Ag));
								graph.DrawString(Conversions.ToString(LgCote), new Font("Arial", 10.0f, FontStyle.Regular), Brushes.White, 0, 0);
								graph.RotateTransform((float)Ag);
							}
							graph.TranslateTransform(checked((int)Math.Round(Math.Round(0.0 - xpmLorg))), checked((int)Math.Round(Math.Round(0.0 - ypmLorg))));
						}
					}

					// Code 40 puts "Face laquée" up-left of the midpoint with right-to-left
					// layout, so the text ends near the segment; code 60 puts it down-right.
					if (Cac == 40 | Cac == 60)
					{
						if (Cac == 40)
						{
							graph.DrawString(" Face laquée ", new Font("Arial", 11.0f, FontStyle.Regular), Brushes.Green, (float)((x1p + x2p) / 2.0 - 20.0), (float)((y1p + y2p) / 2.0 - 20.0), We2);
						}
						else
						{
							graph.DrawString(" Face laquée ", new Font("Arial", 11.0f, FontStyle.Regular), Brushes.Green, (float)((x1p + x2p) / 2.0 + 20.0), (float)((y1p + y2p) / 2.0 + 20.0));
						}
					}

					// Codes 42 and 62 anchor the angle label at the end with the larger X, drawn
					// rightward from it.
					if (Cac == 42 | Cac == 62)
					{
						if (Rx2 > Rx1)
						{
							xpmLorg = x2p;
							ypmLorg = y2p;
						}
						else
						{
							xpmLorg = x1p;
							ypmLorg = y1p;
						}
						graph.TranslateTransform(xpmLorg, ypmLorg);
						graph.RotateTransform((float)(-Ag));
						graph.DrawString("     Angle " + Conversions.ToString(Ag) + "°", new Font("Arial", 10.0f, FontStyle.Regular), Brushes.White, 0, 0);
						graph.RotateTransform((float)Ag);
						graph.TranslateTransform(checked((int)Math.Round(Math.Round(0.0 - xpmLorg))), checked((int)Math.Round(Math.Round(0.0 - ypmLorg))));
					}

					// Codes 41 and 61 anchor the angle label at the end with the smaller X, drawn
					// right-to-left so the text runs away from the segment.
					if (Cac == 41 | Cac == 61)
					{
						if (Rx2 < Rx1)
						{
							xpmLorg = x2p;
							ypmLorg = y2p;
						}
						else
						{
							xpmLorg = x1p;
							ypmLorg = y1p;
						}
						Qdo = "Angle " + Conversions.ToString(Ag) + "°  ";
						graph.TranslateTransform(xpmLorg, ypmLorg);
						graph.RotateTransform((float)(-Ag));
						graph.DrawString(Qdo, new Font("Arial", 10.0f, FontStyle.Regular), Brushes.White, 0, 0, We2);
						graph.RotateTransform((float)Ag);
						graph.TranslateTransform(checked((int)Math.Round(Math.Round(0.0 - xpmLorg))), checked((int)Math.Round(Math.Round(0.0 - ypmLorg))));
					}
				}
				jj = checked(jj + 3);
				j = checked(j + 1);
			}
			PictureBox1.Refresh();
		}

		private void Button519_Click(object sender, EventArgs e)
		{
			// A point count of 0 means the accessory has no description, so nothing is drawn.
			if (Biac[checked( (int)Math.Round(Qa)), checked((int)Math.Round(1.0))] == 0)
			{
				Interaction.MsgBox("L'accessoire N° " + Conversions.ToString(Qa) + " n'est pas décrit !", MsgBoxStyle.OkOnly, "Calepinage");
			}
			else
			{
				VisuAccessEcran();
				Reponse = Interaction.MsgBox("Accessoire N° " + Conversions.ToString(Qa) + " : IMPRIMER une fiche de fabrication ?", MsgBoxStyle.YesNo, "Calepinage");
				// Whatever the answer, typdessSos is restored, the drawing regenerated and Panel29
				// shown again, undoing the changes made by VisuAccessEcran.
				if (Reponse == MsgBoxResult.No)
				{
					typdess = typdessSos;
					LiEcranOri();
					regenere();
					Panel29.Visible = true;
				}
				else
				{
					bt519imprime();
					typdess = typdessSos;
					LiEcranOri();
					regenere();
					Panel29.Visible = true;
				}
			}
		}

		private void bt519imprime()
		{
			// qq is 1 for a printed sheet and 0 for a preview, set before PrintDocument13 renders.
			qq = 1;
			var dlgPrint1 = new PrintDialog();
			dlgPrint1.Document = PrintDocument13;
			// Cancelling the dialog prints nothing.
			DialogResult PrintDlg = dlgPrint1.ShowDialog();
			if (PrintDlg == DialogResult.OK)
			{
				PrintDocument13.DefaultPageSettings.Landscape = false;
				PrintDocument13.Print();
			}
		}

		private void Button518_Click(object sender, EventArgs e)
		{
			if (Biac[checked( (int)Math.Round(Qa)), checked((int)Math.Round(1.0))] == 0)
			{
				Interaction.MsgBox("L'accessoire N° " + Conversions.ToString(Qa) + " n'est pas décrit !", MsgBoxStyle.OkOnly, "Calepinage");
			}
			else
			{
				VisuAccessEcran();
				Reponse = Interaction.MsgBox("Accessoire N° " + Conversions.ToString(Qa) + " : VISUALISER une fiche de fabrication ?", MsgBoxStyle.YesNo, "Calepinage");
				if (Reponse == MsgBoxResult.No)
				{
					typdess = typdessSos;
					LiEcranOri();
					regenere();
					Panel29.Visible = true;
				}
				else
				{
					bt518visu();
					typdess = typdessSos;
					LiEcranOri();
					regenere();
					Panel29.Visible = true;
				}
			}
		}

		private void bt518visu()
		{
			qq = 0;
			PrintDocument13.DefaultPageSettings.Landscape = false;
			var dlgPrint1 = new PrintPreviewDialog();
			// The preview window is given a fixed portrait size of 750 by 1030.
			dlgPrint1.Height = 1030;
			dlgPrint1.Width = 750;
			dlgPrint1.StartPosition = FormStartPosition.Manual;
			dlgPrint1.Document = PrintDocument13;

			DialogResult PrintDlg = dlgPrint1.ShowDialog();
		}

		private void Button208_Click(object sender, EventArgs e)
		{
			// Column 8 becomes the rounded 3D distance between the points in columns 10 to 12 and
			// 13 to 15, minus column 5. For example, (0,0,0) to (300,400,0) with 20 in column 5
			// gives 480.
			i1 = 1;
			while (i1 <= TOL1)
			{
				Rx1 = Tol[i1, checked( (int)Math.Round(10.0))];
				Ry1 = Tol[i1, checked( (int)Math.Round(11.0))];
				Rz1 = Tol[i1, checked( (int)Math.Round(12.0))];
				Rx2 = Tol[i1, checked( (int)Math.Round(13.0))];
				Ry2 = Tol[i1, checked( (int)Math.Round(14.0))];
				Rz2 = Tol[i1, checked( (int)Math.Round(15.0))];

				LgCote = Math.Sqrt(Math.Pow(Rx1 - Rx2, 2) + Math.Pow(Ry1 - Ry2, 2) + Math.Pow(Rz1 - Rz2, 2));

				Tol[i1, checked( (int)Math.Round(8.0))] = Math.Round(LgCote, 0) - Tol[i1, checked( (int)Math.Round(5.0))];
				i1 = checked(i1 + 1);
			}
			Button209.Enabled = true;
			Button484.Enabled = true;
			Button210.Enabled = true;
			// Button208 disables itself, while the print, preview and package buttons become
			// usable.
			Button208.Enabled = false;
			i = 1;
			while (i <= Orbico1)
			{
				// Only named rows are copied into Bicodo; unnamed ones leave Bicodo's existing
				// entry unchanged.
				if (Operators.CompareString(Orbico[i, 2], "", false) != 0)
					Bicodo[Conversions.ToInteger(Orbico[i, 1])] = Orbico[i, 2];
				i = checked(i + 1);
			}
			GroupBox68.Enabled = false;
		}

		private void Button213_Click(object sender, EventArgs e)
		{
			// At the first row Qor stays put and only the text is reselected.
			if (Qor > 1)
				Qor = checked(Qor - 1);
			else
			{
				TextBox5.Focus();
				TextBox5.Select(0, checked( (int)Math.Round(20.0)));
				return;
			}

			if (Operators.CompareString(Orbico[Qor, 2], "", false) == 0)
				TextBox5.Text = "Donner un nom";
			else
			{
				TextBox5.Text = Orbico[Qor, 2];
			}
			Label74.Text = "n° " + Orbico[Qor, 1];

			TextBox5.Focus();
			TextBox5.Select(0, checked( (int)Math.Round(20.0)));

			// The Orbico number selects the rgbstand row whose columns 1 to 3 give the swatch
			// colour.
			coul = Conversions.ToInteger(Orbico[Qor, 1]);
			RR = checked( (int)Math.Round(rgbstand[coul, checked((int)Math.Round(1.0))]));
			VV = checked( (int)Math.Round(rgbstand[coul, checked((int)Math.Round(2.0))]));
			BB = checked( (int)Math.Round(rgbstand[coul, checked((int)Math.Round(3.0))]));
			PictureBox67.BackColor = Color.FromArgb(RR, VV, BB);
		}

		private void Button214_Click(object sender, EventArgs e)
		{
			// At the last row, Orbico1, Qor stays put.
			if (Qor < Orbico1)
				Qor = checked(Qor + 1);
			else
			{
				TextBox5.Focus();
				TextBox5.Select(0, checked( (int)Math.Round(20.0)));
				return;
			}
			if (Operators.CompareString(Orbico[Qor, 2], "", false) == 0)
				TextBox5.Text = "Donner un nom";
			else
			{
				TextBox5.Text = Orbico[Qor, 2];
			}
			Label74.Text = "n° " + Orbico[Qor, 1];

			TextBox5.Focus();
			TextBox5.Select(0, checked( (int)Math.Round(20.0)));

			coul = Conversions.ToInteger(Orbico[Qor, 1]);
			RR = checked( (int)Math.Round(rgbstand[coul, checked((int)Math.Round(1.0))]));
			VV = checked( (int)Math.Round(rgbstand[coul, checked((int)Math.Round(2.0))]));
			BB = checked( (int)Math.Round(rgbstand[coul, checked((int)Math.Round(3.0))]));
			PictureBox67.BackColor = Color.FromArgb(RR, VV, BB);
		}

		private void TextBox5_KeyPress(object sender, KeyPressEventArgs e)
		{
			int localAsc1 = Strings.Asc(e.KeyChar);

			// Enter (13) stores the text as the row's name. Pressing Enter on the "Donner un nom"
			// placeholder stores that placeholder.
			if (localAsc1 == 13)
			{
				Orbico[Qor, 2] = TextBox5.Text;
				TextBox5.Focus();
				TextBox5.Select(0, checked( (int)Math.Round(20.0)));
			}
		}

		private void Button209_Click(object sender, EventArgs e)
		{
			// LotBar 0 prints without packages. A second run with TolePuisAccess 1 adds the
			// accessories.
			LotBar = 0;
			TolePuisAccess = 0;
			bt209();
			Reponse = Interaction.MsgBox("Vous voulez aussi le débit des ACCESSOIRES ?", MsgBoxStyle.YesNo, "Calepinage");
			if (Reponse == MsgBoxResult.Yes)
			{
				TolePuisAccess = 1;
				bt209();
			}
		}

		private void bt209()
		{
			var dlgPrint1 = new PrintDialog();
			dlgPrint1.Document = PrintDocument2;
			DialogResult PrintDlg = dlgPrint1.ShowDialog();
			// The paging counters are reset only when the user confirms, just before the run
			// starts.
			if (PrintDlg == DialogResult.OK)
			{
				Page = 1;
				Reprendre = 0;
				NextI1 = 1;
				Rp = 0;

				PrintDocument2.DefaultPageSettings.Landscape = false;
				PrintDocument2.Print();
			}
		}

		private void Button484_Click(object sender, EventArgs e)
		{
			LotBar = 0;
			TolePuisAccess = 0;
			bt484();
			Reponse = Interaction.MsgBox("Vous voulez aussi le débit des ACCESSOIRES ?", MsgBoxStyle.YesNo, "Calepinage");
			if (Reponse == MsgBoxResult.Yes)
			{
				TolePuisAccess = 1;
				bt484();
			}
		}

		private void bt484()
		{
			// Unlike bt209, the counters are reset before the preview dialog, which renders the
			// document itself.
			Page = 1;
			Reprendre = 0;
			NextI1 = 1;
			Rp = 0;

			PrintDocument2.DefaultPageSettings.Landscape = false;
			var dlgPrint1 = new PrintPreviewDialog();
			dlgPrint1.Height = 1030;
			dlgPrint1.Width = 750;
			dlgPrint1.StartPosition = FormStartPosition.Manual;
			dlgPrint1.Document = PrintDocument2;

			DialogResult PrintDlg = dlgPrint1.ShowDialog();
		}

		private void Button210_Click(object sender, EventArgs e)
		{
			// The message restricts packaging to sheets; Button212 and Button485 clear LotBar for
			// the accessory run.
			Interaction.MsgBox("La fonction colis concerne UNIQUEMENT les TOLES !", MsgBoxStyle.OkOnly, "Calepinage");
			GroupBox67.Enabled = true;
			Button209.Enabled = false;
			Button210.Enabled = false;
			LotBar = 1;
			LotBar1 = 1;
			Lot1 = 1;

			i = 1;
			// Clears all 40 packages of 20 plan slots each, using indices 1 to 40 and 1 to 20.
			do
			{
				j = 1;
				do
				{
					Lot[i, j] = 0;
					j = checked(j + 1);
				} while (j <= 20);
				i = checked(i + 1);
			} while (i <= 40);

			Qdo = "Colis " + Conversions.ToString(LotBar1) + "-plans: ";
			Label72.Text = Qdo;
			// Plan numbers can run from 1 to Ncalepi.
			NumericUpDown45.Maximum = new decimal(Ncalepi);
			NumericUpDown45.Minimum = decimal.One;
			NumericUpDown45.Focus();
			NumericUpDown45.Select(0, checked( (int)Math.Round(10.0)));
		}

		private void NumericUpDown45_KeyPress(object sender, KeyPressEventArgs e)
		{
			int localAsc1 = Strings.Asc(e.KeyChar);

			if (localAsc1 == 13)
			{
				q = Convert.ToDouble(NumericUpDown45.Value);
				// Bd column 1 equal to 0 marks a deleted plan, which is refused.
				if (Bd[checked( (int)Math.Round(q)), checked((int)Math.Round(1.0))] == 0)
				{
					Interaction.MsgBox("Le PLAN n° " + Conversions.ToString(q) + " a été supprimé !", MsgBoxStyle.OkOnly, "Calepinage");
					NumericUpDown45.Focus();
					NumericUpDown45.Select(0, checked( (int)Math.Round(10.0)));
					return;
				}

				i = 1;
				// A plan already placed in any package so far is refused, so each plan belongs to
				// at most one package.
				while (i <= LotBar1)
				{
					j = 1;
					do
					{
						if (Lot[i, j] != 0)
							if (Lot[i, j] == q)
							{
								Interaction.MsgBox("Le PLAN n° " + Conversions.ToString(q) + " a déjà été utilisé !", MsgBoxStyle.OkOnly, "Calepinage");
								NumericUpDown45.Focus();
								NumericUpDown45.Select(0, checked( (int)Math.Round(10.0)));
								return;
							}
						j = checked(j + 1);
					} while (j <= 20);
					i = checked(i + 1);
				}

				// Once 20 plans are in the package, further entries are ignored without a message
				// until Button211 opens a new package.
				if (Lot1 > 20)
					return;

				// Qdo is appended to, so the label grows as "Colis n-plans: a+b+".
				Qdo = Qdo + Conversions.ToString(NumericUpDown45.Value) + "+";
				Label72.Text = Qdo;
				// Nothing bounds LotBar1, so a 41st package goes past the array.
				Lot[LotBar1, Lot1] = Convert.ToDouble(NumericUpDown45.Value);
				Lot1 = checked(Lot1 + 1);


				NumericUpDown45.Focus();
				NumericUpDown45.Select(0, checked( (int)Math.Round(10.0)));
			}
		}

		private void Button211_Click(object sender, EventArgs e)
		{
			// Opens the next package; plans already stored in earlier packages are kept.
			LotBar1 = checked(LotBar1 + 1);
			Lot1 = 1;
			Qdo = "Colis " + Conversions.ToString(LotBar1) + "-plans: ";
			Label72.Text = Qdo;

			NumericUpDown45.Focus();
			NumericUpDown45.Select(0, checked( (int)Math.Round(10.0)));
		}

		private void Button212_Click(object sender, EventArgs e)
		{
			// If no plan was entered in the first package, the sheets are printed without
			// packages.
			if (Lot[1, 1] == 0)
				LotBar = 0;
			TolePuisAccess = 0;
			bt209();
			Reponse = Interaction.MsgBox("Vous voulez aussi le débit des ACCESSOIRES ?", MsgBoxStyle.YesNo, "Calepinage");
			if (Reponse == MsgBoxResult.Yes)
			{
				TolePuisAccess = 1;
				// The accessory run always prints without packages.
				LotBar = 0;
				bt209();
			}
		}

		private void Button485_Click(object sender, EventArgs e)
		{
			// Same choice as Button212, but shown as a preview through bt484.
			if (Lot[1, 1] == 0)
				LotBar = 0;
			TolePuisAccess = 0;
			bt484();
			Reponse = Interaction.MsgBox("Vous voulez aussi le débit des ACCESSOIRES ?", MsgBoxStyle.YesNo, "Calepinage");
			if (Reponse == MsgBoxResult.Yes)
			{
				TolePuisAccess = 1;
				LotBar = 0;
				bt484();
			}
		}
	}
}
