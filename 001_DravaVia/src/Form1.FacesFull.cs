/*
 * Emits the faces of a solid as quadrilaterals, picking a fixed face list from the kind code in
 * Pex[Npex, 3] and taking corners from the point table f. For each face, SRfacesFull sets the
 * colour coul from column 8 or 9 of the same Pex row, copies four corners into Pg3d through
 * SetFacePoints, and then calls SRfaces. Some faces also set Ruse1 and a point x, y, z first.
 * Everything passes through shared form fields, so f, Pex, Npex and Q1do must be filled before the
 * call, and each face's fields are overwritten by the next face.
 */
using System;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia;

public partial class Form1 : Form
{
	/// <summary>
	/// Copies the x, y and z columns (1 to 3) of four rows of f into rows 1 to 4 of Pg3d, keeping
	/// the order of the arguments. For example, SetFacePoints(9, 10, 11, 12) puts f[9, *] in
	/// Pg3d[1, *] and f[12, *] in Pg3d[4, *]. Passing the same points in another order gives a
	/// different corner order in Pg3d. Any argument outside the bounds of f throws
	/// IndexOutOfRangeException.
	/// </summary>
	private void SetFacePoints(int p1, int p2, int p3, int p4)
	{
		int[] points = { p1, p2, p3, p4 };
		for (int i = 0; i < 4; i++)
		{
			for (int j = 1; j <= 3; j++)
			{
				// Pg3d rows start at 1, so corner i of the face lands in row i + 1. Column 0 of
				// both arrays is never touched here.
				Pg3d[i + 1, j] = f[points[i], j];
			}
		}
	}

