/*
 * Computes a wind load per unit length, Qcha, from an exterior coefficient Ce and an interior
 * coefficient Ci, and shows the coefficients and formula on Label287–Label289. The VG, VD and VP
 * methods pick the case from Qlab. Under TypCal 1 they load fixed Ce/Ci pairs and call
 * CalcuChaVent. Under TypCal 2 they read coefficients derived from HsurD by Cpe10DetE, or chosen
 * through the button and key handlers, then call CalcuChaVentEC. For Qlab 1 and 2, CdcKdc must run
 * before CalcuChaVentEC because it sets Cdc2, which decides whether Kdc scales Ce. All methods
 * share state through form fields, so the order of calls matters.
 */
using System;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
namespace DravaVia
{
	public partial class Form1 : Form
	{



		/// <summary>
		/// Per-area wind value, shown as "Vent kg/m²" in the formula text; CalcuChaVentEC uses it
		/// as the first factor after casting it to double.
		/// </summary>
		private int QchaM2;



		/// <summary>
		/// Selects the case the VG, VD, VP and ouv methods compute; VG/VD handle 1 to 7, the ouv
		/// methods 1 to 6 and VP 1 to 3. Any other value leaves Ce, Ci and Qcha unchanged.
		/// </summary>
		private int Qlab;




		/// <summary>
		/// Span length, shown as "Travée" in the formula text; second factor of the load product.
		/// </summary>
		private double Lgtra;



		/// <summary>
		/// Ci entered for Qlab 2 in VGouv/VDouv. 0 means no entry yet, which works because the
		/// input loop never accepts 0. A Qlab 1 run clears it together with Cifait2.
		/// </summary>
		private double CiFait1;

		/// <summary>
		/// Same role as CiFait1, for the Qlab 3 entry.
		/// </summary>
		private double Cifait2;


		/// <summary>
		/// Button448 compares this exactly with 1.0 and 1.1 to choose Cpe10F2 over Cpe10F1.
		/// </summary>
		private double TypVersantV;



		/// <summary>
		/// Exterior coefficient set by Button447/448/449 or typed into NumericUpDown105. Its
		/// negation becomes Ce for Qlab 3 and 4 in the VG/VD methods, and for Qlab 3 in VP.
		/// </summary>
		private double Cpe10FGHIJ;




		/// <summary>
		/// Last value confirmed with Enter in NumericUpDown105; Button444 copies it into Cpe10ABC
		/// or Cpe10FGHIJ.
		/// </summary>
		private double CpeQQ;

		/// <summary>
		/// Ce for Qlab 7 under TypCal 2, with Ci forced to 0; the VD methods negate it.
		/// </summary>
		private double CpeAcro;

		/// <summary>
		/// Ce for Qlab 5 and 6 under TypCal 2. Ci is set to 0, so this one value carries the whole
		/// coefficient, and the label calls it global.
		/// </summary>
		private double CpnetAuv;



		/// <summary>
		/// Ce for VP Qlab 1, and its negation for Qlab 2, under TypCal 2; set by Button444 or
		/// Button449.
		/// </summary>
		private double Cpe10ABC;



		/// <summary>
		/// Factor applied to Ce in CalcuChaVentEC for Qlab 1 and 2 when Cdc2 is 1; a value of
		/// exactly 1.0 makes CdcKdc switch the reduction off.
		/// </summary>
		private double Kdc;

		/// <summary>
		/// Mode read by CdcKdc: 0 never applies Kdc, 1 always applies it, and 2 asks the user each
		/// time.
		/// </summary>
		private double Cdc;

		/// <summary>
		/// Outcome of CdcKdc: 1 applies Kdc and 0 does not. Paths that skip CdcKdc set it to 0
		/// themselves before calling CalcuChaVentEC.
		/// </summary>
		private double Cdc2;

		/// <summary>
		/// Multiplier on Ce in every CalcuChaVentEC formula; the label text shows it only when it
		/// differs from 1.
		/// </summary>
		private double CsCd;

		/// <summary>
		/// Fills Cpe10D, Cpe10E, Cpe1D and Cpe1E from HsurD; the VG and VD methods call it before
		/// reading Cpe10D or Cpe10E for Qlab 1 and 2. The four range blocks below are disjoint, so
		/// at most one overrides these starting values, which therefore stand only when HsurD is
		/// exactly 1.0.
		/// </summary>
		private void Cpe10DetE()
		{
			this.Cpe10D = 0.8;
			this.Cpe10E = 0.5;
			this.Cpe1D = 1.0;
			this.Cpe1E = 0.5;
			// From 5 upward the values are constant; the next block does the same at or below
			// 0.25.
			if (this.HsurD >= 5.0)
			{
				this.Cpe10D = 0.8;
				this.Cpe10E = 0.7;
				this.Cpe1D = 1.0;
				this.Cpe1E = 0.7;
			}
			if (this.HsurD <= 0.25)
			{
				this.Cpe10D = 0.7;
				this.Cpe10E = 0.3;
				this.Cpe1D = 1.0;
				this.Cpe1E = 0.3;
			}
			// Between 1 and 5, the E values grow linearly from 0.5 with HsurD − 1, while D stays
			// at 0.8 and 1.0.
			if (this.HsurD > 1.0 & this.HsurD < 5.0)
			{
				this.Cpe10D = 0.8;
				this.Cpe10E = 0.5 + 0.19999999999999996 * (this.HsurD - 1.0) / 1.0;
				this.Cpe1D = 1.0;
				this.Cpe1E = 0.5 + 0.19999999999999996 * (this.HsurD - 1.0) / 1.0;
			}
			// Between 0.25 and 1, D and E fall linearly from their HsurD = 1 values. For HsurD =
			// 0.625, (1 − 0.625)/0.75 = 0.5, so Cpe10D is 0.8 − 0.05 = 0.75 and Cpe10E is 0.5 −
			// 0.1 = 0.4.
			if (this.HsurD < 1.0 & this.HsurD > 0.25)
			{
				this.Cpe10D = 0.8 - 0.10000000000000009 * (1.0 - this.HsurD) / 0.75;
				this.Cpe10E = 0.5 - 0.2 * (1.0 - this.HsurD) / 0.75;
				this.Cpe1D = 1.0;
				this.Cpe1E = 0.5 - 0.2 * (1.0 - this.HsurD) / 0.75;
			}
			// Rounding to two decimals means the Ce copied from these fields, and shown on
			// Label287, has at most two decimals.
			this.Cpe10D = Math.Round(this.Cpe10D, 2);
			this.Cpe10E = Math.Round(this.Cpe10E, 2);
			this.Cpe1D = Math.Round(this.Cpe1D, 2);
			this.Cpe1E = Math.Round(this.Cpe1E, 2);
		}

