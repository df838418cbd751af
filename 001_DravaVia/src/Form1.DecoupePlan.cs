/*
 * Recomputes the end geometry of one bar row of Pex, either by cutting each edge of one end
 * through Ligne_plan or, in the Coupe methods, by rebuilding an end's triples from its triple at
 * 15-17 or 18-20. A row stores x, y, z triples in fixed columns: the Deb end at 15, 24, 27, 36,
 * 39, 48 and, when column 3 holds 9, also 55, 61, 67, 73; the Fin end at 18, 21, 30, 33, 42, 45
 * and 58, 64, 70, 76. Ligne_plan is handed each Deb/Fin pair through x1..z2 and answers in Trouve
 * and Xx, Yy, Zz. The Coupe methods read Qpex, the sizes and the radian angles Agpl and Agz from
 * fields set beforehand.
 */
using Microsoft.VisualBasic;
using System;
using System.Runtime.CompilerServices;
using System.Windows.Forms;


namespace DravaVia
{
	public partial class Form1 : Form
	{




































		/// <summary>
		/// Cuts the Deb end of row Nqpex. For each edge it loads a Deb/Fin pair into x1..z2, calls
		/// Ligne_plan and writes Xx, Yy, Zz over the Deb triple, so the Fin triples are never
		/// changed.
		/// </summary>
		private void DecoupePlanDeb()
		{
			this.x1 = this.Pex[this.Nqpex, 15];
			this.y1 = this.Pex[this.Nqpex, 16];
			this.z1 = this.Pex[this.Nqpex, 17];
			this.x2 = this.Pex[this.Nqpex, 18];
			this.y2 = this.Pex[this.Nqpex, 19];
			this.z2 = this.Pex[this.Nqpex, 20];
			this.Ligne_plan();
			// checked affects only integral arithmetic; every operation here is a double
			// assignment or comparison, so it raises no overflow.
			checked
			{
				// Trouve is tested only after the first edge, 15-17 to 18-20. If it is not 1 the
				// row is left as it was; otherwise the later edges are written from Xx, Yy, Zz
				// with no further test.
				if (this.Trouve == 1.0)
				{
					this.Pex[this.Nqpex, 15] = this.Xx;
					this.Pex[this.Nqpex, 16] = this.Yy;
					this.Pex[this.Nqpex, 17] = this.Zz;
					this.x1 = this.Pex[this.Nqpex, 24];
					this.y1 = this.Pex[this.Nqpex, 25];
					this.z1 = this.Pex[this.Nqpex, 26];
					this.x2 = this.Pex[this.Nqpex, 21];
					this.y2 = this.Pex[this.Nqpex, 22];
					this.z2 = this.Pex[this.Nqpex, 23];
					this.Ligne_plan();
					this.Pex[this.Nqpex, 24] = this.Xx;
					this.Pex[this.Nqpex, 25] = this.Yy;
					this.Pex[this.Nqpex, 26] = this.Zz;
					this.x1 = this.Pex[this.Nqpex, 27];
					this.y1 = this.Pex[this.Nqpex, 28];
					this.z1 = this.Pex[this.Nqpex, 29];
					this.x2 = this.Pex[this.Nqpex, 30];
					this.y2 = this.Pex[this.Nqpex, 31];
					this.z2 = this.Pex[this.Nqpex, 32];
					this.Ligne_plan();
					this.Pex[this.Nqpex, 27] = this.Xx;
					this.Pex[this.Nqpex, 28] = this.Yy;
					this.Pex[this.Nqpex, 29] = this.Zz;
					this.x1 = this.Pex[this.Nqpex, 36];
					this.y1 = this.Pex[this.Nqpex, 37];
					this.z1 = this.Pex[this.Nqpex, 38];
					this.x2 = this.Pex[this.Nqpex, 33];
					this.y2 = this.Pex[this.Nqpex, 34];
					this.z2 = this.Pex[this.Nqpex, 35];
					this.Ligne_plan();
					this.Pex[this.Nqpex, 36] = this.Xx;
					this.Pex[this.Nqpex, 37] = this.Yy;
					this.Pex[this.Nqpex, 38] = this.Zz;
					this.x1 = this.Pex[this.Nqpex, 39];
					this.y1 = this.Pex[this.Nqpex, 40];
					this.z1 = this.Pex[this.Nqpex, 41];
					this.x2 = this.Pex[this.Nqpex, 42];
					this.y2 = this.Pex[this.Nqpex, 43];
					this.z2 = this.Pex[this.Nqpex, 44];
					this.Ligne_plan();
					this.Pex[this.Nqpex, 39] = this.Xx;
					this.Pex[this.Nqpex, 40] = this.Yy;
					this.Pex[this.Nqpex, 41] = this.Zz;
					this.x1 = this.Pex[this.Nqpex, 48];
					this.y1 = this.Pex[this.Nqpex, 49];
					this.z1 = this.Pex[this.Nqpex, 50];
					this.x2 = this.Pex[this.Nqpex, 45];
					this.y2 = this.Pex[this.Nqpex, 46];
					this.z2 = this.Pex[this.Nqpex, 47];
					this.Ligne_plan();
					this.Pex[this.Nqpex, 48] = this.Xx;
					this.Pex[this.Nqpex, 49] = this.Yy;
					this.Pex[this.Nqpex, 50] = this.Zz;
					// The four extra edges exist only when column 3 holds 9. Here the Fin triple
					// is loaded as x1 and the Deb triple as x2, but the result still replaces the
					// Deb triple.
					bool flag = this.Pex[this.Nqpex, 3] == 9.0;
					if (flag)
					{
						this.x1 = this.Pex[this.Nqpex, 58];
						this.y1 = this.Pex[this.Nqpex, 59];
						this.z1 = this.Pex[this.Nqpex, 60];
						this.x2 = this.Pex[this.Nqpex, 55];
						this.y2 = this.Pex[this.Nqpex, 56];
						this.z2 = this.Pex[this.Nqpex, 57];
						this.Ligne_plan();
						this.Pex[this.Nqpex, 55] = this.Xx;
						this.Pex[this.Nqpex, 56] = this.Yy;
						this.Pex[this.Nqpex, 57] = this.Zz;
						this.x1 = this.Pex[this.Nqpex, 64];
						this.y1 = this.Pex[this.Nqpex, 65];
						this.z1 = this.Pex[this.Nqpex, 66];
						this.x2 = this.Pex[this.Nqpex, 61];
						this.y2 = this.Pex[this.Nqpex, 62];
						this.z2 = this.Pex[this.Nqpex, 63];
						this.Ligne_plan();
						this.Pex[this.Nqpex, 61] = this.Xx;
						this.Pex[this.Nqpex, 62] = this.Yy;
						this.Pex[this.Nqpex, 63] = this.Zz;
						this.x1 = this.Pex[this.Nqpex, 70];
						this.y1 = this.Pex[this.Nqpex, 71];
						this.z1 = this.Pex[this.Nqpex, 72];
						this.x2 = this.Pex[this.Nqpex, 67];
						this.y2 = this.Pex[this.Nqpex, 68];
						this.z2 = this.Pex[this.Nqpex, 69];
						this.Ligne_plan();
						this.Pex[this.Nqpex, 67] = this.Xx;
						this.Pex[this.Nqpex, 68] = this.Yy;
						this.Pex[this.Nqpex, 69] = this.Zz;
						this.x1 = this.Pex[this.Nqpex, 76];
						this.y1 = this.Pex[this.Nqpex, 77];
						this.z1 = this.Pex[this.Nqpex, 78];
						this.x2 = this.Pex[this.Nqpex, 73];
						this.y2 = this.Pex[this.Nqpex, 74];
						this.z2 = this.Pex[this.Nqpex, 75];
						this.Ligne_plan();
						this.Pex[this.Nqpex, 73] = this.Xx;
						this.Pex[this.Nqpex, 74] = this.Yy;
						this.Pex[this.Nqpex, 75] = this.Zz;
					}
					// When column 1 holds 1, each Deb triple takes the x and y of its Fin partner
					// and keeps only the z the cut produced. For example, 15 and 16 become 18 and
					// 19, while 17 keeps the Zz from the first edge.
					flag = (this.Pex[this.Nqpex, 1] == 1.0);
					if (flag)
					{
						this.Pex[this.Nqpex, 15] = this.Pex[this.Nqpex, 18];
						this.Pex[this.Nqpex, 16] = this.Pex[this.Nqpex, 19];
						this.Pex[this.Nqpex, 24] = this.Pex[this.Nqpex, 21];
						this.Pex[this.Nqpex, 25] = this.Pex[this.Nqpex, 22];
						this.Pex[this.Nqpex, 27] = this.Pex[this.Nqpex, 30];
						this.Pex[this.Nqpex, 28] = this.Pex[this.Nqpex, 31];
						this.Pex[this.Nqpex, 36] = this.Pex[this.Nqpex, 33];
						this.Pex[this.Nqpex, 37] = this.Pex[this.Nqpex, 34];
						this.Pex[this.Nqpex, 39] = this.Pex[this.Nqpex, 42];
						this.Pex[this.Nqpex, 40] = this.Pex[this.Nqpex, 43];
						this.Pex[this.Nqpex, 48] = this.Pex[this.Nqpex, 45];
						this.Pex[this.Nqpex, 49] = this.Pex[this.Nqpex, 46];
						flag = (this.Pex[this.Nqpex, 3] == 9.0);
						if (flag)
						{
							this.Pex[this.Nqpex, 55] = this.Pex[this.Nqpex, 58];
							this.Pex[this.Nqpex, 56] = this.Pex[this.Nqpex, 59];
							this.Pex[this.Nqpex, 61] = this.Pex[this.Nqpex, 64];
							this.Pex[this.Nqpex, 62] = this.Pex[this.Nqpex, 65];
							this.Pex[this.Nqpex, 67] = this.Pex[this.Nqpex, 70];
							this.Pex[this.Nqpex, 68] = this.Pex[this.Nqpex, 71];
							this.Pex[this.Nqpex, 73] = this.Pex[this.Nqpex, 76];
							this.Pex[this.Nqpex, 74] = this.Pex[this.Nqpex, 77];
						}
					}
				}
			}
		}

