/*
 * Builds and edits rows of the shared Tol table, where each row describes a four-cornered sheet:
 * corners A, B, C and D sit in columns 10–12, 13–15, 16–18 and 19–21, and TOL1 counts the rows in
 * use. EnregistreAccess appends a row from the points T36 and T37 (and T38 in one path), the start
 * and end extensions, and the width. initialisedecoupes fills a six-point cut outline in columns
 * 22–39, and tolescolorees turns that outline into the Pg3d polygon. contourtole and contourouv
 * send the edges of a Tol or O3d row through ligne, shifted by CorX, CorY and CorZ.
 * reconstoles2en1, effacetoles and travouv1 merge, delete or split rows; a row is removed by
 * shifting every later row up one index over all 70 columns.
 */
#pragma warning disable CA1416
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Drawing.Imaging;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace DravaVia;

public partial class Form1 : Form
{
	/// <summary>
	/// Corner A, corner B and the third point T38, kept while the width direction is computed in
	/// the Bd case 3, non-Biaistole path of EnregistreAccess.
	/// </summary>
	private double Jx1;
	private double Jy1;
	private double Jz1;
	private double Jx2;
	private double Jy2;
	private double Jz2;
	private double Jx3;
	private double Jy3;
	private double Jz3;
	/// <summary>
	/// Rounded A–B edge length of the row being built; it is re-measured after each end moves and
	/// is finally stored in column 8.
	/// </summary>
	private int Lgtole;
	/// <summary>
	/// When 1, a Bd case 3 row is laid along the horizontal heading Agtole; any other value takes
	/// the path that uses T38 and asks the user to confirm the side.
	/// </summary>
	private int Biaistole;
	/// <summary>
	/// O3d row whose first and second corner heights split a sheet in travouv1.
	/// </summary>
	private int Nqouv;
	/// <summary>
	/// Rows joined by reconstoles2en1; one of the two is removed.
	/// </summary>
	private int Nqto1;
	private int Nqto2;
	/// <summary>
	/// Start (T36) and end (T37) of the reference edge, copied into columns 22–27 of the new row;
	/// T38 is a third point used only to orient the width.
	/// </summary>
	private double T36x;
	private double T36y;
	private double T36z;
	private double T37x;
	private double T37y;
	private double T37z;
	private double T38x;
	private double T38y;
	private double T38z;
	/// <summary>
	/// Heading in radians within the x–y plane, used only when Biaistole is 1.
	/// </summary>
	private double Agtole;
	/// <summary>
	/// Heights read from O3d columns 6 and 3 by travouv1.
	/// </summary>
	private double OuH;
	private double OuB;
	private double Naccess;
	private double LgVu;
	/// <summary>
	/// Distances added beyond T36 and beyond T37 along the edge, so positive values lengthen it.
	/// </summary>
	private double DepDeb;
	private double DepFin;
	private double AccessUn;

