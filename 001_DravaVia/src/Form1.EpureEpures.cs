/*
 * Draws every row of the epu table, from row 1 to epu1, choosing the drawing by the kind code in
 * column 7: 1 or 2 for a straight segment, 3 for a 3D dimension, 0 for a point, 4 for a circle or
 * arc, and 5 for a polyline. Each branch passes its data through shared form fields rather than
 * arguments. It sets the endpoints Rx1..Rz2, the colour index coul, myPen, EpLigne and TypeLigne,
 * or fills C3d rows, and then calls ligne, cote3D, pointepure, f127400 or Trace_cercle. The fields
 * must be filled before each call. The colour filters CacheCoul and VoitCoul, plus the LignesVues,
 * Cote3dVu and PointsVus switches, decide which rows are drawn.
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
		/// Radius of the circle or arc row, from column 4, in the same units as the coordinates.
		/// </summary>
		private double Rayon;
		/// <summary>
		/// Arc angles in degrees, from columns 5 and 6. They are turned into radians with * PI /
		/// 180 before use. When both are non-zero the row is drawn as arcs instead of a full
		/// circle.
		/// </summary>
		private double Agc1;
		private double Agc2;
		/// <summary>
		/// Kept as a double but rounded to an int wherever it indexes C3d. It is the row of C3d
		/// that holds the last point of a circle, arc or polyline.
		/// </summary>
		private double Nseg;
		
		
		
		void EpureEpures() {
			
			int epuFin = epu1;
			for (i1 = 1; i1 <= epuFin; i1++)
			{
				if (LignesVues == 1) {
					// Kind 2 is the same segment as kind 1, but drawn with the TraitMixte dash
					// pattern.
					if (epu[i1, 7] == 1 | epu[i1, 7] == 2) {
						Rx1 = epu[i1, 1];
						Ry1 = epu[i1, 2];
						Rz1 = epu[i1, 3];
						Rx2 = epu[i1, 4];
						Ry2 = epu[i1, 5];
						Rz2 = epu[i1, 6];
						// Column 8 is a colour index into rgbstand, whose columns 1 to 3 give red,
						// green and blue.
						coul = Convert.ToInt32(Math.Round(epu[i1, 8]));
						// A non-zero CacheCoul hides that one colour. A non-zero VoitCoul shows
						// only that colour. The continue skips the rest of this row.
						if (CacheCoul != 0 & CacheCoul == coul)
							continue;
						if (VoitCoul != 0 & VoitCoul != coul)
							continue;
						rb1 = Convert.ToInt32(Math.Round(rgbstand[coul, 1]));
						rb2 = Convert.ToInt32(Math.Round(rgbstand[coul, 2]));
						rb3 = Convert.ToInt32(Math.Round(rgbstand[coul, 3]));
						// Column 9 set to 2 gives a 2-pixel pen; any other value gives 1 pixel.
						// EpLigne records the width alongside the pen.
						if (epu[i1, 9] == 2) {
							myPen = new Pen(Color.FromArgb(rb1, rb2, rb3), 2f);
							EpLigne = 2;
						} else {
							myPen = new Pen(Color.FromArgb(rb1, rb2, rb3), 1f);
							EpLigne = 1;
						}
						
						TypeLigne = 1;
						myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid;
						if (epu[i1, 7] == 2) {
							myPen.DashPattern = TraitMixte;
							TypeLigne = 2;
						}
						
						// Both branches call ligne(), so Opgl does not change how segments are
						// drawn here.
						if (Opgl == 0)
							ligne();
						else
							ligne();
					}
				}
				if (epu[i1, 7] == 3) {
					if (Cote3dVu == 1) {
						// Column 10 picks the dimension label. A value of 1 uses the measured
						// length; 30 uses a single character.
						if (epu[i1, 10] == 1) {
							Rx1 = epu[i1, 1];
							Ry1 = epu[i1, 2];
							Rz1 = epu[i1, 3];
							Rx2 = epu[i1, 4];
							Ry2 = epu[i1, 5];
							Rz2 = epu[i1, 6];
							coul = Convert.ToInt32(Math.Round(epu[i1, 8]));
							if (CacheCoul != 0 & CacheCoul == coul)
								continue;
							if (VoitCoul != 0 & VoitCoul != coul)
								continue;
							rb1 = Convert.ToInt32(Math.Round(rgbstand[coul, 1]));
							rb2 = Convert.ToInt32(Math.Round(rgbstand[coul, 2]));
							rb3 = Convert.ToInt32(Math.Round(rgbstand[coul, 3]));
							// The label is the 3D distance between the endpoints, rounded to one
							// decimal. For example, (0,0,0) to (3,4,0) gives 5.0.
							LgCote = Math.Sqrt(Math.Pow(Rx1 - Rx2, 2) + Math.Pow(Ry1 - Ry2, 2) + Math.Pow(Rz1 - Rz2, 2));
							LgCote = Math.Round(LgCote, 1);
							// For dimension rows, column 9 is read as the text size (Csize), not
							// the line width.
							Csize = Convert.ToInt32(Math.Round(epu[i1, 9]));
								
							// Dimensions are only drawn when Opgl is 0.
							if (Opgl == 0)
								cote3D();
						}
						if (epu[i1, 10] == 30) {
							Rx1 = epu[i1, 1];
							Ry1 = epu[i1, 2];
							Rz1 = epu[i1, 3];
							Rx2 = epu[i1, 4];
							Ry2 = epu[i1, 5];
							Rz2 = epu[i1, 6];
							coul = Convert.ToInt32(Math.Round(epu[i1, 8]));
							if (CacheCoul != 0 & CacheCoul == coul)
								continue;
							if (VoitCoul != 0 & VoitCoul != coul)
								continue;
							rb1 = Convert.ToInt32(Math.Round(rgbstand[coul, 1]));
							rb2 = Convert.ToInt32(Math.Round(rgbstand[coul, 2]));
							rb3 = Convert.ToInt32(Math.Round(rgbstand[coul, 3]));
							// The label is the character whose code is stored in column 13.
							LgCotedo = Strings.Chr(Convert.ToInt32(Math.Round(epu[i1, 13]))).ToString();
							Csize = Convert.ToInt32(Math.Round(epu[i1, 9]));
							if (Opgl == 0)
								cote3D();
						}
					}
				}
				if (epu[i1, 7] == 0) {
					if (PointsVus == 1) {
						// Points ignore the colour filters and always use a 1-pixel yellow pen,
						// with coul set to 2.
						myPen = new Pen(Color.Yellow, 1f);
						myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid;
						coul = 2;
						EpLigne = 1;
						TypeLigne = 1;
						Rx1 = epu[i1, 1];
						Ry1 = epu[i1, 2];
						Rz1 = epu[i1, 3];
						if (Opgl == 0)
							pointepure();
						else
							pointepure();
					}
				}
				if (epu[i1, 7] == 4) {
					// pasWH stays at 1 while a circle or polyline is processed and is reset to 0
					// at the end of the branch.
					pasWH = 1;
					////cercle
					if (LignesVues == 1) {
						coul = Convert.ToInt32(Math.Round(epu[i1, 8]));
						if (CacheCoul != 0 & CacheCoul == coul)
							continue;
						if (VoitCoul != 0 & VoitCoul != coul)
							continue;
						rb1 = Convert.ToInt32(Math.Round(rgbstand[coul, 1]));
						rb2 = Convert.ToInt32(Math.Round(rgbstand[coul, 2]));
						rb3 = Convert.ToInt32(Math.Round(rgbstand[coul, 3]));
						if (epu[i1, 9] == 2) {
							myPen = new Pen(Color.FromArgb(rb1, rb2, rb3), 2f);
							EpLigne = 2;
						} else {
							myPen = new Pen(Color.FromArgb(rb1, rb2, rb3), 1f);
							EpLigne = 1;
						}
						
						myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid;
						TypeLigne = 1;
						Rx1 = epu[i1, 1];
						Ry1 = epu[i1, 2];
						Rz1 = epu[i1, 3];
						Rayon = epu[i1, 4];
						Agc1 = epu[i1, 5];
						Agc2 = epu[i1, 6];
						 //arcs
						if (Agc1 != 0 & Agc2 != 0) {
							// Each quarter is set up with only its first point in C3d row 1 and
							// its last point in row 33, and then f127400() is called. The centre
							// is reloaded before each quarter.
							Nseg = 33;
							////quadrant 0-90° 4
							Rx1 = epu[i1, 1];
							Ry1 = epu[i1, 2];
							Rz1 = epu[i1, 3];
							C3d[1, 1] = Rx1 + Rayon * Math.Cos((Agc1 * Math.PI / 180));
							C3d[1, 2] = Ry1;
							C3d[1, 3] = Rz1 + Rayon * Math.Sin((Agc1 * Math.PI / 180));
							C3d[Convert.ToInt32(Math.Round(Nseg)), 1] = Rx1;
							C3d[Convert.ToInt32(Math.Round(Nseg)), 2] = Ry1 + Rayon * Math.Cos((Agc2 * Math.PI / 180));
							C3d[Convert.ToInt32(Math.Round(Nseg)), 3] = Rz1 + Rayon * Math.Sin((Agc2 * Math.PI / 180));
							f127400();
							////quadrant 90-180° 2
							Rx1 = epu[i1, 1];
							Ry1 = epu[i1, 2];
							Rz1 = epu[i1, 3];
							C3d[1, 1] = Rx1;
							C3d[1, 2] = Ry1 + Rayon * Math.Cos((Agc2 * Math.PI / 180));
							C3d[1, 3] = Rz1 + Rayon * Math.Sin((Agc2 * Math.PI / 180));
							C3d[Convert.ToInt32(Math.Round(Nseg)), 1] = Rx1 - Rayon * Math.Cos((Agc1 * Math.PI / 180));
							C3d[Convert.ToInt32(Math.Round(Nseg)), 2] = Ry1;
							C3d[Convert.ToInt32(Math.Round(Nseg)), 3] = Rz1 - Rayon * Math.Sin((Agc1 * Math.PI / 180));
							f127400();
							////quadrant 180-270° 1
							Rx1 = epu[i1, 1];
							Ry1 = epu[i1, 2];
							Rz1 = epu[i1, 3];
							C3d[1, 1] = Rx1 - Rayon * Math.Cos((Agc1 * Math.PI / 180));
							C3d[1, 2] = Ry1;
							C3d[1, 3] = Rz1 - Rayon * Math.Sin((Agc1 * Math.PI / 180));
							C3d[Convert.ToInt32(Math.Round(Nseg)), 1] = Rx1;
							C3d[Convert.ToInt32(Math.Round(Nseg)), 2] = Ry1 - Rayon * Math.Cos((Agc2 * Math.PI / 180));
							C3d[Convert.ToInt32(Math.Round(Nseg)), 3] = Rz1 - Rayon * Math.Sin((Agc2 * Math.PI / 180));
							f127400();
							////quadrant 270-360° 3
							Rx1 = epu[i1, 1];
							Ry1 = epu[i1, 2];
							Rz1 = epu[i1, 3];
							C3d[1, 1] = Rx1;
							C3d[1, 2] = Ry1 - Rayon * Math.Cos((Agc2 * Math.PI / 180));
							C3d[1, 3] = Rz1 - Rayon * Math.Sin((Agc2 * Math.PI / 180));
							C3d[Convert.ToInt32(Math.Round(Nseg)), 1] = Rx1 + Rayon * Math.Cos((Agc1 * Math.PI / 180));
							C3d[Convert.ToInt32(Math.Round(Nseg)), 2] = Ry1;
							C3d[Convert.ToInt32(Math.Round(Nseg)), 3] = Rz1 + Rayon * Math.Sin((Agc1 * Math.PI / 180));
							f127400();
							////cercles
						} else {
							// The segment count falls as the radius shrinks. A radius of 5000
							// gives 240, 1000 gives 120 and 400 gives 60. CreeOb3D set to 1 forces
							// 32 regardless of radius.
							Nseg = 240;
							if (Rayon <= 3000)
								Nseg = 120;
							if (Rayon <= 500)
								Nseg = 60;
							if (CreeOb3D == 1)
								Nseg = 32;
							// The loop below reads the circle points from C3d rows 1 to Nseg.
							Trace_cercle();
							AxyCe = 1;
							int segFin = Convert.ToInt32(Math.Round(Nseg - 1));
							// Joins each point to the next, from 1 to Nseg-1. The closing segment
							// from row Nseg back to row 1 is drawn after the loop.
							for (i = 1; i <= segFin; i++)
							{
								Rx1 = C3d[i, 1];
								Ry1 = C3d[i, 2];
								Rz1 = C3d[i, 3];
								Rx2 = C3d[i + 1, 1];
								Ry2 = C3d[i + 1, 2];
								Rz2 = C3d[i + 1, 3];
								
								if (Opgl == 0) {
									ligne();
									// For the first segment only, one axym row is added. It stores
									// the midpoint of x1p..y2p as they stand after ligne(), the
									// midpoint in 3D, and the epu row number i1.
									if (i == 1) {
										axy1m = axy1m + 1;
										axym[axy1m, 1] = (x1p + x2p) / 2d;
										axym[axy1m, 2] = (y1p + y2p) / 2d;
										axym[axy1m, 3] = (Rx1 + Rx2) / 2d;
										axym[axy1m, 4] = (Ry1 + Ry2) / 2d;
										axym[axy1m, 5] = (Rz1 + Rz2) / 2d;
										axym[axy1m, 6] = i1;
									}
								} else {
									ligne();
								}
							}
							////boucle i
							Rx1 = C3d[Convert.ToInt32(Math.Round(Nseg)), 1];
							Ry1 = C3d[Convert.ToInt32(Math.Round(Nseg)), 2];
							Rz1 = C3d[Convert.ToInt32(Math.Round(Nseg)), 3];
							Rx2 = C3d[1, 1];
							Ry2 = C3d[1, 2];
							Rz2 = C3d[1, 3];
							if (Opgl == 0)
								ligne();
							else
								ligne();
							// AxyCe is 1 only while this circle's segments are drawn.
							AxyCe = 0;
						}
					}
					pasWH = 0;
				}
				//fin du cercle
				if (epu[i1, 7] == 5) {
					pasWH = 1;
					//polylignes
					if (LignesVues == 1) {
						coul = Convert.ToInt32(Math.Round(epu[i1, 8]));
						if (CacheCoul != 0 & CacheCoul == coul)
							continue;
						if (VoitCoul != 0 & VoitCoul != coul)
							continue;
						rb1 = Convert.ToInt32(Math.Round(rgbstand[coul, 1]));
						rb2 = Convert.ToInt32(Math.Round(rgbstand[coul, 2]));
						rb3 = Convert.ToInt32(Math.Round(rgbstand[coul, 3]));
						if (epu[i1, 9] == 2) {
							myPen = new Pen(Color.FromArgb(rb1, rb2, rb3), 2f);
							EpLigne = 2;
						} else {
							myPen = new Pen(Color.FromArgb(rb1, rb2, rb3), 1f);
							EpLigne = 1;
						}
						
						myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid;
						TypeLigne = 1;
						Rx1 = epu[i1, 1];
						Ry1 = epu[i1, 2];
						Rz1 = epu[i1, 3];
						// Columns 4 to 6 give the first point (C3d row 1) and columns 10 to 12 the
						// last point (row Nseg). f127400 is then called with these two rows.
						C3d[1, 1] = epu[i1, 4];
						C3d[1, 2] = epu[i1, 5];
						C3d[1, 3] = epu[i1, 6];
						// Column 13 holds the count of intermediate points. For example, a value
						// of 9 places the last point in row 10. CreeOb3D set to 1 overrides this
						// to 16.
						Nseg = epu[i1, 13] + 1;
						if (CreeOb3D == 1)
							Nseg = 16;
						C3d[Convert.ToInt32(Math.Round(Nseg)), 1] = epu[i1, 10];
						C3d[Convert.ToInt32(Math.Round(Nseg)), 2] = epu[i1, 11];
						C3d[Convert.ToInt32(Math.Round(Nseg)), 3] = epu[i1, 12];
							
						f127400();
					}
					pasWH = 0;
				}
				//fin de la polyligne
				
			}
			////boucle i1
		}
	}
}