		/// <summary>
		/// Mirror of DecoupePlanDeb for the Fin end: every edge is loaded with its Fin triple as x1
		/// and the result replaces that Fin triple, leaving the Deb end alone. Columns map 15 to
		/// 18, 24 to 21, 27 to 30, 36 to 33, 39 to 42, 48 to 45, and 55, 61, 67, 73 to 58, 64, 70,
		/// 76.
		/// </summary>
		private void DecoupePlanFin()
		{
			this.x1 = this.Pex[this.Nqpex, 18];
			this.y1 = this.Pex[this.Nqpex, 19];
			this.z1 = this.Pex[this.Nqpex, 20];
			this.x2 = this.Pex[this.Nqpex, 15];
			this.y2 = this.Pex[this.Nqpex, 16];
			this.z2 = this.Pex[this.Nqpex, 17];
			this.Ligne_plan();
			checked
			{
				// As in the Deb cut, only the first edge's Trouve decides whether the row is
				// touched.
				if (this.Trouve == 1.0)
				{
					this.Pex[this.Nqpex, 18] = this.Xx;
					this.Pex[this.Nqpex, 19] = this.Yy;
					this.Pex[this.Nqpex, 20] = this.Zz;
					this.x1 = this.Pex[this.Nqpex, 21];
					this.y1 = this.Pex[this.Nqpex, 22];
					this.z1 = this.Pex[this.Nqpex, 23];
					this.x2 = this.Pex[this.Nqpex, 24];
					this.y2 = this.Pex[this.Nqpex, 25];
					this.z2 = this.Pex[this.Nqpex, 26];
					this.Ligne_plan();
					this.Pex[this.Nqpex, 21] = this.Xx;
					this.Pex[this.Nqpex, 22] = this.Yy;
					this.Pex[this.Nqpex, 23] = this.Zz;
					this.x1 = this.Pex[this.Nqpex, 30];
					this.y1 = this.Pex[this.Nqpex, 31];
					this.z1 = this.Pex[this.Nqpex, 32];
					this.x2 = this.Pex[this.Nqpex, 27];
					this.y2 = this.Pex[this.Nqpex, 28];
					this.z2 = this.Pex[this.Nqpex, 29];
					this.Ligne_plan();
					this.Pex[this.Nqpex, 30] = this.Xx;
					this.Pex[this.Nqpex, 31] = this.Yy;
					this.Pex[this.Nqpex, 32] = this.Zz;
					this.x1 = this.Pex[this.Nqpex, 33];
					this.y1 = this.Pex[this.Nqpex, 34];
					this.z1 = this.Pex[this.Nqpex, 35];
					this.x2 = this.Pex[this.Nqpex, 36];
					this.y2 = this.Pex[this.Nqpex, 37];
					this.z2 = this.Pex[this.Nqpex, 38];
					this.Ligne_plan();
					this.Pex[this.Nqpex, 33] = this.Xx;
					this.Pex[this.Nqpex, 34] = this.Yy;
					this.Pex[this.Nqpex, 35] = this.Zz;
					this.x1 = this.Pex[this.Nqpex, 42];
					this.y1 = this.Pex[this.Nqpex, 43];
					this.z1 = this.Pex[this.Nqpex, 44];
					this.x2 = this.Pex[this.Nqpex, 39];
					this.y2 = this.Pex[this.Nqpex, 40];
					this.z2 = this.Pex[this.Nqpex, 41];
					this.Ligne_plan();
					this.Pex[this.Nqpex, 42] = this.Xx;
					this.Pex[this.Nqpex, 43] = this.Yy;
					this.Pex[this.Nqpex, 44] = this.Zz;
					this.x1 = this.Pex[this.Nqpex, 45];
					this.y1 = this.Pex[this.Nqpex, 46];
					this.z1 = this.Pex[this.Nqpex, 47];
					this.x2 = this.Pex[this.Nqpex, 48];
					this.y2 = this.Pex[this.Nqpex, 49];
					this.z2 = this.Pex[this.Nqpex, 50];
					this.Ligne_plan();
					this.Pex[this.Nqpex, 45] = this.Xx;
					this.Pex[this.Nqpex, 46] = this.Yy;
					this.Pex[this.Nqpex, 47] = this.Zz;
					// The code-9 edges are loaded exactly as in DecoupePlanDeb; only the
					// destination moves to the Fin side.
					bool flag = this.Pex[this.Nqpex, 3] == 9.0;
					if (flag)
					{
						this.x1 = this.Pex[this.Nqpex, 58];
						this.y1 = this.Pex[this.Nqpex, 59];
						this.z1 = this.Pex[this.Nqpex, 60];
						this.x2 = this.Pex[this.Nqpex, 55];
						this.y2 = this.Pex[this.Nqpex, 56];
						this.z2 = this.Pex[this.Nqpex, 57];
						this.Ligne_plan();
						this.Pex[this.Nqpex, 58] = this.Xx;
						this.Pex[this.Nqpex, 59] = this.Yy;
						this.Pex[this.Nqpex, 60] = this.Zz;
						this.x1 = this.Pex[this.Nqpex, 64];
						this.y1 = this.Pex[this.Nqpex, 65];
						this.z1 = this.Pex[this.Nqpex, 66];
						this.x2 = this.Pex[this.Nqpex, 61];
						this.y2 = this.Pex[this.Nqpex, 62];
						this.z2 = this.Pex[this.Nqpex, 63];
						this.Ligne_plan();
						this.Pex[this.Nqpex, 64] = this.Xx;
						this.Pex[this.Nqpex, 65] = this.Yy;
						this.Pex[this.Nqpex, 66] = this.Zz;
						this.x1 = this.Pex[this.Nqpex, 70];
						this.y1 = this.Pex[this.Nqpex, 71];
						this.z1 = this.Pex[this.Nqpex, 72];
						this.x2 = this.Pex[this.Nqpex, 67];
						this.y2 = this.Pex[this.Nqpex, 68];
						this.z2 = this.Pex[this.Nqpex, 69];
						this.Ligne_plan();
						this.Pex[this.Nqpex, 70] = this.Xx;
						this.Pex[this.Nqpex, 71] = this.Yy;
						this.Pex[this.Nqpex, 72] = this.Zz;
						this.x1 = this.Pex[this.Nqpex, 76];
						this.y1 = this.Pex[this.Nqpex, 77];
						this.z1 = this.Pex[this.Nqpex, 78];
						this.x2 = this.Pex[this.Nqpex, 73];
						this.y2 = this.Pex[this.Nqpex, 74];
						this.z2 = this.Pex[this.Nqpex, 75];
						this.Ligne_plan();
						this.Pex[this.Nqpex, 76] = this.Xx;
						this.Pex[this.Nqpex, 77] = this.Yy;
						this.Pex[this.Nqpex, 78] = this.Zz;
					}
					// With column 1 equal to 1, the Fin triples take x and y from their Deb
					// partners and keep the cut z. For example, 18 and 19 come from 15 and 16,
					// while 20 keeps Zz.
					flag = (this.Pex[this.Nqpex, 1] == 1.0);
					if (flag)
					{
						this.Pex[this.Nqpex, 18] = this.Pex[this.Nqpex, 15];
						this.Pex[this.Nqpex, 19] = this.Pex[this.Nqpex, 16];
						this.Pex[this.Nqpex, 21] = this.Pex[this.Nqpex, 24];
						this.Pex[this.Nqpex, 22] = this.Pex[this.Nqpex, 25];
						this.Pex[this.Nqpex, 30] = this.Pex[this.Nqpex, 27];
						this.Pex[this.Nqpex, 31] = this.Pex[this.Nqpex, 28];
						this.Pex[this.Nqpex, 33] = this.Pex[this.Nqpex, 36];
						this.Pex[this.Nqpex, 34] = this.Pex[this.Nqpex, 37];
						this.Pex[this.Nqpex, 42] = this.Pex[this.Nqpex, 39];
						this.Pex[this.Nqpex, 43] = this.Pex[this.Nqpex, 40];
						this.Pex[this.Nqpex, 45] = this.Pex[this.Nqpex, 48];
						this.Pex[this.Nqpex, 46] = this.Pex[this.Nqpex, 49];
						flag = (this.Pex[this.Nqpex, 3] == 9.0);
						if (flag)
						{
							this.Pex[this.Nqpex, 58] = this.Pex[this.Nqpex, 55];
							this.Pex[this.Nqpex, 59] = this.Pex[this.Nqpex, 56];
							this.Pex[this.Nqpex, 64] = this.Pex[this.Nqpex, 61];
							this.Pex[this.Nqpex, 65] = this.Pex[this.Nqpex, 62];
							this.Pex[this.Nqpex, 70] = this.Pex[this.Nqpex, 67];
							this.Pex[this.Nqpex, 71] = this.Pex[this.Nqpex, 68];
							this.Pex[this.Nqpex, 76] = this.Pex[this.Nqpex, 73];
							this.Pex[this.Nqpex, 77] = this.Pex[this.Nqpex, 74];
						}
					}
				}
			}
		}