	/// <summary>
	/// Appends one row at TOL1+1 for the current NOcalepi and works out its four corners.
	/// Bd[NOcalepi, 2] picks the layout: 1 keeps every corner at y = T36y, 2 keeps every corner at
	/// x = T36x, and 3 handles edges laid along a heading. Column 8 ends up with the rounded A–B
	/// length, measured after any RadioButton165 centring.
	/// </summary>
	private void EnregistreAccess()
	{
		AccessUn = 1.0;
		TOL1 = checked(TOL1 + 1);
		Tol[TOL1, 1] = NOcalepi;
		Tol[TOL1, 2] = Naccess;
		// Column 3 records the full width, before the halving below.
		Tol[TOL1, 3] = LgVu;
		Tol[TOL1, 4] = 0.0;
		Tol[TOL1, 5] = 0.0;
		Tol[TOL1, 6] = 0.0;
		Tol[TOL1, 7] = 0.0;
		Tol[TOL1, 8] = 0.0;
		Tol[TOL1, 9] = 1.0;
		Tol[TOL1, 22] = T36x;
		Tol[TOL1, 23] = T36y;
		Tol[TOL1, 24] = T36z;
		Tol[TOL1, 25] = T37x;
		Tol[TOL1, 26] = T37y;
		Tol[TOL1, 27] = T37z;
		// With RadioButton165, only half the width is laid out now; the step near the end mirrors
		// A and B across the edge so the sheet straddles the T36–T37 line at full width.
		if (RadioButton165.Checked)
		{
			LgVu /= 2.0;
		}
		Tol[TOL1, 70] = 0.0;
		// Column 70 takes the CheckBox65 state; the box is then cleared, so the flag applies only
		// to this row.
		if (CheckBox65.Checked)
		{
			Tol[TOL1, 70] = 1.0;
			CheckBox65.Checked = false;
		}
		if (Bd[NOcalepi, 2] == 1.0)
		{
			Tol[TOL1, 11] = T36y;
			Tol[TOL1, 14] = T36y;
			Tol[TOL1, 17] = T36y;
			Tol[TOL1, 20] = T36y;
			// Branch order matters: the equal-z and equal-x cases are handled first, so the Atan
			// below never divides by a zero x difference.
			if (T36z == T37z)
			{
				Tol[TOL1, 12] = T36z;
				Tol[TOL1, 15] = T36z;
				if (T37x > T36x)
				{
					S = 1.0;
				}
				else
				{
					S = -1.0;
				}
				// S follows the edge direction, so DepDeb pushes A back past T36 and DepFin pushes
				// B on past T37. Example: T36x=0, T37x=1000, DepDeb=50, DepFin=20, LgVu=300 gives
				// S=1, A x=-50, B x=1020, and D and C at z=-300. Swapping the two points makes
				// S=-1 and puts the width at z=+300.
				Tol[TOL1, 10] = T36x - DepDeb * S;
				Tol[TOL1, 13] = T37x + DepFin * S;
				Tol[TOL1, 18] = T36z - LgVu * S;
				Tol[TOL1, 21] = T36z - LgVu * S;
				Tol[TOL1, 16] = Tol[TOL1, 13];
				Tol[TOL1, 19] = Tol[TOL1, 10];
			}
			else if (T36x == T37x)
			{
				Tol[TOL1, 10] = T36x;
				Tol[TOL1, 13] = T36x;
				if (T37z > T36z)
				{
					S = 1.0;
				}
				else
				{
					S = -1.0;
				}
				Tol[TOL1, 12] = T36z - DepDeb * S;
				Tol[TOL1, 15] = T37z + DepFin * S;
				Tol[TOL1, 16] = T36x + LgVu * S;
				Tol[TOL1, 19] = T36x + LgVu * S;
				Tol[TOL1, 18] = Tol[TOL1, 15];
				Tol[TOL1, 21] = Tol[TOL1, 12];
			}
			else
			{
				// Ag is the edge slope in the x–z plane. The ends extend along (cos Ag, sin Ag)·S,
				// and the width is laid along (sin Ag, −cos Ag)·S, perpendicular to the edge
				// within that plane.
				Ag = Math.Atan((T37z - T36z) / (T37x - T36x));
				if (T37x > T36x)
				{
					S = 1.0;
				}
				else
				{
					S = -1.0;
				}
				Tol[TOL1, 10] = T36x - DepDeb * Math.Cos(Ag) * S;
				Tol[TOL1, 13] = T37x + DepFin * Math.Cos(Ag) * S;
				Tol[TOL1, 12] = T36z - DepDeb * Math.Sin(Ag) * S;
				Tol[TOL1, 15] = T37z + DepFin * Math.Sin(Ag) * S;
				Tol[TOL1, 16] = Tol[TOL1, 13] + LgVu * Math.Sin(Ag) * S;
				Tol[TOL1, 19] = Tol[TOL1, 10] + LgVu * Math.Sin(Ag) * S;
				Tol[TOL1, 18] = Tol[TOL1, 15] - LgVu * Math.Cos(Ag) * S;
				Tol[TOL1, 21] = Tol[TOL1, 12] - LgVu * Math.Cos(Ag) * S;
			}
		}
		// Same construction as case 1, with y taking the place of x.
		if (Bd[NOcalepi, 2] == 2.0)
		{
			Tol[TOL1, 10] = T36x;
			Tol[TOL1, 13] = T36x;
			Tol[TOL1, 16] = T36x;
			Tol[TOL1, 19] = T36x;
			if (T36z == T37z)
			{
				Tol[TOL1, 12] = T36z;
				Tol[TOL1, 15] = T36z;
				if (T37y > T36y)
				{
					S = 1.0;
				}
				else
				{
					S = -1.0;
				}
				Tol[TOL1, 11] = T36y - DepDeb * S;
				Tol[TOL1, 14] = T37y + DepFin * S;
				Tol[TOL1, 18] = T36z - LgVu * S;
				Tol[TOL1, 21] = T36z - LgVu * S;
				Tol[TOL1, 17] = Tol[TOL1, 14];
				Tol[TOL1, 20] = Tol[TOL1, 11];
			}
			else if (T36y == T37y)
			{
				Tol[TOL1, 11] = T36y;
				Tol[TOL1, 14] = T36y;
				if (T37z > T36z)
				{
					S = 1.0;
				}
				else
				{
					S = -1.0;
				}
				Tol[TOL1, 12] = T36z - DepDeb * S;
				Tol[TOL1, 15] = T37z + DepFin * S;
				Tol[TOL1, 17] = T36y + LgVu * S;
				Tol[TOL1, 20] = T36y + LgVu * S;
				Tol[TOL1, 18] = Tol[TOL1, 15];
				Tol[TOL1, 21] = Tol[TOL1, 12];
			}
			else
			{
				Ag = Math.Atan((T37z - T36z) / (T37y - T36y));
				if (T37y > T36y)
				{
					S = 1.0;
				}
				else
				{
					S = -1.0;
				}
				Tol[TOL1, 11] = T36y - DepDeb * Math.Cos(Ag) * S;
				Tol[TOL1, 14] = T37y + DepFin * Math.Cos(Ag) * S;
				Tol[TOL1, 12] = T36z - DepDeb * Math.Sin(Ag) * S;
				Tol[TOL1, 15] = T37z + DepFin * Math.Sin(Ag) * S;
				Tol[TOL1, 17] = Tol[TOL1, 14] + LgVu * Math.Sin(Ag) * S;
				Tol[TOL1, 20] = Tol[TOL1, 11] + LgVu * Math.Sin(Ag) * S;
				Tol[TOL1, 18] = Tol[TOL1, 15] - LgVu * Math.Cos(Ag) * S;
				Tol[TOL1, 21] = Tol[TOL1, 12] - LgVu * Math.Cos(Ag) * S;
			}
		}
		if (Bd[NOcalepi, 2] == 3.0)
		{
			// Heading path: horizontal offsets are split into x and y with the cosine and sine of
			// Agtole, and vertical offsets use z alone.
			if (Biaistole == 1)
			{
				if (T36z == T37z)
				{
					Tol[TOL1, 12] = T36z;
					Tol[TOL1, 15] = T37z;
					if (T37x > T36x)
					{
						S = 1.0;
					}
					else
					{
						S = -1.0;
					}
					Tol[TOL1, 10] = T36x - DepDeb * Math.Cos(Agtole) * S;
					Tol[TOL1, 13] = T37x + DepFin * Math.Cos(Agtole) * S;
					Tol[TOL1, 11] = T36y - DepDeb * Math.Sin(Agtole) * S;
					Tol[TOL1, 14] = T37y + DepFin * Math.Sin(Agtole) * S;
					Tol[TOL1, 18] = T36z - LgVu * S;
					Tol[TOL1, 21] = T36z - LgVu * S;
					Tol[TOL1, 16] = Tol[TOL1, 13];
					Tol[TOL1, 19] = Tol[TOL1, 10];
					Tol[TOL1, 17] = Tol[TOL1, 14];
					Tol[TOL1, 20] = Tol[TOL1, 11];
				}
				else if (T36x == T37x)
				{
					Tol[TOL1, 10] = T36x;
					Tol[TOL1, 13] = T36x;
					Tol[TOL1, 11] = T36y;
					Tol[TOL1, 14] = T36y;
					if (T37z > T36z)
					{
						S = 1.0;
					}
					else
					{
						S = -1.0;
					}
					Tol[TOL1, 12] = T36z - DepDeb * S;
					Tol[TOL1, 15] = T37z + DepFin * S;
					Tol[TOL1, 16] = T36x + LgVu * Math.Cos(Agtole) * S;
					Tol[TOL1, 19] = T36x + LgVu * Math.Cos(Agtole) * S;
					Tol[TOL1, 17] = T36y + LgVu * Math.Sin(Agtole) * S;
					Tol[TOL1, 20] = T36y + LgVu * Math.Sin(Agtole) * S;
					Tol[TOL1, 18] = Tol[TOL1, 15];
					Tol[TOL1, 21] = Tol[TOL1, 12];
				}
				else
				{
					// The horizontal run along Agtole is the x difference divided by cos Agtole,
					// so Ag is the slope of the edge along that heading.
					Ag = Math.Atan((T37z - T36z) / ((T37x - T36x) / Math.Cos(Agtole)));
					if (T37x > T36x)
					{
						S = 1.0;
					}
					else
					{
						S = -1.0;
					}
					Tol[TOL1, 10] = T36x - DepDeb * Math.Cos(Ag) * Math.Cos(Agtole) * S;
					Tol[TOL1, 13] = T37x + DepFin * Math.Cos(Ag) * Math.Cos(Agtole) * S;
					Tol[TOL1, 11] = T36y - DepDeb * Math.Cos(Ag) * Math.Sin(Agtole) * S;
					Tol[TOL1, 14] = T37y + DepFin * Math.Cos(Ag) * Math.Sin(Agtole) * S;
					Tol[TOL1, 12] = T36z - DepDeb * Math.Sin(Ag) * S;
					Tol[TOL1, 15] = T37z + DepFin * Math.Sin(Ag) * S;
					Tol[TOL1, 16] = Tol[TOL1, 13] + LgVu * Math.Sin(Ag) * Math.Cos(Agtole) * S;
					Tol[TOL1, 19] = Tol[TOL1, 10] + LgVu * Math.Sin(Ag) * Math.Cos(Agtole) * S;
					Tol[TOL1, 17] = Tol[TOL1, 14] + LgVu * Math.Sin(Ag) * Math.Sin(Agtole) * S;
					Tol[TOL1, 20] = Tol[TOL1, 11] + LgVu * Math.Sin(Ag) * Math.Sin(Agtole) * S;
					Tol[TOL1, 18] = Tol[TOL1, 15] - LgVu * Math.Cos(Ag) * S;
					Tol[TOL1, 21] = Tol[TOL1, 12] - LgVu * Math.Cos(Ag) * S;
				}
			}
			else
			{
				// Starts from the raw T36 and T37 positions stored in columns 22–27.
				Tol[TOL1, 10] = Tol[TOL1, 22];
				Tol[TOL1, 11] = Tol[TOL1, 23];
				Tol[TOL1, 12] = Tol[TOL1, 24];
				Tol[TOL1, 13] = Tol[TOL1, 25];
				Tol[TOL1, 14] = Tol[TOL1, 26];
				Tol[TOL1, 15] = Tol[TOL1, 27];
				Lgtole = checked((int)Math.Round(Math.Sqrt(Math.Pow(Tol[TOL1, 13] - Tol[TOL1, 10], 2.0) + Math.Pow(Tol[TOL1, 14] - Tol[TOL1, 11], 2.0) + Math.Pow(Tol[TOL1, 15] - Tol[TOL1, 12], 2.0))));
				x1 = T36x;
				y1 = T36y;
				z1 = T36z;
				x2 = T37x;
				y2 = T37y;
				z2 = T37z;
				// SurLigne is given the line (x1,y1,z1)–(x2,y2,z2) and the distance Qsl, and it
				// returns a point in Ex1, Ey1, Ez1. If a positive DepDeb gives a point closer to B
				// than the rounded original length, that point moved inward, so it is recomputed
				// with the sign reversed.
				if (DepDeb != 0.0)
				{
					Qsl = DepDeb;
					SurLigne();
					Lg = Math.Sqrt(Math.Pow(Tol[TOL1, 13] - Ex1, 2.0) + Math.Pow(Tol[TOL1, 14] - Ey1, 2.0) + Math.Pow(Tol[TOL1, 15] - Ez1, 2.0));
					if (DepDeb > 0.0 & Lg < (double)Lgtole)
					{
						Qsl = 0.0 - DepDeb;
						SurLigne();
					}
					Tol[TOL1, 10] = Ex1;
					Tol[TOL1, 11] = Ey1;
					Tol[TOL1, 12] = Ez1;
				}
				// The length is re-measured from the new A. The end is then moved from T37 along
				// the line toward the new A, and the inward test measures from the new point back
				// to A.
				Lgtole = checked((int)Math.Round(Math.Sqrt(Math.Pow(Tol[TOL1, 13] - Tol[TOL1, 10], 2.0) + Math.Pow(Tol[TOL1, 14] - Tol[TOL1, 11], 2.0) + Math.Pow(Tol[TOL1, 15] - Tol[TOL1, 12], 2.0))));
				x1 = T37x;
				y1 = T37y;
				z1 = T37z;
				x2 = Tol[TOL1, 10];
				y2 = Tol[TOL1, 11];
				z2 = Tol[TOL1, 12];
				if (DepFin != 0.0)
				{
					Qsl = DepFin;
					SurLigne();
					Lg = Math.Sqrt(Math.Pow(Ex1 - Tol[TOL1, 10], 2.0) + Math.Pow(Ey1 - Tol[TOL1, 11], 2.0) + Math.Pow(Ez1 - Tol[TOL1, 12], 2.0));
					if (DepFin > 0.0 & Lg < (double)Lgtole)
					{
						Qsl = 0.0 - DepFin;
						SurLigne();
					}
					Tol[TOL1, 13] = Ex1;
					Tol[TOL1, 14] = Ey1;
					Tol[TOL1, 15] = Ez1;
				}
				x1 = Tol[TOL1, 10];
				y1 = Tol[TOL1, 11];
				z1 = Tol[TOL1, 12];
				x2 = Tol[TOL1, 13];
				y2 = Tol[TOL1, 14];
				z2 = Tol[TOL1, 15];
				// A, B and T38 define a plane, and the next two passes derive the width direction
				// from it.
				Jx1 = x1;
				Jy1 = y1;
				Jz1 = z1;
				Jx2 = x2;
				Jy2 = y2;
				Jz2 = z2;
				Jx3 = T38x;
				Jy3 = T38y;
				Jz3 = T38z;
				x3 = Jx3;
				y3 = Jy3;
				z3 = Jz3;
				x4 = Jx1;
				y4 = Jy1;
				z4 = Jz1;
				x5 = Jx2;
				y5 = Jy2;
				z5 = Jz2;
				// First pass: Perpendi_plan returns (Xx,Yy,Zz). The vector from that point to a
				// point offset 100 in each axis from the triangle centroid is scaled to length
				// Lgper=500 and added to A. The result replaces T38 as the third point of the
				// triangle.
				Lgper = 500.0;
				x1 = (x3 + x4 + x5) / 3.0 + 100.0;
				y1 = (y3 + y4 + y5) / 3.0 + 100.0;
				z1 = (z3 + z4 + z5) / 3.0 + 100.0;
				Perpendi_plan();
				Lg = Math.Sqrt(Math.Pow(Xx - x1, 2.0) + Math.Pow(Yy - y1, 2.0) + Math.Pow(Zz - z1, 2.0));
				Lx = x1 - Xx;
				Ly = y1 - Yy;
				Lz = z1 - Zz;
				Rapp = Lgper / Lg;
				x3 = x4 + Lx * Rapp;
				y3 = y4 + Ly * Rapp;
				z3 = z4 + Lz * Rapp;
				// Second pass: the same step on the triangle (new point, A, B) with length LgVu,
				// which gives corner D at LgVu from A.
				Lgper = LgVu;
				x1 = (x3 + x4 + x5) / 3.0 + 100.0;
				y1 = (y3 + y4 + y5) / 3.0 + 100.0;
				z1 = (z3 + z4 + z5) / 3.0 + 100.0;
				Perpendi_plan();
				Lg = Math.Sqrt(Math.Pow(Xx - x1, 2.0) + Math.Pow(Yy - y1, 2.0) + Math.Pow(Zz - z1, 2.0));
				Lx = x1 - Xx;
				Ly = y1 - Yy;
				Lz = z1 - Zz;
				Rapp = Lgper / Lg;
				x3 = x4 + Lx * Rapp;
				y3 = y4 + Ly * Rapp;
				z3 = z4 + Lz * Rapp;
				Tol[TOL1, 19] = x3;
				Tol[TOL1, 20] = y3;
				Tol[TOL1, 21] = z3;
				// C = B + (D − A), so the sheet is a parallelogram with AD parallel to BC.
				Tol[TOL1, 16] = Tol[TOL1, 13] + (Tol[TOL1, 19] - Tol[TOL1, 10]);
				Tol[TOL1, 17] = Tol[TOL1, 14] + (Tol[TOL1, 20] - Tol[TOL1, 11]);
				Tol[TOL1, 18] = Tol[TOL1, 15] + (Tol[TOL1, 21] - Tol[TOL1, 12]);
				// regenere runs before the prompt, so the user sees which side the width was laid
				// on. Answering No reflects D through A and rebuilds C on the other side.
				regenere();
				Reponse = Interaction.MsgBox((object)"C'est le BON SENS ?", MsgBoxStyle.YesNo, (object)"Plan de calepinage :");
				if (Reponse == MsgBoxResult.No)
				{
					Tol[TOL1, 19] = Tol[TOL1, 10] - (Tol[TOL1, 19] - Tol[TOL1, 10]);
					Tol[TOL1, 20] = Tol[TOL1, 11] - (Tol[TOL1, 20] - Tol[TOL1, 11]);
					Tol[TOL1, 21] = Tol[TOL1, 12] - (Tol[TOL1, 21] - Tol[TOL1, 12]);
					Tol[TOL1, 16] = Tol[TOL1, 13] + (Tol[TOL1, 19] - Tol[TOL1, 10]);
					Tol[TOL1, 17] = Tol[TOL1, 14] + (Tol[TOL1, 20] - Tol[TOL1, 11]);
					Tol[TOL1, 18] = Tol[TOL1, 15] + (Tol[TOL1, 21] - Tol[TOL1, 12]);
				}
			}
		}
		// Completes the RadioButton165 centring: A and B move away from D and C by the half width
		// laid out above. Example: LgVu 200 is halved to 100 with D 100 from A; A then moves 100
		// to the other side, so A and D end up 200 apart with the T36–T37 line midway.
		if (RadioButton165.Checked)
		{
			Tol[TOL1, 10] = Tol[TOL1, 10] + (Tol[TOL1, 10] - Tol[TOL1, 19]);
			Tol[TOL1, 13] = Tol[TOL1, 13] + (Tol[TOL1, 13] - Tol[TOL1, 16]);
			Tol[TOL1, 11] = Tol[TOL1, 11] + (Tol[TOL1, 11] - Tol[TOL1, 20]);
			Tol[TOL1, 14] = Tol[TOL1, 14] + (Tol[TOL1, 14] - Tol[TOL1, 17]);
			Tol[TOL1, 12] = Tol[TOL1, 12] + (Tol[TOL1, 12] - Tol[TOL1, 21]);
			Tol[TOL1, 15] = Tol[TOL1, 15] + (Tol[TOL1, 15] - Tol[TOL1, 18]);
		}
		// The checked cast throws OverflowException if the rounded length exceeds the int range.
		Lgtole = checked((int)Math.Round(Math.Sqrt(Math.Pow(Tol[TOL1, 13] - Tol[TOL1, 10], 2.0) + Math.Pow(Tol[TOL1, 14] - Tol[TOL1, 11], 2.0) + Math.Pow(Tol[TOL1, 15] - Tol[TOL1, 12], 2.0))));
		Lgtole = Convert.ToInt32(Math.Round((decimal)Lgtole, 1));
		Tol[TOL1, 8] = Lgtole;
	}

