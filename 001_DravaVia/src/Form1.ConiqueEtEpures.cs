using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.IO;

namespace DravaVia
{
	public partial class Form1 : global::System.Windows.Forms.Form
	{



		int x3p;
		int y3p;
		Pen myPenBlack;


		int CsizeEnCours;

		int i1ob;
		int i11;
		string[] sybdo;
		int syb1;

		double grossissement3D;
		string ligneOB;
		int SymX;
		int SymY;
		int SymZ;

		int NOBxyz;
		int rapiL1;
		int rapiP1;
		int rapiP1edge;
		int repXYZ1;
		int selectOB;

		double Aghpre;
		double xOB;
		double yOB;
		double zOB;
		double repXOB;
		double repYOB;
		double repZOB;

		string[,] Peri;
		double[,] rapiL;
		double[,] rapiP;
		double[,] repereXYZ;

		int B3d1;

		int O3d1;
		int Pgp;
		int selectOU;
		int selectTO;

		double Pgp1x;
		double Pgp1y;
		double Pgp1z;
		double Pgp2x;
		double Pgp2y;
		double Pgp2z;
		double[,] B3d;
		double[,] O3d;

		//Conique

		double Ag1co;
		double Ag2co;
		double D1co;
		double D2co;
		double D3co;
		double D4co;
		double A1xco;
		double A1yco;
		double A2xco;
		double A2yco;
		double Oxco;
		double Oyco;
		double T1xco;
		double T1yco;
		double T2xco;
		double T2yco;
		double H1xco;
		double H1yco;
		double H2xco;
		double H2yco;
		double W1xco;
		double W1yco;
		double W2xco;
		double W2yco;
		double A1dxco;
		double A1dyco;
		double A1gxco;
		double A1gyco;
		double W1dxco;
		double W1dyco;
		double W1gxco;
		double W1gyco;
		double Wg1xco;
		double Wg1yco;
		double Wd1xco;
		double Wd1yco;
		double Wg2xco;
		double Wg2yco;
		double Wd2xco;
		double Wd2yco;
		double Wg3xco;
		double Wg3yco;
		double Wd3xco;
		double Wd3yco;