		/// <summary>
		/// Applies the plane cut to the current row Qpex: RadioButton43 cuts the Deb end and
		/// RadioButton44 the Fin end. The two tests are independent, so if both were checked both
		/// ends would be cut, Deb first; if neither is checked, nothing runs and Nqpex is not
		/// updated.
		/// </summary>
		private void DecoupePlan()
		{
			bool @checked = this.RadioButton43.Checked;
			if (@checked)
			{
				// Nqpex is set first because both DecoupePlan methods index Pex only through
				// Nqpex.
				this.Nqpex = this.Qpex;
				this.DecoupePlanDeb();
			}
			@checked = this.RadioButton44.Checked;
			if (@checked)
			{
				this.Nqpex = this.Qpex;
				this.DecoupePlanFin();
			}
		}

		/// <summary>
		/// CoupeV at 0 for the Deb end. For codes below 9 it drops 15-17, 27-29 and 36-38 straight
		/// down into 24-26, 39-41 and 48-50. For code 9 it builds six triples around 15-17. A code
		/// above 9, such as 10, matches neither branch and leaves the row unchanged.
		/// </summary>
		private void CoupeVdeb0()
		{
			checked
			{
				bool flag = this.Pex[this.Qpex, 3] < 9.0;
				if (flag)
				{
					this.Pex[this.Qpex, 24] = this.Pex[this.Qpex, 15];
					this.Pex[this.Qpex, 25] = this.Pex[this.Qpex, 16];
					// The drop is Htpex divided by cos(Agz): Htpex 40 with Agz of pi/3 gives cos
					// 0.5 and a drop of 80. As Agz nears pi/2, the cosine nears 0 and the drop
					// grows very large.
					this.Pex[this.Qpex, 26] = this.Pex[this.Qpex, 17] - this.Htpex / Math.Cos(this.Agz);
					// 27-29 and 36-38 are only read here, so they must already be set.
					this.Pex[this.Qpex, 39] = this.Pex[this.Qpex, 27];
					this.Pex[this.Qpex, 40] = this.Pex[this.Qpex, 28];
					this.Pex[this.Qpex, 41] = this.Pex[this.Qpex, 29] - this.Htpex / Math.Cos(this.Agz);
					this.Pex[this.Qpex, 48] = this.Pex[this.Qpex, 36];
					this.Pex[this.Qpex, 49] = this.Pex[this.Qpex, 37];
					this.Pex[this.Qpex, 50] = this.Pex[this.Qpex, 38] - this.Htpex / Math.Cos(this.Agz);
				}
				flag = (this.Pex[this.Qpex, 3] == 9.0);
				if (flag)
				{
					// For code 9, 39-41 and 48-50 sit straight above and below 15-17, at Lg over
					// cos(Agz).
					this.Pex[this.Qpex, 39] = this.Pex[this.Qpex, 15];
					this.Pex[this.Qpex, 40] = this.Pex[this.Qpex, 16];
					this.Pex[this.Qpex, 41] = this.Pex[this.Qpex, 17] + this.Lg / Math.Cos(this.Agz);
					this.Pex[this.Qpex, 48] = this.Pex[this.Qpex, 15];
					this.Pex[this.Qpex, 49] = this.Pex[this.Qpex, 16];
					this.Pex[this.Qpex, 50] = this.Pex[this.Qpex, 17] - this.Lg / Math.Cos(this.Agz);
					// Each triple is shifted across the horizontal direction (cos Agpl, sin Agpl),
					// along its perpendicular (-sin Agpl, cos Agpl), by Lg7·S1, and up or down by
					// Lg7 over cos(Agz). With Agpl 0, Agz 0, S1 1 and Lg7 10: 55 is at (x, y+10,
					// z+10), 61 at (x, y+10, z-10), 67 at (x, y-10, z+10), 73 at (x, y-10, z-10).
					this.Pex[this.Qpex, 55] = this.Pex[this.Qpex, 15] - (double)this.Lg7 * Math.Sin(this.Agpl) * this.S1;
					this.Pex[this.Qpex, 56] = this.Pex[this.Qpex, 16] + (double)this.Lg7 * Math.Cos(this.Agpl) * this.S1;
					this.Pex[this.Qpex, 57] = this.Pex[this.Qpex, 17] + (double)this.Lg7 / Math.Cos(this.Agz);
					this.Pex[this.Qpex, 61] = this.Pex[this.Qpex, 15] - (double)this.Lg7 * Math.Sin(this.Agpl) * this.S1;
					this.Pex[this.Qpex, 62] = this.Pex[this.Qpex, 16] + (double)this.Lg7 * Math.Cos(this.Agpl) * this.S1;
					this.Pex[this.Qpex, 63] = this.Pex[this.Qpex, 17] - (double)this.Lg7 / Math.Cos(this.Agz);
					this.Pex[this.Qpex, 67] = this.Pex[this.Qpex, 15] + (double)this.Lg7 * Math.Sin(this.Agpl) * this.S1;
					this.Pex[this.Qpex, 68] = this.Pex[this.Qpex, 16] - (double)this.Lg7 * Math.Cos(this.Agpl) * this.S1;
					this.Pex[this.Qpex, 69] = this.Pex[this.Qpex, 17] + (double)this.Lg7 / Math.Cos(this.Agz);
					this.Pex[this.Qpex, 73] = this.Pex[this.Qpex, 15] + (double)this.Lg7 * Math.Sin(this.Agpl) * this.S1;
					this.Pex[this.Qpex, 74] = this.Pex[this.Qpex, 16] - (double)this.Lg7 * Math.Cos(this.Agpl) * this.S1;
					this.Pex[this.Qpex, 75] = this.Pex[this.Qpex, 17] - (double)this.Lg7 / Math.Cos(this.Agz);
				}
			}
		}