	/// <summary>
	/// The blocks are separate ifs rather than else-ifs. The code is compared with exact double
	/// equality, so at most one block runs for a given value. A code that is not exactly 1 to 8,
	/// such as 2.5, emits no face at all. Face counts are 12 for kind 2, 9 or 8 for kinds 3 and 4
	/// depending on Q1do, 8 for kind 1, 7 for kinds 7 and 8, and 6 for kinds 5 and 6.
	/// </summary>
	private void SRfacesFull()
	{
		if (Pex[Npex, 3] == 2.0)
		{
			// The colour is rounded with Math.Round, which rounds halves to even, so a stored 3.5
			// gives 4 and 2.5 gives 2. The checked cast throws OverflowException if the rounded
			// value is outside the int range. Faces alternate between the colours in columns 9 and
			// 8.
			coul = checked((int)Math.Round(Pex[Npex, 9]));
			SetFacePoints(9, 10, 11, 12);
			SRfaces();
			coul = checked((int)Math.Round(Pex[Npex, 8]));
			SetFacePoints(12, 11, 24, 16);
			SRfaces();
			SetFacePoints(14, 9, 10, 22);
			SRfaces();
			coul = checked((int)Math.Round(Pex[Npex, 9]));
			SetFacePoints(20, 28, 24, 16);
			// For these four faces Ruse1 is set to 1 and x, y, z are set to the midpoint of two of
			// the face's own corners before SRfaces runs. For example, f[20, 1] = 2 and f[28, 1] =
			// 6 give x = 4. Ruse1 is set again before each such face rather than once for the
			// block.
			Ruse1 = 1;
			x = (f[20, 1] + f[28, 1]) / 2.0;
			y = (f[20, 2] + f[28, 2]) / 2.0;
			z = (f[20, 3] + f[28, 3]) / 2.0;
			SRfaces();
			SetFacePoints(14, 22, 27, 19);
			Ruse1 = 1;
			x = (f[19, 1] + f[27, 1]) / 2.0;
			y = (f[19, 2] + f[27, 2]) / 2.0;
			z = (f[19, 3] + f[27, 3]) / 2.0;
			SRfaces();
			coul = checked((int)Math.Round(Pex[Npex, 8]));
			SetFacePoints(18, 26, 28, 20);
			SRfaces();
			SetFacePoints(17, 25, 27, 19);
			SRfaces();
			coul = checked((int)Math.Round(Pex[Npex, 9]));
			SetFacePoints(18, 26, 23, 15);
			Ruse1 = 1;
			x = (f[18, 1] + f[26, 1]) / 2.0;
			y = (f[18, 2] + f[26, 2]) / 2.0;
			z = (f[18, 3] + f[26, 3]) / 2.0;
			SRfaces();
			SetFacePoints(13, 21, 25, 17);
			Ruse1 = 1;
			x = (f[17, 1] + f[25, 1]) / 2.0;
			y = (f[17, 2] + f[25, 2]) / 2.0;
			z = (f[17, 3] + f[25, 3]) / 2.0;
			SRfaces();
			coul = checked((int)Math.Round(Pex[Npex, 8]));
			SetFacePoints(8, 7, 23, 15);
			SRfaces();
			SetFacePoints(5, 6, 21, 13);
			SRfaces();
			coul = checked((int)Math.Round(Pex[Npex, 9]));
			SetFacePoints(5, 6, 7, 8);
			SRfaces();
		}
		if (Pex[Npex, 3] == 3.0)
		{
			// The comparison is binary and case-sensitive, so "ub" or "Ub" take the else branch.
			// The "UB" branch uses points up to 40 and emits nine faces instead of eight.
			if (Operators.CompareString(Q1do, "UB", TextCompare: false) == 0)
			{
				coul = checked((int)Math.Round(Pex[Npex, 8]));
				SetFacePoints(26, 40, 11, 12);
				SRfaces();
				coul = checked((int)Math.Round(Pex[Npex, 9]));
				SetFacePoints(4, 3, 11, 12);
				SRfaces();
				coul = checked((int)Math.Round(Pex[Npex, 8]));
				SetFacePoints(14, 28, 3, 4);
				SRfaces();
				coul = checked((int)Math.Round(Pex[Npex, 9]));
				SetFacePoints(14, 28, 36, 22);
				SRfaces();
				coul = checked((int)Math.Round(Pex[Npex, 8]));
				SetFacePoints(21, 35, 36, 22);
				SRfaces();
				coul = checked((int)Math.Round(Pex[Npex, 9]));
				SetFacePoints(13, 27, 35, 21);
				SRfaces();
				coul = checked((int)Math.Round(Pex[Npex, 8]));
				SetFacePoints(1, 2, 27, 13);
				SRfaces();
				coul = checked((int)Math.Round(Pex[Npex, 9]));
				SetFacePoints(1, 2, 7, 8);
				SRfaces();
				coul = checked((int)Math.Round(Pex[Npex, 8]));
				SetFacePoints(8, 7, 39, 25);
				SRfaces();
			}
			else
			{
				coul = checked((int)Math.Round(Pex[Npex, 9]));
				SetFacePoints(4, 3, 11, 12);
				SRfaces();
				coul = checked((int)Math.Round(Pex[Npex, 8]));
				SetFacePoints(16, 24, 11, 12);
				SRfaces();
				coul = checked((int)Math.Round(Pex[Npex, 9]));
				SetFacePoints(20, 28, 24, 16);
				SRfaces();
				coul = checked((int)Math.Round(Pex[Npex, 8]));
				SetFacePoints(18, 26, 28, 20);
				SRfaces();
				coul = checked((int)Math.Round(Pex[Npex, 9]));
				SetFacePoints(18, 26, 23, 15);
				SRfaces();
				coul = checked((int)Math.Round(Pex[Npex, 8]));
				SetFacePoints(8, 7, 23, 15);
				SRfaces();
				coul = checked((int)Math.Round(Pex[Npex, 9]));
				SetFacePoints(1, 2, 7, 8);
				SRfaces();
				coul = checked((int)Math.Round(Pex[Npex, 8]));
				SetFacePoints(1, 2, 3, 4);
				SRfaces();
			}
		}
		if (Pex[Npex, 3] == 4.0)
		{
			// The same case-sensitive "UB" test as for kind 3. This branch reaches points 33 to
			// 38, so f must hold those rows whenever kind 4 is drawn with "UB".
			if (Operators.CompareString(Q1do, "UB", TextCompare: false) == 0)
			{
				coul = checked((int)Math.Round(Pex[Npex, 8]));
				SetFacePoints(24, 38, 10, 9);
				SRfaces();
				coul = checked((int)Math.Round(Pex[Npex, 9]));
				SetFacePoints(9, 10, 3, 4);
				SRfaces();
				coul = checked((int)Math.Round(Pex[Npex, 8]));
				SetFacePoints(14, 28, 3, 4);
				SRfaces();
				coul = checked((int)Math.Round(Pex[Npex, 9]));
				SetFacePoints(14, 28, 34, 20);
				SRfaces();
				coul = checked((int)Math.Round(Pex[Npex, 8]));
				SetFacePoints(19, 33, 34, 20);
				SRfaces();
				coul = checked((int)Math.Round(Pex[Npex, 9]));
				SetFacePoints(19, 33, 27, 13);
				SRfaces();
				coul = checked((int)Math.Round(Pex[Npex, 8]));
				SetFacePoints(1, 2, 27, 13);
				SRfaces();
				coul = checked((int)Math.Round(Pex[Npex, 9]));
				SetFacePoints(1, 2, 6, 5);
				SRfaces();
				coul = checked((int)Math.Round(Pex[Npex, 8]));
				SetFacePoints(5, 6, 37, 23);
				SRfaces();
			}
			else
			{
				coul = checked((int)Math.Round(Pex[Npex, 9]));
				SetFacePoints(9, 10, 3, 4);
				SRfaces();
				coul = checked((int)Math.Round(Pex[Npex, 8]));
				SetFacePoints(14, 22, 10, 9);
				SRfaces();
				coul = checked((int)Math.Round(Pex[Npex, 9]));
				SetFacePoints(14, 22, 27, 19);
				SRfaces();
				coul = checked((int)Math.Round(Pex[Npex, 8]));
				SetFacePoints(17, 25, 27, 19);
				SRfaces();
				coul = checked((int)Math.Round(Pex[Npex, 9]));
				SetFacePoints(13, 21, 25, 17);
				SRfaces();
				coul = checked((int)Math.Round(Pex[Npex, 8]));
				SetFacePoints(5, 6, 21, 13);
				SRfaces();
				coul = checked((int)Math.Round(Pex[Npex, 9]));
				SetFacePoints(5, 6, 2, 1);
				SRfaces();
				coul = checked((int)Math.Round(Pex[Npex, 8]));
				SetFacePoints(1, 2, 3, 4);
				SRfaces();
			}
		}
		// Kind 1 uses only points 5 to 12 and 17 to 28. It sets coul before every face, even when
		// the column is unchanged from the face before.
		if (Pex[Npex, 3] == 1.0)
		{
			coul = checked((int)Math.Round(Pex[Npex, 9]));
			SetFacePoints(9, 10, 11, 12);
			SRfaces();
			coul = checked((int)Math.Round(Pex[Npex, 8]));
			SetFacePoints(8, 7, 11, 12);
			SRfaces();
			coul = checked((int)Math.Round(Pex[Npex, 9]));
			SetFacePoints(19, 27, 28, 20);
			SRfaces();
			coul = checked((int)Math.Round(Pex[Npex, 8]));
			SetFacePoints(18, 26, 28, 20);
			SRfaces();
			coul = checked((int)Math.Round(Pex[Npex, 8]));
			SetFacePoints(17, 25, 27, 19);
			SRfaces();
			coul = checked((int)Math.Round(Pex[Npex, 9]));
			SetFacePoints(17, 25, 26, 18);
			SRfaces();
			coul = checked((int)Math.Round(Pex[Npex, 9]));
			SetFacePoints(5, 6, 7, 8);
			SRfaces();
			coul = checked((int)Math.Round(Pex[Npex, 8]));
			SetFacePoints(5, 6, 10, 9);
			SRfaces();
		}
		// Kind 7 and kind 8 each emit seven faces, and both include the face 1, 2, 3, 4.
		if (Pex[Npex, 3] == 7.0)
		{
			coul = checked((int)Math.Round(Pex[Npex, 9]));
			SetFacePoints(4, 3, 11, 12);
			SRfaces();
			coul = checked((int)Math.Round(Pex[Npex, 8]));
			SetFacePoints(16, 24, 11, 12);
			SRfaces();
			coul = checked((int)Math.Round(Pex[Npex, 9]));
			SetFacePoints(16, 24, 28, 20);
			SRfaces();
			coul = checked((int)Math.Round(Pex[Npex, 8]));
			SetFacePoints(1, 2, 3, 4);
			SRfaces();
			coul = checked((int)Math.Round(Pex[Npex, 9]));
			SetFacePoints(17, 25, 21, 13);
			SRfaces();
			coul = checked((int)Math.Round(Pex[Npex, 8]));
			SetFacePoints(5, 6, 21, 13);
			SRfaces();
			coul = checked((int)Math.Round(Pex[Npex, 9]));
			SetFacePoints(5, 6, 2, 1);
			SRfaces();
		}
		if (Pex[Npex, 3] == 8.0)
		{
			coul = checked((int)Math.Round(Pex[Npex, 9]));
			SetFacePoints(4, 3, 10, 9);
			SRfaces();
			coul = checked((int)Math.Round(Pex[Npex, 8]));
			SetFacePoints(14, 22, 10, 9);
			SRfaces();
			coul = checked((int)Math.Round(Pex[Npex, 9]));
			SetFacePoints(14, 22, 27, 19);
			SRfaces();
			coul = checked((int)Math.Round(Pex[Npex, 8]));
			SetFacePoints(1, 2, 3, 4);
			SRfaces();
			coul = checked((int)Math.Round(Pex[Npex, 9]));
			SetFacePoints(18, 26, 23, 15);
			SRfaces();
			coul = checked((int)Math.Round(Pex[Npex, 8]));
			SetFacePoints(8, 7, 23, 15);
			SRfaces();
			coul = checked((int)Math.Round(Pex[Npex, 9]));
			SetFacePoints(8, 7, 2, 1);
			SRfaces();
		}
		// Kinds 5 and 6 emit six faces each. Their bottom faces, 1-2-3-4 and 1-2-7-8 for kind 5
		// and 1-2-3-4 and 1-2-6-5 for kind 6, take column 8 and then column 9 in turn.
		if (Pex[Npex, 3] == 5.0)
		{
			coul = checked((int)Math.Round(Pex[Npex, 9]));
			SetFacePoints(4, 3, 24, 16);
			SRfaces();
			coul = checked((int)Math.Round(Pex[Npex, 8]));
			SetFacePoints(18, 26, 24, 16);
			SRfaces();
			coul = checked((int)Math.Round(Pex[Npex, 9]));
			SetFacePoints(18, 26, 23, 15);
			SRfaces();
			coul = checked((int)Math.Round(Pex[Npex, 8]));
			SetFacePoints(8, 7, 23, 15);
			SRfaces();
			coul = checked((int)Math.Round(Pex[Npex, 8]));
			SetFacePoints(1, 2, 3, 4);
			SRfaces();
			coul = checked((int)Math.Round(Pex[Npex, 9]));
			SetFacePoints(1, 2, 7, 8);
			SRfaces();
		}
		// Kind 6 mirrors kind 5, using points 13, 14, 17, 21, 22 and 25 where kind 5 uses 15, 16,
		// 18, 23, 24 and 26.
		if (Pex[Npex, 3] == 6.0)
		{
			coul = checked((int)Math.Round(Pex[Npex, 9]));
			SetFacePoints(4, 3, 22, 14);
			SRfaces();
			coul = checked((int)Math.Round(Pex[Npex, 8]));
			SetFacePoints(17, 25, 22, 14);
			SRfaces();
			coul = checked((int)Math.Round(Pex[Npex, 9]));
			SetFacePoints(13, 21, 25, 17);
			SRfaces();
			coul = checked((int)Math.Round(Pex[Npex, 8]));
			SetFacePoints(5, 6, 21, 13);
			SRfaces();
			coul = checked((int)Math.Round(Pex[Npex, 8]));
			SetFacePoints(1, 2, 3, 4);
			SRfaces();
			coul = checked((int)Math.Round(Pex[Npex, 9]));
			SetFacePoints(1, 2, 6, 5);
			SRfaces();
		}
	}
}