	/// <summary>
	/// Draws the outline of O3d row i1. Its corners sit in columns 1–3, 4–6, 7–9 and 10–12, and
	/// each edge goes to ligne through Rx1..Rz2 after CorX, CorY and CorZ are added.
	/// </summary>
	private void contourouv()
	{
		Rx1 = O3d[i1, 1] + (double)CorX;
		Ry1 = O3d[i1, 2] + (double)CorY;
		Rz1 = O3d[i1, 3] + (double)CorZ;
		Rx2 = O3d[i1, 4] + (double)CorX;
		Ry2 = O3d[i1, 5] + (double)CorY;
		Rz2 = O3d[i1, 6] + (double)CorZ;
		ligne();
		Rx1 = O3d[i1, 4] + (double)CorX;
		Ry1 = O3d[i1, 5] + (double)CorY;
		Rz1 = O3d[i1, 6] + (double)CorZ;
		Rx2 = O3d[i1, 7] + (double)CorX;
		Ry2 = O3d[i1, 8] + (double)CorY;
		Rz2 = O3d[i1, 9] + (double)CorZ;
		ligne();
		Rx1 = O3d[i1, 7] + (double)CorX;
		Ry1 = O3d[i1, 8] + (double)CorY;
		Rz1 = O3d[i1, 9] + (double)CorZ;
		Rx2 = O3d[i1, 10] + (double)CorX;
		Ry2 = O3d[i1, 11] + (double)CorY;
		Rz2 = O3d[i1, 12] + (double)CorZ;
		ligne();
		Rx1 = O3d[i1, 1] + (double)CorX;
		Ry1 = O3d[i1, 2] + (double)CorY;
		Rz1 = O3d[i1, 3] + (double)CorZ;
		Rx2 = O3d[i1, 10] + (double)CorX;
		Ry2 = O3d[i1, 11] + (double)CorY;
		Rz2 = O3d[i1, 12] + (double)CorZ;
		ligne();
	}