		/// <summary>
		/// CoupeH at 0 for the Deb end. Every z stays equal to the source z; triples move only
		/// along (cos Agpl, sin Agpl) and across it along (-sin Agpl, cos Agpl). The same split
		/// applies: below 9, exactly 9, and other codes untouched.
		/// </summary>
		private void CoupeHdeb0()
		{
			checked
			{
				bool flag = this.Pex[this.Qpex, 3] < 9.0;
				if (flag)
				{
					// 24-26 is 15-17 moved Htp·S1 along the direction. It is written first because
					// the next two triples are built from it; reversing the order would place them
					// around a stale 24-26.
					this.Pex[this.Qpex, 24] = this.Pex[this.Qpex, 15] + this.Htp * Math.Cos(this.Agpl) * this.S1;
					this.Pex[this.Qpex, 25] = this.Pex[this.Qpex, 16] + this.Htp * Math.Sin(this.Agpl) * this.S1;
					this.Pex[this.Qpex, 26] = this.Pex[this.Qpex, 17];
					// 39-41 and 48-50 lie Lg·S2 on either side of the new 24-26, across the
					// direction. For example, Agpl 0, S2 1 and Lg 20 give 39 at (x24, y24+20) and
					// 48 at (x24, y24-20).
					this.Pex[this.Qpex, 39] = this.Pex[this.Qpex, 24] - this.Lg * Math.Sin(this.Agpl) * (double)this.S2;
					this.Pex[this.Qpex, 40] = this.Pex[this.Qpex, 25] + this.Lg * Math.Cos(this.Agpl) * (double)this.S2;
					this.Pex[this.Qpex, 41] = this.Pex[this.Qpex, 26];
					this.Pex[this.Qpex, 48] = this.Pex[this.Qpex, 24] + this.Lg * Math.Sin(this.Agpl) * (double)this.S2;
					this.Pex[this.Qpex, 49] = this.Pex[this.Qpex, 25] - this.Lg * Math.Cos(this.Agpl) * (double)this.S2;
					this.Pex[this.Qpex, 50] = this.Pex[this.Qpex, 26];
				}
				flag = (this.Pex[this.Qpex, 3] == 9.0);
				if (flag)
				{
					// For code 9, 39-41 and 48-50 sit at minus and plus Lgp·S1 along the direction
					// from 15-17.
					this.Pex[this.Qpex, 39] = this.Pex[this.Qpex, 15] - this.Lgp * Math.Cos(this.Agpl) * this.S1;
					this.Pex[this.Qpex, 40] = this.Pex[this.Qpex, 16] - this.Lgp * Math.Sin(this.Agpl) * this.S1;
					this.Pex[this.Qpex, 41] = this.Pex[this.Qpex, 17];
					this.Pex[this.Qpex, 48] = this.Pex[this.Qpex, 15] + this.Lgp * Math.Cos(this.Agpl) * this.S1;
					this.Pex[this.Qpex, 49] = this.Pex[this.Qpex, 16] + this.Lgp * Math.Sin(this.Agpl) * this.S1;
					this.Pex[this.Qpex, 50] = this.Pex[this.Qpex, 17];
					// The four triples take every sign combination of Lg77·S1 along and Lg7·S2
					// across. 55 is minus/plus, 61 plus/plus, 67 minus/minus, 73 plus/minus. With
					// Agpl 0, S1 and S2 at 1, Lg77 5 and Lg7 3, they land at (x-5, y+3), (x+5,
					// y+3), (x-5, y-3) and (x+5, y-3).
					this.Pex[this.Qpex, 55] = this.Pex[this.Qpex, 15] - (double)this.Lg77 * Math.Cos(this.Agpl) * this.S1 - (double)this.Lg7 * Math.Sin(this.Agpl) * (double)this.S2;
					this.Pex[this.Qpex, 56] = this.Pex[this.Qpex, 16] - (double)this.Lg77 * Math.Sin(this.Agpl) * this.S1 + (double)this.Lg7 * Math.Cos(this.Agpl) * (double)this.S2;
					this.Pex[this.Qpex, 57] = this.Pex[this.Qpex, 17];
					this.Pex[this.Qpex, 61] = this.Pex[this.Qpex, 15] + (double)this.Lg77 * Math.Cos(this.Agpl) * this.S1 - (double)this.Lg7 * Math.Sin(this.Agpl) * (double)this.S2;
					this.Pex[this.Qpex, 62] = this.Pex[this.Qpex, 16] + (double)this.Lg77 * Math.Sin(this.Agpl) * this.S1 + (double)this.Lg7 * Math.Cos(this.Agpl) * (double)this.S2;
					this.Pex[this.Qpex, 63] = this.Pex[this.Qpex, 17];
					this.Pex[this.Qpex, 67] = this.Pex[this.Qpex, 15] - (double)this.Lg77 * Math.Cos(this.Agpl) * this.S1 + (double)this.Lg7 * Math.Sin(this.Agpl) * (double)this.S2;
					this.Pex[this.Qpex, 68] = this.Pex[this.Qpex, 16] - (double)this.Lg77 * Math.Sin(this.Agpl) * this.S1 - (double)this.Lg7 * Math.Cos(this.Agpl) * (double)this.S2;
					this.Pex[this.Qpex, 69] = this.Pex[this.Qpex, 17];
					this.Pex[this.Qpex, 73] = this.Pex[this.Qpex, 15] + (double)this.Lg77 * Math.Cos(this.Agpl) * this.S1 + (double)this.Lg7 * Math.Sin(this.Agpl) * (double)this.S2;
					this.Pex[this.Qpex, 74] = this.Pex[this.Qpex, 16] + (double)this.Lg77 * Math.Sin(this.Agpl) * this.S1 - (double)this.Lg7 * Math.Cos(this.Agpl) * (double)this.S2;
					this.Pex[this.Qpex, 75] = this.Pex[this.Qpex, 17];
				}
			}
		}

