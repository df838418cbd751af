/*
 * Computes and displays the capacity of one bolt or one anchor rod on the form. Three radio
 * buttons set TypeBou to 1 (shear), 2 (tension) or 3 (anchor rod), and Button483_Click reads the
 * diameter, class and type-specific inputs into fields. CalculUnBoulon calls SR52126, which first
 * fills the section values from AsBoulon and the material values from GeneralBoulon and then
 * applies the formulas for the current type. CalculUnBoulon then draws the results as text lines
 * at a y position that moves down, and when Imprime is 1 it also records each line in LigneS. All
 * state passes through Form1 fields, so the two lookups only give correct values after Dbou and
 * Clbou have been set.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
	public partial class Form1 : Form
	{
		
		/// <summary>
		/// Calculation type, set to 1, 2 or 3 by RB138a140. It stays 0 until a radio button is
		/// picked, and while it is 0 SR52126 and CalculUnBoulon compute and draw nothing.
		/// </summary>
		private double TypeBou;
		private double Dtrou;
		/// <summary>
		/// Nominal area from AsBoulon's table, close to π·d²/4 (diameter 20 gives 314).
		/// </summary>
		private double AE3;
		/// <summary>
		/// Per-class stress from GeneralBoulon, used by the type 1 shear value Q2E3.
		/// </summary>
		private double Sred;
		/// <summary>
		/// Class coefficient for the Eurocode shear FvE3: 0.6 for classes 4.6 and 8.8, and 0.5 for
		/// classes 6.8 and 10.9.
		/// </summary>
		private double C0506;
		/// <summary>
		/// Reset to 0 by Button483_Click and read back only when TypeBou is 1. It scales both
		/// bearing values, PdiamE3 and FbE3.
		/// </summary>
		private double EminiE3;
		/// <summary>
		/// Q2E3 and PdiamE3 hold the type 1 shear and bearing values printed under the NF P 22430 /
		/// CM66 heading. FvE3 and FbE3 hold the values printed under the Eurocode 3 heading.
		/// </summary>
		private double Q2E3;
		private double PdiamE3;
		private double FvE3;
		private double FbE3;
		
		/// <summary>
		/// Sets Dtrou, AE3 and AsE3 for twelve bolt diameters from 8 to 36, matching Dbou exactly.
		/// A diameter outside the table matches no branch, and neither does 0 from empty combo
		/// text. In that case all three fields keep their previous values, which are 0 before any
		/// lookup has succeeded.
		/// </summary>
		private void AsBoulon()
		{
			if (this.Dbou == 8.0)
			{
				this.Dtrou = 9.0;
				this.AE3 = 50.2;
				this.AsE3 = 36.6;
			}
			if (this.Dbou == 10.0)
			{
				this.Dtrou = 11.0;
				this.AE3 = 78.5;
				this.AsE3 = 58.0;
			}
			if (this.Dbou == 12.0)
			{
				this.Dtrou = 13.0;
				this.AE3 = 113.0;
				this.AsE3 = 84.3;
			}
			if (this.Dbou == 14.0)
			{
				this.Dtrou = 15.0;
				this.AE3 = 154.0;
				this.AsE3 = 115.0;
			}
			if (this.Dbou == 16.0)
			{
				this.Dtrou = 18.0;
				this.AE3 = 201.0;
				this.AsE3 = 157.0;
			}
			if (this.Dbou == 18.0)
			{
				this.Dtrou = 20.0;
				this.AE3 = 254.0;
				this.AsE3 = 192.0;
			}
			if (this.Dbou == 20.0)
			{
				this.Dtrou = 22.0;
				this.AE3 = 314.0;
				this.AsE3 = 245.0;
			}
			if (this.Dbou == 22.0)
			{
				this.Dtrou = 24.0;
				this.AE3 = 380.0;
				this.AsE3 = 303.0;
			}
			if (this.Dbou == 24.0)
			{
				this.Dtrou = 26.0;
				this.AE3 = 452.0;
				this.AsE3 = 353.0;
			}
			if (this.Dbou == 27.0)
			{
				this.Dtrou = 30.0;
				this.AE3 = 573.0;
				this.AsE3 = 459.0;
			}
			if (this.Dbou == 30.0)
			{
				this.Dtrou = 33.0;
				this.AE3 = 707.0;
				this.AsE3 = 561.0;
			}
			if (this.Dbou == 36.0)
			{
				this.Dtrou = 39.0;
				this.AE3 = 1017.0;
				this.AsE3 = 817.0;
			}
		}
		
		
		/// <summary>
		/// Sets Fyb, Sred, Fub and C0506 for classes 4.6, 6.8, 8.8 and 10.9 by exact double
		/// equality with Clbou. Any other class leaves all four fields unchanged. Fyb is below Fub
		/// for every class in this table, so the Math.Min calls in SR52126 always pick Fyb.
		/// </summary>
		private void GeneralBoulon()
		{
			if (this.Clbou == 4.6)
			{
				this.Fyb = 24.0;
				this.Sred = 24.0;
				this.Fub = 40.0;
				this.C0506 = 0.6;
			}
			if (this.Clbou == 6.8)
			{
				this.Fyb = 48.0;
				this.Sred = 41.0;
				this.Fub = 60.0;
				this.C0506 = 0.5;
			}
			if (this.Clbou == 8.8)
			{
				this.Fyb = 64.0;
				this.Sred = 55.0;
				this.Fub = 80.0;
				this.C0506 = 0.6;
			}
			if (this.Clbou == 10.9)
			{
				this.Fyb = 90.0;
				this.Sred = 67.0;
				this.Fub = 100.0;
				this.C0506 = 0.5;
			}
		}
		
		
		/// <summary>
		/// Unchecking the buttons runs RB138a140, but with none checked it changes nothing, so
		/// TypeBou keeps its last value. Picking the third button again recomputes the default
		/// lengths from the new diameter.
		/// </summary>
		private void ComboBox5_SelectedIndexChanged(object sender, EventArgs e)
		{
			this.RadioButton138.Checked = false;
			this.RadioButton139.Checked = false;
			this.RadioButton140.Checked = false;
		}
		
		
		/// <summary>
		/// Clears every type-specific input first so that values read for an earlier type are 0 in
		/// SR52126. It then reads the diameter and, depending on TypeBou, the class and the extra
		/// inputs.
		/// </summary>
		private void Button483_Click(object sender, EventArgs e)
		{
			this.EminiE3 = 0.0;
			this.GcE3 = 0.0;
			this.L1E3 = 0.0;
			this.L2E3 = 0.0;
			this.RcintreE3 = 0.0;
			this.D1E3 = 0.0;
			// Conversion.Val reads a leading number with '.' as the decimal separator whatever the
			// culture, and returns 0 for empty or non-numeric text.
			this.Dbou = Conversion.Val(this.ComboBox5.Text);
			if (this.TypeBou == 3.0)
			{
				// Anchor rods always use class 4.6, and ComboBox4 is ignored for this type.
				this.Clbou = 4.6;
				this.GcE3 = Convert.ToDouble(this.NumericUpDown110.Value);
				this.RcintreE3 = Convert.ToDouble(this.NumericUpDown111.Value);
				this.L1E3 = Convert.ToDouble(this.NumericUpDown112.Value);
				this.L2E3 = Convert.ToDouble(this.NumericUpDown113.Value);
				this.D1E3 = Convert.ToDouble(this.NumericUpDown114.Value);
			}
			else
			{
				// Val stops at the first character it can't use, so "8,8" becomes 8 and matches no
				// class in GeneralBoulon.
				this.Clbou = Conversion.Val(this.ComboBox4.Text);
				if (this.TypeBou == 1.0)
				{
					this.EminiE3 = Convert.ToDouble(this.NumericUpDown115.Value);
				}
			}
			// Question runs only after every input above has been stored.
			this.Panel60.Visible = false;
			this.TypSaisie = "POSITAB";
			this.StatusBarPanel1.Text = " POSITION du TABLEAU BOULON SEUL ... ";
			this.Question();
		}
		
		
		/// <summary>
		/// All three radio handlers share RB138a140, which reads the state of every button rather
		/// than the sender.
		/// </summary>
		private void RadioButton138_CheckedChanged(object sender, EventArgs e)
		{
			this.RB138a140();
		}
		
		
		private void RadioButton139_CheckedChanged(object sender, EventArgs e)
		{
			this.RB138a140();
		}
		
		
		private void RadioButton140_CheckedChanged(object sender, EventArgs e)
		{
			this.RB138a140();
		}
		
		
		/// <summary>
		/// Maps the checked button to TypeBou and enables the matching inputs: GroupBox126 for
		/// types 1 and 2, GroupBox125 for type 3, and NumericUpDown115 only for type 1. If no
		/// button is checked, nothing changes.
		/// </summary>
		private void RB138a140()
		{
			if (this.RadioButton138.Checked)
			{
				this.GroupBox125.Enabled = false;
				this.GroupBox126.Enabled = true;
				this.NumericUpDown115.Enabled = true;
				this.TypeBou = 1.0;
			}
			if (this.RadioButton139.Checked)
			{
				this.GroupBox125.Enabled = false;
				this.GroupBox126.Enabled = true;
				this.NumericUpDown115.Enabled = false;
				this.TypeBou = 2.0;
			}
			if (this.RadioButton140.Checked)
			{
				this.GroupBox126.Enabled = false;
				this.GroupBox125.Enabled = true;
				this.NumericUpDown115.Enabled = false;
				this.TypeBou = 3.0;
				this.Dbou = Conversion.Val(this.ComboBox5.Text);
				// Pre-fills the inputs later read as RcintreE3, L1E3 and L2E3 with 3, 15 and 2
				// times the diameter, so diameter 20 gives 60, 300 and 40. A NumericUpDown throws
				// ArgumentOutOfRangeException when its Value is set outside its Minimum and
				// Maximum, so these multiples must fit the controls' ranges.
				this.NumericUpDown111.Value = new decimal(this.Dbou * 3.0);
				this.NumericUpDown112.Value = new decimal(this.Dbou * 15.0);
				this.NumericUpDown113.Value = new decimal(this.Dbou * 2.0);
			}
		}
		
		
		/// <summary>
		/// Runs both lookups before any formula, then computes the values CalculUnBoulon prints for
		/// the current TypeBou. Conversion.Int floors each result, which drops the fraction for
		/// these positive values.
		/// </summary>
		private void SR52126()
		{
			this.AsBoulon();
			this.GeneralBoulon();
			if (this.TypeBou == 1.0)
			{
				// Example with diameter 20 and class 8.8 (AsE3 245, Sred 55): Int(55 * 245 / 1.54)
				// = 8750. With Emini 10, the next line gives Int(72 * 20 * 10) = 14400.
				this.Q2E3 = Conversion.Int(this.Sred * 1.0 * this.AsE3 / 1.54);
				this.PdiamE3 = Conversion.Int(72.0 * this.Dbou * this.EminiE3);
				// Same bolt, with C0506 0.6 and Fub 80: Int(0.6 * 80 * 245 / 1.25) = 9408.
				this.FvE3 = Conversion.Int(this.C0506 * this.Fub * this.AsE3 / 1.25 * 1.0);
				// Uses the bolt diameter, not the hole diameter. Example with diameter 20 and Emini
				// 10: Int(90 * 20 * 10 / 1.25) = 14400.
				this.FbE3 = Conversion.Int(90.0 * this.Dbou * this.EminiE3 / 1.25);
			}
			if (this.TypeBou == 2.0)
			{
				// Diameter 20, class 8.8: FtrdE3 = Int(245 * 64 / 1.25) = 12544 and FtE3 = Int(0.9
				// * 245 * 80 / 1.5) = 11760.
				this.Sred1E3 = Math.Min(this.Fyb, this.Fub);
				this.FtrdE3 = Conversion.Int(this.AsE3 * this.Sred1E3 / 1.25);
				this.FtE3 = Conversion.Int(0.9 * this.AsE3 * this.Fub / 1.5);
			}
			if (this.TypeBou == 3.0)
			{
				// Same tension formulas as type 2, with the class forced to 4.6. Diameter 20 gives
				// Int(245 * 24 / 1.25) = 4704 and Int(0.9 * 245 * 40 / 1.5) = 5880.
				this.Sred1E3 = Math.Min(this.Fyb, this.Fub);
				this.FtrdE3 = Conversion.Int(this.AsE3 * this.Sred1E3 / 1.25);
				this.FtE3 = Conversion.Int(0.9 * this.AsE3 * this.Fub / 1.5);
				// Example with diameter 20, Gc 350, D1 100, L1 300, R 60 and L2 40: 0.1 * 3.45 *
				// (20 / 1.44) * 824 ≈ 3948.3, which the next line truncates to 3948. If D1E3 is 0,
				// Dbou / D1E3 is infinite in double arithmetic, so the middle factor and NaE3
				// become 0 instead of throwing.
				this.NaE3 = 0.1 * (1.0 + 7.0 * this.GcE3 / 1000.0) * (this.Dbou / Math.Pow(1.0 + this.Dbou / this.D1E3, 2.0)) * (this.L1E3 + 6.4 * this.RcintreE3 + 3.5 * this.L2E3);
				this.NaE3 = Conversion.Int(this.NaE3);
			}
		}
		
		
		/// <summary>
		/// Draws the result block on graph, starting Lc to the right of x1p and Hc1 below y1p, and
		/// moves ipy down by Hc for each line. The checked block makes integer overflow in the
		/// position arithmetic throw OverflowException. When Imprime is 1, every drawn line is also
		/// stored in the next LigneS row. That row's second column is 1 for lines drawn with
		/// EcriTab1 and 2 for lines drawn with EcriTab2.
		/// </summary>
		private void CalculUnBoulon()
		{
			checked
			{
				this.ipx = this.x1p + this.Lc;
				this.ipy = this.y1p + this.Hc1;
				// SR52126 runs before any text is built, so the strings below read freshly
				// computed values.
				this.SR52126();
				if (this.TypeBou == 1.0)
				{
					this.Qdo = "CISAILLEMENT de 1 boulon diamètre " + Conversions.ToString(this.Dbou) + " classe " + Conversions.ToString(this.Clbou) + "  Emini=" + Conversions.ToString(this.EminiE3);
					this.graph.DrawString(this.Qdo, this.FontTab, this.EcriTab1, Conversions.ToSingle(this.ipx), Conversions.ToSingle(this.ipy));
					if (this.Imprime == 1.0)
					{
						// LigneS1 is advanced before the write, so it always points at the last
						// filled row. LigneS must have room for that row, or the write throws
						// IndexOutOfRangeException.
						this.LigneS1 += 1.0;
						this.LigneS[(int)Math.Round(this.LigneS1), 1] = Conversions.ToString(14);
						this.LigneS[(int)Math.Round(this.LigneS1), 2] = Conversions.ToString(1);
						this.LigneS[(int)Math.Round(this.LigneS1), 3] = this.Qdo;
						this.LigneS[(int)Math.Round(this.LigneS1), 4] = Conversions.ToString(0);
						this.LigneS[(int)Math.Round(this.LigneS1), 5] = Conversions.ToString(this.ipx);
						this.LigneS[(int)Math.Round(this.LigneS1), 6] = Conversions.ToString(this.ipy);
					}
					this.ipy += this.Hc;
					this.Qdo = "Selon NF P 22430 et CM66 :";
					this.graph.DrawString(this.Qdo, this.FontTab, this.EcriTab2, Conversions.ToSingle(this.ipx), Conversions.ToSingle(this.ipy));
					if (this.Imprime == 1.0)
					{
						this.LigneS1 += 1.0;
						this.LigneS[(int)Math.Round(this.LigneS1), 1] = Conversions.ToString(14);
						this.LigneS[(int)Math.Round(this.LigneS1), 2] = Conversions.ToString(2);
						this.LigneS[(int)Math.Round(this.LigneS1), 3] = this.Qdo;
						this.LigneS[(int)Math.Round(this.LigneS1), 4] = Conversions.ToString(0);
						this.LigneS[(int)Math.Round(this.LigneS1), 5] = Conversions.ToString(this.ipx);
						this.LigneS[(int)Math.Round(this.LigneS1), 6] = Conversions.ToString(this.ipy);
					}
					this.ipy += this.Hc;
					this.Qdo = "cisaillement = " + Conversions.ToString(this.Q2E3) + " kg" + "   Pression diamètrale = " + Conversions.ToString(this.PdiamE3) + " kg";
					// Value lines are drawn one Lc to the right of their heading.
					this.graph.DrawString(this.Qdo, this.FontTab, this.EcriTab2, Conversions.ToSingle(this.ipx + this.Lc * 1), Conversions.ToSingle(this.ipy));
					if (this.Imprime == 1.0)
					{
						this.LigneS1 += 1.0;
						this.LigneS[(int)Math.Round(this.LigneS1), 1] = Conversions.ToString(14);
						this.LigneS[(int)Math.Round(this.LigneS1), 2] = Conversions.ToString(2);
						this.LigneS[(int)Math.Round(this.LigneS1), 3] = this.Qdo;
						this.LigneS[(int)Math.Round(this.LigneS1), 4] = Conversions.ToString(0);
						this.LigneS[(int)Math.Round(this.LigneS1), 5] = Conversions.ToString(this.ipx + this.Lc * 1);
						this.LigneS[(int)Math.Round(this.LigneS1), 6] = Conversions.ToString(this.ipy);
					}
					this.ipy += this.Hc;
					this.Qdo = "Selon EUROCODE 3 :";
					this.graph.DrawString(this.Qdo, this.FontTab, this.EcriTab1, Conversions.ToSingle(this.ipx), Conversions.ToSingle(this.ipy));
					if (this.Imprime == 1.0)
					{
						this.LigneS1 += 1.0;
						this.LigneS[(int)Math.Round(this.LigneS1), 1] = Conversions.ToString(14);
						this.LigneS[(int)Math.Round(this.LigneS1), 2] = Conversions.ToString(1);
						this.LigneS[(int)Math.Round(this.LigneS1), 3] = this.Qdo;
						this.LigneS[(int)Math.Round(this.LigneS1), 4] = Conversions.ToString(0);
						this.LigneS[(int)Math.Round(this.LigneS1), 5] = Conversions.ToString(this.ipx);
						this.LigneS[(int)Math.Round(this.LigneS1), 6] = Conversions.ToString(this.ipy);
					}
					this.ipy += this.Hc;
					this.Qdo = "cisaillement = " + Conversions.ToString(this.FvE3) + " kg" + "   Pression diamètrale = " + Conversions.ToString(this.FbE3) + " kg";
					this.graph.DrawString(this.Qdo, this.FontTab, this.EcriTab1, Conversions.ToSingle(this.ipx + this.Lc * 1), Conversions.ToSingle(this.ipy));
					if (this.Imprime == 1.0)
					{
						this.LigneS1 += 1.0;
						this.LigneS[(int)Math.Round(this.LigneS1), 1] = Conversions.ToString(14);
						this.LigneS[(int)Math.Round(this.LigneS1), 2] = Conversions.ToString(1);
						this.LigneS[(int)Math.Round(this.LigneS1), 3] = this.Qdo;
						this.LigneS[(int)Math.Round(this.LigneS1), 4] = Conversions.ToString(0);
						this.LigneS[(int)Math.Round(this.LigneS1), 5] = Conversions.ToString(this.ipx + this.Lc * 1);
						this.LigneS[(int)Math.Round(this.LigneS1), 6] = Conversions.ToString(this.ipy);
					}
				}
				// The tension block starts half a line lower, puts the title at 8 Lc and the
				// values at 13 Lc, and leaves a double gap after the title.
				if (this.TypeBou == 2.0)
				{
					// Math.Round rounds halves to the nearest even number: ipy 100 and Hc 15 give
					// 107.5, which is stored as 108.
					this.ipy = (int)Math.Round(this.ipy + (double)this.Hc / 2.0);
					this.Qdo = "TRACTION de 1 boulon diamètre " + Conversions.ToString(this.Dbou) + " classe " + Conversions.ToString(this.Clbou);
					this.graph.DrawString(this.Qdo, this.FontTab, this.EcriTab1, Conversions.ToSingle(this.ipx + this.Lc * 8), Conversions.ToSingle(this.ipy));
					if (this.Imprime == 1.0)
					{
						this.LigneS1 += 1.0;
						this.LigneS[(int)Math.Round(this.LigneS1), 1] = Conversions.ToString(14);
						this.LigneS[(int)Math.Round(this.LigneS1), 2] = Conversions.ToString(1);
						this.LigneS[(int)Math.Round(this.LigneS1), 3] = this.Qdo;
						this.LigneS[(int)Math.Round(this.LigneS1), 4] = Conversions.ToString(0);
						this.LigneS[(int)Math.Round(this.LigneS1), 5] = Conversions.ToString(this.ipx + this.Lc * 8);
						this.LigneS[(int)Math.Round(this.LigneS1), 6] = Conversions.ToString(this.ipy);
					}
					this.ipy += this.Hc * 2;
					this.Qdo = "MAXI selon NF P 22430 : " + Conversions.ToString(this.FtrdE3) + " kg";
					this.graph.DrawString(this.Qdo, this.FontTab, this.EcriTab2, Conversions.ToSingle(this.ipx + this.Lc * 13), Conversions.ToSingle(this.ipy));
					if (this.Imprime == 1.0)
					{
						this.LigneS1 += 1.0;
						this.LigneS[(int)Math.Round(this.LigneS1), 1] = Conversions.ToString(14);
						this.LigneS[(int)Math.Round(this.LigneS1), 2] = Conversions.ToString(2);
						this.LigneS[(int)Math.Round(this.LigneS1), 3] = this.Qdo;
						this.LigneS[(int)Math.Round(this.LigneS1), 4] = Conversions.ToString(0);
						this.LigneS[(int)Math.Round(this.LigneS1), 5] = Conversions.ToString(this.ipx + this.Lc * 13);
						this.LigneS[(int)Math.Round(this.LigneS1), 6] = Conversions.ToString(this.ipy);
					}
					this.ipy += this.Hc;
					this.Qdo = "MAXI selon EUROCODE 3 : " + Conversions.ToString(this.FtE3) + " kg";
					this.graph.DrawString(this.Qdo, this.FontTab, this.EcriTab1, Conversions.ToSingle(this.ipx + this.Lc * 13), Conversions.ToSingle(this.ipy));
					if (this.Imprime == 1.0)
					{
						this.LigneS1 += 1.0;
						this.LigneS[(int)Math.Round(this.LigneS1), 1] = Conversions.ToString(14);
						this.LigneS[(int)Math.Round(this.LigneS1), 2] = Conversions.ToString(1);
						this.LigneS[(int)Math.Round(this.LigneS1), 3] = this.Qdo;
						this.LigneS[(int)Math.Round(this.LigneS1), 4] = Conversions.ToString(0);
						this.LigneS[(int)Math.Round(this.LigneS1), 5] = Conversions.ToString(this.ipx + this.Lc * 13);
						this.LigneS[(int)Math.Round(this.LigneS1), 6] = Conversions.ToString(this.ipy);
					}
				}
				// The anchor rod block puts its title at 8 Lc and the three capacities at 10 Lc,
				// then draws the concrete inputs at ipx.
				if (this.TypeBou == 3.0)
				{
					this.Qdo = "1 CANNE D'ANCRAGE diamètre " + Conversions.ToString(this.Dbou) + " classe " + Conversions.ToString(this.Clbou);
					this.graph.DrawString(this.Qdo, this.FontTab, this.EcriTab1, Conversions.ToSingle(this.ipx + this.Lc * 8), Conversions.ToSingle(this.ipy));
					if (this.Imprime == 1.0)
					{
						this.LigneS1 += 1.0;
						this.LigneS[(int)Math.Round(this.LigneS1), 1] = Conversions.ToString(14);
						this.LigneS[(int)Math.Round(this.LigneS1), 2] = Conversions.ToString(1);
						this.LigneS[(int)Math.Round(this.LigneS1), 3] = this.Qdo;
						this.LigneS[(int)Math.Round(this.LigneS1), 4] = Conversions.ToString(0);
						this.LigneS[(int)Math.Round(this.LigneS1), 5] = Conversions.ToString(this.ipx + this.Lc * 8);
						this.LigneS[(int)Math.Round(this.LigneS1), 6] = Conversions.ToString(this.ipy);
					}
					this.ipy += this.Hc;
					this.Qdo = "MAXI selon NF P 22430       : " + Conversions.ToString(this.FtrdE3) + " kg";
					this.graph.DrawString(this.Qdo, this.FontTab, this.EcriTab2, Conversions.ToSingle(this.ipx + this.Lc * 10), Conversions.ToSingle(this.ipy));
					if (this.Imprime == 1.0)
					{
						this.LigneS1 += 1.0;
						this.LigneS[(int)Math.Round(this.LigneS1), 1] = Conversions.ToString(14);
						this.LigneS[(int)Math.Round(this.LigneS1), 2] = Conversions.ToString(2);
						this.LigneS[(int)Math.Round(this.LigneS1), 3] = this.Qdo;
						this.LigneS[(int)Math.Round(this.LigneS1), 4] = Conversions.ToString(0);
						this.LigneS[(int)Math.Round(this.LigneS1), 5] = Conversions.ToString(this.ipx + this.Lc * 10);
						this.LigneS[(int)Math.Round(this.LigneS1), 6] = Conversions.ToString(this.ipy);
					}
					this.ipy += this.Hc;
					this.Qdo = "MAXI selon EUROCODE 3       : " + Conversions.ToString(this.FtE3) + " kg";
					this.graph.DrawString(this.Qdo, this.FontTab, this.EcriTab1, Conversions.ToSingle(this.ipx + this.Lc * 10), Conversions.ToSingle(this.ipy));
					if (this.Imprime == 1.0)
					{
						this.LigneS1 += 1.0;
						this.LigneS[(int)Math.Round(this.LigneS1), 1] = Conversions.ToString(14);
						this.LigneS[(int)Math.Round(this.LigneS1), 2] = Conversions.ToString(1);
						this.LigneS[(int)Math.Round(this.LigneS1), 3] = this.Qdo;
						this.LigneS[(int)Math.Round(this.LigneS1), 4] = Conversions.ToString(0);
						this.LigneS[(int)Math.Round(this.LigneS1), 5] = Conversions.ToString(this.ipx + this.Lc * 10);
						this.LigneS[(int)Math.Round(this.LigneS1), 6] = Conversions.ToString(this.ipy);
					}
					this.ipy += this.Hc;
					this.Qdo = "MAXI dans BETON selon CM 66 : " + Conversions.ToString(this.NaE3) + " kg";
					this.graph.DrawString(this.Qdo, this.FontTab, this.EcriTab2, Conversions.ToSingle(this.ipx + this.Lc * 10), Conversions.ToSingle(this.ipy));
					if (this.Imprime == 1.0)
					{
						this.LigneS1 += 1.0;
						this.LigneS[(int)Math.Round(this.LigneS1), 1] = Conversions.ToString(14);
						this.LigneS[(int)Math.Round(this.LigneS1), 2] = Conversions.ToString(2);
						this.LigneS[(int)Math.Round(this.LigneS1), 3] = this.Qdo;
						this.LigneS[(int)Math.Round(this.LigneS1), 4] = Conversions.ToString(0);
						this.LigneS[(int)Math.Round(this.LigneS1), 5] = Conversions.ToString(this.ipx + this.Lc * 10);
						this.LigneS[(int)Math.Round(this.LigneS1), 6] = Conversions.ToString(this.ipy);
					}
					this.ipy += this.Hc;
					// Lists the concrete inputs that produced NaE3 beside the results.
					this.Qdo = "( BETON=" + Conversions.ToString(this.GcE3) + " kg/m3" + "  L1=" + Conversions.ToString(this.L1E3) + " L2=" + Conversions.ToString(this.L2E3) + " R=" + Conversions.ToString(this.RcintreE3) + " Dist./bord=" + Conversions.ToString(this.D1E3) + " )";
					this.graph.DrawString(this.Qdo, this.FontTab, this.EcriTab2, Conversions.ToSingle(this.ipx), Conversions.ToSingle(this.ipy));
					if (this.Imprime == 1.0)
					{
						this.LigneS1 += 1.0;
						this.LigneS[(int)Math.Round(this.LigneS1), 1] = Conversions.ToString(14);
						this.LigneS[(int)Math.Round(this.LigneS1), 2] = Conversions.ToString(2);
						this.LigneS[(int)Math.Round(this.LigneS1), 3] = this.Qdo;
						this.LigneS[(int)Math.Round(this.LigneS1), 4] = Conversions.ToString(0);
						this.LigneS[(int)Math.Round(this.LigneS1), 5] = Conversions.ToString(this.ipx);
						this.LigneS[(int)Math.Round(this.LigneS1), 6] = Conversions.ToString(this.ipy);
					}
					// Unlike types 1 and 2, this branch leaves ipy one line below its last text.
					this.ipy += this.Hc;
				}
			}
		}
	}
}