		/// <summary>
		/// Computes Qcha for TypCal 2 from the current Ce, Ci, CsCd, Continu1, QchaM2 and Lgtra,
		/// and keeps in Cee the exterior coefficient actually used. Example: QchaM2 = 60, Lgtra =
		/// 5, Ce = 0.8, CsCd = 1, Ci = 0.3 and Continu1 = 1 give 60·5·1.1 = 330.
		/// </summary>
		private void CalcuChaVentEC()
		{
			// Cee starts as Ce and is replaced only when the Kdc branch runs.
			this.Cee = this.Ce;
			// Only Qlab 1 and 2 can apply Kdc, and only when Cdc2 is non-zero.
			if (this.Qlab == 1 | this.Qlab == 2)
			{
				if (this.Cdc2 == 0.0)
				{
					// Math.Round to 0 decimals rounds midpoints to even. The checked cast then
					// throws OverflowException for a product outside the int range instead of
					// wrapping.
					this.Qcha = checked((int)Math.Round(Math.Round((double)this.QchaM2 * this.Lgtra * (this.Ce * this.CsCd + this.Ci) * this.Continu1, 0)));
				}
				else
				{
					// Kdc scales only the exterior term. With the example above and Kdc = 0.85:
					// 0.8·0.85 = 0.68, plus 0.3 gives 0.98, so Qcha = 294 and Cee = 0.68.
					this.Qcha = checked((int)Math.Round(Math.Round((double)this.QchaM2 * this.Lgtra * (this.Ce * this.CsCd * this.Kdc + this.Ci) * this.Continu1, 0)));
					this.Cee = Math.Round(this.Ce * this.Kdc, 2);
				}
			}
			else
			{
				// Other Qlab values use the formula without Kdc, whatever Cdc2 holds.
				this.Qcha = checked((int)Math.Round(Math.Round((double)this.QchaM2 * this.Lgtra * (this.Ce * this.CsCd + this.Ci) * this.Continu1, 0)));
			}
		}

		/// <summary>
		/// Decides Cdc2 for Qlab 1 and 2 from Kdc and Cdc; for any other Qlab it leaves Cdc2 as it
		/// was. Callers run it just before CalcuChaVentEC.
		/// </summary>
		private void CdcKdc()
		{
			if (this.Qlab == 1 | this.Qlab == 2)
			{
				if (this.Kdc != 1.0)
				{
					// A Cdc outside 0, 1 and 2 matches no test here and keeps the previous Cdc2.
					if (this.Cdc == 0.0)
					{
						this.Cdc2 = 0.0;
					}
					if (this.Cdc == 1.0)
					{
						this.Cdc2 = 1.0;
					}
					if (this.Cdc == 2.0)
					{
						// Cdc 2 prompts on every call and keeps no memory of earlier answers, so
						// each recalculation of a Qlab 1 or 2 case asks again.
						this.Reponse = Interaction.MsgBox("On applique le coefficient " + Conversions.ToString(this.Kdc) + " de réduction à ce poteau ? ", MsgBoxStyle.YesNo, " Défaut de corrélation :");
						if (this.Reponse == MsgBoxResult.Yes)
						{
							this.Cdc2 = 1.0;
						}
						else
						{
							this.Cdc2 = 0.0;
						}
					}
				}
				else
				{
					// A Kdc of 1 would not change the load, so the reduction is switched off.
					this.Cdc2 = 0.0;
				}
			}
		}