		/// <summary>
		/// CoupeV at 90 for the Deb end. It puts 36-38 and 27-29 above and below 15-17, and 48-50
		/// and 39-41 above and below 24-26, each at Lg over cos(Agz). Unlike the 0 variants, every
		/// code except 9 is handled, including values above 9.
		/// </summary>
		private void CoupeVdeb90()
		{
			bool flag = this.Pex[this.Qpex, 3] == 9.0;
			checked
			{
				if (flag)
				{
					// Code 9 only gets this message box; the row is left as it was.
					Interaction.MsgBox("PAS sur tube ROND à PLAT... utilisez coupe par un PLAN !", MsgBoxStyle.OkOnly, "Dorvivel");
				}
				else
				{
					// 15-17 and 24-26 are only read, not recomputed, so both must already be set.
					this.Pex[this.Qpex, 36] = this.Pex[this.Qpex, 15];
					this.Pex[this.Qpex, 37] = this.Pex[this.Qpex, 16];
					this.Pex[this.Qpex, 38] = this.Pex[this.Qpex, 17] + this.Lg / Math.Cos(this.Agz);
					this.Pex[this.Qpex, 48] = this.Pex[this.Qpex, 24];
					this.Pex[this.Qpex, 49] = this.Pex[this.Qpex, 25];
					this.Pex[this.Qpex, 50] = this.Pex[this.Qpex, 26] + this.Lg / Math.Cos(this.Agz);
					this.Pex[this.Qpex, 27] = this.Pex[this.Qpex, 15];
					this.Pex[this.Qpex, 28] = this.Pex[this.Qpex, 16];
					this.Pex[this.Qpex, 29] = this.Pex[this.Qpex, 17] - this.Lg / Math.Cos(this.Agz);
					this.Pex[this.Qpex, 39] = this.Pex[this.Qpex, 24];
					this.Pex[this.Qpex, 40] = this.Pex[this.Qpex, 25];
					this.Pex[this.Qpex, 41] = this.Pex[this.Qpex, 26] - this.Lg / Math.Cos(this.Agz);
				}
			}
		}

