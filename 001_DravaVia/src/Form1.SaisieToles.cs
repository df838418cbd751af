/*
 * Builds and edits the sheets of a calepinage plan on Form1. Plan geometry is packed into and read
 * back from the flat Bd table, and each sheet is a Tol row whose columns 10 to 21 hold four 3D
 * corners. Button159_Click opens sheet entry for plan NOcalepi. The profile combo, name box and
 * width box then pick or create a profile in Bitodo/Bitolu, and Button509_Click unlocks the
 * placement controls. The corner builders write row TOL1 from shared fields such as PosiX, PosiZ,
 * Lgtole and the Decatole offsets, while racctoles reshapes row Nq. Button165_Click ends the
 * session by deleting repeated sheets of the plan and redrawing.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace DravaVia
{
	public partial class Form1 : Form
	{
		/// <summary>
		/// Lengthens or shortens sheet Nq by Rtole along the edge from corner 1 (columns 10–12) to
		/// corner 2 (13–15). L is that edge length and Rapptol is -Rtole/L. Rtolesens 1 moves the
		/// start corners, 2 moves the end corners, and any other value changes only L and Rapptol.
		/// Example: L = 1000 and Rtole = 50 give Rapptol = -0.05, so with sens 1 corner 1 moves 50
		/// away from corner 2 and the edge becomes 1050. A zero L gives an infinite or NaN ratio
		/// under double division.
		/// </summary>
		private void racctoles()
		{
			this.L = Math.Sqrt(Math.Pow(this.Tol[this.Nq, 13] - this.Tol[this.Nq, 10], 2.0) + Math.Pow(this.Tol[this.Nq, 14] - this.Tol[this.Nq, 11], 2.0) + Math.Pow(this.Tol[this.Nq, 15] - this.Tol[this.Nq, 12], 2.0));
			this.Rapptol = (double)checked(0 - this.Rtole) / this.L;
			if (this.Rtolesens == 1)
			{
				this.Tol[this.Nq, 10] = this.Tol[this.Nq, 10] + (this.Tol[this.Nq, 13] - this.Tol[this.Nq, 10]) * this.Rapptol;
				this.Tol[this.Nq, 11] = this.Tol[this.Nq, 11] + (this.Tol[this.Nq, 14] - this.Tol[this.Nq, 11]) * this.Rapptol;
				this.Tol[this.Nq, 12] = this.Tol[this.Nq, 12] + (this.Tol[this.Nq, 15] - this.Tol[this.Nq, 12]) * this.Rapptol;
				// Corner 4 (19–21) moves along its own edge relative to corner 3 (16–18) with the
				// same ratio, so it shifts by exactly Rtole only when that edge also has length L.
				this.Tol[this.Nq, 19] = this.Tol[this.Nq, 19] + (this.Tol[this.Nq, 16] - this.Tol[this.Nq, 19]) * this.Rapptol;
				this.Tol[this.Nq, 20] = this.Tol[this.Nq, 20] + (this.Tol[this.Nq, 17] - this.Tol[this.Nq, 20]) * this.Rapptol;
				this.Tol[this.Nq, 21] = this.Tol[this.Nq, 21] + (this.Tol[this.Nq, 18] - this.Tol[this.Nq, 21]) * this.Rapptol;
			}
			if (this.Rtolesens == 2)
			{
				// Sens 2: subtracting a negative multiple pushes corner 2 away from corner 1 and
				// corner 3 away from corner 4; with the example above corner 2 moves 50 further
				// out.
				this.Tol[this.Nq, 13] = this.Tol[this.Nq, 13] - (this.Tol[this.Nq, 13] - this.Tol[this.Nq, 10]) * this.Rapptol;
				this.Tol[this.Nq, 14] = this.Tol[this.Nq, 14] - (this.Tol[this.Nq, 14] - this.Tol[this.Nq, 11]) * this.Rapptol;
				this.Tol[this.Nq, 15] = this.Tol[this.Nq, 15] - (this.Tol[this.Nq, 15] - this.Tol[this.Nq, 12]) * this.Rapptol;
				this.Tol[this.Nq, 16] = this.Tol[this.Nq, 16] - (this.Tol[this.Nq, 16] - this.Tol[this.Nq, 19]) * this.Rapptol;
				this.Tol[this.Nq, 17] = this.Tol[this.Nq, 17] - (this.Tol[this.Nq, 17] - this.Tol[this.Nq, 20]) * this.Rapptol;
				this.Tol[this.Nq, 18] = this.Tol[this.Nq, 18] - (this.Tol[this.Nq, 18] - this.Tol[this.Nq, 21]) * this.Rapptol;
			}
		}

		/// <summary>
		/// Packs the current plan into row NOcalepi of Bd. Column 1 = 1 marks the row as present, 2
		/// holds the plan type, 3 CoteCalepi, 4 CoulInt and 11–17 the Pgp data. Column 20 holds the
		/// B3d point count followed by its points, and 180 holds the O3d count followed by its
		/// records. relirePlanCalepi reads the same columns back, so both must change together.
		/// </summary>
		private void enregistrePlanCalepi()
		{
			this.Bd[this.NOcalepi, 1] = 1.0;
			// Type 1 when points 1, 2 and B3d1-1 share the second coordinate to one decimal, type
			// 2 when they share the first, otherwise type 3; Button159_Click shows these as
			// longitudinal, transversal and quelconque. Example: second coordinates 250.04, 249.98
			// and 250.01 all round to 250.0, giving type 1.
			if (Math.Round(this.B3d[1, 2], 1) == Math.Round(this.B3d[2, 2], 1) & Math.Round(this.B3d[1, 2], 1) == Math.Round(this.B3d[checked(this.B3d1 - 1), 2], 1))
			{
				this.Bd[this.NOcalepi, 2] = 1.0;
				// Plans of types 1 and 2 drop their Pgp data: with Pgp at 0 only a 0 is written to
				// column 11 below.
				this.Pgp = 0;
			}
			else
			{
				if (Math.Round(this.B3d[1, 1], 1) == Math.Round(this.B3d[2, 1], 1) & Math.Round(this.B3d[1, 1], 1) == Math.Round(this.B3d[checked(this.B3d1 - 1), 1], 1))
				{
					this.Bd[this.NOcalepi, 2] = 2.0;
					this.Pgp = 0;
				}
				else
				{
					this.Bd[this.NOcalepi, 2] = 3.0;
				}
			}
			this.Bd[this.NOcalepi, 3] = (double)this.CoteCalepi;
			this.Bd[this.NOcalepi, 4] = (double)this.CoulInt;
			this.Bd[this.NOcalepi, 20] = (double)this.B3d1;
			// Point i of B3d lands in columns 20+3i-2 to 20+3i, e.g. point 1 in 21–23 and point 2
			// in 24–26; 53 points fill up to column 179, just below the O3d count at 180.
			this.j = 20;
			int num = this.B3d1;
			this.i = 1;
			while (this.i <= num)
			{
				this.Bd[this.NOcalepi, checked(this.j + 1)] = this.B3d[this.i, 1];
				this.Bd[this.NOcalepi, checked(this.j + 2)] = this.B3d[this.i, 2];
				this.Bd[this.NOcalepi, checked(this.j + 3)] = this.B3d[this.i, 3];
				this.j = checked(this.j + 3);
				this.i = checked(this.i + 1);
			}
			this.Bd[this.NOcalepi, 180] = (double)this.O3d1;
			// O3d record i takes 12 columns starting at 180+12(i-1)+1, e.g. record 1 in 181–192
			// and record 2 in 193–204.
			this.j = 180;
			num = this.O3d1;
			this.i = 1;
			while (this.i <= num)
			{
				this.Bd[this.NOcalepi, checked(this.j + 1)] = this.O3d[this.i, 1];
				this.Bd[this.NOcalepi, checked(this.j + 2)] = this.O3d[this.i, 2];
				this.Bd[this.NOcalepi, checked(this.j + 3)] = this.O3d[this.i, 3];
				this.Bd[this.NOcalepi, checked(this.j + 4)] = this.O3d[this.i, 4];
				this.Bd[this.NOcalepi, checked(this.j + 5)] = this.O3d[this.i, 5];
				this.Bd[this.NOcalepi, checked(this.j + 6)] = this.O3d[this.i, 6];
				this.Bd[this.NOcalepi, checked(this.j + 7)] = this.O3d[this.i, 7];
				this.Bd[this.NOcalepi, checked(this.j + 8)] = this.O3d[this.i, 8];
				this.Bd[this.NOcalepi, checked(this.j + 9)] = this.O3d[this.i, 9];
				this.Bd[this.NOcalepi, checked(this.j + 10)] = this.O3d[this.i, 10];
				this.Bd[this.NOcalepi, checked(this.j + 11)] = this.O3d[this.i, 11];
				this.Bd[this.NOcalepi, checked(this.j + 12)] = this.O3d[this.i, 12];
				this.j = checked(this.j + 12);
				this.i = checked(this.i + 1);
			}
			// Column 11 doubles as the flag read by relirePlanCalepi: non-zero means columns 12–17
			// hold the two Pgp points.
			if (this.Pgp != 0)
			{
				this.Bd[this.NOcalepi, 11] = (double)this.Pgp;
				this.Bd[this.NOcalepi, 12] = this.Pgp1x;
				this.Bd[this.NOcalepi, 13] = this.Pgp1y;
				this.Bd[this.NOcalepi, 14] = this.Pgp1z;
				this.Bd[this.NOcalepi, 15] = this.Pgp2x;
				this.Bd[this.NOcalepi, 16] = this.Pgp2y;
				this.Bd[this.NOcalepi, 17] = this.Pgp2z;
			}
			else
			{
				this.Bd[this.NOcalepi, 11] = 0.0;
			}
		}

		/// <summary>
		/// Reverses enregistrePlanCalepi for row NOcalepi, restoring the side radio button, the
		/// colour swatch, the B3d and O3d arrays and the Pgp fields. A row whose column 1 is 0
		/// counts as deleted and loads nothing; the warning appears only when SelecPlan is 0.
		/// </summary>
		private void relirePlanCalepi()
		{
			if (this.Bd[this.NOcalepi, 1] == 0.0)
			{
				if (this.SelecPlan == 0)
				{
					Interaction.MsgBox("Ce plan N° " + Conversions.ToString(this.NOcalepi) + " à été supprimé !", MsgBoxStyle.OkOnly, "Dorvivel");
				}
			}
			else
			{
				this.CoteCalepi = checked((int)Math.Round(this.Bd[this.NOcalepi, 3]));
				// CoteCalepi values 1 to 4 and 0 each select one radio button; any other value
				// leaves the buttons unchanged.
				if (this.CoteCalepi == 1)
				{
					this.RadioButton85.Checked = true;
				}
				if (this.CoteCalepi == 2)
				{
					this.RadioButton84.Checked = true;
				}
				if (this.CoteCalepi == 3)
				{
					this.RadioButton82.Checked = true;
				}
				if (this.CoteCalepi == 4)
				{
					this.RadioButton83.Checked = true;
				}
				if (this.CoteCalepi == 0)
				{
					this.RadioButton86.Checked = true;
				}
				this.CoulInt = checked((int)Math.Round(this.Bd[this.NOcalepi, 4]));
				// Colour 0 means none was stored, so row 251 of rgbstand is the default; the
				// swatch takes the three RGB columns of that row.
				if (this.CoulInt == 0)
				{
					this.CoulInt = 251;
				}
				this.rb1 = checked((int)Math.Round(this.rgbstand[this.CoulInt, 1]));
				this.rb2 = checked((int)Math.Round(this.rgbstand[this.CoulInt, 2]));
				this.rb3 = checked((int)Math.Round(this.rgbstand[this.CoulInt, 3]));
				this.PictureBox69.BackColor = Color.FromArgb(this.rb1, this.rb2, this.rb3);
				// Counts are stored as doubles and rounded back to int; the loop bounds and column
				// offsets mirror the writer exactly.
				this.B3d1 = checked((int)Math.Round(this.Bd[this.NOcalepi, 20]));
				this.j = 20;
				int num = this.B3d1;
				this.i = 1;
				while (this.i <= num)
				{
					this.B3d[this.i, 1] = this.Bd[this.NOcalepi, checked(this.j + 1)];
					this.B3d[this.i, 2] = this.Bd[this.NOcalepi, checked(this.j + 2)];
					this.B3d[this.i, 3] = this.Bd[this.NOcalepi, checked(this.j + 3)];
					this.j = checked(this.j + 3);
					this.i = checked(this.i + 1);
				}
				this.O3d1 = checked((int)Math.Round(this.Bd[this.NOcalepi, 180]));
				this.j = 180;
				num = this.O3d1;
				this.i = 1;
				while (this.i <= num)
				{
					this.O3d[this.i, 1] = this.Bd[this.NOcalepi, checked(this.j + 1)];
					this.O3d[this.i, 2] = this.Bd[this.NOcalepi, checked(this.j + 2)];
					this.O3d[this.i, 3] = this.Bd[this.NOcalepi, checked(this.j + 3)];
					this.O3d[this.i, 4] = this.Bd[this.NOcalepi, checked(this.j + 4)];
					this.O3d[this.i, 5] = this.Bd[this.NOcalepi, checked(this.j + 5)];
					this.O3d[this.i, 6] = this.Bd[this.NOcalepi, checked(this.j + 6)];
					this.O3d[this.i, 7] = this.Bd[this.NOcalepi, checked(this.j + 7)];
					this.O3d[this.i, 8] = this.Bd[this.NOcalepi, checked(this.j + 8)];
					this.O3d[this.i, 9] = this.Bd[this.NOcalepi, checked(this.j + 9)];
					this.O3d[this.i, 10] = this.Bd[this.NOcalepi, checked(this.j + 10)];
					this.O3d[this.i, 11] = this.Bd[this.NOcalepi, checked(this.j + 11)];
					this.O3d[this.i, 12] = this.Bd[this.NOcalepi, checked(this.j + 12)];
					this.j = checked(this.j + 12);
					this.i = checked(this.i + 1);
				}
				// A zero in column 11 only resets Pgp to 0, leaving the previous Pgp1/Pgp2
				// coordinates in place.
				if (this.Bd[this.NOcalepi, 11] != 0.0)
				{
					this.Pgp = checked((int)Math.Round(this.Bd[this.NOcalepi, 11]));
					this.Pgp1x = this.Bd[this.NOcalepi, 12];
					this.Pgp1y = this.Bd[this.NOcalepi, 13];
					this.Pgp1z = this.Bd[this.NOcalepi, 14];
					this.Pgp2x = this.Bd[this.NOcalepi, 15];
					this.Pgp2y = this.Bd[this.NOcalepi, 16];
					this.Pgp2z = this.Bd[this.NOcalepi, 17];
				}
				else
				{
					this.Pgp = 0;
				}
			}
		}

		/// <summary>
		/// Writes row TOL1 as an upright rectangle, with corner k in columns 10+3(k-1) to 12+3(k-1)
		/// as X, Y, Z. Corners 1 and 2 stand at (PosiX - DecatoleX, PosiY - DecatoleY), and corners
		/// 3 and 4 at that point plus (LgtoleX, LgtoleY). Heights run Posidebtole, Posifintole,
		/// Posifintole, Posidebtole, so the outline goes up, across and down.
		/// </summary>
		private void saisietolevertic()
		{
			this.Tol[this.TOL1, 10] = this.PosiX - this.DecatoleX;
			this.Tol[this.TOL1, 11] = this.PosiY - this.DecatoleY;
			this.Tol[this.TOL1, 12] = this.Posidebtole;
			this.Tol[this.TOL1, 13] = this.PosiX - this.DecatoleX;
			this.Tol[this.TOL1, 14] = this.PosiY - this.DecatoleY;
			this.Tol[this.TOL1, 15] = this.Posifintole;
			this.Tol[this.TOL1, 16] = this.PosiX + this.LgtoleX - this.DecatoleX;
			this.Tol[this.TOL1, 17] = this.PosiY + this.LgtoleY - this.DecatoleY;
			this.Tol[this.TOL1, 18] = this.Posifintole;
			this.Tol[this.TOL1, 19] = this.PosiX + this.LgtoleX - this.DecatoleX;
			this.Tol[this.TOL1, 20] = this.PosiY + this.LgtoleY - this.DecatoleY;
			this.Tol[this.TOL1, 21] = this.Posidebtole;
		}

		/// <summary>
		/// Sheet in the plane Y = PosiY. X runs from Posidebtole to Posifintole along the top edge
		/// at PosiZ, and the lower edge lies at PosiZ - Lgtole. Example: debtole 0, fintole 3000,
		/// PosiZ 500 and Lgtole 1000 give corners (0,Y,500), (3000,Y,500), (3000,Y,-500) and
		/// (0,Y,-500).
		/// </summary>
		private void tolehorizlongi()
		{
			this.Tol[this.TOL1, 10] = this.Posidebtole;
			this.Tol[this.TOL1, 11] = this.PosiY;
			this.Tol[this.TOL1, 12] = this.PosiZ;
			this.Tol[this.TOL1, 13] = this.Posifintole;
			this.Tol[this.TOL1, 14] = this.PosiY;
			this.Tol[this.TOL1, 15] = this.PosiZ;
			this.Tol[this.TOL1, 16] = this.Posifintole;
			this.Tol[this.TOL1, 17] = this.PosiY;
			this.Tol[this.TOL1, 18] = this.PosiZ - this.Lgtole;
			this.Tol[this.TOL1, 19] = this.Posidebtole;
			this.Tol[this.TOL1, 20] = this.PosiY;
			this.Tol[this.TOL1, 21] = this.PosiZ - this.Lgtole;
		}

		/// <summary>
		/// Same shape as tolehorizlongi with X and Y exchanged: X is fixed at PosiX and Y runs from
		/// Posidebtole to Posifintole.
		/// </summary>
		private void tolehoriztrans()
		{
			this.Tol[this.TOL1, 10] = this.PosiX;
			this.Tol[this.TOL1, 11] = this.Posidebtole;
			this.Tol[this.TOL1, 12] = this.PosiZ;
			this.Tol[this.TOL1, 13] = this.PosiX;
			this.Tol[this.TOL1, 14] = this.Posifintole;
			this.Tol[this.TOL1, 15] = this.PosiZ;
			this.Tol[this.TOL1, 16] = this.PosiX;
			this.Tol[this.TOL1, 17] = this.Posifintole;
			this.Tol[this.TOL1, 18] = this.PosiZ - this.Lgtole;
			this.Tol[this.TOL1, 19] = this.PosiX;
			this.Tol[this.TOL1, 20] = this.Posidebtole;
			this.Tol[this.TOL1, 21] = this.PosiZ - this.Lgtole;
		}

		/// <summary>
		/// Sloped sheet between two lines parallel to X. Corners 1 and 4 lie on (PosiY, PosiZ) and
		/// corners 2 and 3 on (PosiY2, PosiZ2). X spans Lgtole starting from PosiX - DecatoleX, so
		/// PosiY2 and PosiZ2 must be set before the call.
		/// </summary>
		private void VersantLongPose1()
		{
			this.Tol[this.TOL1, 10] = this.PosiX - this.DecatoleX;
			this.Tol[this.TOL1, 11] = this.PosiY;
			this.Tol[this.TOL1, 12] = this.PosiZ;
			this.Tol[this.TOL1, 13] = this.PosiX - this.DecatoleX;
			this.Tol[this.TOL1, 14] = this.PosiY2;
			this.Tol[this.TOL1, 15] = this.PosiZ2;
			this.Tol[this.TOL1, 16] = this.PosiX + this.Lgtole - this.DecatoleX;
			this.Tol[this.TOL1, 17] = this.PosiY2;
			this.Tol[this.TOL1, 18] = this.PosiZ2;
			this.Tol[this.TOL1, 19] = this.PosiX + this.Lgtole - this.DecatoleX;
			this.Tol[this.TOL1, 20] = this.PosiY;
			this.Tol[this.TOL1, 21] = this.PosiZ;
		}

		private void VersantLongPose2()
		{
		}

		/// <summary>
		/// Counterpart of VersantLongPose1 across Y. Corners 1 and 4 sit at (PosiX, PosiZ) and
		/// corners 2 and 3 at (PosiX2, PosiZ2). The outline starts at the high Y end, PosiY +
		/// Lgtole - DecatoleY, and returns to PosiY - DecatoleY. Example: PosiY 0, DecatoleY 100
		/// and Lgtole 1000 give Y from 900 down to -100.
		/// </summary>
		private void VersantTransPose1()
		{
			this.Tol[this.TOL1, 10] = this.PosiX;
			this.Tol[this.TOL1, 11] = this.PosiY + this.Lgtole - this.DecatoleY;
			this.Tol[this.TOL1, 12] = this.PosiZ;
			this.Tol[this.TOL1, 13] = this.PosiX2;
			this.Tol[this.TOL1, 14] = this.PosiY + this.Lgtole - this.DecatoleY;
			this.Tol[this.TOL1, 15] = this.PosiZ2;
			this.Tol[this.TOL1, 16] = this.PosiX2;
			this.Tol[this.TOL1, 17] = this.PosiY - this.DecatoleY;
			this.Tol[this.TOL1, 18] = this.PosiZ2;
			this.Tol[this.TOL1, 19] = this.PosiX;
			this.Tol[this.TOL1, 20] = this.PosiY - this.DecatoleY;
			this.Tol[this.TOL1, 21] = this.PosiZ;
		}

		private void VersantTransPose2()
		{
		}

		/// <summary>
		/// Upright sheet laid out like saisietolevertic, but heights run from PosiZ to T37z instead
		/// of between Posidebtole and Posifintole; the plan extent comes from LgtoleX and LgtoleY,
		/// so a diagonal run needs both set.
		/// </summary>
		private void FacaBiaisPose1()
		{
			this.Tol[this.TOL1, 10] = this.PosiX - this.DecatoleX;
			this.Tol[this.TOL1, 11] = this.PosiY - this.DecatoleY;
			this.Tol[this.TOL1, 12] = this.PosiZ;
			this.Tol[this.TOL1, 13] = this.PosiX - this.DecatoleX;
			this.Tol[this.TOL1, 14] = this.PosiY - this.DecatoleY;
			this.Tol[this.TOL1, 15] = this.T37z;
			this.Tol[this.TOL1, 16] = this.PosiX + this.LgtoleX - this.DecatoleX;
			this.Tol[this.TOL1, 17] = this.PosiY + this.LgtoleY - this.DecatoleY;
			this.Tol[this.TOL1, 18] = this.T37z;
			this.Tol[this.TOL1, 19] = this.PosiX + this.LgtoleX - this.DecatoleX;
			this.Tol[this.TOL1, 20] = this.PosiY + this.LgtoleY - this.DecatoleY;
			this.Tol[this.TOL1, 21] = this.PosiZ;
		}

		/// <summary>
		/// Hangs a sheet of height Lgtole below PosiZ along the plan segment from (T36x, T36y) to
		/// (T37x, T37y); corners 1 and 4 sit at the T36 end.
		/// </summary>
		private void FacaBiaisPose2()
		{
			this.Tol[this.TOL1, 10] = this.T36x;
			this.Tol[this.TOL1, 11] = this.T36y;
			this.Tol[this.TOL1, 12] = this.PosiZ;
			this.Tol[this.TOL1, 13] = this.T37x;
			this.Tol[this.TOL1, 14] = this.T37y;
			this.Tol[this.TOL1, 15] = this.PosiZ;
			this.Tol[this.TOL1, 16] = this.T37x;
			this.Tol[this.TOL1, 17] = this.T37y;
			this.Tol[this.TOL1, 18] = this.PosiZ - this.Lgtole;
			this.Tol[this.TOL1, 19] = this.T36x;
			this.Tol[this.TOL1, 20] = this.T36y;
			this.Tol[this.TOL1, 21] = this.PosiZ - this.Lgtole;
		}

		/// <summary>
		/// Sloped sheet whose first edge joins (PosiX, PosiY, PosiZ) to (PosiX2, PosiY2, PosiZ2);
		/// the opposite edge is that edge shifted by +LgtoleX in X and -LgtoleY in Y at unchanged
		/// heights.
		/// </summary>
		private void VersantBiaisPose1()
		{
			this.Tol[this.TOL1, 10] = this.PosiX;
			this.Tol[this.TOL1, 11] = this.PosiY;
			this.Tol[this.TOL1, 12] = this.PosiZ;
			this.Tol[this.TOL1, 13] = this.PosiX2;
			this.Tol[this.TOL1, 14] = this.PosiY2;
			this.Tol[this.TOL1, 15] = this.PosiZ2;
			this.Tol[this.TOL1, 16] = this.PosiX2 + this.LgtoleX;
			this.Tol[this.TOL1, 17] = this.PosiY2 - this.LgtoleY;
			this.Tol[this.TOL1, 18] = this.PosiZ2;
			this.Tol[this.TOL1, 19] = this.PosiX + this.LgtoleX;
			this.Tol[this.TOL1, 20] = this.PosiY - this.LgtoleY;
			this.Tol[this.TOL1, 21] = this.PosiZ;
		}

		/// <summary>
		/// Makes at most five passes. q counts failures; Trouve becomes 1 when the rounded absolute
		/// A reaches 90.0 and 0 after the fifth failure. Each pass feeds x, y, z in as point 3 to
		/// Ht_triangle and keeps the x1..z2 it leaves in the sos fields. It then builds a triangle
		/// from (x, y, z), (Xx, Yy, Zz) and one saved endpoint for Triangle_3d.
		/// </summary>
		private void ProjT39T38()
		{
			this.q = 0.0;
			for (;;)
			{
				this.x3 = this.x;
				this.y3 = this.y;
				this.z3 = this.z;
				this.Ht_triangle();
				this.x1sos = this.x1;
				this.y1sos = this.y1;
				this.z1sos = this.z1;
				this.x2sos = this.x2;
				this.y2sos = this.y2;
				this.z2sos = this.z2;
				this.x1 = this.x3;
				this.y1 = this.y3;
				this.z1 = this.z3;
				this.x2 = this.Xx;
				this.y2 = this.Yy;
				this.z2 = this.Zz;
				// The first saved endpoint is the third vertex only when it differs from (Xx, Yy,
				// Zz) in every coordinate; a match on any single coordinate selects the second
				// saved endpoint.
				if (!(this.x1sos == this.Xx) & !(this.y1sos == this.Yy) & !(this.z1sos == this.Zz))
				{
					this.x3 = this.x1sos;
					this.y3 = this.y1sos;
					this.z3 = this.z1sos;
				}
				else
				{
					this.x3 = this.x2sos;
					this.y3 = this.y2sos;
					this.z3 = this.z2sos;
				}
				this.Triangle_3d();
				// A is made absolute and compared at one decimal, so 89.96 and -90.04 both count
				// as 90.0.
				this.A = Math.Abs(this.A);
				if (Math.Round(this.A, 1) == 90.0)
				{
					break;
				}
				// On failure the saved endpoints are loaded back exchanged, so the next
				// Ht_triangle call starts with x1 and x2 swapped.
				this.x1 = this.x2sos;
				this.y1 = this.y2sos;
				this.z1 = this.z2sos;
				this.x2 = this.x1sos;
				this.y2 = this.y1sos;
				this.z2 = this.z1sos;
				if (this.q < 4.0)
				{
					this.q += 1.0;
				}
				else
				{
					this.Trouve = 0.0;
					return;
				}
			}
			this.Trouve = 1.0;
		}

		/// <summary>
		/// Opens sheet entry for plan NOcalepi, but only when MenuPanel22 is 4. While
		/// Module1.OKbase is 0, TOL1 is checked against Module1.LIMITtole before anything changes.
		/// </summary>
		private void Button159_Click(object sender, EventArgs e)
		{
			checked
			{
				if (this.MenuPanel22 == 4)
				{
					if (Module1.OKbase == 0)
					{
						if (this.TOL1 >= Module1.LIMITtole)
						{
							Interaction.MsgBox(Conversions.ToString(Module1.LIMITtole) + " tôles maxi pour version STANDARD", MsgBoxStyle.OkOnly, "Calepinage");
							return;
						}
					}
					this.Panel22.Visible = false;
					if (this.Bd[this.NOcalepi, 2] == 1.0)
					{
						this.Qdo = "longitudinal";
					}
					if (this.Bd[this.NOcalepi, 2] == 2.0)
					{
						this.Qdo = "transversal";
					}
					if (this.Bd[this.NOcalepi, 2] == 3.0)
					{
						this.Qdo = "quelconque";
					}
					this.Label60.Text = "Plan " + this.Qdo + " N° " + Conversions.ToString(this.NOcalepi);
					// Rows 1..TOL1 of Tol hold every sheet, and column 1 names the owning plan.
					// Ntoles counts this plan's sheets. IndexCB2 takes column 2 of the first one
					// found, so the combo preselects that sheet's profile, or index 0 when the
					// plan has none.
					this.Ntoles = 0;
					this.IndexCB2 = 0;
					int num = this.TOL1;
					this.i = 1;
					while (this.i <= num)
					{
						if (this.Tol[this.i, 1] == (double)this.NOcalepi)
						{
							this.Ntoles++;
							if (this.IndexCB2 == 0)
							{
								this.IndexCB2 = (int)Math.Round(this.Tol[this.i, 2]);
							}
						}
						this.i++;
					}
					this.Label61.Text = " Saisie tôle N° " + Conversions.ToString(this.Ntoles + 1);
					this.statusRB63a66();
					this.Reponse = Interaction.MsgBox("On cache les couleurs ?", MsgBoxStyle.YesNo, "Plan de calepinage :");
					if (this.Reponse == MsgBoxResult.Yes)
					{
						this.PasEnCoul = 1.0;
					}
					else
					{
						this.PasEnCoul = 0.0;
					}
					// regenere redraws with the chosen PasEnCoul; TOL1sos and NtolesSOS keep the
					// counts from before any new sheet is added.
					this.CacheTole = 0.0;
					this.regenere();
					this.TOL1sos = this.TOL1;
					this.NtolesSOS = this.Ntoles;
					this.Button166.Enabled = false;
					this.Button169.Enabled = false;
					this.Button170.Enabled = false;
					this.Button171.Enabled = false;
					this.Button172.Enabled = false;
					this.Panel24.Visible = true;
					this.PanneauDevant(this.Panel24, EventArgs.Empty);
					this.TextBox4.Text = "";
					this.TextBox4.Enabled = false;
					this.NumericUpDown35.Value = 0m;
					this.NumericUpDown35.Enabled = false;
					this.GroupBox48.Enabled = false;
					this.GroupBox51.Enabled = false;
					this.GroupBox50.Enabled = false;
					this.Button482.Enabled = false;
					this.Button510.Visible = false;
					// With Bito1 at 0 the user must type a name and width. Otherwise the combo
					// gets the new-profile entry at index 0 and profile i at index i, which keeps
					// combo indices equal to Bitodo/Bitolu indices.
					if (this.Bito1 == 0)
					{
						this.ComboBox2.Visible = false;
						this.TextBox4.Text = "Nom du profil ...";
						this.TextBox4.Enabled = true;
						this.NumericUpDown35.Value = 0m;
						this.NumericUpDown35.Enabled = true;
						this.TextBox4.Focus();
						this.AideDO = "Aide_calepi_nom1.bmp";
						this.Aide();
					}
					else
					{
						this.ComboBox2.Visible = true;
						this.ComboBox2.Items.Clear();
						this.ComboBox2.Items.Add("Nouveau Profil ...");
						num = this.Bito1;
						this.i = 1;
						while (this.i <= num)
						{
							this.ComboBox2.Items.Add(this.Bitodo[this.i] + " Lg " + Conversions.ToString(this.Bitolu[this.i]));
							this.i++;
						}
						this.ComboBox2.SelectedIndex = this.IndexCB2;
						this.ComboBox2.Focus();
						this.ComboBox2.DroppedDown = true;
						this.Button510.Visible = true;
						this.AideDO = "Aide_calepi_nom2.bmp";
						this.Aide();
					}
				}
			}
		}

		private void ComboBox2_SelectedIndexChanged(object sender, EventArgs e)
		{
			// Bitolu is read at the selected index even for index 0, then the placeholder text and
			// 0 replace those values for the new-profile entry.
			this.IndexCB2 = this.ComboBox2.SelectedIndex;
			this.TextBox4.Text = this.ComboBox2.Items[this.IndexCB2].ToString();
			this.NumericUpDown35.Value = (decimal)this.Bitolu[this.IndexCB2];
			if (this.IndexCB2 == 0)
			{
				this.TextBox4.Text = "Nom du profil ...";
				this.NumericUpDown35.Value = 0m;
			}
		}

		/// <summary>
		/// On Enter, index 0 switches to typing a new profile and locks the placement groups. Any
		/// other index adopts that profile and sets Lgtole to its width rounded to an integer.
		/// Widths under 600 force RadioButton64 before statusRB63a66 updates the options.
		/// </summary>
		private void ComboBox2_KeyPress(object sender, KeyPressEventArgs e)
		{
			int num = Strings.Asc(e.KeyChar);
			checked
			{
				if (num == 13)
				{
					if (this.IndexCB2 == 0)
					{
						this.TextBox4.Text = "Nom du profil ...";
						this.TextBox4.Enabled = true;
						this.NumericUpDown35.Value = 0m;
						this.NumericUpDown35.Enabled = true;
						this.GroupBox48.Enabled = false;
						this.GroupBox51.Enabled = false;
						this.GroupBox50.Enabled = false;
						this.Button166.Enabled = false;
						this.Button482.Enabled = false;
						this.TextBox4.Focus();
					}
					else
					{
						this.TextBox4.Enabled = false;
						this.NumericUpDown35.Enabled = false;
						this.IndexCB2 = this.ComboBox2.SelectedIndex;
						this.TextBox4.Text = this.ComboBox2.Items[this.IndexCB2].ToString();
						this.NumericUpDown35.Value = (decimal)this.Bitolu[this.IndexCB2];
						this.Lgtole = (int)Math.Round(this.Bitolu[this.IndexCB2]);
						this.GroupBox48.Enabled = true;
						if (decimal.Compare(this.NumericUpDown35.Value, 600m) < 0)
						{
							this.RadioButton64.Checked = true;
						}
						this.statusRB63a66();
						this.PictureBox68.Visible = false;
						this.Button509.Focus();
					}
				}
			}
		}

		/// <summary>
		/// On Enter, the placeholder text and any name already in Bitodo[1..Bito1] are refused with
		/// an exact, case-sensitive comparison, so keeping an existing profile's own name is
		/// refused as well. An enabled width box means a new profile is being made, so focus moves
		/// there. Otherwise the name overwrites Bitodo[IndexCB2] and focus goes to Button173 for
		/// type 3 plans or NumericUpDown36 for the others.
		/// </summary>
		private void TextBox4_KeyPress(object sender, KeyPressEventArgs e)
		{
			int num = Strings.Asc(e.KeyChar);
			checked
			{
				if (num == 13)
				{
					if (Operators.CompareString(this.TextBox4.Text, "Nom du profil ...", false) == 0)
					{
						Interaction.MsgBox("Donner un nom autre que 'Nom du profil ...' !", MsgBoxStyle.OkOnly, "Calepinage");
						this.TextBox4.Focus();
					}
					else
					{
						this.Qdo = this.TextBox4.Text;
						int num2 = this.Bito1;
						this.j = 1;
						while (this.j <= num2)
						{
							if (Operators.CompareString(this.Qdo, this.Bitodo[this.j], false) == 0)
							{
								Interaction.MsgBox("Ce profil existe déjà dans la liste... donner un autre nom !", MsgBoxStyle.OkOnly, "Calepinage");
								this.TextBox4.Focus();
								return;
							}
							this.j++;
						}
						if (this.NumericUpDown35.Enabled)
						{
							this.NumericUpDown35.Focus();
							this.NumericUpDown35.Select(0, 10);
						}
						else
						{
							this.Bitodo[this.IndexCB2] = this.TextBox4.Text;
							if (this.Bd[this.NOcalepi, 2] == 3.0)
							{
								this.Button173.Focus();
							}
							else
							{
								this.NumericUpDown36.Focus();
								this.NumericUpDown36.Select(0, 10);
							}
						}
					}
				}
			}
		}

		/// <summary>
		/// On Enter, values below 100 are refused, so exactly 100 passes despite the message. An
		/// accepted width becomes Lgtole, with Convert.ToInt32 rounding the decimal to the nearest
		/// integer and halves to even. It also becomes a new profile at index Bito1 + 1.
		/// </summary>
		private void NumericUpDown35_KeyPress(object sender, KeyPressEventArgs e)
		{
			int num = Strings.Asc(e.KeyChar);
			checked
			{
				if (num == 13)
				{
					if (decimal.Compare(this.NumericUpDown35.Value, 100m) < 0)
					{
						Interaction.MsgBox("Donner une largeur utile > 100 mm !", MsgBoxStyle.OkOnly, "Calepinage");
						this.NumericUpDown35.Focus();
						this.NumericUpDown35.Select(0, 10);
					}
					else
					{
						this.Lgtole = Convert.ToInt32(this.NumericUpDown35.Value);
						this.GroupBox48.Enabled = true;
						this.Bito1++;
						this.Bitodo[this.Bito1] = this.TextBox4.Text;
						this.Bitolu[this.Bito1] = Convert.ToDouble(this.NumericUpDown35.Value);
						this.ComboBox2.Items.Add(this.Bitodo[this.Bito1] + " Lg " + Conversions.ToString(this.Bitolu[this.Bito1]));
						this.TextBox4.Enabled = false;
						this.NumericUpDown35.Enabled = false;
						this.IndexCB2 = this.Bito1;
						// The list is rebuilt from Bitodo/Bitolu so item i again matches profile i
						// before the new profile is selected.
						this.ComboBox2.Items.Clear();
						this.ComboBox2.Items.Add("Nouveau Profil ...");
						int num2 = this.Bito1;
						this.i = 1;
						while (this.i <= num2)
						{
							this.ComboBox2.Items.Add(this.Bitodo[this.i] + " Lg " + Conversions.ToString(this.Bitolu[this.i]));
							this.i++;
						}
						this.ComboBox2.SelectedIndex = this.IndexCB2;
						this.ComboBox2.Visible = true;
						if (decimal.Compare(this.NumericUpDown35.Value, 600m) < 0)
						{
							this.RadioButton64.Checked = true;
						}
						this.statusRB63a66();
						this.PictureBox68.Visible = false;
						this.Button509.Focus();
					}
				}
			}
		}

		/// <summary>
		/// Unlocks the placement groups and Button166 once a profile is set; type 3 plans continue
		/// at Button173, the others at NumericUpDown36.
		/// </summary>
		private void Button509_Click(object sender, EventArgs e)
		{
			this.GroupBox51.Enabled = true;
			this.GroupBox50.Enabled = true;
			this.Button166.Enabled = true;
			if (this.Bd[this.NOcalepi, 2] == 3.0)
			{
				this.Button173.Focus();
			}
			else
			{
				this.NumericUpDown36.Focus();
				this.NumericUpDown36.Select(0, 10);
			}
		}

		/// <summary>
		/// Deletes each sheet of plan NOcalepi whose twelve corner coordinates, rounded to whole
		/// units, equal those of an earlier sheet of the same plan. It then redraws and hands over
		/// to TravaillerCePlan.
		/// </summary>
		private void Button165_Click(object sender, EventArgs e)
		{
			this.PictureBox68.Visible = false;
			this.q = 0.0;
			checked
			{
				bool supprime;
				do
				{
					supprime = false;
					// After a deletion the scan restarts from row 1 because rows have shifted, and
					// the do loop ends only after a full pass finds nothing. The later row j is
					// removed and row i is kept.
					int num = this.TOL1 - 1;
					this.i = 1;
					while (this.i <= num)
					{
						if (this.Tol[this.i, 1] == (double)this.NOcalepi)
						{
							// Corners are compared position by position, so the same rectangle
							// stored with its corners in another order is not matched. Math.Round
							// rounds halves to even here, and 11.6 and 12.4 both become 12 and
							// match.
							this.t10 = Math.Round(this.Tol[this.i, 10], 0);
							this.t11 = Math.Round(this.Tol[this.i, 11], 0);
							this.t12 = Math.Round(this.Tol[this.i, 12], 0);
							this.t13 = Math.Round(this.Tol[this.i, 13], 0);
							this.t14 = Math.Round(this.Tol[this.i, 14], 0);
							this.t15 = Math.Round(this.Tol[this.i, 15], 0);
							this.t16 = Math.Round(this.Tol[this.i, 16], 0);
							this.t17 = Math.Round(this.Tol[this.i, 17], 0);
							this.t18 = Math.Round(this.Tol[this.i, 18], 0);
							this.t19 = Math.Round(this.Tol[this.i, 19], 0);
							this.t20 = Math.Round(this.Tol[this.i, 20], 0);
							this.t21 = Math.Round(this.Tol[this.i, 21], 0);
							int num2 = this.TOL1;
							this.j = this.i + 1;
							while (this.j <= num2)
							{
								if (this.Tol[this.j, 1] == (double)this.NOcalepi)
								{
									this.u10 = Math.Round(this.Tol[this.j, 10], 0);
									this.u11 = Math.Round(this.Tol[this.j, 11], 0);
									this.u12 = Math.Round(this.Tol[this.j, 12], 0);
									this.u13 = Math.Round(this.Tol[this.j, 13], 0);
									this.u14 = Math.Round(this.Tol[this.j, 14], 0);
									this.u15 = Math.Round(this.Tol[this.j, 15], 0);
									this.u16 = Math.Round(this.Tol[this.j, 16], 0);
									this.u17 = Math.Round(this.Tol[this.j, 17], 0);
									this.u18 = Math.Round(this.Tol[this.j, 18], 0);
									this.u19 = Math.Round(this.Tol[this.j, 19], 0);
									this.u20 = Math.Round(this.Tol[this.j, 20], 0);
									this.u21 = Math.Round(this.Tol[this.j, 21], 0);
									if (this.t10 == this.u10 & this.t11 == this.u11 & this.t12 == this.u12 & this.t13 == this.u13 & this.t14 == this.u14 & this.t15 == this.u15 & this.t16 == this.u16 & this.t17 == this.u17 & this.t18 == this.u18 & this.t19 == this.u19 & this.t20 == this.u20 & this.t21 == this.u21)
									{
										// Rows j+1..TOL1 shift up one place over columns 1 to 70
										// and TOL1 drops by one; the old last row stays in the
										// array beyond the new TOL1. q = 1 records that at least
										// one sheet went.
										int num3 = this.TOL1 - 1;
										this.jj = this.j;
										while (this.jj <= num3)
										{
											this.jjj = 1;
											do
											{
												this.Tol[this.jj, this.jjj] = this.Tol[this.jj + 1, this.jjj];
												this.jjj++;
											}
											while (this.jjj <= 70);
											this.jj++;
										}
										this.TOL1--;
										this.q = 1.0;
										supprime = true;
										break;
									}
								}
								this.j++;
							}
							if (supprime)
							{
								break;
							}
						}
						this.i++;
					}
				}
				while (supprime);
			}
			this.regenere();
			if (this.q == 1.0)
			{
				Interaction.MsgBox("Le programme à supprimé des tôles superposées !", MsgBoxStyle.OkOnly, "Calepinage");
			}
			// If colours were hidden for the session, a second redraw shows them again.
			if (this.PasEnCoul == 1.0)
			{
				this.PasEnCoul = 0.0;
				this.regenere();
			}
			this.Panel24.Visible = false;
			this.TravaillerCePlan();
		}
	}
}