		/// <summary>
		/// Sets Ce, Ci and Continu1 for the Qlab case, computes Qcha and then refreshes the labels.
		/// Under TypCal 1 the pairs are fixed and CalcuChaVent does the product. Under TypCal 2 the
		/// coefficients come from fields computed or chosen elsewhere, and CalcuChaVentEC does it.
		/// Qlab 1, 2 and 7 use a continuity of 1; Qlab 3 to 6 use Ccont.
		/// </summary>
		private void VGdepr()
		{
			if (this.Qlab == 1)
			{
				this.Continu1 = 1.0;
				if (this.TypCal == 1)
				{
					this.Ce = 0.8;
					this.Ci = 0.3;
					this.CalcuChaVent();
				}
				if (this.TypCal == 2)
				{
					// Cpe10DetE runs first so Cpe10D reflects the current HsurD; CdcKdc then sets
					// the Cdc2 that CalcuChaVentEC reads.
					this.Cpe10DetE();
					this.Ce = this.Cpe10D;
					this.Ci = 0.3;
					this.CdcKdc();
					this.CalcuChaVentEC();
				}
			}
			if (this.Qlab == 2)
			{
				this.Continu1 = 1.0;
				if (this.TypCal == 1)
				{
					this.Ce = 0.5;
					this.Ci = -0.3;
					this.CalcuChaVent();
				}
				if (this.TypCal == 2)
				{
					this.Cpe10DetE();
					// Qlab 2 takes the E value where Qlab 1 took D.
					this.Ce = this.Cpe10E;
					this.Ci = -0.3;
					this.CdcKdc();
					this.CalcuChaVentEC();
				}
			}
			if (this.Qlab == 3)
			{
				this.Continu1 = this.Ccont;
				if (this.TypCal == 1)
				{
					this.Ce = 1.0;
					this.Ci = -0.3;
					this.CalcuChaVent();
				}
				if (this.TypCal == 2)
				{
					// Cpe10FGHIJ is negated, so a coefficient chosen as −1.2 becomes Ce = 1.2.
					this.Ce = -this.Cpe10FGHIJ;
					this.Ci = -0.3;
					// Cdc2 is reset because CdcKdc is skipped for this case; CalcuChaVentEC
					// ignores it outside Qlab 1 and 2 anyway.
					this.Cdc2 = 0.0;
					this.CalcuChaVentEC();
				}
			}
			if (this.Qlab == 4)
			{
				this.Continu1 = this.Ccont;
				if (this.TypCal == 1)
				{
					this.Ce = -1.0;
					this.Ci = -0.3;
					this.CalcuChaVent();
				}
				if (this.TypCal == 2)
				{
					this.Ce = -this.Cpe10FGHIJ;
					this.Ci = -0.3;
					this.Cdc2 = 0.0;
					this.CalcuChaVentEC();
				}
			}
			if (this.Qlab == 5)
			{
				this.Continu1 = this.Ccont;
				if (this.TypCal == 1)
				{
					this.Ce = 1.0;
					this.Ci = 0.8;
					this.CalcuChaVent();
				}
				if (this.TypCal == 2)
				{
					// With Ci at 0, CpnetAuv alone sets the load: Qcha is
					// QchaM2·Lgtra·CpnetAuv·CsCd·Ccont, rounded.
					this.Ce = this.CpnetAuv;
					this.Ci = 0.0;
					this.Cdc2 = 0.0;
					this.CalcuChaVentEC();
				}
			}
			if (this.Qlab == 6)
			{
				this.Continu1 = this.Ccont;
				if (this.TypCal == 1)
				{
					this.Ce = -1.0;
					this.Ci = -0.5;
					this.CalcuChaVent();
				}
				if (this.TypCal == 2)
				{
					this.Ce = this.CpnetAuv;
					this.Ci = 0.0;
					this.Cdc2 = 0.0;
					this.CalcuChaVentEC();
				}
			}
			if (this.Qlab == 7)
			{
				this.Continu1 = 1.0;
				if (this.TypCal == 1)
				{
					this.Ce = 0.8;
					this.Ci = 0.5;
					this.CalcuChaVent();
				}
				if (this.TypCal == 2)
				{
					// CpeAcro is used with Ci at 0 and a continuity of 1.
					this.Ce = this.CpeAcro;
					this.Ci = 0.0;
					this.Cdc2 = 0.0;
					this.CalcuChaVentEC();
				}
			}
			// The labels are refreshed after every call, even when Qlab matched no case and Qcha
			// keeps its previous value.
			this.LabelsPanel58();
		}