		/// <summary>
		/// CoupeH at 90 for the Deb end. For codes other than 9, 27-29 and 36-38 lie plus and minus
		/// Lgp·S2 along (cos Agpl, sin Agpl) from 15-17, and 39-41 and 48-50 do the same from
		/// 24-26, all at the source z. For example, Agpl 0, S2 1 and Lgp 15 put 27 at x15+15 and 36
		/// at x15-15. Here S2 scales the along-direction offset, where CoupeHdeb0 uses S1.
		/// </summary>
		private void CoupeHdeb90()
		{
			bool flag = this.Pex[this.Qpex, 3] == 9.0;
			checked
			{
				if (flag)
				{
					Interaction.MsgBox("PAS sur tube ROND à PLAT... utilisez coupe par un PLAN !", MsgBoxStyle.OkOnly, "Dorvivel");
				}
				else
				{
					this.Pex[this.Qpex, 36] = this.Pex[this.Qpex, 15] - this.Lgp * Math.Cos(this.Agpl) * (double)this.S2;
					this.Pex[this.Qpex, 37] = this.Pex[this.Qpex, 16] - this.Lgp * Math.Sin(this.Agpl) * (double)this.S2;
					this.Pex[this.Qpex, 38] = this.Pex[this.Qpex, 17];
					this.Pex[this.Qpex, 48] = this.Pex[this.Qpex, 24] - this.Lgp * Math.Cos(this.Agpl) * (double)this.S2;
					this.Pex[this.Qpex, 49] = this.Pex[this.Qpex, 25] - this.Lgp * Math.Sin(this.Agpl) * (double)this.S2;
					this.Pex[this.Qpex, 50] = this.Pex[this.Qpex, 26];
					this.Pex[this.Qpex, 27] = this.Pex[this.Qpex, 15] + this.Lgp * Math.Cos(this.Agpl) * (double)this.S2;
					this.Pex[this.Qpex, 28] = this.Pex[this.Qpex, 16] + this.Lgp * Math.Sin(this.Agpl) * (double)this.S2;
					this.Pex[this.Qpex, 29] = this.Pex[this.Qpex, 17];
					this.Pex[this.Qpex, 39] = this.Pex[this.Qpex, 24] + this.Lgp * Math.Cos(this.Agpl) * (double)this.S2;
					this.Pex[this.Qpex, 40] = this.Pex[this.Qpex, 25] + this.Lgp * Math.Sin(this.Agpl) * (double)this.S2;
					this.Pex[this.Qpex, 41] = this.Pex[this.Qpex, 26];
				}
			}
		}