		//  *****************************************
		//  ** SUBROUTINE ConiqueSR1
		//  ***********************************
		void ConiqueSR1()
		{
			double a;
			double b;
			// Turns the eye-space point (Wxco, Wyco) by a quarter turn per step of Rott: 1 leaves
			// it, 2 maps (x, y) to (-y, x), 3 negates both, 4 maps (x, y) to (y, -x). The shared
			// fields x and y are borrowed as temporaries here and overwritten later by ConiqueSR2.
			if (Rott == 1) {
				//rien
			} else if (Rott == 2) {
				x = -Wyco;
				y = Wxco;
				Wxco = x;
				Wyco = y;
			} else if (Rott == 3) {
				Wxco = -Wxco;
				Wyco = -Wyco;
			} else if (Rott == 4) {
				x = Wyco;
				y = -Wxco;
				Wxco = x;
				Wyco = y;
			}
			A2yco = A1yco - D1co + D2co + Wzco;
			b = 0;
			W1xco = 0;
			W1yco = 0;
			// The three cases avoid dividing by zero. Atan needs Wxco != 0 and the division by
			// Sin(b) needs Wyco != 0, so points on an axis get their own formulas and the origin
			// keeps W1 at (0,0).
			if (Wxco == 0 & Wyco == 0) {
			} else if (Wxco != 0 & Wyco != 0) {
				b = Math.Atan(Wyco / Wxco);
				a = b + Ag2co;
				// Wyco / Sin(b) is the distance of the point from the origin, since b =
				// Atan(Wyco/Wxco). The point is then placed again at angle b + Ag2co.
				W1xco = Wyco / Math.Sin(b) * Math.Cos(a);
				W1yco = Wyco / Math.Sin(b) * Math.Sin(a);
			} else {
				if (Wyco == 0) {
					W1yco = Wxco * Math.Sin(Ag2co);
					W1xco = W1yco / Math.Tan(Ag2co);
				} else if (Wxco == 0) {
					W1xco = -Wyco * Math.Sin(Ag2co);
					W1yco = -W1xco / Math.Tan(Ag2co);
				}
			}
			// Helper points 1000 units along each sight direction. The length only sets the second
			// point of each line passed to ConiqueSR2, so any nonzero value gives the same
			// intersections.
			A1dxco = 1000;
			A1dyco = 1000 * Math.Tan(Ag2co);
			A1gxco = -1000;
			A1gyco = 1000 * Math.Tan(Ag1co);

			W1dxco = W1xco + 1000;
			W1dyco = W1yco - 1000 * Math.Tan(Ag1co);
			W1gxco = W1xco - 1000;
			W1gyco = W1yco - 1000 * Math.Tan(Ag2co);

			x1 = W1gxco;
			y1 = W1gyco;
			x2 = W1xco;
			y2 = W1yco;
			x3 = A1gxco;
			y3 = A1gyco;
			x4 = 0;
			y4 = 0;
			// x4, y4 stay at the origin for the next call too, so the second intersection reuses
			// them along with x2, y2.
			ConiqueSR2();
			Wg1xco = x;
			Wg1yco = y;

			x1 = W1dxco;
			y1 = W1dyco;
			x3 = A1dxco;
			y3 = A1dyco;
			ConiqueSR2();
			Wd1xco = x;
			Wd1yco = y;

			x1 = T1xco;
			y1 = T1yco;
			x2 = T2xco;
			y2 = T2yco;
			x3 = Wg1xco;
			y3 = Wg1yco;
			x4 = Oxco;
			y4 = Oyco;
			ConiqueSR2();
			Wg2xco = x;
			Wg2yco = y;
			x3 = Wd1xco;
			y3 = Wd1yco;
			ConiqueSR2();
			Wd2xco = x;
			Wd2yco = y;

			x1 = H1xco;
			y1 = H1yco;
			x2 = A2xco;
			y2 = A2yco;
			x3 = Wg2xco;
			y3 = Wg2yco;
			// x4 = x3 with y4 = Oyco makes the second line vertical through Wg2. That is allowed
			// because only the first line must not be vertical.
			x4 = x3;
			y4 = Oyco;
			ConiqueSR2();
			Wg3xco = x;
			Wg3yco = y;

			x1 = H2xco;
			y1 = H2yco;
			x3 = Wd2xco;
			y3 = Wd2yco;
			x4 = x3;
			ConiqueSR2();
			Wd3xco = x;
			Wd3yco = y;

			x1 = Wg3xco;
			y1 = Wg3yco;
			x2 = H2xco;
			y2 = H2yco;
			x3 = H1xco;
			y3 = H1yco;
			x4 = Wd3xco;
			y4 = Wd3yco;
			// When the height equals the eye height Hoeil, the horizon-based intersection would
			// use two parallel or degenerate lines. W2yco is then taken as the horizon level and
			// W2xco is found directly.
			if (Wzco == D3co) {
				W2yco = H1yco;
				if (Wxco == 0 & Wyco == 0) W2xco = A2xco; else if (Wxco == 0) W2xco = Wg2xco; else if (Wyco == 0) W2xco = Wd2xco; else {
					x1 = T1xco;
					y1 = T1yco;
					x2 = T2xco;
					y2 = T2yco;
					x3 = W1xco;
					y3 = W1yco;
					x4 = Oxco;
					y4 = Oyco;
					ConiqueSR2();
					W2xco = x;
				}
			} else {
				// General case: the crossing of the lines Wg3-H2 and H1-Wd3 gives the perspective
				// image of the point.
				ConiqueSR2();
				W2xco = x;
				W2yco = y;
			}
		}

		//  *****************************************
		//  ** SUBROUTINE ConiqueSR2
		//  **
		//  *********intersection droites *******  *
		void ConiqueSR2()
		{
			// Intersection of line (x1,y1)-(x2,y2) with line (x3,y3)-(x4,y4); the result goes to
			// the fields x and y. Parallel lines make the denominator zero, and x1 == x2 makes the
			// y step divide by zero, so callers must not pass a vertical first line.
			x = ((x3 - x4) * (x1 * y2 - y1 * x2) - (x1 - x2) * (x3 * y4 - y3 * x4)) / ((y2 - y1) * (x3 - x4) - (x1 - x2) * (y4 - y3));
			// y is taken on the first line at the x just found, which is why that line must not be
			// vertical.
			y = (y1 * (x - x2) + y2 * (x1 - x)) / (x1 - x2);
		}