		/// <summary>
		/// Shows the TypCal 2 coefficients and the formula with the resulting Qcha; under TypCal 1
		/// it writes nothing. The formula text follows the branch CalcuChaVentEC took. The Kdc term
		/// appears only for Qlab 1 and 2 with Kdc not 1 and Cdc2 = 1. The CsCd term appears only
		/// when CsCd is not 1.
		/// </summary>
		private void LabelsPanel58()
		{
			if (this.TypCal == 2)
			{
				// Label287 shows Ce before any Kdc reduction; the reduced value is kept in Cee.
				this.Label287.Text = "Coeff. extérieur = " + Conversions.ToString(this.Ce);
				this.Label288.Text = "Coeff. intérieur = " + Conversions.ToString(this.Ci);
				if (this.Qlab == 5 | this.Qlab == 6 | this.Qlab == 7)
				{
					// For Qlab 5 to 7 Ci is 0, so only one coefficient is shown.
					this.Label287.Text = "Coeff. global = " + Conversions.ToString(this.Ce);
					this.Label288.Text = "";
				}
				if (this.Qlab == 1 | this.Qlab == 2)
				{
					if (this.Kdc != 1.0)
					{
						if (this.Cdc2 == 1.0)
						{
							if (this.CsCd != 1.0)
							{
								// The factor values follow their names with no separator, right
								// after "Kdc" and "CsCd".
								this.Label289.Text = "Vent kg/m² * Travée * (Ce*Kdc" + Conversions.ToString(this.Kdc) + "*CsCd" + Conversions.ToString(this.CsCd) + "+Ci) * Continuité = " + Conversions.ToString(this.Qcha) + " kg/ml";
							}
							else
							{
								this.Label289.Text = "Vent kg/m² * Travée * (Ce*Kdc" + Conversions.ToString(this.Kdc) + "+Ci) * Continuité = " + Conversions.ToString(this.Qcha) + " kg/ml";
							}
						}
						else if (this.CsCd != 1.0)
						{
							this.Label289.Text = "Vent kg/m² * Travée * (Ce*CsCd" + Conversions.ToString(this.CsCd) + "+Ci) * Continuité = " + Conversions.ToString(this.Qcha) + " kg/ml";
						}
						else
						{
							this.Label289.Text = "Vent kg/m² * Travée * (Ce+Ci) * Continuité = " + Conversions.ToString(this.Qcha) + " kg/ml";
						}
					}
					else if (this.CsCd != 1.0)
					{
						this.Label289.Text = "Vent kg/m² * Travée * (Ce*CsCd" + Conversions.ToString(this.CsCd) + "+Ci) * Continuité = " + Conversions.ToString(this.Qcha) + " kg/ml";
					}
					else
					{
						this.Label289.Text = "Vent kg/m² * Travée * (Ce+Ci) * Continuité = " + Conversions.ToString(this.Qcha) + " kg/ml";
					}
				}
				else if (this.CsCd != 1.0)
				{
					this.Label289.Text = "Vent kg/m² * Travée * (Ce*CsCd" + Conversions.ToString(this.CsCd) + "+Ci) * Continuité = " + Conversions.ToString(this.Qcha) + " kg/ml";
				}
				else
				{
					this.Label289.Text = "Vent kg/m² * Travée * (Ce+Ci) * Continuité = " + Conversions.ToString(this.Qcha) + " kg/ml";
				}
			}
		}

		/// <summary>
		/// Same dispatch as VGdepr, with the sign of Ci reversed for Qlab 1 to 4. Under TypCal 2,
		/// Ci is −0.2 for Qlab 1 and +0.2 for Qlab 2 to 4. Under TypCal 1, the same pairs keep
		/// their Ce values.
		/// </summary>
		private void VGsurp()
		{
			if (this.Qlab == 1)
			{
				this.Continu1 = 1.0;
				if (this.TypCal == 1)
				{
					this.Ce = 0.8;
					this.Ci = -0.3;
					this.CalcuChaVent();
				}
				if (this.TypCal == 2)
				{
					this.Cpe10DetE();
					this.Ce = this.Cpe10D;
					this.Ci = -0.2;
					this.CdcKdc();
					this.CalcuChaVentEC();
				}
			}
			if (this.Qlab == 2)
			{
				this.Continu1 = 1.0;
				if (this.TypCal == 1)
				{
					this.Ce = 0.5;
					this.Ci = 0.3;
					this.CalcuChaVent();
				}
				if (this.TypCal == 2)
				{
					this.Cpe10DetE();
					this.Ce = this.Cpe10E;
					this.Ci = 0.2;
					this.CdcKdc();
					this.CalcuChaVentEC();
				}
			}
			if (this.Qlab == 3)
			{
				this.Continu1 = this.Ccont;
				if (this.TypCal == 1)
				{
					this.Ce = 1.0;
					this.Ci = 0.3;
					this.CalcuChaVent();
				}
				if (this.TypCal == 2)
				{
					this.Ce = -this.Cpe10FGHIJ;
					this.Ci = 0.2;
					this.Cdc2 = 0.0;
					this.CalcuChaVentEC();
				}
			}
			if (this.Qlab == 4)
			{
				this.Continu1 = this.Ccont;
				if (this.TypCal == 1)
				{
					this.Ce = -1.0;
					this.Ci = 0.3;
					this.CalcuChaVent();
				}
				if (this.TypCal == 2)
				{
					this.Ce = -this.Cpe10FGHIJ;
					this.Ci = 0.2;
					this.Cdc2 = 0.0;
					this.CalcuChaVentEC();
				}
			}
			if (this.Qlab == 5)
			{
				this.Continu1 = this.Ccont;
				if (this.TypCal == 1)
				{
					this.Ce = 1.0;
					this.Ci = 0.8;
					this.CalcuChaVent();
				}
				if (this.TypCal == 2)
				{
					this.Ce = this.CpnetAuv;
					this.Ci = 0.0;
					this.Cdc2 = 0.0;
					this.CalcuChaVentEC();
				}
			}
			if (this.Qlab == 6)
			{
				this.Continu1 = this.Ccont;
				if (this.TypCal == 1)
				{
					this.Ce = -1.0;
					this.Ci = -0.5;
					this.CalcuChaVent();
				}
				if (this.TypCal == 2)
				{
					this.Ce = this.CpnetAuv;
					this.Ci = 0.0;
					this.Cdc2 = 0.0;
					this.CalcuChaVentEC();
				}
			}
			if (this.Qlab == 7)
			{
				this.Continu1 = 1.0;
				if (this.TypCal == 1)
				{
					this.Ce = 0.8;
					this.Ci = 0.5;
					this.CalcuChaVent();
				}
				if (this.TypCal == 2)
				{
					this.Ce = this.CpeAcro;
					this.Ci = 0.0;
					this.Cdc2 = 0.0;
					this.CalcuChaVentEC();
				}
			}
			this.LabelsPanel58();
		}