	/// <summary>
	/// Draws edges A–B, B–C, C–D and D–A of Tol row i1 the same way; PasSelLig is 1 only while
	/// these four ligne calls run.
	/// </summary>
	private void contourtole()
	{
		PasSelLig = 1;
		Rx1 = Tol[i1, 10] + (double)CorX;
		Ry1 = Tol[i1, 11] + (double)CorY;
		Rz1 = Tol[i1, 12] + (double)CorZ;
		Rx2 = Tol[i1, 13] + (double)CorX;
		Ry2 = Tol[i1, 14] + (double)CorY;
		Rz2 = Tol[i1, 15] + (double)CorZ;
		ligne();
		Rx1 = Tol[i1, 13] + (double)CorX;
		Ry1 = Tol[i1, 14] + (double)CorY;
		Rz1 = Tol[i1, 15] + (double)CorZ;
		Rx2 = Tol[i1, 16] + (double)CorX;
		Ry2 = Tol[i1, 17] + (double)CorY;
		Rz2 = Tol[i1, 18] + (double)CorZ;
		ligne();
		Rx1 = Tol[i1, 16] + (double)CorX;
		Ry1 = Tol[i1, 17] + (double)CorY;
		Rz1 = Tol[i1, 18] + (double)CorZ;
		Rx2 = Tol[i1, 19] + (double)CorX;
		Ry2 = Tol[i1, 20] + (double)CorY;
		Rz2 = Tol[i1, 21] + (double)CorZ;
		ligne();
		Rx1 = Tol[i1, 19] + (double)CorX;
		Ry1 = Tol[i1, 20] + (double)CorY;
		Rz1 = Tol[i1, 21] + (double)CorZ;
		Rx2 = Tol[i1, 10] + (double)CorX;
		Ry2 = Tol[i1, 11] + (double)CorY;
		Rz2 = Tol[i1, 12] + (double)CorZ;
		ligne();
		PasSelLig = 0;
	}