		///////////////
		//   // B2.8//
		///////////////

		void B28()
		{
			// Sets up the fixed frame of the conic view from the eye inputs. Ag1co and Ag2co are
			// complementary (Aoeil and 90 - Aoeil in degrees), so Aoeil of 0 or 90 makes a Tan
			// below zero and the divisions go infinite. Must run before ConiqueSR1.
			Ag1co = Aoeil * Math.PI / 180;
			D1co = Doeil;
			D2co = 0;
			D3co = Hoeil;
			D4co = 0;
			Ag2co = (90 - Aoeil) * Math.PI / 180;

			A2xco = A1xco;
			A2yco = A1yco - D1co + D2co;
			Oxco = A1xco + D4co;
			Oyco = A1yco - D1co;
			T1xco = Oxco - D1co / Math.Tan(Ag1co);
			T1yco = Oyco + D1co;
			T2xco = Oxco + D1co / Math.Tan(Ag2co);
			T2yco = Oyco + D1co;
			H1xco = T1xco;
			H2xco = T2xco;
			// With D2co = 0 this equals T1yco - D1co + Hoeil. For example Doeil 100 and Hoeil 30
			// put the horizon line 70 below T1.
			H1yco = T1yco - (D1co - (D2co + D3co));
			H2yco = H1yco;
		}

		//---------------------------------
		//--- selection des lignes      ---
		//---------------------------------

		void selectionligne()
		{

			PictureBox1.Image = BMP;
			myPen.DashStyle = DashStyle.Solid;

			for (i = 1; i <= axy1m; i++) {
				// Codes 999 to 994 mark special marker kinds, and each is shown only in the
				// matching select mode (selectOB, selectBA, selectOU, selectTO). Any other code is
				// an ordinary point, drawn only when no select mode is on.
				if (axym[i, 3] == 999 | axym[i, 3] == 998 | axym[i, 3] == 997 | axym[i, 3] == 996 | axym[i, 3] == 995 | axym[i, 3] == 994) {
					if (AffiB3d == 0) {
						if (axym[i, 3] == 999) {
							myPen = new Pen(Color.FromArgb(0, 255, 0), 1);
							if (selectOB == 1)
								continue;
							if (selectBA == 1)
								continue;
						}
						if (axym[i, 3] == 998) {
							myPen = new Pen(Color.FromArgb(255, 255, 255), 1);
							if (selectOB == 1)
								continue;
							if (selectBA == 1)
								continue;
						}
						if (axym[i, 3] == 997) {
							myPen = new Pen(Color.FromArgb(0, 255, 255), 1);
							if (selectOB == 0)
								continue;
							if (selectBA == 1)
								continue;
						}
						if (axym[i, 3] == 996) {
							myPen = new Pen(Color.FromArgb(255, 255, 255), 1);
							if (selectOB == 1)
								continue;
							if (selectBA == 0)
								continue;
						}
					} else {
						if (axym[i, 3] == 995) {
							myPen = new Pen(Color.FromArgb(255, 255, 255), 1);
							if (selectOU == 0)
								continue;
							if (selectTO == 1)
								continue;
						}
						if (axym[i, 3] == 994) {
							myPen = new Pen(Color.FromArgb(255, 0, 0), 1);
							if (selectOU == 1)
								continue;
							if (selectTO == 0)
								continue;
						}
					}
				} else {
					// Column 6 holds the epu row index as a double, so it is rounded before being
					// used as an index.
					if (epu[System.Convert.ToInt32(Math.Round(axym[i, 6])), 7] == 3) {
						myPen = new Pen(Color.FromArgb(255, 255, 0), 1);
					} else {
						myPen = new Pen(Color.FromArgb(255, 0, 255), 1);
					}
					if (selectOB == 1)
						continue;
					if (selectBA == 1)
						continue;
					if (selectOU == 1)
						continue;
					if (selectTO == 1)
						continue;
				}

				x1p = System.Convert.ToInt32(Math.Round(axym[i, 1]));
				y1p = System.Convert.ToInt32(Math.Round(axym[i, 2]));
				// Centres a rech-sized square on the point. For example with rech 8, a point at
				// 100 gives a square starting at 96.
				x1p = System.Convert.ToInt32(Math.Round(x1p - rech / 2.0));
				y1p = System.Convert.ToInt32(Math.Round(y1p - rech / 2.0));

				// A black outline is drawn first, then the colour over it, so the square keeps a
				// black edge.
				graph.DrawRectangle(myPenBlack, x1p, y1p, rech, rech);
				graph.DrawRectangle(myPen, x1p, y1p, rech, rech);

				if (axym[i, 3] == 996) {
					// For 996 markers a thick white stroke runs from the far point in columns 7,8
					// to the midpoint, showing the direction.
					x1p = System.Convert.ToInt32(Math.Round(axym[i, 1])); y1p = System.Convert.ToInt32(Math.Round(axym[i, 2])); x2p = System.Convert.ToInt32(Math.Round(axym[i, 7])); y2p = System.Convert.ToInt32(Math.Round(axym[i, 8])); x3p = System.Convert.ToInt32(Math.Round((x1p + x2p) / 2.0)); y3p = System.Convert.ToInt32(Math.Round((y1p + y2p) / 2.0));

					graph.DrawLine(myPenBlack, x2p, y2p, x3p, y3p);

					myPen = new Pen(Color.FromArgb(255, 255, 255), 2);
					graph.DrawLine(myPen, x2p, y2p, x3p, y3p);
				}
			}
			PictureBox1.Refresh();
		}