		/// <summary>
		/// Mirror of VGdepr: for Qlab 1, 2 and 7 both Ce and Ci change sign, while Qlab 3 to 6 keep
		/// the same values.
		/// </summary>
		private void VDdepr()
		{
			if (this.Qlab == 1)
			{
				this.Continu1 = 1.0;
				if (this.TypCal == 1)
				{
					this.Ce = -0.8;
					this.Ci = -0.3;
					this.CalcuChaVent();
				}
				if (this.TypCal == 2)
				{
					this.Cpe10DetE();
					// Cpe10D is negated here, so a positive coefficient from Cpe10DetE gives a
					// negative Ce.
					this.Ce = -this.Cpe10D;
					this.Ci = -0.3;
					this.CdcKdc();
					this.CalcuChaVentEC();
				}
			}
			if (this.Qlab == 2)
			{
				this.Continu1 = 1.0;
				if (this.TypCal == 1)
				{
					this.Ce = -0.5;
					this.Ci = 0.3;
					this.CalcuChaVent();
				}
				if (this.TypCal == 2)
				{
					this.Cpe10DetE();
					this.Ce = -this.Cpe10E;
					this.Ci = 0.3;
					this.CdcKdc();
					this.CalcuChaVentEC();
				}
			}
			if (this.Qlab == 3)
			{
				this.Continu1 = this.Ccont;
				if (this.TypCal == 1)
				{
					this.Ce = 1.0;
					this.Ci = -0.3;
					this.CalcuChaVent();
				}
				if (this.TypCal == 2)
				{
					this.Ce = -this.Cpe10FGHIJ;
					this.Ci = -0.3;
					this.Cdc2 = 0.0;
					this.CalcuChaVentEC();
				}
			}
			if (this.Qlab == 4)
			{
				this.Continu1 = this.Ccont;
				if (this.TypCal == 1)
				{
					this.Ce = -1.0;
					this.Ci = -0.3;
					this.CalcuChaVent();
				}
				if (this.TypCal == 2)
				{
					this.Ce = -this.Cpe10FGHIJ;
					this.Ci = -0.3;
					this.Cdc2 = 0.0;
					this.CalcuChaVentEC();
				}
			}
			if (this.Qlab == 5)
			{
				this.Continu1 = this.Ccont;
				if (this.TypCal == 1)
				{
					this.Ce = 1.0;
					this.Ci = 0.8;
					this.CalcuChaVent();
				}
				if (this.TypCal == 2)
				{
					this.Ce = this.CpnetAuv;
					this.Ci = 0.0;
					this.Cdc2 = 0.0;
					this.CalcuChaVentEC();
				}
			}
			if (this.Qlab == 6)
			{
				this.Continu1 = this.Ccont;
				if (this.TypCal == 1)
				{
					this.Ce = -1.0;
					this.Ci = -0.5;
					this.CalcuChaVent();
				}
				if (this.TypCal == 2)
				{
					this.Ce = this.CpnetAuv;
					this.Ci = 0.0;
					this.Cdc2 = 0.0;
					this.CalcuChaVentEC();
				}
			}
			if (this.Qlab == 7)
			{
				this.Continu1 = 1.0;
				if (this.TypCal == 1)
				{
					this.Ce = -0.8;
					this.Ci = -0.5;
					this.CalcuChaVent();
				}
				if (this.TypCal == 2)
				{
					this.Ce = -this.CpeAcro;
					this.Ci = 0.0;
					this.Cdc2 = 0.0;
					this.CalcuChaVentEC();
				}
			}
			this.LabelsPanel58();
		}

		/// <summary>
		/// Mirror of VGsurp in the same way: Ce and Ci change sign for Qlab 1, 2 and 7, and Qlab 3
		/// to 6 match VGsurp.
		/// </summary>
		private void VDsurp()
		{
			if (this.Qlab == 1)
			{
				this.Continu1 = 1.0;
				if (this.TypCal == 1)
				{
					this.Ce = -0.8;
					this.Ci = 0.3;
					this.CalcuChaVent();
				}
				if (this.TypCal == 2)
				{
					this.Cpe10DetE();
					this.Ce = -this.Cpe10D;
					this.Ci = 0.2;
					this.CdcKdc();
					this.CalcuChaVentEC();
				}
			}
			if (this.Qlab == 2)
			{
				this.Continu1 = 1.0;
				if (this.TypCal == 1)
				{
					this.Ce = -0.5;
					this.Ci = -0.3;
					this.CalcuChaVent();
				}
				if (this.TypCal == 2)
				{
					this.Cpe10DetE();
					this.Ce = -this.Cpe10E;
					this.Ci = -0.2;
					this.CdcKdc();
					this.CalcuChaVentEC();
				}
			}
			if (this.Qlab == 3)
			{
				this.Continu1 = this.Ccont;
				if (this.TypCal == 1)
				{
					this.Ce = 1.0;
					this.Ci = 0.3;
					this.CalcuChaVent();
				}
				if (this.TypCal == 2)
				{
					this.Ce = -this.Cpe10FGHIJ;
					this.Ci = 0.2;
					this.Cdc2 = 0.0;
					this.CalcuChaVentEC();
				}
			}
			if (this.Qlab == 4)
			{
				this.Continu1 = this.Ccont;
				if (this.TypCal == 1)
				{
					this.Ce = -1.0;
					this.Ci = 0.3;
					this.CalcuChaVent();
				}
				if (this.TypCal == 2)
				{
					this.Ce = -this.Cpe10FGHIJ;
					this.Ci = 0.2;
					this.Cdc2 = 0.0;
					this.CalcuChaVentEC();
				}
			}
			if (this.Qlab == 5)
			{
				this.Continu1 = this.Ccont;
				if (this.TypCal == 1)
				{
					this.Ce = 1.0;
					this.Ci = 0.8;
					this.CalcuChaVent();
				}
				if (this.TypCal == 2)
				{
					this.Ce = this.CpnetAuv;
					this.Ci = 0.0;
					this.Cdc2 = 0.0;
					this.CalcuChaVentEC();
				}
			}
			if (this.Qlab == 6)
			{
				this.Continu1 = this.Ccont;
				if (this.TypCal == 1)
				{
					this.Ce = -1.0;
					this.Ci = -0.5;
					this.CalcuChaVent();
				}
				if (this.TypCal == 2)
				{
					this.Ce = this.CpnetAuv;
					this.Ci = 0.0;
					this.Cdc2 = 0.0;
					this.CalcuChaVentEC();
				}
			}
			if (this.Qlab == 7)
			{
				this.Continu1 = 1.0;
				if (this.TypCal == 1)
				{
					this.Ce = -0.8;
					this.Ci = -0.5;
					this.CalcuChaVent();
				}
				if (this.TypCal == 2)
				{
					this.Ce = -this.CpeAcro;
					this.Ci = 0.0;
					this.Cdc2 = 0.0;
					this.CalcuChaVentEC();
				}
			}
			this.LabelsPanel58();
		}