	/// <summary>
	/// Loads the fill polygon of row Nqto into Pg3d, with Pg3d1 as the point count, and sets coul
	/// from column 6; nothing is drawn here.
	/// </summary>
	private void tolescolorees()
	{
		coul = checked((int)Math.Round(Tol[Nqto, 6]));
		// Column 7 equal to 0 selects the plain four corners.
		if (Tol[Nqto, 7] == 0.0)
		{
			Pg3d1 = 4;
			Pg3d[1, 1] = Tol[Nqto, 10] + (double)CorX;
			Pg3d[1, 2] = Tol[Nqto, 11] + (double)CorY;
			Pg3d[1, 3] = Tol[Nqto, 12] + (double)CorZ;
			Pg3d[2, 1] = Tol[Nqto, 13] + (double)CorX;
			Pg3d[2, 2] = Tol[Nqto, 14] + (double)CorY;
			Pg3d[2, 3] = Tol[Nqto, 15] + (double)CorZ;
			Pg3d[3, 1] = Tol[Nqto, 16] + (double)CorX;
			Pg3d[3, 2] = Tol[Nqto, 17] + (double)CorY;
			Pg3d[3, 3] = Tol[Nqto, 18] + (double)CorZ;
			Pg3d[4, 1] = Tol[Nqto, 19] + (double)CorX;
			Pg3d[4, 2] = Tol[Nqto, 20] + (double)CorY;
			Pg3d[4, 3] = Tol[Nqto, 21] + (double)CorZ;
		}
		else if (Tol[Nqto, 25] == Tol[Nqto, 22] & Tol[Nqto, 26] == Tol[Nqto, 23] & Tol[Nqto, 27] == Tol[Nqto, 24] & Tol[Nqto, 34] == Tol[Nqto, 31] & Tol[Nqto, 35] == Tol[Nqto, 32] & Tol[Nqto, 36] == Tol[Nqto, 33])
		{
			// Both duplicated pairs of the cut outline (22–24 with 25–27, and 31–33 with 34–36)
			// still match, as initialisedecoupes leaves them, so only four distinct points are
			// used.
			Pg3d1 = 4;
			Pg3d[1, 1] = Tol[Nqto, 22] + (double)CorX;
			Pg3d[1, 2] = Tol[Nqto, 23] + (double)CorY;
			Pg3d[1, 3] = Tol[Nqto, 24] + (double)CorZ;
			Pg3d[2, 1] = Tol[Nqto, 28] + (double)CorX;
			Pg3d[2, 2] = Tol[Nqto, 29] + (double)CorY;
			Pg3d[2, 3] = Tol[Nqto, 30] + (double)CorZ;
			Pg3d[3, 1] = Tol[Nqto, 31] + (double)CorX;
			Pg3d[3, 2] = Tol[Nqto, 32] + (double)CorY;
			Pg3d[3, 3] = Tol[Nqto, 33] + (double)CorZ;
			Pg3d[4, 1] = Tol[Nqto, 37] + (double)CorX;
			Pg3d[4, 2] = Tol[Nqto, 38] + (double)CorY;
			Pg3d[4, 3] = Tol[Nqto, 39] + (double)CorZ;
		}
		else
		{
			// Otherwise all six cut points form the polygon.
			Pg3d1 = 6;
			Pg3d[1, 1] = Tol[Nqto, 22] + (double)CorX;
			Pg3d[1, 2] = Tol[Nqto, 23] + (double)CorY;
			Pg3d[1, 3] = Tol[Nqto, 24] + (double)CorZ;
			Pg3d[2, 1] = Tol[Nqto, 25] + (double)CorX;
			Pg3d[2, 2] = Tol[Nqto, 26] + (double)CorY;
			Pg3d[2, 3] = Tol[Nqto, 27] + (double)CorZ;
			Pg3d[3, 1] = Tol[Nqto, 28] + (double)CorX;
			Pg3d[3, 2] = Tol[Nqto, 29] + (double)CorY;
			Pg3d[3, 3] = Tol[Nqto, 30] + (double)CorZ;
			Pg3d[4, 1] = Tol[Nqto, 31] + (double)CorX;
			Pg3d[4, 2] = Tol[Nqto, 32] + (double)CorY;
			Pg3d[4, 3] = Tol[Nqto, 33] + (double)CorZ;
			Pg3d[5, 1] = Tol[Nqto, 34] + (double)CorX;
			Pg3d[5, 2] = Tol[Nqto, 35] + (double)CorY;
			Pg3d[5, 3] = Tol[Nqto, 36] + (double)CorZ;
			Pg3d[6, 1] = Tol[Nqto, 37] + (double)CorX;
			Pg3d[6, 2] = Tol[Nqto, 38] + (double)CorY;
			Pg3d[6, 3] = Tol[Nqto, 39] + (double)CorZ;
		}
	}

