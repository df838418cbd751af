/*
 * Builds and edits series of sheet rows in the Tol table for the layout entry NOcalepi. Button166
 * checks the inputs, then bt166 reads them and works out a start position. That position depends
 * on Senspose (1 steps in X or Y, 2 steps in Z) and on the entry type in Bd[NOcalepi,2] (1, 2, or
 * 3 for clicked points). bt166 then loops, adding one Tol row per sheet through the matching
 * placement routine. TOL1 and Ntoles count the rows; Button172 saves them as a checkpoint that
 * Button171 rolls back to and that Button170 will not remove rows below. The other handlers add
 * one sheet, repeat a series one band over, move focus on Enter, relabel inputs, and arm
 * click-based point or joint picking through TypSaisie and TypModif.
 */
using System;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
	public partial class Form1 : System.Windows.Forms.Form
	{
		private void Button166_Click(System.Object sender, EventArgs e)
		{
			// Type 3 entries take their positions from clicked points and hide the numeric fields,
			// so both input checks apply only to types 1 and 2.
			if (Operators.ConditionalCompareObjectEqual(this.Bd[this.NOcalepi,2], 3, false) == false)
			{
				if (decimal.Compare(this.NumericUpDown36.Value, this.NumericUpDown37.Value) == 0)
				{
					Interaction.MsgBox("Pas de longueur définie !", MsgBoxStyle.Exclamation, "Calepinage");
					return;
				}
				// Refuses to regenerate the series just made: these four fields hold what bt166
				// last read. Button171 zeroes them, so the same values can be entered again after
				// a cancel.
				if (this.Posidebtole == Convert.ToDouble(this.NumericUpDown36.Value) && this.Posifintole == Convert.ToDouble(this.NumericUpDown37.Value) && this.Debtoles == Convert.ToDouble(this.NumericUpDown39.Value) && this.Fintoles == Convert.ToDouble(this.NumericUpDown38.Value))
				{
					Interaction.MsgBox("Cette série de tôles a déjà été enregistrée !", MsgBoxStyle.Exclamation, "Calepinage");
					return;
				}
			}
			this.IlyaDesModifs = 1;
			this.bt166();
			this.regenere();
			// Button166 stays disabled until Button172 (validate) or Button171 (cancel) turns it
			// back on; meanwhile Button169 and Button170 add or remove single sheets.
			this.Button166.Enabled = false;
			this.Button169.Enabled = true;
			this.Button170.Enabled = true;
			this.Button171.Enabled = true;
			this.Button172.Enabled = true;
			// Button482, which repeats the series one band further, is offered only when laying in
			// Z on types 1 and 2.
			if (this.Senspose == 2 && Operators.ConditionalCompareObjectEqual(this.Bd[this.NOcalepi,2], 3, false) == false)
			{
				this.Button482.Enabled = true;
				return;
			}
			this.Button172.Focus();
		}
		/// <summary>
		/// Reads the inputs into fields and sets the start in PosiX/PosiY/PosiZ (plus
		/// PosiX2/PosiY2/PosiZ2 for type 3). It then loops, adding sheets until the position passes
		/// Fintoles, or the T38 point for type 3. Each pass claims the next Tol row before calling
		/// the placement routine, so TOL1 and Ntoles grow by one per sheet kept.
		/// </summary>
		private void bt166()
		{
			this.Lgtole = Convert.ToInt32(this.NumericUpDown35.Value);
			this.Posidebtole = Convert.ToDouble(this.NumericUpDown36.Value);
			this.Posifintole = Convert.ToDouble(this.NumericUpDown37.Value);
			this.Debtoles = Convert.ToDouble(this.NumericUpDown39.Value);
			this.Fintoles = Convert.ToDouble(this.NumericUpDown38.Value);
			// Alternate mode applies only in Z with CheckBox20 ticked; Alter records whether the
			// current sheet is the first or second of a pair.
			this.Alterne = 0;
			if (this.Senspose == 2 && Operators.ConditionalCompareObjectEqual(this.CheckBox20.Checked, true, false) == true)
			{
				this.Alterne = 1;
				this.Alter = 0;
			}
			// Senspose 1 steps along X for type 1 or Y for type 2, starting at Debtoles. Z comes
			// from the start-of-sheet input, and the fixed coordinate from column 22 or 21 of the
			// Bd entry.
			if (this.Senspose == 1)
			{
				this.PosiZ = this.Posidebtole;
				if (Operators.ConditionalCompareObjectEqual(this.Bd[this.NOcalepi,2], 1, false) == true)
				{
					this.PosiX = this.Debtoles;
					this.PosiY = this.Bd[this.NOcalepi,22];
				}
				if (Operators.ConditionalCompareObjectEqual(this.Bd[this.NOcalepi,2], 2, false) == true)
				{
					this.PosiY = this.Debtoles;
					this.PosiX = this.Bd[this.NOcalepi,21];
				}
				if (Operators.ConditionalCompareObjectEqual(this.Bd[this.NOcalepi,2], 3, false) == true)
				{
					this.PosiX = this.T36x;
					this.PosiY = this.T36y;
					this.PosiZ = this.T36z;
					this.PosiX2 = this.T37x;
					this.PosiY2 = this.T37y;
					this.PosiZ2 = this.T37z;
					this.Biaistole = 0;
					// When Pgp1 and Pgp2 match in X and Y to one decimal, Biaistole becomes 1: the
					// direction is taken from B3d rows and the series starts at the clicked point
					// T39.
					if (Math.Round(this.Pgp1x, 1) == Math.Round(this.Pgp2x, 1) && Math.Round(this.Pgp1y, 1) == Math.Round(this.Pgp2y, 1))
					{
						this.PosiX = this.T39x;
						this.PosiY = this.T39y;
						this.PosiZ = this.T39z;
						this.Biaistole = 1;
						this.Dir1x = this.B3d[1,1];
						this.Dir1y = this.B3d[1,2];
						// Uses the last B3d row, or the one before it, whichever differs from row
						// 1 in both X and Y; if neither does, Dir2 keeps whatever it held before.
						if (this.B3d[checked(this.B3d1 - 1),1] != this.Dir1x && this.B3d[checked(this.B3d1 - 1),2] != this.Dir1y)
						{
							this.Dir2x = this.B3d[checked(this.B3d1 - 1),1];
							this.Dir2y = this.B3d[checked(this.B3d1 - 1),2];
						}
						else
						{
							if (this.B3d[checked(this.B3d1 - 2),1] != this.Dir1x && this.B3d[checked(this.B3d1 - 2),2] != this.Dir1y)
							{
								this.Dir2x = this.B3d[checked(this.B3d1 - 2),1];
								this.Dir2y = this.B3d[checked(this.B3d1 - 2),2];
							}
						}
						// Atan of dy/dx gives an angle in (-π/2, π/2), so the direction's sense is
						// lost; the loop picks the sign by comparing T38x with T39x. A dx of zero
						// gives ±π/2, and 0/0 gives NaN.
						this.Agtole = Math.Atan((this.Dir2y - this.Dir1y) / (this.Dir2x - this.Dir1x));
					}
					else
					{
						// When Pgp1 and Pgp2 share only X or only Y, the line is axis-aligned, and
						// T39 replaces just that coordinate of the start point.
						if (Math.Round(this.Pgp1x, 1) == Math.Round(this.Pgp2x, 1) || Math.Round(this.Pgp1y, 1) == Math.Round(this.Pgp2y, 1))
						{
							if (Math.Round(this.Pgp1x, 1) == Math.Round(this.Pgp2x, 1))
							{
								this.PosiX = this.T39x;
							}
							if (Math.Round(this.Pgp1y, 1) == Math.Round(this.Pgp2y, 1))
							{
								this.PosiY = this.T39y;
							}
						}
						else
						{
							// Refuses a zero-length sheet. The return skips the loop, so no row is
							// added, but the caller still regenerates and switches the buttons.
							if (Math.Round(this.T36x, 1) == Math.Round(this.T37x, 1) && Math.Round(this.T36y, 1) == Math.Round(this.T37y, 1) && Math.Round(this.T36z, 1) == Math.Round(this.T37z, 1))
							{
								Interaction.MsgBox("ATTENTION : début tôle = fin tôle !", MsgBoxStyle.OkOnly, "Calepinage");
								return;
							}
							// Sheets step across the Pgp1–Pgp2 line: the loop moves by (+LgtoleX,
							// -LgtoleY) or its opposite, and (sin a, -cos a) is at right angles to
							// (cos a, sin a). Example: a = 30° and Lgtole = 1000 give LgtoleX =
							// 500 and LgtoleY ≈ 866.
							this.Agtole = Math.Atan((this.Pgp2y - this.Pgp1y) / (this.Pgp2x - this.Pgp1x));
							this.LgtoleX = this.Lgtole * Math.Sin(this.Agtole);
							this.LgtoleY = this.Lgtole * Math.Cos(this.Agtole);
							// ProjT39T38 reads the line from x1..z2 and the point from x, y, z,
							// and answers through Trouve and Xx, so all nine fields are reloaded
							// before each call.
							this.x1 = this.Pgp1x;
							this.y1 = this.Pgp1y;
							this.z1 = this.Pgp1z;
							this.x2 = this.Pgp2x;
							this.y2 = this.Pgp2y;
							this.z2 = this.Pgp2z;
							this.x = this.T39x;
							this.y = this.T39y;
							this.z = this.T39z;
							this.ProjT39T38();
							// When Trouve is 0 the offset is zero. Otherwise the X gap to Xx
							// divided by sin a gives the distance along the step direction.
							// Example: a gap of 500 at a = 30° gives 1000.
							if (this.Trouve == 0.0)
							{
								this.LgT39 = 0.0;
							}
							else
							{
								this.LgT39 = (this.Xx - this.T39x) / Math.Sin(this.Agtole);
							}
							this.x1 = this.Pgp1x;
							this.y1 = this.Pgp1y;
							this.z1 = this.Pgp1z;
							this.x2 = this.Pgp2x;
							this.y2 = this.Pgp2y;
							this.z2 = this.Pgp2z;
							this.x = this.T38x;
							this.y = this.T38y;
							this.z = this.T38z;
							this.ProjT39T38();
							if (this.Trouve == 0.0)
							{
								this.LgT38 = 0.0;
							}
							else
							{
								this.LgT38 = (this.Xx - this.T38x) / Math.Sin(this.Agtole);
							}
							// Shifts both clicked sheet ends, T36 and T37, by LgT39 along (-sin a,
							// cos a), so the series begins at the offset of the start point T39.
							this.PosiX = this.T36x - this.LgT39 * Math.Sin(this.Agtole);
							this.PosiY = this.T36y + this.LgT39 * Math.Cos(this.Agtole);
							this.PosiZ = this.T36z;
							this.PosiX2 = this.T37x - this.LgT39 * Math.Sin(this.Agtole);
							this.PosiY2 = this.T37y + this.LgT39 * Math.Cos(this.Agtole);
							this.PosiZ2 = this.T37z;
							// T39bx and T38bx are T36x shifted by the start and end offsets.
							// Comparing them tells which way the series runs, and both the loop
							// and Button169 reuse the comparison.
							this.T39bx = this.T36x - this.LgT39 * Math.Sin(this.Agtole);
							this.T38bx = this.T36x - this.LgT38 * Math.Sin(this.Agtole);
							// If the series runs toward smaller shifted X, both ends are pushed
							// one more sheet step along (-sin a, cos a) before the loop begins.
							if (this.T38bx <= this.T39bx)
							{
								this.PosiX = this.PosiX - this.LgtoleX;
								this.PosiY = this.PosiY + this.LgtoleY;
								this.PosiX2 = this.PosiX2 - this.LgtoleX;
								this.PosiY2 = this.PosiY2 + this.LgtoleY;
							}
						}
					}
				}
			}
			// Senspose 2 stacks sheets in Z. Ascending (Fintoles ≥ Debtoles) starts at Debtoles +
			// Lgtole, descending starts at Debtoles. X or Y then comes from the start-of-sheet
			// input.
			if (this.Senspose == 2)
			{
				if (this.Fintoles >= this.Debtoles)
				{
					this.PosiZ = this.Debtoles + this.Lgtole;
				}
				else
				{
					this.PosiZ = this.Debtoles;
				}
				if (Operators.ConditionalCompareObjectEqual(this.Bd[this.NOcalepi,2], 1, false) == true)
				{
					this.PosiX = this.Posidebtole;
					this.PosiY = this.Bd[this.NOcalepi,22];
				}
				if (Operators.ConditionalCompareObjectEqual(this.Bd[this.NOcalepi,2], 2, false) == true)
				{
					this.PosiY = this.Posidebtole;
					this.PosiX = this.Bd[this.NOcalepi,21];
				}
				if (Operators.ConditionalCompareObjectEqual(this.Bd[this.NOcalepi,2], 3, false) == true)
				{
					this.PosiX = this.T36x;
					this.PosiY = this.T36y;
					this.PosiZ = this.T36z;
					this.PosiX2 = this.T37x;
					this.PosiY2 = this.T37y;
					this.PosiZ2 = this.T37z;
					this.Biaistole = 0;
					if (Math.Round(this.Pgp1x, 1) == Math.Round(this.Pgp2x, 1) && Math.Round(this.Pgp1y, 1) == Math.Round(this.Pgp2y, 1))
					{
						this.Biaistole = 1;
						// For Biaistole in Z mode, the same ascending/descending rule is applied
						// to the clicked points T39z and T38z.
						if (this.T38z >= this.T39z)
						{
							this.PosiZ = this.T39z + this.Lgtole;
						}
						else
						{
							this.PosiZ = this.T39z;
						}
					}
				}
			}
			// Each pass adds one sheet and either continues or falls through to the break. Example
			// (Senspose 1, type 1, Debtoles 0, Fintoles 3000, Lgtole 1000): sheets go at X 0, 1000
			// and 2000. After the third, PosiX is 3000, which is not below 3000, so the loop ends
			// with three rows.
			while (true)
			{
				this.Ntoles = checked(this.Ntoles + 1);
				this.TOL1 = checked(this.TOL1 + 1);
				// Column 1 holds the entry, 2 IndexCB2, 3 the length and 4 the laying mode. Column
				// 5 gets NumericUpDown55 only in Z mode, and 6–9 are cleared. Button169 copies 1–4
				// and reads later columns of the previous row.
				this.Tol[this.TOL1,1] = this.NOcalepi;
				this.Tol[this.TOL1,2] = this.IndexCB2;
				this.Tol[this.TOL1,3] = this.Lgtole;
				this.Tol[this.TOL1,4] = this.Senspose;
				this.Tol[this.TOL1,5] = 0.0;
				if (this.Senspose == 2)
				{
					this.Tol[this.TOL1,5] = Convert.ToDouble(this.NumericUpDown55.Value);
				}
				this.Tol[this.TOL1,6] = 0.0;
				this.Tol[this.TOL1,7] = 0.0;
				this.Tol[this.TOL1,8] = 0.0;
				this.Tol[this.TOL1,9] = 0.0;
				if (Operators.ConditionalCompareObjectEqual(this.Bd[this.NOcalepi,2], 1, false) == true)
				{
					this.LgtoleX = this.Lgtole;
					this.LgtoleY = 0.0;
					this.DecatoleY = 0.0;
					// DecatoleX/DecatoleY are 0 when stepping toward larger values and Lgtole when
					// stepping back; they are set just before the placement routine runs.
					if (this.Fintoles >= this.Debtoles)
					{
						if (this.Senspose == 1)
						{
							this.DecatoleX = 0.0;
							this.saisietolevertic();
							this.PosiX = this.PosiX + this.Lgtole;
							if (this.PosiX < this.Fintoles)
							{
								continue;
							}
						}
						if (this.Senspose == 2)
						{
							this.tolehorizlongi();
							this.PosiZ = this.PosiZ + this.Lgtole;
							// In alternate mode every second sheet is placed and then dropped by
							// stepping TOL1 and Ntoles back, so the next pass overwrites its row.
							// Kept sheets are the 1st, 3rd, 5th and so on, with one sheet's gap
							// between them.
							if (this.Alterne == 1)
							{
								if (this.Alter == 0)
								{
									this.Alter = 1;
								}
								else
								{
									this.Alter = 0;
									this.Ntoles = checked(this.Ntoles - 1);
									this.TOL1 = checked(this.TOL1 - 1);
								}
							}
							// PosiZ - Lgtole is tested because Z started one length above
							// Debtoles. Example: Debtoles 0, Fintoles 3000 and Lgtole 1000 give Z
							// 1000, 2000, 3000; then 3000 is not below 3000 and the loop stops.
							if (this.PosiZ - this.Lgtole < this.Fintoles)
							{
								continue;
							}
						}
					}
					else
					{
						if (this.Senspose == 1)
						{
							this.DecatoleX = this.Lgtole;
							this.saisietolevertic();
							this.PosiX = this.PosiX - this.Lgtole;
							if (this.PosiX > this.Fintoles)
							{
								continue;
							}
						}
						if (this.Senspose == 2)
						{
							this.tolehorizlongi();
							this.PosiZ = this.PosiZ - this.Lgtole;
							if (this.Alterne == 1)
							{
								if (this.Alter == 0)
								{
									this.Alter = 1;
								}
								else
								{
									this.Alter = 0;
									this.Ntoles = checked(this.Ntoles - 1);
									this.TOL1 = checked(this.TOL1 - 1);
								}
							}
							// Stepping down, the series stops once PosiZ is no longer above
							// Fintoles.
							if (this.PosiZ > this.Fintoles)
							{
								continue;
							}
						}
					}
				}
				// Type 2 mirrors type 1 with Y in place of X, and uses tolehoriztrans for Z mode.
				if (Operators.ConditionalCompareObjectEqual(this.Bd[this.NOcalepi,2], 2, false) == true)
				{
					this.LgtoleX = 0.0;
					this.LgtoleY = this.Lgtole;
					this.DecatoleX = 0.0;
					if (this.Fintoles >= this.Debtoles)
					{
						if (this.Senspose == 1)
						{
							this.DecatoleY = 0.0;
							this.saisietolevertic();
							this.PosiY = this.PosiY + this.Lgtole;
							if (this.PosiY < this.Fintoles)
							{
								continue;
							}
						}
						if (this.Senspose == 2)
						{
							this.tolehoriztrans();
							this.PosiZ = this.PosiZ + this.Lgtole;
							if (this.Alterne == 1)
							{
								if (this.Alter == 0)
								{
									this.Alter = 1;
								}
								else
								{
									this.Alter = 0;
									this.Ntoles = checked(this.Ntoles - 1);
									this.TOL1 = checked(this.TOL1 - 1);
								}
							}
							if (this.PosiZ - this.Lgtole < this.Fintoles)
							{
								continue;
							}
						}
					}
					else
					{
						if (this.Senspose == 1)
						{
							this.DecatoleY = this.Lgtole;
							this.saisietolevertic();
							this.PosiY = this.PosiY - this.Lgtole;
							if (this.PosiY > this.Fintoles)
							{
								continue;
							}
						}
						if (this.Senspose == 2)
						{
							this.tolehoriztrans();
							this.PosiZ = this.PosiZ - this.Lgtole;
							if (this.Alterne == 1)
							{
								if (this.Alter == 0)
								{
									this.Alter = 1;
								}
								else
								{
									this.Alter = 0;
									this.Ntoles = checked(this.Ntoles - 1);
									this.TOL1 = checked(this.TOL1 - 1);
								}
							}
							if (this.PosiZ > this.Fintoles)
							{
								continue;
							}
						}
					}
				}
				if (Operators.ConditionalCompareObjectEqual(this.Bd[this.NOcalepi,2], 3, false) == true)
				{
					// Biaistole 1 steps along the B3d direction in X and Y but tests only X
					// against T38x; in Z mode it steps Z against T38z, as types 1 and 2 do against
					// Fintoles.
					if (this.Biaistole == 1)
					{
						if (this.Senspose == 1)
						{
							if (this.T38x >= this.T39x)
							{
								this.LgtoleX = this.Lgtole * Math.Cos(this.Agtole);
								this.LgtoleY = this.Lgtole * Math.Sin(this.Agtole);
								this.DecatoleX = 0.0;
								this.DecatoleY = 0.0;
								this.FacaBiaisPose1();
								this.PosiX = this.PosiX + this.LgtoleX;
								this.PosiY = this.PosiY + this.LgtoleY;
								if (this.PosiX < this.T38x)
								{
									continue;
								}
							}
							else
							{
								this.LgtoleX = this.Lgtole * Math.Cos(this.Agtole);
								this.LgtoleY = this.Lgtole * Math.Sin(this.Agtole);
								this.DecatoleX = this.LgtoleX;
								this.DecatoleY = this.LgtoleY;
								this.FacaBiaisPose1();
								this.PosiX = this.PosiX - this.LgtoleX;
								this.PosiY = this.PosiY - this.LgtoleY;
								if (this.PosiX > this.T38x)
								{
									continue;
								}
							}
						}
						if (this.Senspose == 2)
						{
							if (this.T38z >= this.T39z)
							{
								this.FacaBiaisPose2();
								this.PosiZ = this.PosiZ + this.Lgtole;
								if (this.Alterne == 1)
								{
									if (this.Alter == 0)
									{
										this.Alter = 1;
									}
									else
									{
										this.Alter = 0;
										this.Ntoles = checked(this.Ntoles - 1);
										this.TOL1 = checked(this.TOL1 - 1);
									}
								}
								if (this.PosiZ - this.Lgtole < this.T38z)
								{
									continue;
								}
							}
							else
							{
								this.FacaBiaisPose2();
								this.PosiZ = this.PosiZ - this.Lgtole;
								if (this.Alterne == 1)
								{
									if (this.Alter == 0)
									{
										this.Alter = 1;
									}
									else
									{
										this.Alter = 0;
										this.Ntoles = checked(this.Ntoles - 1);
										this.TOL1 = checked(this.TOL1 - 1);
									}
								}
								if (this.PosiZ > this.T38z)
								{
									continue;
								}
							}
						}
					}
					else
					{
						if (Math.Round(this.Pgp1x, 1) == Math.Round(this.Pgp2x, 1) || Math.Round(this.Pgp1y, 1) == Math.Round(this.Pgp2y, 1))
						{
							if (Math.Round(this.Pgp1x, 1) == Math.Round(this.Pgp2x, 1))
							{
								if (this.T38x >= this.T39x)
								{
									if (this.Senspose == 1)
									{
										this.DecatoleX = 0.0;
										this.VersantLongPose1();
										this.PosiX = this.PosiX + this.Lgtole;
										if (this.PosiX < this.T38x)
										{
											continue;
										}
									}
								}
								else
								{
									if (this.Senspose == 1)
									{
										this.DecatoleX = this.Lgtole;
										this.VersantLongPose1();
										this.PosiX = this.PosiX - this.Lgtole;
										if (this.PosiX > this.T38x)
										{
											continue;
										}
									}
								}
							}
							if (Math.Round(this.Pgp1y, 1) == Math.Round(this.Pgp2y, 1))
							{
								if (this.T38y >= this.T39y)
								{
									if (this.Senspose == 1)
									{
										this.DecatoleY = 0.0;
										this.VersantTransPose1();
										this.PosiY = this.PosiY + this.Lgtole;
										if (this.PosiY < this.T38y)
										{
											continue;
										}
									}
								}
								else
								{
									if (this.Senspose == 1)
									{
										this.DecatoleY = this.Lgtole;
										this.VersantTransPose1();
										this.PosiY = this.PosiY - this.Lgtole;
										if (this.PosiY > this.T38y)
										{
											continue;
										}
									}
								}
							}
						}
						else
						{
							// Oblique case: both sheet ends advance together, and the end test
							// compares shifted X with T38bx.
							if (this.Senspose == 1)
							{
								if (this.T38bx >= this.T39bx)
								{
									this.VersantBiaisPose1();
									this.PosiX = this.PosiX + this.LgtoleX;
									this.PosiY = this.PosiY - this.LgtoleY;
									this.PosiX2 = this.PosiX2 + this.LgtoleX;
									this.PosiY2 = this.PosiY2 - this.LgtoleY;
									if (this.PosiX < this.T38bx)
									{
										continue;
									}
								}
								else
								{
									this.VersantBiaisPose1();
									this.PosiX = this.PosiX - this.LgtoleX;
									this.PosiY = this.PosiY + this.LgtoleY;
									this.PosiX2 = this.PosiX2 - this.LgtoleX;
									this.PosiY2 = this.PosiY2 + this.LgtoleY;
									// Adding LgtoleX back gives the X before this step, so the
									// loop ends once the sheet just placed starts at or below
									// T38bx.
									if (this.PosiX + this.LgtoleX > this.T38bx)
									{
										continue;
									}
								}
							}
						}
					}
				}
				break;
			}
		}
		/// <summary>
		/// Repeats the series one band over: EnchTra is the band width, so 0–1200 becomes
		/// 1200–2400, and bt166 rereads the fields and adds the second series. TOL1sos is not
		/// changed here, so a later Button171 rolls back to the last Button172 checkpoint, dropping
		/// both series.
		/// </summary>
		private void Button482_Click(System.Object sender, EventArgs e)
		{
			this.EnchTra = this.Posifintole - this.Posidebtole;
			this.NumericUpDown36.Value = new decimal(this.Posidebtole + this.EnchTra);
			this.NumericUpDown37.Value = new decimal(this.Posifintole + this.EnchTra);
			this.bt166();
			this.regenere();
			this.Button166.Enabled = false;
			this.Button169.Enabled = false;
			this.Button170.Enabled = false;
			this.Button171.Enabled = true;
			this.Button172.Enabled = true;
			this.Button172.Focus();
		}
		/// <summary>
		/// Validates the series by storing TOL1 and Ntoles as the checkpoint for Button170 and
		/// Button171. It then readies the next series at the start field, or at the first click
		/// button for type 3.
		/// </summary>
		private void Button172_Click(System.Object sender, EventArgs e)
		{
			this.Button166.Enabled = true;
			this.Button169.Enabled = false;
			this.Button170.Enabled = false;
			this.Button171.Enabled = false;
			this.Button172.Enabled = false;
			this.Button482.Enabled = false;
			this.TOL1sos = this.TOL1;
			this.NtolesSOS = this.Ntoles;
			this.Label61.Text = " Saisie tôle N° " + Conversions.ToString(checked(this.Ntoles + 1));
			if (Operators.ConditionalCompareObjectEqual(this.Bd[this.NOcalepi,2], 3, false) == true)
			{
				this.Button173.Focus();
				return;
			}
			this.NumericUpDown36.Focus();
			this.NumericUpDown36.Select(0, 10);
		}
		/// <summary>
		/// Cancels back to the Button172 checkpoint. Zeroing the four last-series fields keeps
		/// Button166's duplicate check from blocking the same values.
		/// </summary>
		private void Button171_Click(System.Object sender, EventArgs e)
		{
			this.Button166.Enabled = true;
			this.Button169.Enabled = false;
			this.Button170.Enabled = false;
			this.Button171.Enabled = false;
			this.Button172.Enabled = false;
			this.Button482.Enabled = false;
			this.TOL1 = this.TOL1sos;
			this.Ntoles = this.NtolesSOS;
			this.regenere();
			this.Posidebtole = 0.0;
			this.Posifintole = 0.0;
			this.Debtoles = 0.0;
			this.Fintoles = 0.0;
			this.Label61.Text = " Saisie tôle N° " + Conversions.ToString(checked(this.Ntoles + 1));
			if (Operators.ConditionalCompareObjectEqual(this.Bd[this.NOcalepi,2], 3, false) == true)
			{
				this.Button173.Focus();
				return;
			}
			this.NumericUpDown36.Focus();
			this.NumericUpDown36.Select(0, 10);
		}
		/// <summary>
		/// Adds one sheet after the last row, building its position from the previous row's columns
		/// 10–12 (13–20 for oblique type 3) instead of rerunning the loop. It relies on Lgtole,
		/// Fintoles, Biaistole and the angle fields left by the last bt166 run; the button is
		/// enabled only after that run.
		/// </summary>
		private void Button169_Click(System.Object sender, EventArgs e)
		{
			this.Ntoles = checked(this.Ntoles + 1);
			this.TOL1 = checked(this.TOL1 + 1);
			// Copies entry, index, length and mode from the previous row, the last sheet of the
			// series.
			this.Tol[this.TOL1,1] = this.Tol[checked(this.TOL1 - 1),1];
			this.Tol[this.TOL1,2] = this.Tol[checked(this.TOL1 - 1),2];
			this.Tol[this.TOL1,3] = this.Tol[checked(this.TOL1 - 1),3];
			this.Tol[this.TOL1,4] = this.Tol[checked(this.TOL1 - 1),4];
			if (Operators.ConditionalCompareObjectEqual(this.Bd[this.NOcalepi,2], 1, false) == true)
			{
				if (this.Fintoles >= this.Debtoles)
				{
					if (this.Senspose == 1)
					{
						this.PosiX = this.Tol[checked(this.TOL1 - 1),10] + this.Lgtole;
						this.saisietolevertic();
					}
					if (this.Senspose == 2)
					{
						this.PosiZ = this.Tol[checked(this.TOL1 - 1),12] + this.Lgtole;
						this.tolehorizlongi();
					}
				}
				else
				{
					if (this.Senspose == 1)
					{
						this.PosiX = this.Tol[checked(this.TOL1 - 1),10];
						this.saisietolevertic();
					}
					if (this.Senspose == 2)
					{
						this.PosiZ = this.Tol[checked(this.TOL1 - 1),12] - this.Lgtole;
						this.tolehorizlongi();
					}
				}
			}
			if (Operators.ConditionalCompareObjectEqual(this.Bd[this.NOcalepi,2], 2, false) == true)
			{
				if (this.Fintoles >= this.Debtoles)
				{
					if (this.Senspose == 1)
					{
						this.PosiY = this.Tol[checked(this.TOL1 - 1),11] + this.Lgtole;
						this.saisietolevertic();
					}
					if (this.Senspose == 2)
					{
						this.PosiZ = this.Tol[checked(this.TOL1 - 1),12] + this.Lgtole;
						this.tolehoriztrans();
					}
				}
				else
				{
					if (this.Senspose == 1)
					{
						this.PosiY = this.Tol[checked(this.TOL1 - 1),11];
						this.saisietolevertic();
					}
					if (this.Senspose == 2)
					{
						this.PosiZ = this.Tol[checked(this.TOL1 - 1),12] - this.Lgtole;
						this.tolehoriztrans();
					}
				}
			}
			if (Operators.ConditionalCompareObjectEqual(this.Bd[this.NOcalepi,2], 3, false) == true)
			{
				if (this.Biaistole == 1)
				{
					if (this.Senspose == 1)
					{
						if (this.T38x >= this.T39x)
						{
							this.PosiX = this.Tol[checked(this.TOL1 - 1),10] + this.LgtoleX;
							this.PosiY = this.Tol[checked(this.TOL1 - 1),11] + this.LgtoleY;
							this.FacaBiaisPose1();
						}
						else
						{
							this.PosiX = this.Tol[checked(this.TOL1 - 1),10];
							this.PosiY = this.Tol[checked(this.TOL1 - 1),11];
							this.FacaBiaisPose1();
						}
					}
					if (this.Senspose == 2)
					{
						if (this.T38z >= this.T39z)
						{
							this.PosiZ = this.Tol[checked(this.TOL1 - 1),12] + this.Lgtole;
							this.FacaBiaisPose2();
						}
						else
						{
							this.PosiZ = this.Tol[checked(this.TOL1 - 1),12] - this.Lgtole;
							this.FacaBiaisPose2();
						}
					}
				}
				else
				{
					if (Math.Round(this.Pgp1x, 1) == Math.Round(this.Pgp2x, 1) || Math.Round(this.Pgp1y, 1) == Math.Round(this.Pgp2y, 1))
					{
						if (Math.Round(this.Pgp1x, 1) == Math.Round(this.Pgp2x, 1))
						{
							if (this.T38x >= this.T39x)
							{
								if (this.Senspose == 1)
								{
									this.PosiX = this.Tol[checked(this.TOL1 - 1),10] + this.Lgtole;
									this.VersantLongPose1();
								}
							}
							else
							{
								if (this.Senspose == 1)
								{
									this.PosiX = this.Tol[checked(this.TOL1 - 1),10];
									this.VersantLongPose1();
								}
							}
						}
						if (Math.Round(this.Pgp1y, 1) == Math.Round(this.Pgp2y, 1))
						{
							if (this.T38y >= this.T39y)
							{
								if (this.Senspose == 1)
								{
									this.PosiY = this.Tol[checked(this.TOL1 - 1),11];
									this.VersantTransPose1();
								}
							}
							else
							{
								if (this.Senspose == 1)
								{
									this.PosiY = this.Tol[checked(this.TOL1 - 1),11] - this.Lgtole;
									this.VersantTransPose1();
								}
							}
						}
					}
					else
					{
						if (this.T38bx > this.T39bx)
						{
							if (this.Senspose == 1)
							{
								this.PosiX = this.Tol[checked(this.TOL1 - 1),19];
								this.PosiY = this.Tol[checked(this.TOL1 - 1),20];
								this.PosiX2 = this.Tol[checked(this.TOL1 - 1),16];
								this.PosiY2 = this.Tol[checked(this.TOL1 - 1),17];
								this.VersantBiaisPose1();
							}
						}
						else
						{
							if (this.Senspose == 1)
							{
								this.PosiX = this.Tol[checked(this.TOL1 - 1),10] - this.LgtoleX;
								this.PosiY = this.Tol[checked(this.TOL1 - 1),11] + this.LgtoleY;
								this.PosiX2 = this.Tol[checked(this.TOL1 - 1),13] - this.LgtoleX;
								this.PosiY2 = this.Tol[checked(this.TOL1 - 1),14] + this.LgtoleY;
								this.VersantBiaisPose1();
							}
						}
					}
				}
			}
			this.regenere();
			this.Label61.Text = " Saisie tôle N° " + Conversions.ToString(checked(this.Ntoles + 1));
			// In Z mode the series-end field grows by one sheet length, keeping it in step with
			// the added row; Button170 undoes the same amount.
			if (this.Senspose == 2)
			{
				this.NumericUpDown38.Value = decimal.Add(this.NumericUpDown38.Value, new decimal(this.Lgtole));
			}
		}
		/// <summary>
		/// Removes the last sheet but never goes below the Button172 checkpoint. The row's data
		/// stays in Tol until the next addition overwrites it.
		/// </summary>
		private void Button170_Click(System.Object sender, EventArgs e)
		{
			if (this.TOL1 <= this.TOL1sos)
				return;
			this.TOL1 = checked(this.TOL1 - 1);
			this.Ntoles = checked(this.Ntoles - 1);
			this.regenere();
			this.Label61.Text = " Saisie tôle N° " + Conversions.ToString(checked(this.Ntoles + 1));
			if (this.Senspose == 2)
			{
				this.NumericUpDown38.Value = decimal.Subtract(this.NumericUpDown38.Value, new decimal(this.Lgtole));
			}
		}
		/// <summary>
		/// Enter (code 13) moves through the inputs in the order 36, 37, 39, 38, then Button166.
		/// Select(0, 10) highlights the text so typing replaces it.
		/// </summary>
		private void NumericUpDown36_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			char keyChar = e.KeyChar;
			int num = Strings.Asc(keyChar);
			if (num == 13)
			{
				this.NumericUpDown37.Focus();
				this.NumericUpDown37.Select(0, 10);
			}
		}
		private void NumericUpDown37_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			char keyChar = e.KeyChar;
			int num = Strings.Asc(keyChar);
			if (num == 13)
			{
				this.NumericUpDown39.Focus();
				this.NumericUpDown39.Select(0, 10);
			}
		}
		private void NumericUpDown39_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			char keyChar = e.KeyChar;
			int num = Strings.Asc(keyChar);
			if (num == 13)
			{
				this.NumericUpDown38.Focus();
				this.NumericUpDown38.Select(0, 10);
			}
		}
		private void NumericUpDown38_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			char keyChar = e.KeyChar;
			int num = Strings.Asc(keyChar);
			if (num == 13)
			{
				this.Button166.Focus();
			}
		}
		/// <summary>
		/// Reacts only to the button becoming checked, so switching between 64 and 65 runs
		/// statusRB63a66 once.
		/// </summary>
		private void RadioButton65_CheckedChanged(System.Object sender, EventArgs e)
		{
			if (this.RadioButton65.Checked == true)
			{
				this.statusRB63a66();
				this.Button509.Focus();
			}
		}
		private void RadioButton64_CheckedChanged(System.Object sender, EventArgs e)
		{
			if (this.RadioButton64.Checked == true)
			{
				this.statusRB63a66();
				this.Button509.Focus();
			}
		}
		/// <summary>
		/// Sets Senspose from the two radio buttons (65 gives 1, 64 gives 2), enables alternate
		/// mode and NumericUpDown55 only for 2, and relabels the fields. Types 1 and 2 show the
		/// numeric fields with optional clicks; type 3 hides them, so every point must be clicked.
		/// bt166 reads Senspose, so this must run before generating.
		/// </summary>
		private void statusRB63a66()
		{
			if (this.RadioButton65.Checked == true)
			{
				this.CheckBox20.Enabled = false;
				this.NumericUpDown55.Enabled = false;
				this.Senspose = 1;
				this.Label63.Text = "Position en bas";
				this.Label64.Text = "Position en haut";
			}
			if (this.RadioButton64.Checked == true)
			{
				this.CheckBox20.Enabled = true;
				this.NumericUpDown55.Enabled = true;
				this.Senspose = 2;
				this.Label63.Text = "Position horiz. début";
				this.Label64.Text = "Position horiz. fin";
			}
			if (Operators.ConditionalCompareObjectEqual(this.Bd[this.NOcalepi,2], 1, false) == true || Operators.ConditionalCompareObjectEqual(this.Bd[this.NOcalepi,2], 2, false) == true)
			{
				this.NumericUpDown36.Visible = true;
				this.NumericUpDown37.Visible = true;
				this.NumericUpDown39.Visible = true;
				this.NumericUpDown38.Visible = true;
				this.Button173.Text = "ou Clic";
				this.Button174.Text = "ou Clic";
				this.Button167.Text = "ou Clic";
				this.Button168.Text = "ou Clic";
				if (this.Senspose == 1)
				{
					if (Operators.ConditionalCompareObjectEqual(this.Bd[this.NOcalepi,2], 1, false) == true)
					{
						this.Label66.Text = "X départ tôles";
						this.Label65.Text = "X arrivée tôles";
					}
					else
					{
						this.Label66.Text = "Y départ tôles";
						this.Label65.Text = "Y arrivée tôles";
					}
				}
				else
				{
					this.Label66.Text = "Z bas départ série";
					this.Label65.Text = "Z haut arrivée série";
				}
			}
			if (Operators.ConditionalCompareObjectEqual(this.Bd[this.NOcalepi,2], 3, false) == true)
			{
				this.NumericUpDown36.Visible = false;
				this.NumericUpDown37.Visible = false;
				this.NumericUpDown39.Visible = false;
				this.NumericUpDown38.Visible = false;
				this.Button173.Text = "Clic";
				this.Button174.Text = "Clic";
				this.Button167.Text = "Clic";
				this.Button168.Text = "Clic";
				this.Label63.Text = "Début tôle ?";
				this.Label64.Text = "Fin tôle ?";
				this.Label66.Text = "Départ série tôles ?";
				this.Label65.Text = "Arrivée série tôles ?";
			}
		}
		/// <summary>
		/// Question runs first; TypSaisie then records which point, named in the status text, the
		/// next click supplies.
		/// </summary>
		private void Button173_Click(System.Object sender, EventArgs e)
		{
			this.Question();
			this.TypSaisie = "CLIC36";
			this.StatusBarPanel1.Text = " Cliquer le POINT Début tôle ... ";
		}
		private void Button174_Click(System.Object sender, EventArgs e)
		{
			this.Question();
			this.TypSaisie = "CLIC37";
			this.StatusBarPanel1.Text = " Cliquer le POINT Fin tôle ... ";
		}
		private void Button167_Click(System.Object sender, EventArgs e)
		{
			this.Question();
			this.TypSaisie = "CLIC39";
			this.StatusBarPanel1.Text = " Cliquer le POINT Départ série tôles ... ";
		}
		private void Button168_Click(System.Object sender, EventArgs e)
		{
			this.Question();
			this.TypSaisie = "CLIC38";
			this.StatusBarPanel1.Text = " Cliquer le POINT Arrivée série tôles ... ";
		}
		/// <summary>
		/// Setting IncJoint to 1 here, or 2 in Button192, later decides whether Enter in
		/// NumericUpDown54 arms ITOLE or JTOLE.
		/// </summary>
		private void Button193_Click(System.Object sender, EventArgs e)
		{
			this.Question();
			this.TypSaisie = "ITB";
			this.StatusBarPanel1.Text = " Cliquer l'axe PANNE ou LISSE BASSE ... ";
			this.IncJoint = 1;
		}
		private void NumericUpDown53_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			char keyChar = e.KeyChar;
			int num = Strings.Asc(keyChar);
			if (num == 13)
			{
				this.NumericUpDown54.Focus();
				this.NumericUpDown54.Select(0, 10);
			}
		}
		/// <summary>
		/// On Enter, swaps Panel33 for Panel25 and runs selectionligne with selectTO set to 1 for
		/// that call only. It then arms a sheet pick: IncJoint 1 gives ITOLE, any other value
		/// JTOLE.
		/// </summary>
		private void NumericUpDown54_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			char keyChar = e.KeyChar;
			int num = Strings.Asc(keyChar);
			if (num == 13)
			{
				this.Panel33.Visible = false;
				this.Panel25.Visible = true;
				selectTO = 1;
				this.selectionligne();
				selectTO = 0;
				this.Question();
				if (this.IncJoint == 1)
				{
					this.TypModif = "ITOLE";
					this.StatusBarPanel1.Text = " Cliquer une TOLE pour INCRUTE translucide ... ";
					return;
				}
				this.TypModif = "JTOLE";
				this.StatusBarPanel1.Text = " Cliquer une TOLE pour créer le JOINT ... ";
			}
		}
		private void Button192_Click(System.Object sender, EventArgs e)
		{
			this.Question();
			this.TypSaisie = "JOINT";
			this.StatusBarPanel1.Text = " Cliquer l'axe PANNE ou LISSE ... ";
			this.IncJoint = 2;
		}
		/// <summary>
		/// Acts only when MenuPanel22 is 4; any other value ignores the click.
		/// </summary>
		private void Button161_Click(System.Object sender, EventArgs e)
		{
			if (this.MenuPanel22 == 4)
			{
				this.TravaillerCePlan();
			}
		}
	}
}