		/// <summary>
		/// Handles Qlab 1 to 6 with fixed or user-chosen pairs and always calls CalcuChaVent,
		/// whatever TypCal holds; it does not refresh the labels.
		/// </summary>
		private void VGouv()
		{
			if (this.Qlab == 1)
			{
				this.Ce = 0.8;
				this.Ci = 0.5;
				this.Continu1 = 1.0;
				this.CalcuChaVent();
				// A Qlab 1 run clears both stored entries, so the Qlab 2 and 3 cases that follow
				// prompt again.
				this.CiFait1 = 0.0;
				this.Cifait2 = 0.0;
			}
			if (this.Qlab == 2)
			{
				this.Ce = 1.0;
				// 0 marks "not yet asked"; once a value is stored, later Qlab 2 runs reuse it
				// without prompting.
				if (this.CiFait1 == 0.0)
				{
					do
					{
						this.Ci = 0.0;
						string saisie = Interaction.InputBox("Vent entrant = 0.8 , Vent sortant = -0.5 : ", "BATIMENT OUVERT - VERSANT AU VENT", Conversions.ToString(this.Ci), -1, -1);
						// Non-numeric input becomes 0, which the loop condition rejects.
						this.Ci = Information.IsNumeric(saisie) ? Conversions.ToDouble(saisie) : 0.0;
					}
					while (this.Ci != 0.8 & this.Ci != -0.5);
					// The loop ends only on exactly 0.8 or −0.5, so no other value can leave the
					// prompt; the accepted value is stored for reuse.
					this.CiFait1 = this.Ci;
				}
				else
				{
					this.Ci = this.CiFait1;
				}
				this.Continu1 = this.Ccont;
				this.CalcuChaVent();
			}
			if (this.Qlab == 3)
			{
				this.Ce = -1.0;
				if (this.Cifait2 == 0.0)
				{
					do
					{
						this.Ci = 0.0;
						// Same prompt for Qlab 3, with the result stored in Cifait2.
						string saisie = Interaction.InputBox("Vent entrant = 0.8 , Vent sortant = -0.5 : ", "BATIMENT OUVERT - VERSANT SOUS VENT", Conversions.ToString(this.Ci), -1, -1);
						this.Ci = Information.IsNumeric(saisie) ? Conversions.ToDouble(saisie) : 0.0;
					}
					while (this.Ci != 0.8 & this.Ci != -0.5);
					this.Cifait2 = this.Ci;
				}
				else
				{
					this.Ci = this.Cifait2;
				}
				this.Continu1 = this.Ccont;
				this.CalcuChaVent();
			}
			if (this.Qlab == 4)
			{
				this.Ce = 1.0;
				this.Ci = 0.8;
				this.Continu1 = this.Ccont;
				this.CalcuChaVent();
			}
			if (this.Qlab == 5)
			{
				this.Ce = -1.0;
				this.Ci = -0.5;
				this.Continu1 = this.Ccont;
				this.CalcuChaVent();
			}
			if (this.Qlab == 6)
			{
				this.Ce = 0.8;
				this.Ci = 0.5;
				this.Continu1 = 1.0;
				this.CalcuChaVent();
			}
		}