	/// <summary>
	/// Seeds the cut outline of row Nqto from its corners in the order B, B, C, D, D, A. This
	/// overwrites the T36/T37 copies that EnregistreAccess put in columns 22–27. Because B and D
	/// are duplicated, tolescolorees keeps producing four points until one of those pairs changes.
	/// </summary>
	private void initialisedecoupes()
	{
		Tol[Nqto, 22] = Tol[Nqto, 13];
		Tol[Nqto, 23] = Tol[Nqto, 14];
		Tol[Nqto, 24] = Tol[Nqto, 15];
		Tol[Nqto, 25] = Tol[Nqto, 22];
		Tol[Nqto, 26] = Tol[Nqto, 23];
		Tol[Nqto, 27] = Tol[Nqto, 24];
		Tol[Nqto, 28] = Tol[Nqto, 16];
		Tol[Nqto, 29] = Tol[Nqto, 17];
		Tol[Nqto, 30] = Tol[Nqto, 18];
		Tol[Nqto, 31] = Tol[Nqto, 19];
		Tol[Nqto, 32] = Tol[Nqto, 20];
		Tol[Nqto, 33] = Tol[Nqto, 21];
		Tol[Nqto, 34] = Tol[Nqto, 31];
		Tol[Nqto, 35] = Tol[Nqto, 32];
		Tol[Nqto, 36] = Tol[Nqto, 33];
		Tol[Nqto, 37] = Tol[Nqto, 10];
		Tol[Nqto, 38] = Tol[Nqto, 11];
		Tol[Nqto, 39] = Tol[Nqto, 12];
	}