		//--- Epure calepin en cours d'element
		void EpureCalepiEnCours()
		{
			myPen = new Pen(Color.FromArgb(255, 0, 0), 1);
			for (i1 = 1; i1 <= TOL1; i1++) {
				// With CacheTole on, sheets whose column 9 is 0 are skipped entirely.
				if (CacheTole == 1 & Tol[i1, 9] == 0) {
				} else if (Tol[i1, 1] == NOcalepi) {
					contourtole();
					Rx1 = Tol[i1, 10];
					Ry1 = Tol[i1, 11];
					Rz1 = Tol[i1, 12];
					Rx2 = Tol[i1, 16];
					Ry2 = Tol[i1, 17];
					Rz2 = Tol[i1, 18];
					// ItisCALEPI is set only around ligne() so the layout drawing mode does not
					// leak into later calls.
					ItisCALEPI = 1;
					ligne();
					ItisCALEPI = 0;

					if (CacheTole == 1 & Tol[i1, 9] == 1) {
						xpm = System.Convert.ToInt32(Math.Round((x1p + x2p) / 2.0));
						ypm = System.Convert.ToInt32(Math.Round((y1p + y2p) / 2.0));
						Ldir = 0d;
						LgCotedo = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Tol[i1, 2]);
						Csize = System.Convert.ToInt32(Math.Round(CsizeEnCours * 1.5));
						coul = 3;
						rb1 = System.Convert.ToInt32(Math.Round(rgbstand[coul, 1]));
						rb2 = System.Convert.ToInt32(Math.Round(rgbstand[coul, 2]));
						rb3 = System.Convert.ToInt32(Math.Round(rgbstand[coul, 3]));
						TexteCote();
					}
					// axym grows with no bounds check, so its second dimension has to hold every
					// marker added during one redraw.
					axy1m++;
					axym[axy1m, 1] = (x1p + x2p) / 2.0;
					axym[axy1m, 2] = (y1p + y2p) / 2.0;
					axym[axy1m, 3] = 994;
					axym[axy1m, 4] = 0;
					axym[axy1m, 5] = 0;
					axym[axy1m, 6] = i1;
				}
			}
			myPen = new Pen(Color.FromArgb(255, 255, 255), 1);
			for (i1 = 1; i1 <= B3d1 - 1; i1++) {
				Rx1 = B3d[i1, 1];
				Ry1 = B3d[i1, 2];
				Rz1 = B3d[i1, 3];
				Rx2 = B3d[i1 + 1, 1];
				Ry2 = B3d[i1 + 1, 2];
				Rz2 = B3d[i1 + 1, 3];
				ligne();
			}
			// Start and end are the same point, so ligne() only projects it into x1p, y1p for a
			// 993 marker. The last B3d point gets no marker.
			for (i1 = 1; i1 <= B3d1 - 1; i1++) {
				Rx1 = B3d[i1, 1];
				Ry1 = B3d[i1, 2];
				Rz1 = B3d[i1, 3];
				Rx2 = B3d[i1, 1];
				Ry2 = B3d[i1, 2];
				Rz2 = B3d[i1, 3];
				ligne();
				axy1m++;
				axym[axy1m, 1] = x1p;
				axym[axy1m, 2] = y1p;
				axym[axy1m, 3] = 993;
				axym[axy1m, 4] = 0;
				axym[axy1m, 5] = 0;
				axym[axy1m, 6] = i1;
			}
			myPen = new Pen(Color.FromArgb(255, 255, 255), 1);
			for (i1 = 1; i1 <= O3d1; i1++) {
				contourouv();
				Rx1 = O3d[i1, 1];
				Ry1 = O3d[i1, 2];
				Rz1 = O3d[i1, 3];
				Rx2 = O3d[i1, 7];
				Ry2 = O3d[i1, 8];
				Rz2 = O3d[i1, 9];
				ItisCALEPI = 1;
				ligne();
				ItisCALEPI = 0;
				axy1m++;
				axym[axy1m, 1] = (x1p + x2p) / 2.0;
				axym[axy1m, 2] = (y1p + y2p) / 2.0;
				axym[axy1m, 3] = 995;
				axym[axy1m, 4] = 0;
				axym[axy1m, 5] = 0;
				axym[axy1m, 6] = i1;
			}
			if (Pgp == 1) {
				myPen = new Pen(Color.FromArgb(138, 43, 226), 2);
				Rx1 = Pgp1x;
				Ry1 = Pgp1y;
				Rz1 = Pgp1z;
				Rx2 = Pgp2x;
				Ry2 = Pgp2y;
				Rz2 = Pgp2z;
				ligne();
			}
		}