		/// <summary>
		/// Same as VGouv except that Qlab 1 and 6 use Ce −0.8 and Ci −0.5. The prompted entries are
		/// shared with VGouv through CiFait1 and Cifait2, so an answer given in one is reused by
		/// the other.
		/// </summary>
		private void VDouv()
		{
			if (this.Qlab == 1)
			{
				this.Ce = -0.8;
				this.Ci = -0.5;
				this.Continu1 = 1.0;
				this.CalcuChaVent();
				this.CiFait1 = 0.0;
				this.Cifait2 = 0.0;
			}
			if (this.Qlab == 2)
			{
				this.Ce = 1.0;
				if (this.CiFait1 == 0.0)
				{
					do
					{
						this.Ci = 0.0;
						string saisie = Interaction.InputBox("Vent entrant = 0.8 , Vent sortant = -0.5 : ", "BATIMENT OUVERT - VERSANT AU VENT", Conversions.ToString(this.Ci), -1, -1);
						this.Ci = Information.IsNumeric(saisie) ? Conversions.ToDouble(saisie) : 0.0;
					}
					while (this.Ci != 0.8 & this.Ci != -0.5);
					this.CiFait1 = this.Ci;
				}
				else
				{
					this.Ci = this.CiFait1;
				}
				this.Continu1 = this.Ccont;
				this.CalcuChaVent();
			}
			if (this.Qlab == 3)
			{
				this.Ce = -1.0;
				if (this.Cifait2 == 0.0)
				{
					do
					{
						this.Ci = 0.0;
						string saisie = Interaction.InputBox("Vent entrant = 0.8 , Vent sortant = -0.5 : ", "BATIMENT OUVERT - VERSANT SOUS VENT", Conversions.ToString(this.Ci), -1, -1);
						this.Ci = Information.IsNumeric(saisie) ? Conversions.ToDouble(saisie) : 0.0;
					}
					while (this.Ci != 0.8 & this.Ci != -0.5);
					this.Cifait2 = this.Ci;
				}
				else
				{
					this.Ci = this.Cifait2;
				}
				this.Continu1 = this.Ccont;
				this.CalcuChaVent();
			}
			if (this.Qlab == 4)
			{
				this.Ce = 1.0;
				this.Ci = 0.8;
				this.Continu1 = this.Ccont;
				this.CalcuChaVent();
			}
			if (this.Qlab == 5)
			{
				this.Ce = -1.0;
				this.Ci = -0.5;
				this.Continu1 = this.Ccont;
				this.CalcuChaVent();
			}
			if (this.Qlab == 6)
			{
				this.Ce = -0.8;
				this.Ci = -0.5;
				this.Continu1 = 1.0;
				this.CalcuChaVent();
			}
		}

		/// <summary>
		/// Handles Qlab 1 to 3. Under TypCal 2, Ce comes from Cpe10ABC for Qlab 1, its negation for
		/// Qlab 2, and −Cpe10FGHIJ for Qlab 3, with Ci ±0.3.
		/// </summary>
		private void VPdepr()
		{
			if (this.Qlab == 1)
			{
				this.Continu1 = 1.0;
				if (this.TypCal == 1)
				{
					this.Ce = -0.5;
					this.Ci = 0.3;
					this.CalcuChaVent();
				}
				if (this.TypCal == 2)
				{
					this.Ce = this.Cpe10ABC;
					this.Ci = 0.3;
					// Cdc2 is cleared so CalcuChaVentEC, which would otherwise apply Kdc for Qlab
					// 1 and 2, leaves Ce unreduced.
					this.Cdc2 = 0.0;
					this.CalcuChaVentEC();
				}
			}
			if (this.Qlab == 2)
			{
				this.Continu1 = 1.0;
				if (this.TypCal == 1)
				{
					this.Ce = 0.5;
					this.Ci = -0.3;
					this.CalcuChaVent();
				}
				if (this.TypCal == 2)
				{
					this.Ce = -this.Cpe10ABC;
					this.Ci = -0.3;
					this.Cdc2 = 0.0;
					this.CalcuChaVentEC();
				}
			}
			if (this.Qlab == 3)
			{
				this.Continu1 = this.Ccont;
				if (this.TypCal == 1)
				{
					this.Ce = 0.5;
					this.Ci = -0.3;
					this.CalcuChaVent();
				}
				if (this.TypCal == 2)
				{
					this.Ce = -this.Cpe10FGHIJ;
					this.Ci = -0.3;
					this.Cdc2 = 0.0;
					this.CalcuChaVentEC();
				}
			}
			// The labels are written here instead of through LabelsPanel58, and the formula text
			// is always the plain (Ce+Ci) form.
			if (this.TypCal == 2)
			{
				this.Label287.Text = "Coeff. extérieur = " + Conversions.ToString(this.Ce);
				this.Label288.Text = "Coeff. intérieur = " + Conversions.ToString(this.Ci);
				this.Label289.Text = "Vent kg/m² * Travée * (Ce+Ci) * Continuité = " + Conversions.ToString(this.Qcha) + " kg/ml";
			}
		}

		/// <summary>
		/// Same as VPdepr with the sign of Ci reversed for every case; under TypCal 2 its size is
		/// 0.2 instead of 0.3.
		/// </summary>
		private void VPsurp()
		{
			if (this.Qlab == 1)
			{
				this.Continu1 = 1.0;
				if (this.TypCal == 1)
				{
					this.Ce = -0.5;
					this.Ci = -0.3;
					this.CalcuChaVent();
				}
				if (this.TypCal == 2)
				{
					this.Ce = this.Cpe10ABC;
					this.Ci = -0.2;
					this.Cdc2 = 0.0;
					this.CalcuChaVentEC();
				}
			}
			if (this.Qlab == 2)
			{
				this.Continu1 = 1.0;
				if (this.TypCal == 1)
				{
					this.Ce = 0.5;
					this.Ci = 0.3;
					this.CalcuChaVent();
				}
				if (this.TypCal == 2)
				{
					this.Ce = -this.Cpe10ABC;
					this.Ci = 0.2;
					this.Cdc2 = 0.0;
					this.CalcuChaVentEC();
				}
			}
			if (this.Qlab == 3)
			{
				this.Continu1 = this.Ccont;
				if (this.TypCal == 1)
				{
					this.Ce = 0.5;
					this.Ci = 0.3;
					this.CalcuChaVent();
				}
				if (this.TypCal == 2)
				{
					this.Ce = -this.Cpe10FGHIJ;
					this.Ci = 0.2;
					this.Cdc2 = 0.0;
					this.CalcuChaVentEC();
				}
			}
			if (this.TypCal == 2)
			{
				this.Label287.Text = "Coeff. extérieur = " + Conversions.ToString(this.Ce);
				this.Label288.Text = "Coeff. intérieur = " + Conversions.ToString(this.Ci);
				this.Label289.Text = "Vent kg/m² * Travée * (Ce+Ci) * Continuité = " + Conversions.ToString(this.Qcha) + " kg/ml";
			}
		}