		/// <summary>
		/// Fin-end mirror of CoupeVdeb0, built from 18-20. Below 9, it drops 18-20, 30-32 and 33-35
		/// by Htpex over cos(Agz) into 21-23, 42-44 and 45-47. At 9, it sets 42-44 and 45-47 above
		/// and below 18-20, and sets 58, 64, 70, 76 by the same formulas as 55, 61, 67, 73. Codes
		/// above 9 change nothing.
		/// </summary>
		private void CoupeVfin0()
		{
			checked
			{
				bool flag = this.Pex[this.Qpex, 3] < 9.0;
				if (flag)
				{
					this.Pex[this.Qpex, 21] = this.Pex[this.Qpex, 18];
					this.Pex[this.Qpex, 22] = this.Pex[this.Qpex, 19];
					this.Pex[this.Qpex, 23] = this.Pex[this.Qpex, 20] - this.Htpex / Math.Cos(this.Agz);
					this.Pex[this.Qpex, 42] = this.Pex[this.Qpex, 30];
					this.Pex[this.Qpex, 43] = this.Pex[this.Qpex, 31];
					this.Pex[this.Qpex, 44] = this.Pex[this.Qpex, 32] - this.Htpex / Math.Cos(this.Agz);
					this.Pex[this.Qpex, 45] = this.Pex[this.Qpex, 33];
					this.Pex[this.Qpex, 46] = this.Pex[this.Qpex, 34];
					this.Pex[this.Qpex, 47] = this.Pex[this.Qpex, 35] - this.Htpex / Math.Cos(this.Agz);
				}
				flag = (this.Pex[this.Qpex, 3] == 9.0);
				if (flag)
				{
					this.Pex[this.Qpex, 42] = this.Pex[this.Qpex, 18];
					this.Pex[this.Qpex, 43] = this.Pex[this.Qpex, 19];
					this.Pex[this.Qpex, 44] = this.Pex[this.Qpex, 20] + this.Lg / Math.Cos(this.Agz);
					this.Pex[this.Qpex, 45] = this.Pex[this.Qpex, 18];
					this.Pex[this.Qpex, 46] = this.Pex[this.Qpex, 19];
					this.Pex[this.Qpex, 47] = this.Pex[this.Qpex, 20] - this.Lg / Math.Cos(this.Agz);
					this.Pex[this.Qpex, 58] = this.Pex[this.Qpex, 18] - (double)this.Lg7 * Math.Sin(this.Agpl) * this.S1;
					this.Pex[this.Qpex, 59] = this.Pex[this.Qpex, 19] + (double)this.Lg7 * Math.Cos(this.Agpl) * this.S1;
					this.Pex[this.Qpex, 60] = this.Pex[this.Qpex, 20] + (double)this.Lg7 / Math.Cos(this.Agz);
					this.Pex[this.Qpex, 64] = this.Pex[this.Qpex, 18] - (double)this.Lg7 * Math.Sin(this.Agpl) * this.S1;
					this.Pex[this.Qpex, 65] = this.Pex[this.Qpex, 19] + (double)this.Lg7 * Math.Cos(this.Agpl) * this.S1;
					this.Pex[this.Qpex, 66] = this.Pex[this.Qpex, 20] - (double)this.Lg7 / Math.Cos(this.Agz);
					this.Pex[this.Qpex, 70] = this.Pex[this.Qpex, 18] + (double)this.Lg7 * Math.Sin(this.Agpl) * this.S1;
					this.Pex[this.Qpex, 71] = this.Pex[this.Qpex, 19] - (double)this.Lg7 * Math.Cos(this.Agpl) * this.S1;
					this.Pex[this.Qpex, 72] = this.Pex[this.Qpex, 20] + (double)this.Lg7 / Math.Cos(this.Agz);
					this.Pex[this.Qpex, 76] = this.Pex[this.Qpex, 18] + (double)this.Lg7 * Math.Sin(this.Agpl) * this.S1;
					this.Pex[this.Qpex, 77] = this.Pex[this.Qpex, 19] - (double)this.Lg7 * Math.Cos(this.Agpl) * this.S1;
					this.Pex[this.Qpex, 78] = this.Pex[this.Qpex, 20] - (double)this.Lg7 / Math.Cos(this.Agz);
				}
			}
		}

		/// <summary>
		/// Fin-end mirror of CoupeHdeb0. 21-23 is 18-20 moved Htp·S1 along the direction and must
		/// be written before 42-44 and 45-47, which sit Lg·S2 across from it. For code 9, the
		/// triples 42, 45 and 58, 64, 70, 76 follow the formulas of 39, 48 and 55, 61, 67, 73
		/// around 18-20.
		/// </summary>
		private void CoupeHfin0()
		{
			checked
			{
				bool flag = this.Pex[this.Qpex, 3] < 9.0;
				if (flag)
				{
					this.Pex[this.Qpex, 21] = this.Pex[this.Qpex, 18] + this.Htp * Math.Cos(this.Agpl) * this.S1;
					this.Pex[this.Qpex, 22] = this.Pex[this.Qpex, 19] + this.Htp * Math.Sin(this.Agpl) * this.S1;
					this.Pex[this.Qpex, 23] = this.Pex[this.Qpex, 20];
					this.Pex[this.Qpex, 42] = this.Pex[this.Qpex, 21] - this.Lg * Math.Sin(this.Agpl) * (double)this.S2;
					this.Pex[this.Qpex, 43] = this.Pex[this.Qpex, 22] + this.Lg * Math.Cos(this.Agpl) * (double)this.S2;
					this.Pex[this.Qpex, 44] = this.Pex[this.Qpex, 23];
					this.Pex[this.Qpex, 45] = this.Pex[this.Qpex, 21] + this.Lg * Math.Sin(this.Agpl) * (double)this.S2;
					this.Pex[this.Qpex, 46] = this.Pex[this.Qpex, 22] - this.Lg * Math.Cos(this.Agpl) * (double)this.S2;
					this.Pex[this.Qpex, 47] = this.Pex[this.Qpex, 23];
				}
				flag = (this.Pex[this.Qpex, 3] == 9.0);
				if (flag)
				{
					this.Pex[this.Qpex, 42] = this.Pex[this.Qpex, 18] - this.Lgp * Math.Cos(this.Agpl) * this.S1;
					this.Pex[this.Qpex, 43] = this.Pex[this.Qpex, 19] - this.Lgp * Math.Sin(this.Agpl) * this.S1;
					this.Pex[this.Qpex, 44] = this.Pex[this.Qpex, 20];
					this.Pex[this.Qpex, 45] = this.Pex[this.Qpex, 18] + this.Lgp * Math.Cos(this.Agpl) * this.S1;
					this.Pex[this.Qpex, 46] = this.Pex[this.Qpex, 19] + this.Lgp * Math.Sin(this.Agpl) * this.S1;
					this.Pex[this.Qpex, 47] = this.Pex[this.Qpex, 20];
					// With Agpl 0 and S1, S2 at 1, 58 lands at (x18-Lg77, y18+Lg7) and 76 at
					// (x18+Lg77, y18-Lg7).
					this.Pex[this.Qpex, 58] = this.Pex[this.Qpex, 18] - (double)this.Lg77 * Math.Cos(this.Agpl) * this.S1 - (double)this.Lg7 * Math.Sin(this.Agpl) * (double)this.S2;
					this.Pex[this.Qpex, 59] = this.Pex[this.Qpex, 19] - (double)this.Lg77 * Math.Sin(this.Agpl) * this.S1 + (double)this.Lg7 * Math.Cos(this.Agpl) * (double)this.S2;
					this.Pex[this.Qpex, 60] = this.Pex[this.Qpex, 20];
					this.Pex[this.Qpex, 64] = this.Pex[this.Qpex, 18] + (double)this.Lg77 * Math.Cos(this.Agpl) * this.S1 - (double)this.Lg7 * Math.Sin(this.Agpl) * (double)this.S2;
					this.Pex[this.Qpex, 65] = this.Pex[this.Qpex, 19] + (double)this.Lg77 * Math.Sin(this.Agpl) * this.S1 + (double)this.Lg7 * Math.Cos(this.Agpl) * (double)this.S2;
					this.Pex[this.Qpex, 66] = this.Pex[this.Qpex, 20];
					this.Pex[this.Qpex, 70] = this.Pex[this.Qpex, 18] - (double)this.Lg77 * Math.Cos(this.Agpl) * this.S1 + (double)this.Lg7 * Math.Sin(this.Agpl) * (double)this.S2;
					this.Pex[this.Qpex, 71] = this.Pex[this.Qpex, 19] - (double)this.Lg77 * Math.Sin(this.Agpl) * this.S1 - (double)this.Lg7 * Math.Cos(this.Agpl) * (double)this.S2;
					this.Pex[this.Qpex, 72] = this.Pex[this.Qpex, 20];
					this.Pex[this.Qpex, 76] = this.Pex[this.Qpex, 18] + (double)this.Lg77 * Math.Cos(this.Agpl) * this.S1 + (double)this.Lg7 * Math.Sin(this.Agpl) * (double)this.S2;
					this.Pex[this.Qpex, 77] = this.Pex[this.Qpex, 19] + (double)this.Lg77 * Math.Sin(this.Agpl) * this.S1 - (double)this.Lg7 * Math.Cos(this.Agpl) * (double)this.S2;
					this.Pex[this.Qpex, 78] = this.Pex[this.Qpex, 20];
				}
			}
		}

