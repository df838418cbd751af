/*
 * Draws the finished layout for the entry NOcalepi and arms the interactive measuring modes from
 * toolbar buttons. The drawing routines pass nothing as parameters. They load shared form fields
 * (Rx1..Rz2, Pg3d and Pg3d1, coul, myPen, the ItisTOL and ItisCALEPI flags) and then call ligne,
 * polygone, contourtole, contourouv or TexteCote. Each layer is switched on by a nonzero colour
 * index in TypCalepi, which is looked up in rgbstand. In 3D output through Opgl or DXF, layers are
 * shifted by 2, 4, 8 or 20 units along the axis coded in Bd[NOcalepi, 3]. The button handlers only
 * set TypMesure, mesure3 and the status text.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;

namespace DravaVia
{
	public partial class Form1 : Form
	{
		/// <summary>
		/// Sub-mode used when TypMesure is 3: "angle", "arc" or "surb".
		/// </summary>
		private string mesure3;
		/// <summary>
		/// Half-width typed in by Button274_Click; a failed conversion leaves the previous value.
		/// </summary>
		private double Lga;
		/// <summary>
		/// Colour index given to the base polygon in EpureDefinitiveCalepinage.
		/// </summary>
		private int CoulInt;

		/// <summary>
		/// Fills every Tol row that belongs to NOcalepi and has a nonzero column 6, and outlines it
		/// in TypCalepi[2] when that is set. It sets PasSelLig and ItisTOL to 1 for the drawing
		/// helpers and resets them on exit.
		/// </summary>
		private void EpureTolesDefinitives ()
		{
			ItisTOL = 1;
			PasSelLig = 1;
			CorX = 0;
			CorY = 0;
			CorZ = 0;
			TolePuisAccess = 0d;
			// Runs exactly two passes. Pass 0 draws rows with column 9 not equal to 1, and pass 1
			// draws rows with column 9 not equal to 0, so rows flagged 1 are drawn last.
			while (true) {
				for (i1 = 1; i1 <= TOL1; i1++) {
					if (TolePuisAccess == 0d & Tol[i1, 9] == 1d)
						continue;
					if (TolePuisAccess == 1d & Tol[i1, 9] == 0d)
						continue;
					Nqto = i1;
					if (Tol[Nqto, 1] == NOcalepi & Tol[Nqto, 6] != 0d) {
						if (string.Compare(typdess, "3D", false)==0) {
							// Axis codes: 1 shifts -Y, 2 shifts +Y, 3 shifts -X, 4 shifts +X, 0
							// shifts +Z. Any other code leaves the offset from the previous row in
							// place.
							if (Opgl != 0 | expDXF == 1) {
								if (Bd[NOcalepi, 3] == 1d)
									CorY = -4;
								if (Bd[NOcalepi, 3] == 2d)
									CorY = 4;
								if (Bd[NOcalepi, 3] == 3d)
									CorX = -4;
								if (Bd[NOcalepi, 3] == 4d)
									CorX = 4;
								if (Bd[NOcalepi, 3] == 0d)
									CorZ = 4;
							}
						}
						tolescolorees();
						polygone();
						// The outline gets offset 8 instead of 4, so in 3D it sits beyond the
						// fill.
						if (TypCalepi[2] != 0d) {
							coul = Convert.ToInt32(Math.Round(TypCalepi[2]));
							if (string.Compare(typdess , "3D" , false )==0) {
								if (Opgl != 0 | expDXF == 1) {
									if (Bd[NOcalepi, 3] == 1d)
										CorY = -8;
									if (Bd[NOcalepi, 3] == 2d)
										CorY = 8;
									if (Bd[NOcalepi, 3] == 3d)
										CorX = -8;
									if (Bd[NOcalepi, 3] == 4d)
										CorX = 8;
									if (Bd[NOcalepi, 3] == 0d)
										CorZ = 8;
								}
							}
							rb1 = Convert.ToInt32(Math.Round(rgbstand[coul, 1]));
							rb2 = Convert.ToInt32(Math.Round(rgbstand[coul, 2]));
							rb3 = Convert.ToInt32(Math.Round(rgbstand[coul, 3]));
							myPen = new Pen(Color.FromArgb(rb1, rb2, rb3), 1f);
							// Walks consecutive points. With Pg3d1 = 4 this draws edges 1-2, 2-3
							// and 3-4, and the closing edge 4-1 follows below.
							for (i = 1; i <= Pg3d1 - 1; i++) {
								Rx1 = Pg3d[i, 1] + CorX;
								Ry1 = Pg3d[i, 2] + CorY;
								Rz1 = Pg3d[i, 3] + CorZ;
								Rx2 = Pg3d[i + 1, 1] + CorX;
								Ry2 = Pg3d[i + 1, 2] + CorY;
								Rz2 = Pg3d[i + 1, 3] + CorZ;
								// In Opgl or DXF output, edges are skipped when TypCalepi[3] is
								// set.
								if (Opgl != 0 | expDXF == 1) {
									if (TypCalepi[3] == 0d)
										ligne();
								} else {
									ligne();
								}
							}
							Rx1 = Pg3d[1, 1] + CorX;
							Ry1 = Pg3d[1, 2] + CorY;
							Rz1 = Pg3d[1, 3] + CorZ;
							Rx2 = Pg3d[Pg3d1, 1] + CorX;
							Ry2 = Pg3d[Pg3d1, 2] + CorY;
							Rz2 = Pg3d[Pg3d1, 3] + CorZ;
							if (Opgl != 0 | expDXF == 1) {
								if (TypCalepi[3] == 0d)
									ligne();
							} else {
								ligne();
							}
						}
					}
				}
				if (TolePuisAccess != 0d)
					break;
				TolePuisAccess = 1d;
			}
			// Clears the pass flag, the helper flags and the offsets so later drawing starts
			// unshifted.
			TolePuisAccess = 0d;
			ItisTOL = 0;
			PasSelLig = 0;
			CorX = 0;
			CorY = 0;
			CorZ = 0;
		}
		/// <summary>
		/// Draws the layers of NOcalepi in a fixed order: base polygon, outlines of its Tol rows,
		/// openings, opening outlines, dimensions and finally the B3d polyline. Each layer is gated
		/// by its own TypCalepi slot.
		/// </summary>
		private void EpureDefinitiveCalepinage ()
		{
			CorX = 0;
			CorY = 0;
			CorZ = 0;
			if (string.Compare(typdess, "3D" , false )==0) {
				// The filled base polygon is only produced for 3D Opgl or DXF output. It is copied
				// from B3d into Pg3d with offset 2.
				if (Opgl != 0 | expDXF == 1) {
					if (string.Compare(typdess, "3D" , false )==0) {
						if (Bd[NOcalepi, 3] == 1d)
							CorY = -2;
						if (Bd[NOcalepi, 3] == 2d)
							CorY = 2;
						if (Bd[NOcalepi, 3] == 3d)
							CorX = -2;
						if (Bd[NOcalepi, 3] == 4d)
							CorX = 2;
						if (Bd[NOcalepi, 3] == 0d)
							CorZ = 2;
					}
					Pg3d1 = B3d1;
					for (i1 = 1; i1 <= B3d1; i1++) {
						Pg3d[i1, 1] = B3d[i1, 1] + CorX;
						Pg3d[i1, 2] = B3d[i1, 2] + CorY;
						Pg3d[i1, 3] = B3d[i1, 3] + CorZ;
					}
					coul = CoulInt;
					polygone();
				}
			}
			// Pen width 1 at offset 8. contourtole takes no arguments, so it sees the current Tol
			// row only through the shared index i1.
			if (TypCalepi[3] != 0d) {
				ItisTOL = 1;
				coul = Convert.ToInt32(Math.Round(TypCalepi[3]));
				rb1 = Convert.ToInt32(Math.Round(rgbstand[coul, 1]));
				rb2 = Convert.ToInt32(Math.Round(rgbstand[coul, 2]));
				rb3 = Convert.ToInt32(Math.Round(rgbstand[coul, 3]));
				myPen = new Pen(Color.FromArgb(rb1, rb2, rb3), 1f);
				CorX = 0;
				CorY = 0;
				CorZ = 0;
				if (string.Compare(typdess, "3D" , false )==0) {
					if (Opgl != 0 | expDXF == 1) {
						if (Bd[NOcalepi, 3] == 1d)
							CorY = -8;
						if (Bd[NOcalepi, 3] == 2d)
							CorY = 8;
						if (Bd[NOcalepi, 3] == 3d)
							CorX = -8;
						if (Bd[NOcalepi, 3] == 4d)
							CorX = 8;
						if (Bd[NOcalepi, 3] == 0d)
							CorZ = 8;
					}
				}
				for (i1 = 1; i1 <= TOL1; i1++) {
					if (Tol[i1, 1] == NOcalepi)
						contourtole();
				}
				ItisTOL = 0;
			}
			// Each O3d row holds four corners in columns 1-12 (x, y, z each), filled as a quad at
			// offset 20. No pen is built here; only coul changes.
			if (TypCalepi[4] != 0d) {
				coul = Convert.ToInt32(Math.Round(TypCalepi[4]));
				ItisTOL = 1;
				CorX = 0;
				CorY = 0;
				CorZ = 0;
				if (string.Compare(typdess, "3D" , false )==0) {
					if (Opgl != 0 | expDXF == 1) {
						if (Bd[NOcalepi, 3] == 1d)
							CorY = -20;
						if (Bd[NOcalepi, 3] == 2d)
							CorY = 20;
						if (Bd[NOcalepi, 3] == 3d)
							CorX = -20;
						if (Bd[NOcalepi, 3] == 4d)
							CorX = 20;
						if (Bd[NOcalepi, 3] == 0d)
							CorZ = 20;
					}
				}
				for (i1 = 1; i1 <= O3d1; i1++) {
					Pg3d1 = 4;
					Pg3d[1, 1] = O3d[i1, 1] + CorX;
					Pg3d[1, 2] = O3d[i1, 2] + CorY;
					Pg3d[1, 3] = O3d[i1, 3] + CorZ;
					Pg3d[2, 1] = O3d[i1, 4] + CorX;
					Pg3d[2, 2] = O3d[i1, 5] + CorY;
					Pg3d[2, 3] = O3d[i1, 6] + CorZ;
					Pg3d[3, 1] = O3d[i1, 7] + CorX;
					Pg3d[3, 2] = O3d[i1, 8] + CorY;
					Pg3d[3, 3] = O3d[i1, 9] + CorZ;
					Pg3d[4, 1] = O3d[i1, 10] + CorX;
					Pg3d[4, 2] = O3d[i1, 11] + CorY;
					Pg3d[4, 3] = O3d[i1, 12] + CorZ;
					polygone();
				}
				ItisTOL = 0;
			}
			if (TypCalepi[5] != 0d) {
				// ItisTOL = 2 with a 2-pixel pen and no offset. contourouv picks up the opening
				// through i1.
				ItisTOL = 2;
				coul = Convert.ToInt32(Math.Round(TypCalepi[5]));
				rb1 = Convert.ToInt32(Math.Round(rgbstand[coul, 1]));
				rb2 = Convert.ToInt32(Math.Round(rgbstand[coul, 2]));
				rb3 = Convert.ToInt32(Math.Round(rgbstand[coul, 3]));
				myPen = new Pen(Color.FromArgb(rb1, rb2, rb3), 2f);
				CorX = 0;
				CorY = 0;
				CorZ = 0;
				for (i1 = 1; i1 <= O3d1; i1++) {
					contourouv();
				}
				ItisTOL = 0;
			}
			// With Opgl active, the opening outlines are drawn a second time at offset 20 in 3D.
			if (TypCalepi[5] != 0d & Opgl != 0) {
				if (Opgl != 0 | expDXF == 1) {
					coul = Convert.ToInt32(Math.Round(TypCalepi[5]));
					rb1 = Convert.ToInt32(Math.Round(rgbstand[coul, 1]));
					rb2 = Convert.ToInt32(Math.Round(rgbstand[coul, 2]));
					rb3 = Convert.ToInt32(Math.Round(rgbstand[coul, 3]));
					myPen = new Pen(Color.FromArgb(rb1, rb2, rb3), 2f);
					CorX = 0;
					CorY = 0;
					CorZ = 0;
					if (string.Compare(typdess, "3D" , false )==0) {
						if (Opgl != 0 | expDXF == 1) {
							if (Bd[NOcalepi, 3] == 1d)
								CorY = -20;
							if (Bd[NOcalepi, 3] == 2d)
								CorY = 20;
							if (Bd[NOcalepi, 3] == 3d)
								CorX = -20;
							if (Bd[NOcalepi, 3] == 4d)
								CorX = 20;
							if (Bd[NOcalepi, 3] == 0d)
								CorZ = 20;
						}
					}
					for (i1 = 1; i1 <= O3d1; i1++) {
						contourouv();
					}
					CorX = 0;
					CorY = 0;
					CorZ = 0;
				}
			}
			// Dimensions are only drawn when Opgl is off. Columns 10-12 hold a start point, 13-15
			// the measured end, and 16-18 a second end.
			if (TypCalepi[6] != 0d & Opgl == 0) {
				coul = Convert.ToInt32(Math.Round(TypCalepi[6]));
				rb1 = Convert.ToInt32(Math.Round(rgbstand[coul, 1]));
				rb2 = Convert.ToInt32(Math.Round(rgbstand[coul, 2]));
				rb3 = Convert.ToInt32(Math.Round(rgbstand[coul, 3]));
				for (i1 = 1; i1 <= TOL1; i1++) {
					if (Tol[i1, 1] == NOcalepi) {
						Rx1 = Tol[i1, 10];
						Ry1 = Tol[i1, 11];
						Rz1 = Tol[i1, 12];
						Rx2 = Tol[i1, 16];
						Ry2 = Tol[i1, 17];
						Rz2 = Tol[i1, 18];
						ItisCALEPI = 1;
						ligne();
						ItisCALEPI = 0;
						// Screen midpoint is taken from x1p..y2p as they stand after the first
						// ligne call, and the world midpoint from columns 10-12 and 16-18.
						xpm = Convert.ToInt32(Math.Round((x1p + x2p) / 2.0));
						ypm = Convert.ToInt32(Math.Round((y1p + y2p) / 2.0));
						Rx1DXF = (Tol[i1, 10] + Tol[i1, 16]) / 2.0;
						Ry1DXF = (Tol[i1, 11] + Tol[i1, 17]) / 2.0;
						Rz1DXF = (Tol[i1, 12] + Tol[i1, 18]) / 2.0;
						Rx1 = Tol[i1, 10];
						Ry1 = Tol[i1, 11];
						Rz1 = Tol[i1, 12];
						Rx2 = Tol[i1, 13];
						Ry2 = Tol[i1, 14];
						Rz2 = Tol[i1, 15];
						ItisCALEPI = 1;
						ligne();
						ItisCALEPI = 0;
						Ldir = 0d;
						// Rows flagged 1 in column 9 show column 2 in colour 14 with angle 0.
						if (Tol[i1, 9] == 1d) {
							coul = 14;
							LgCote = Tol[i1, 2];
						} else {
							coul = Convert.ToInt32(Math.Round(TypCalepi[6]));
							// Example: (0,0,0) to (300,400,0) gives 500. With column 5 equal to
							// 20, the label reads 480.
							LgCote = Math.Sqrt(Math.Pow(Tol[i1, 10] - Tol[i1, 13], 2.0) + Math.Pow(Tol[i1, 11] - Tol[i1, 14], 2.0) + Math.Pow(Tol[i1, 12] - Tol[i1, 15], 2.0));
							LgCote = Math.Round(LgCote, 0) - Tol[i1, 5];
							// Compares x1p and x2p as left by the second ligne call. A vertical
							// segment gets -1.57 rad; otherwise Atan keeps the angle within
							// -90..90 degrees. For example, dy = dx gives 45.
							if (0 == Decimal.Compare(Decimal.Round(new decimal(x2p), 6), Decimal.Round(new decimal(x1p), 6))) {
								Ldir = -1.57;
							} else {
								Ldir = Math.Atan(Convert.ToDouble(y2p - y1p) / (x2p - x1p));
							}
							Ldir = Ldir * 180 / 3.1415926535897931;
						}
						rb1 = Convert.ToInt32(Math.Round(rgbstand[coul, 1]));
						rb2 = Convert.ToInt32(Math.Round(rgbstand[coul, 2]));
						rb3 = Convert.ToInt32(Math.Round(rgbstand[coul, 3]));
						// DXF output flips the sign of the text angle.
						if (expDXF == 1)
							Ldir = -Ldir;
						LgCotedo = Convert.ToString(LgCote);
						Lorg = 5;
						if (Tol[i1, 9] == 1d) {
							// Flagged rows use 1.5 times the text size, e.g. 10 becomes 15.
							Csize = Convert.ToInt32(Math.Round(CsizeEnCours * 1.5));
						} else {
							Csize = CsizeEnCours;
						}
						TexteCote();
						// Sets column 10 of LigneC row LigneC1 to "1" after TexteCote.
						LigneC[Convert.ToInt32(Math.Round(LigneC1)), 10] = Convert.ToString(1);
					}
				}
			}
			// Screen-only layer: an open polyline along B3d with a 2-pixel pen. Unlike the fills,
			// it has no closing segment back to point 1.
			if (TypCalepi[8] != 0d) {
				if (Opgl == 0 & expDXF == 0) {
					ItisTOL = 2;
					coul = Convert.ToInt32(Math.Round(TypCalepi[8]));
					rb1 = Convert.ToInt32(Math.Round(rgbstand[coul, 1]));
					rb2 = Convert.ToInt32(Math.Round(rgbstand[coul, 2]));
					rb3 = Convert.ToInt32(Math.Round(rgbstand[coul, 3]));
					myPen = new Pen(Color.FromArgb(rb1, rb2, rb3), 2f);
					for (i1 = 1; i1 <= B3d1 - 1; i1++) {
						Rx1 = B3d[i1, 1];
						Ry1 = B3d[i1, 2];
						Rz1 = B3d[i1, 3];
						Rx2 = B3d[i1 + 1, 1];
						Ry2 = B3d[i1 + 1, 2];
						Rz2 = B3d[i1 + 1, 3];
						ligne();
					}
					ItisTOL = 0;
				}
			}
		}

		/// <summary>
		/// Each measuring button calls Question before setting TypMesure: 1 point, 2 line, 3
		/// angle/arc/surb, 4 hinge.
		/// </summary>
		private void Button12_Click (object sender, EventArgs e)
		{
			Question();
			TypMesure = 1;
			StatusBarPanel1.Text = " Cliquer sur POINT ... ";
		}


		private void Button11_Click (object sender, EventArgs e)
		{
			Question();
			TypMesure = 2;
			StatusBarPanel1.Text = " Cliquer sur 1er point LIGNE ... ";
		}


		private void Button10_Click (object sender, EventArgs e)
		{
			// In "QQ" drawing type this button does nothing, as do Button9, Button8 and Button274.
			if (string.Compare(typdess, "QQ", false)==0) {
				return;
			}
			Question();
			TypMesure = 3;
			mesure3 = "angle";
			StatusBarPanel1.Text = " Cliquer sur 1er point ANGLE ... ";
		}


		private void Button9_Click (object sender, EventArgs e)
		{
			if (string.Compare(typdess, "QQ", false)==0) {
				return;
			}
			Question();
			TypMesure = 4;
			StatusBarPanel1.Text = " Cliquer sur 1er point CHARNIERE ... ";
		}


		private void Button8_Click (object sender, EventArgs e)
		{
			if (string.Compare(typdess, "QQ", false)==0) {
				return;
			}
			Question();
			TypMesure = 3;
			mesure3 = "arc";
			StatusBarPanel1.Text = " Cliquer sur 1er point ARC ... ";
		}


		private void Button274_Click (object sender, EventArgs e)
		{
			object InputBox;
			if (string.Compare(typdess, "QQ", false)==0) {
				return;
			}
			InputBox = Interaction.InputBox("Saisir la DEMI LARGEUR de l'ARETIER", "", "", -1, -1);
			try {
				Lga = Convert.ToDouble(InputBox);
			} catch (Exception) {
				TypMesure = 0;
				return;
			}
			Question();
			TypMesure = 3;
			mesure3 = "surb";
			StatusBarPanel1.Text = " Cliquer sur 1er point LIGNE ARETIER ... ";
		}
	}
}