		/// <summary>
		/// Applies the typed value CpeQQ. The first two elements of Ccdo[Ncc], joined, are compared
		/// case-sensitively with "VP". A match stores CpeQQ in Cpe10ABC; otherwise it goes to
		/// Cpe10FGHIJ.
		/// </summary>
		private void Button444_Click(object sender, EventArgs e)
		{
			if (Operators.CompareString(Conversions.ToString(this.Ccdo[this.Ncc][0]) + Conversions.ToString(this.Ccdo[this.Ncc][1]), "VP", false) == 0)
			{
				this.Cpe10ABC = this.CpeQQ;
				this.Label287.Text = "Coeff. extérieur = " + Conversions.ToString(this.Cpe10ABC);
			}
			else
			{
				this.Cpe10FGHIJ = this.CpeQQ;
				this.Label287.Text = "Coeff. extérieur = " + Conversions.ToString(this.Cpe10FGHIJ);
			}
			// Ci and the load line are cleared because Qcha has not been recomputed with the new
			// coefficient.
			this.Label288.Text = "";
			this.Label289.Text = "";
		}

		/// <summary>
		/// Enter (character code 13) confirms the NumericUpDown105 value. It becomes CpeQQ, is
		/// shown on Button444, and goes straight into Cpe10FGHIJ without the VP test that Button444
		/// makes.
		/// </summary>
		private void NumericUpDown105_KeyPress(object sender, KeyPressEventArgs e)
		{
			int num = Strings.Asc(e.KeyChar);
			if (num == 13)
			{
				this.CpeQQ = Convert.ToDouble(this.NumericUpDown105.Value);
				this.Button444.Text = "Autre " + Conversions.ToString(this.CpeQQ);
				this.Cpe10FGHIJ = this.CpeQQ;
				this.Label287.Text = "Coeff. extérieur = " + Conversions.ToString(this.Cpe10FGHIJ);
				this.Label288.Text = "";
				this.Label289.Text = "";
			}
		}

		/// <summary>
		/// Selects Cpe10F1 as Cpe10FGHIJ and clears the Ci and load labels, which no longer match.
		/// </summary>
		private void Button447_Click(object sender, EventArgs e)
		{
			this.Cpe10FGHIJ = this.Cpe10F1;
			this.Label287.Text = "Coeff. extérieur = " + Conversions.ToString(this.Cpe10FGHIJ);
			this.Label288.Text = "";
			this.Label289.Text = "";
		}

		/// <summary>
		/// For VP, a TypVersantV of exactly 1.0 or 1.1 selects Cpe10F2 and any other value selects
		/// Cpe10F1; outside VP, Cpe10G1 is used.
		/// </summary>
		private void Button448_Click(object sender, EventArgs e)
		{
			if (Operators.CompareString(Conversions.ToString(this.Ccdo[this.Ncc][0]) + Conversions.ToString(this.Ccdo[this.Ncc][1]), "VP", false) == 0)
			{
				if (this.TypVersantV == 1.0 | this.TypVersantV == 1.1)
				{
					this.Cpe10FGHIJ = this.Cpe10F2;
				}
				else
				{
					this.Cpe10FGHIJ = this.Cpe10F1;
				}
			}
			else
			{
				this.Cpe10FGHIJ = this.Cpe10G1;
			}
			this.Label287.Text = "Coeff. extérieur = " + Conversions.ToString(this.Cpe10FGHIJ);
			this.Label288.Text = "";
			this.Label289.Text = "";
		}

		/// <summary>
		/// For VP with Qlab 1 or 2, this sets Cpe10ABC from Cpe10A, the field VPdepr and VPsurp
		/// read for those cases. For VP with another Qlab it sets Cpe10FGHIJ from Cpe10G1; outside
		/// VP it uses Cpe10H1.
		/// </summary>
		private void Button449_Click(object sender, EventArgs e)
		{
			if (Operators.CompareString(Conversions.ToString(this.Ccdo[this.Ncc][0]) + Conversions.ToString(this.Ccdo[this.Ncc][1]), "VP", false) == 0)
			{
				if (this.Qlab == 1 | this.Qlab == 2)
				{
					this.Cpe10ABC = this.Cpe10A;
					this.Label287.Text = "Coeff. extérieur = " + Conversions.ToString(this.Cpe10ABC);
				}
				else
				{
					this.Cpe10FGHIJ = this.Cpe10G1;
					this.Label287.Text = "Coeff. extérieur = " + Conversions.ToString(this.Cpe10FGHIJ);
				}
			}
			else
			{
				this.Cpe10FGHIJ = this.Cpe10H1;
				this.Label287.Text = "Coeff. extérieur = " + Conversions.ToString(this.Cpe10FGHIJ);
			}
			this.Label288.Text = "";
			this.Label289.Text = "";
		}
	}
}