	/// <summary>
	/// Joins rows Nqto1 and Nqto2. L1 measures B of Nqto1 to A of Nqto2, and L2 measures B of Nqto2
	/// to A of Nqto1. The row whose B end lies closer to the other's A keeps its own A and D, takes
	/// B and C from the other row, and has column 7 reset to 0. The other row is then removed.
	/// </summary>
	private void reconstoles2en1()
	{
		L1 = Math.Sqrt(Math.Pow(Tol[Nqto1, 13] - Tol[Nqto2, 10], 2.0) + Math.Pow(Tol[Nqto1, 14] - Tol[Nqto2, 11], 2.0) + Math.Pow(Tol[Nqto1, 15] - Tol[Nqto2, 12], 2.0));
		L2 = Math.Sqrt(Math.Pow(Tol[Nqto2, 13] - Tol[Nqto1, 10], 2.0) + Math.Pow(Tol[Nqto2, 14] - Tol[Nqto1, 11], 2.0) + Math.Pow(Tol[Nqto2, 15] - Tol[Nqto1, 12], 2.0));
		int num;
		int num2;
		int num3;
		if (L1 < L2)
		{
			Tol[Nqto1, 7] = 0.0;
			Tol[Nqto1, 13] = Tol[Nqto2, 13];
			Tol[Nqto1, 14] = Tol[Nqto2, 14];
			Tol[Nqto1, 15] = Tol[Nqto2, 15];
			Tol[Nqto1, 16] = Tol[Nqto2, 16];
			Tol[Nqto1, 17] = Tol[Nqto2, 17];
			Tol[Nqto1, 18] = Tol[Nqto2, 18];
			// Removal copies rows jj+1..TOL1 up one place over all 70 columns and then lowers TOL1
			// by one, leaving the old last row in the array beyond the count. Any stored index
			// above the removed row, including Nqto1 when it is larger, now refers to the
			// following row.
			jj = Nqto2;
			num = checked(TOL1 - 1);
			for (int i = jj; i <= num; i = checked(i + 1))
			{
				jjj = 1;
				do
				{
					Tol[jj, jjj] = Tol[checked(jj + 1), jjj];
					jjj = checked(jjj + 1);
					num3 = 70;
				}
				while (jjj <= num3);
				jj = checked(jj + 1);
			}
			TOL1 = checked(TOL1 - 1);
		}
		else
		{
			Tol[Nqto2, 7] = 0.0;
			Tol[Nqto2, 13] = Tol[Nqto1, 13];
			Tol[Nqto2, 14] = Tol[Nqto1, 14];
			Tol[Nqto2, 15] = Tol[Nqto1, 15];
			Tol[Nqto2, 16] = Tol[Nqto1, 16];
			Tol[Nqto2, 17] = Tol[Nqto1, 17];
			Tol[Nqto2, 18] = Tol[Nqto1, 18];
			jj = Nqto1;
			num2 = checked(TOL1 - 1);
			for (int i = jj; i <= num2; i = checked(i + 1))
			{
				jjj = 1;
				do
				{
					Tol[jj, jjj] = Tol[checked(jj + 1), jjj];
					jjj = checked(jjj + 1);
					num3 = 70;
				}
				while (jjj <= num3);
				jj = checked(jj + 1);
			}
			TOL1 = checked(TOL1 - 1);
		}
	}