		void EpureObjet3D()
		{
			//---- Rapid OB
			if (rapidOB == 1) {
				rapiLP = 1;
				for (i1 = 1; i1 <= rapiP1; i1++) {
					q = 0;
					i = 1;
					do {
						j = 1;
						do {
							q = q + 1;
							// Unpacks up to 20 points of 3 coordinates, stored flat in columns 1
							// to 60. Column 61 is the point count and 62 the colour.
							Pg3d[i, j] = rapiP[i1, System.Convert.ToInt32(Math.Round(q))];
							j++;
						} while (j <= 3);
						i++;
					} while (i <= 20);
					Pg3d1 = System.Convert.ToInt32(Math.Round(rapiP[i1, 61]));
					// Polygons that are not 4-point get closed by repeating the first point if the
					// last differs. The count can reach 21, so Pg3d needs room for it.
					if (Pg3d1 != 4) {
						if (Pg3d[1, 1] != Pg3d[Pg3d1, 1] | Pg3d[1, 2] != Pg3d[Pg3d1, 2] | Pg3d[1, 3] != Pg3d[Pg3d1, 3]) {
							Pg3d1++;
							Pg3d[Pg3d1, 1] = Pg3d[1, 1];
							Pg3d[Pg3d1, 2] = Pg3d[1, 2];
							Pg3d[Pg3d1, 3] = Pg3d[1, 3];
						}
					}
					coul = System.Convert.ToInt32(Math.Round(rapiP[i1, 62]));
					rapiP1edge = 0;
					// A value of -2 in column 63 flags edge drawing. The flag is reset after the
					// loop so it does not affect other drawing.
					if (rapiP[i1, 63] == -2)
						rapiP1edge = 1;
					polygone();
				}
				rapiP1edge = 0;

				for (i1 = 1; i1 <= rapiL1; i1++) {
					Rx1 = rapiL[i1, 1];
					Ry1 = rapiL[i1, 2];
					Rz1 = rapiL[i1, 3];
					Rx2 = rapiL[i1, 4];
					Ry2 = rapiL[i1, 5];
					Rz2 = rapiL[i1, 6];
					rb1 = System.Convert.ToInt32(Math.Round(rapiL[i1, 7]));
					rb2 = System.Convert.ToInt32(Math.Round(rapiL[i1, 8]));
					rb3 = System.Convert.ToInt32(Math.Round(rapiL[i1, 9]));
					coul = System.Convert.ToInt32(Math.Round(rapiL[i1, 12]));
					rapiLP2 = 0;
					// A width of 997 is a sentinel for a highlighted line, drawn 2 px
					// green-yellow, not a real width.
					if (rapiL[i1, 10] == 997) {
						rapiLP2 = 1;
						EpLigne = 2;
						myPen = new Pen(Color.GreenYellow, (float)EpLigne);
						myPen.DashStyle = DashStyle.Solid;
					} else {
						EpLigne = rapiL[i1, 10];
						TypeLigne = rapiL[i1, 11];
						myPen = new Pen(Color.FromArgb(rb1, rb2, rb3), (float)EpLigne);
						if (TypeLigne == 1)
							myPen.DashStyle = DashStyle.Solid;
						else
							myPen.DashPattern = TraitMixte;
					}
					if (Opgl == 0) {
						ligne();
						rapiLP2 = 0;
					} else {
						ligne();
					}
				}
				for (i1 = 1; i1 <= repXYZ1; i1++) {
					Rx1 = repereXYZ[i1, 1];
					Ry1 = repereXYZ[i1, 2];
					Rz1 = repereXYZ[i1, 3];
					Rx2 = Rx1;
					Ry2 = Ry1;
					Rz2 = Rz1;
					ligne();
					axy1m++;
					axym[axy1m, 1] = x1p;
					axym[axy1m, 2] = y1p;
					axym[axy1m, 3] = 997;
					axym[axy1m, 4] = 0;
					axym[axy1m, 5] = 0;
					axym[axy1m, 6] = repereXYZ[i1, 4];
				}
				rapiLP = 0;
			} else {
				// Slow path: the rapid lists are rebuilt from the Peri entries, and rapidOB is set
				// to 1 so the next redraw uses the cache.
				rapiL1 = 0;
				rapiP1 = 0;
				repXYZ1 = 0;

				for (i1 = 1; i1 <= Nperi; i1++) {
					if (Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Peri[i1, 1]) == 1) {
						Aghpre = Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Peri[i1, 4]);
						Agvx = Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Peri[i1, 5]);
						Agvy = Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Peri[i1, 6]);
						Agsyh = Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Peri[i1, 7]);
						SymX = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Peri[i1, 8]);
						SymY = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Peri[i1, 9]);
						SymZ = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Peri[i1, 10]);
						grossissement3D = Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Peri[i1, 11]);
						syb1 = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Peri[i1, 12]);
						repXOB = Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Peri[i1, 13]);
						repYOB = Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Peri[i1, 14]);
						repZOB = Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Peri[i1, 15]);
						repXYZ1 = repXYZ1 + 1;
						repereXYZ[repXYZ1, 1] = repXOB;
						repereXYZ[repXYZ1, 2] = repYOB;
						repereXYZ[repXYZ1, 3] = repZOB;
						repereXYZ[repXYZ1, 4] = i1;

						// Reads syb1 lines of the object definition. sybdo is cleared first so
						// short files leave empty strings and not stale lines.
						StreamReader fobull = new StreamReader(Module1.dossinstal + "\\Objets3D\\tempOB\\perso." + Peri[i1, 2]);
						for (i1ob = 1; i1ob <= syb1; i1ob++)
							sybdo[i1ob] = "";
						for (i = 1; i <= syb1; i++) {
							ligneOB = fobull.ReadLine();
							sybdo[i] = ligneOB;
						}
						fobull.Close();

						NOBxyz = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Peri[i1, 20]);
						xOB = Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Peri[i1, 21]);
						yOB = Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Peri[i1, 22]);
						zOB = Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Peri[i1, 23]);
						objets3d();
						// Extra placements are stored three columns each from column 21 on. For
						// example placement 2 uses columns 24 to 26.
						for (i11 = 2; i11 <= NOBxyz; i11++) {
							xOB = Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Peri[i1, 20 + (i11 - 1) * 3 + 1]);
							yOB = Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Peri[i1, 20 + (i11 - 1) * 3 + 2]);
							zOB = Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Peri[i1, 20 + (i11 - 1) * 3 + 3]);
							objets3d();
						}
					}
					rapidOB = 1;
				}
			}
		}
	}
}