		/// <summary>
		/// Fin-end mirror of CoupeVdeb90. Except for code 9, which only gets the message box, 33-35
		/// and 30-32 go Lg over cos(Agz) above and below 18-20. 45-47 and 42-44 do the same around
		/// 21-23, which must already be set.
		/// </summary>
		private void CoupeVfin90()
		{
			bool flag = this.Pex[this.Qpex, 3] == 9.0;
			checked
			{
				if (flag)
				{
					Interaction.MsgBox("PAS sur tube ROND à PLAT... utilisez coupe par un PLAN !", MsgBoxStyle.OkOnly, "Dorvivel");
				}
				else
				{
					this.Pex[this.Qpex, 33] = this.Pex[this.Qpex, 18];
					this.Pex[this.Qpex, 34] = this.Pex[this.Qpex, 19];
					this.Pex[this.Qpex, 35] = this.Pex[this.Qpex, 20] + this.Lg / Math.Cos(this.Agz);
					this.Pex[this.Qpex, 45] = this.Pex[this.Qpex, 21];
					this.Pex[this.Qpex, 46] = this.Pex[this.Qpex, 22];
					this.Pex[this.Qpex, 47] = this.Pex[this.Qpex, 23] + this.Lg / Math.Cos(this.Agz);
					this.Pex[this.Qpex, 30] = this.Pex[this.Qpex, 18];
					this.Pex[this.Qpex, 31] = this.Pex[this.Qpex, 19];
					this.Pex[this.Qpex, 32] = this.Pex[this.Qpex, 20] - this.Lg / Math.Cos(this.Agz);
					this.Pex[this.Qpex, 42] = this.Pex[this.Qpex, 21];
					this.Pex[this.Qpex, 43] = this.Pex[this.Qpex, 22];
					this.Pex[this.Qpex, 44] = this.Pex[this.Qpex, 23] - this.Lg / Math.Cos(this.Agz);
				}
			}
		}

		/// <summary>
		/// Fin-end mirror of CoupeHdeb90. For codes other than 9, 30-32 and 33-35 lie plus and
		/// minus Lgp·S2 along the direction from 18-20, and 42-44 and 45-47 likewise from 21-23,
		/// all at the source z.
		/// </summary>
		private void CoupeHfin90()
		{
			bool flag = this.Pex[this.Qpex, 3] == 9.0;
			checked
			{
				if (flag)
				{
					Interaction.MsgBox("PAS sur tube ROND à PLAT... utilisez coupe par un PLAN !", MsgBoxStyle.OkOnly, "Dorvivel");
				}
				else
				{
					// With Agpl at pi/2, the cosine is 0 and the sine 1, so the offsets fall
					// entirely on y: 33 is at y19 minus Lgp·S2 and 30 at y19 plus Lgp·S2.
					this.Pex[this.Qpex, 33] = this.Pex[this.Qpex, 18] - this.Lgp * Math.Cos(this.Agpl) * (double)this.S2;
					this.Pex[this.Qpex, 34] = this.Pex[this.Qpex, 19] - this.Lgp * Math.Sin(this.Agpl) * (double)this.S2;
					this.Pex[this.Qpex, 35] = this.Pex[this.Qpex, 20];
					this.Pex[this.Qpex, 45] = this.Pex[this.Qpex, 21] - this.Lgp * Math.Cos(this.Agpl) * (double)this.S2;
					this.Pex[this.Qpex, 46] = this.Pex[this.Qpex, 22] - this.Lgp * Math.Sin(this.Agpl) * (double)this.S2;
					this.Pex[this.Qpex, 47] = this.Pex[this.Qpex, 23];
					this.Pex[this.Qpex, 30] = this.Pex[this.Qpex, 18] + this.Lgp * Math.Cos(this.Agpl) * (double)this.S2;
					this.Pex[this.Qpex, 31] = this.Pex[this.Qpex, 19] + this.Lgp * Math.Sin(this.Agpl) * (double)this.S2;
					this.Pex[this.Qpex, 32] = this.Pex[this.Qpex, 20];
					this.Pex[this.Qpex, 42] = this.Pex[this.Qpex, 21] + this.Lgp * Math.Cos(this.Agpl) * (double)this.S2;
					this.Pex[this.Qpex, 43] = this.Pex[this.Qpex, 22] + this.Lgp * Math.Sin(this.Agpl) * (double)this.S2;
					this.Pex[this.Qpex, 44] = this.Pex[this.Qpex, 23];
				}
			}
		}
	}
}