	/// <summary>
	/// Deletes row Nq when its A–B edge is shorter than 10, using the same shift-up as
	/// reconstoles2en1; longer rows are left unchanged.
	/// </summary>
	private void effacetoles()
	{
		L = Math.Sqrt(Math.Pow(Tol[Nq, 13] - Tol[Nq, 10], 2.0) + Math.Pow(Tol[Nq, 14] - Tol[Nq, 11], 2.0) + Math.Pow(Tol[Nq, 15] - Tol[Nq, 12], 2.0));
		if (L < 10.0)
		{
			jj = Nq;
			int num = checked(TOL1 - 1);
			for (int i = jj; i <= num; i = checked(i + 1))
			{
				jjj = 1;
				do
				{
					Tol[jj, jjj] = Tol[checked(jj + 1), jjj];
					jjj = checked(jjj + 1);
				}
				while (jjj <= 70);
				jj = checked(jj + 1);
			}
			TOL1 = checked(TOL1 - 1);
		}
	}

	/// <summary>
	/// Splits row Nepu at opening Nqouv. A copy appended at TOL1 gets A and D set to z = OuH, while
	/// Nepu gets B and C set to z = OuB. Both rows have column 7 reset to 0, so tolescolorees uses
	/// their corners.
	/// </summary>
	private void travouv1()
	{
		OuB = O3d[Nqouv, 3];
		OuH = O3d[Nqouv, 6];
		TOL1 = checked(TOL1 + 1);
		i = 1;
		do
		{
			Tol[TOL1, i] = Tol[Nepu, i];
			i = checked(i + 1);
		}
		while (i <= 70);
		Tol[Nepu, 7] = 0.0;
		Tol[Nepu, 15] = OuB;
		Tol[Nepu, 18] = OuB;
		Tol[TOL1, 7] = 0.0;
		Tol[TOL1, 12] = OuH;
		Tol[TOL1, 21] = OuH;
		// The new last row is checked first because removing it shifts nothing, so Nepu still
		// names the same row for the second check.
		Nq = TOL1;
		effacetoles();
		Nq = Nepu;
		effacetoles();
	}
}
