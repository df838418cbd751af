/*
 * Builds the French-language check report for a two-slope frame in Qdo, section by section:
 * rafters, outer columns, a central column when Macro[7] is 1, then an optional parapet post and
 * canopy. Each check sets a bar number in Bmac and, by scanning Rn1, a row index in Nmac. It then
 * calls SRmacroCalcuDep and/or SRmacroCalcuNf and reads Maxix, Maxiy and Maxnf afterwards.
 * Stresses are compared with Macro[26], and deflection ratios with 200 or 150. Buckling checks
 * raise MacroFlambe around FlambeDeverse or flambement89 and append the Q2do text those calls
 * produce.
 */
using System;
using System.Drawing.Printing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.Win32;
using Microsoft.Win32.SafeHandles;

namespace DravaVia
{
	public partial class Form1 : Form
	{
		/// <summary>
		/// Each block follows the same pattern: set Bmac and Nmac, compute, look up the profile
		/// name, append a label, value and verdict. Blocks run in a fixed order, and later blocks
		/// overwrite the shared fields (q, Nmac, Maxnf, J1isi and the rest) that earlier ones set.
		/// </summary>
		private void SRsynthese2p()
		{
			// Macro[7] equal to 0 gives the rafter labels "faitage" and a single "jarret". The
			// value 1 gives the mid-rafter and two-knee layout, and it also adds the central
			// column section further down.
			if (this.Macro[7] == 0.0)
			{
				if (this.Macro[40] == 0.0)
				{
					this.Bmac = 4;
				}
				else
				{
					this.Bmac = 6;
				}
				// The scan runs from 1 through N1i inclusive and keeps the last j whose Rn1 tag
				// equals 5. If no row matches, Nmac keeps whatever value it held before.
				for (this.j = 1; this.j <= this.N1i; this.j++)
				{
					if (this.Rn1[this.j] == 5.0)
					{
						this.Nmac = this.j;
					}
				}
				// SRmacroCalcuDep runs before SRmacroCalcuNf here because the deflection check
				// below reads Maxiy after these calls.
				this.SRmacroCalcuDep();
				this.SRmacroCalcuNf();
				// TB1[Bmac] is rounded to an int to index CR1, and column 5 gives the index into
				// TableauDeStruct. The checked casts throw OverflowException if a rounded value
				// falls outside the int range.
				this.q = this.CR1[checked((int)Math.Round(this.TB1[this.Bmac])), 5];
				this.NomProfil = Module1.TableauDeStruct[checked((int)Math.Round(this.q))].nom;
				// This is plain assignment, not an append, so any earlier Qdo content is dropped
				// and the report starts here.
				this.Qdo = "TRAVERSES  " + this.NomProfil + "\r\n";
				this.Qdo = this.Qdo + "Contrainte faitage  " + Conversions.ToString(this.Maxnf) + " kg/mm²";
				// The comparison is strict: a stress exactly equal to Macro[26] is reported as PAS
				// BON.
				if (this.Maxnf < this.Macro[26])
				{
					this.Qdo += "   OK !\r\n";
				}
				else
				{
					this.Qdo += "  PAS BON !\r\n";
				}
				// The span-to-deflection ratio is floored by Conversion.Int, then made positive.
				// For example, Macro[1] = 20000 and Maxiy = -80 give Int(-250) = -250, then 250,
				// which is above 200, so the result is OK.
				this.q = Math.Abs(Conversion.Int(this.Macro[1] / this.Maxiy));
				this.Qdo = this.Qdo + "Flèche verticale  " + Conversions.ToString(this.Maxiy) + " mm  1/" + Conversions.ToString(this.q) + "ème";
				if (this.q > 200.0)
				{
					this.Qdo += "   OK !\r\n";
				}
				else
				{
					this.Qdo += "  DEPASSE !\r\n";
				}
				for (this.j = 1; this.j <= this.N1i; this.j++)
				{
					if (this.Rn1[this.j] == 7.0)
					{
						this.Nmac = this.j;
					}
				}
				// Only the stress is recomputed at the new row. Bmac is unchanged, so this check
				// uses the same profile, and Maxiy from the first computation is not used again.
				this.SRmacroCalcuNf();
				this.Qdo = this.Qdo + "Contrainte au jarret  " + Conversions.ToString(this.Maxnf) + " kg/mm²";
				if (this.Maxnf < this.Macro[26])
				{
					this.Qdo += "   OK !\r\n";
				}
				else
				{
					this.Qdo += "  PAS BON !\r\n";
				}
				this.Qdo += "\n";
			}
			// Macro[40] selects a different set of bar numbers and Rn1 tags for every member in
			// this layout.
			if (this.Macro[7] == 1.0)
			{
				if (this.Macro[40] == 0.0)
				{
					this.Bmac = 4;
					for (this.j = 1; this.j <= this.N1i; this.j++)
					{
						if (this.Rn1[this.j] == 5.0)
						{
							this.Nmac = this.j;
						}
					}
				}
				else
				{
					this.Bmac = 7;
					for (this.j = 1; this.j <= this.N1i; this.j++)
					{
						if (this.Rn1[this.j] == 18.0)
						{
							this.Nmac = this.j;
						}
					}
				}
				this.SRmacroCalcuDep();
				this.SRmacroCalcuNf();
				this.q = this.CR1[checked((int)Math.Round(this.TB1[this.Bmac])), 5];
				this.NomProfil = Module1.TableauDeStruct[checked((int)Math.Round(this.q))].nom;
				this.Qdo = "TRAVERSES  " + this.NomProfil + "\r\n";
				this.Qdo = this.Qdo + "Contrainte milieu traverse  " + Conversions.ToString(this.Maxnf) + " kg/mm²";
				if (this.Maxnf < this.Macro[26])
				{
					this.Qdo += "   OK !\r\n";
				}
				else
				{
					this.Qdo += "  PAS BON !\r\n";
				}
				// Half of Macro[1] is used as the span. For example, 20000 / 2 / 40 gives a ratio
				// of 250.
				this.q = Math.Abs(Conversion.Int(this.Macro[1] / 2.0 / this.Maxiy));
				this.Qdo = this.Qdo + "Flèche verticale  " + Conversions.ToString(this.Maxiy) + " mm  1/" + Conversions.ToString(this.q) + "ème";
				if (this.q > 200.0)
				{
					this.Qdo += "   OK !\r\n";
				}
				else
				{
					this.Qdo += "  DEPASSE !\r\n";
				}
				if (this.Macro[40] == 0.0)
				{
					for (this.j = 1; this.j <= this.N1i; this.j++)
					{
						if (this.Rn1[this.j] == 7.0)
						{
							this.Nmac = this.j;
						}
					}
				}
				else
				{
					for (this.j = 1; this.j <= this.N1i; this.j++)
					{
						if (this.Rn1[this.j] == 16.0)
						{
							this.Nmac = this.j;
						}
					}
				}
				this.SRmacroCalcuNf();
				// Which knee is called BAS or HAUT depends on whether Macro[3] is below Macro[4].
				// The second knee check below uses the opposite labels.
				if (this.Macro[3] < this.Macro[4])
				{
					this.Qdo = this.Qdo + "Contrainte au jarret BAS  " + Conversions.ToString(this.Maxnf) + " kg/mm²";
				}
				else
				{
					this.Qdo = this.Qdo + "Contrainte au jarret HAUT  " + Conversions.ToString(this.Maxnf) + " kg/mm²";
				}
				if (this.Maxnf < this.Macro[26])
				{
					this.Qdo += "   OK !\r\n";
				}
				else
				{
					this.Qdo += "  PAS BON !\r\n";
				}
				// The second knee changes Bmac but does not refresh the profile name, so NomProfil
				// still shows the rafter profile.
				if (this.Macro[40] == 0.0)
				{
					this.Bmac = 5;
					for (this.j = 1; this.j <= this.N1i; this.j++)
					{
						if (this.Rn1[this.j] == 9.0)
						{
							this.Nmac = this.j;
						}
					}
				}
				else
				{
					this.Bmac = 17;
					for (this.j = 1; this.j <= this.N1i; this.j++)
					{
						if (this.Rn1[this.j] == 8.0)
						{
							this.Nmac = this.j;
						}
					}
				}
				this.SRmacroCalcuNf();
				if (this.Macro[3] < this.Macro[4])
				{
					this.Qdo = this.Qdo + "Contrainte au jarret HAUT  " + Conversions.ToString(this.Maxnf) + " kg/mm²";
				}
				else
				{
					this.Qdo = this.Qdo + "Contrainte au jarret BAS  " + Conversions.ToString(this.Maxnf) + " kg/mm²";
				}
				if (this.Maxnf < this.Macro[26])
				{
					this.Qdo += "   OK !\r\n";
				}
				else
				{
					this.Qdo += "  PAS BON !\r\n";
				}
				this.Qdo += "\n";
			}
			// This is the column section. Macro[7] and Macro[40] together choose one of four Bmac
			// values and Rn1 tags.
			if (this.Macro[7] == 0.0)
			{
				if (this.Macro[40] == 0.0)
				{
					this.Bmac = 2;
					for (this.j = 1; this.j <= this.N1i; this.j++)
					{
						if (this.Rn1[this.j] == 4.0)
						{
							this.Nmac = this.j;
						}
					}
				}
				else
				{
					this.Bmac = 3;
					for (this.j = 1; this.j <= this.N1i; this.j++)
					{
						if (this.Rn1[this.j] == 2.0)
						{
							this.Nmac = this.j;
						}
					}
				}
			}
			else
			{
				if (this.Macro[40] == 0.0)
				{
					this.Bmac = 1;
					for (this.j = 1; this.j <= this.N1i; this.j++)
					{
						if (this.Rn1[this.j] == 11.0)
						{
							this.Nmac = this.j;
						}
					}
				}
				else
				{
					this.Bmac = 4;
					for (this.j = 1; this.j <= this.N1i; this.j++)
					{
						if (this.Rn1[this.j] == 14.0)
						{
							this.Nmac = this.j;
						}
					}
				}
			}
			// The column section always appends to Qdo, so it follows whichever rafter block ran.
			this.SRmacroCalcuDep();
			this.SRmacroCalcuNf();
			this.q = this.CR1[checked((int)Math.Round(this.TB1[this.Bmac])), 5];
			this.NomProfil = Module1.TableauDeStruct[checked((int)Math.Round(this.q))].nom;
			// Macro[27] equal to 0 labels the column base "Articulé"; any other value labels it
			// "Encastré".
			if (this.Macro[27] == 0.0)
			{
				this.Q1do = "  Articulé";
			}
			else
			{
				this.Q1do = "  Encastré";
			}
			if (this.Macro[7] == 0.0)
			{
				this.Qdo = this.Qdo + "POTEAUX  " + this.NomProfil + this.Q1do + "\r\n";
			}
			else
			{
				this.Qdo = this.Qdo + "POTEAUX extérieurs " + this.NomProfil + this.Q1do + "\r\n";
			}
			this.Qdo = this.Qdo + "Contrainte en tête  " + Conversions.ToString(this.Maxnf) + " kg/mm²";
			if (this.Maxnf < this.Macro[26])
			{
				this.Qdo += "  OK hors flambement !\r\n";
			}
			else
			{
				this.Qdo += "  PAS BON !\r\n";
			}
			// The height Macro[3] - Macro[2] is divided by the horizontal displacement. For
			// example, (6000 - 0) / 30 = 200, which passes the stricter-than-150 test.
			this.q = Math.Abs(Conversion.Int((this.Macro[3] - this.Macro[2]) / this.Maxix));
			this.Qdo = this.Qdo + "Déplacement horizontal  " + Conversions.ToString(this.Maxix) + " mm  1/" + Conversions.ToString(this.q) + "ème";
			if (this.q > 150.0)
			{
				this.Qdo += "   OK !\r\n";
			}
			else
			{
				this.Qdo += "   DEPASSE !\r\n";
			}
			// With Macro[40] equal to 1, an extra stress is computed at another row on bar 1. It
			// is only displayed in parentheses, with no OK or PAS BON verdict.
			if (this.Macro[40] == 1.0)
			{
				if (this.Macro[7] == 0.0)
				{
					this.Bmac = 1;
					for (this.j = 1; this.j <= this.N1i; this.j++)
					{
						if (this.Rn1[this.j] == 8.0)
						{
							this.Nmac = this.j;
						}
					}
				}
				else
				{
					this.Bmac = 1;
					for (this.j = 1; this.j <= this.N1i; this.j++)
					{
						if (this.Rn1[this.j] == 10.0)
						{
							this.Nmac = this.j;
						}
					}
				}
				this.SRmacroCalcuNf();
				this.Qdo = this.Qdo + "(contrainte niveau corbeau " + Conversions.ToString(this.Maxnf) + " kg/mm²)\r\n";
			}
			// SRmacroCalculDev1 runs before the index setup below, which prepares fields ahead of
			// the FlambeDeverse call.
			this.SRmacroCalculDev1();
			// J1isi and J2isi are either found by tag or fixed at 1. Nbetu, the Jinw/Nbnw pair and
			// the Jine/Nbne pair are set per layout. Branches that skip Jinw or Jine leave those
			// fields at their previous values.
			if (this.Macro[40] == 0.0)
			{
				if (this.Macro[7] == 0.0)
				{
					for (this.j = 1; this.j <= this.N1i; this.j++)
					{
						if (this.Rn1[this.j] == 3.0)
						{
							this.J1isi = this.j;
						}
					}
					for (this.j = 1; this.j <= this.N1i; this.j++)
					{
						if (this.Rn1[this.j] == 4.0)
						{
							this.J2isi = this.j;
						}
					}
					this.Nbetu = 2;
					for (this.j = 1; this.j <= this.N1i; this.j++)
					{
						if (this.Rn1[this.j] == 2.0)
						{
							this.Jinw = this.j;
						}
					}
					this.Nbnw = 3.0;
				}
				else
				{
					this.J1isi = 1;
					for (this.j = 1; this.j <= this.N1i; this.j++)
					{
						if (this.Rn1[this.j] == 11.0)
						{
							this.J2isi = this.j;
						}
					}
					this.Nbetu = 1;
					for (this.j = 1; this.j <= this.N1i; this.j++)
					{
						if (this.Rn1[this.j] == 4.0)
						{
							this.Jine = this.j;
						}
					}
					this.Nbne = 4.0;
				}
				// Dev1 and Dev2 copy the J1isi/J2isi pair here. When Macro[40] is 1, Dev2 comes
				// from its own tag scan instead.
				this.Dev1 = this.J1isi;
				this.Dev2 = this.J2isi;
			}
			if (this.Macro[40] == 1.0)
			{
				if (this.Macro[7] == 0.0)
				{
					this.J1isi = 1;
					for (this.j = 1; this.j <= this.N1i; this.j++)
					{
						if (this.Rn1[this.j] == 2.0)
						{
							this.J2isi = this.j;
						}
					}
					this.Nbetu = 1;
					for (this.j = 1; this.j <= this.N1i; this.j++)
					{
						if (this.Rn1[this.j] == 4.0)
						{
							this.Jine = this.j;
						}
					}
					this.Nbne = 6.0;
					this.Dev1 = this.J1isi;
					for (this.j = 1; this.j <= this.N1i; this.j++)
					{
						if (this.Rn1[this.j] == 8.0)
						{
							this.Dev2 = this.j;
						}
					}
				}
				else
				{
					this.J1isi = 1;
					for (this.j = 1; this.j <= this.N1i; this.j++)
					{
						if (this.Rn1[this.j] == 14.0)
						{
							this.J2isi = this.j;
						}
					}
					this.Nbetu = 1;
					for (this.j = 1; this.j <= this.N1i; this.j++)
					{
						if (this.Rn1[this.j] == 5.0)
						{
							this.Jine = this.j;
						}
					}
					this.Nbne = 7.0;
					this.Dev1 = this.J1isi;
					for (this.j = 1; this.j <= this.N1i; this.j++)
					{
						if (this.Rn1[this.j] == 10.0)
						{
							this.Dev2 = this.j;
						}
					}
				}
			}
			// MacroFlambe is 1 only for the duration of the call and is reset to 0 right after it.
			this.MacroFlambe = 1.0;
			this.FlambeDeverse();
			this.MacroFlambe = 0.0;
			// When Mux is below 1.3, only the Q2do text is appended. Otherwise Nflambe is also
			// compared with Macro[26] to give OK or DANGER.
			if (this.Mux < 1.3)
			{
				this.Qdo = this.Qdo + this.Q2do + "\r\n";
			}
			else
			{
				this.Qdo += this.Q2do;
				if (this.Nflambe < this.Macro[26])
				{
					this.Qdo += "   OK !\r\n";
				}
				else
				{
					this.Qdo += "   DANGER !\r\n";
				}
			}
			this.Qdo += "\n";
			// The central column is reported only for Macro[7] equal to 1. It repeats the column
			// pattern with its own bar numbers and tags.
			if (this.Macro[7] == 1.0)
			{
				if (this.Macro[40] == 0.0)
				{
					this.Bmac = 3;
					for (this.j = 1; this.j <= this.N1i; this.j++)
					{
						if (this.Rn1[this.j] == 4.0)
						{
							this.Nmac = this.j;
						}
					}
				}
				else
				{
					this.Bmac = 6;
					for (this.j = 1; this.j <= this.N1i; this.j++)
					{
						if (this.Rn1[this.j] == 5.0)
						{
							this.Nmac = this.j;
						}
					}
				}
				this.SRmacroCalcuDep();
				this.SRmacroCalcuNf();
				this.q = this.CR1[checked((int)Math.Round(this.TB1[this.Bmac])), 5];
				this.NomProfil = Module1.TableauDeStruct[checked((int)Math.Round(this.q))].nom;
				if (this.Macro[27] == 0.0)
				{
					this.Q1do = "  Articulé";
				}
				else
				{
					this.Q1do = "  Encastré";
				}
				this.Qdo = this.Qdo + "POTEAU central " + this.NomProfil + this.Q1do + "\r\n";
				this.Qdo = this.Qdo + "Contrainte en tête  " + Conversions.ToString(this.Maxnf) + " kg/mm²";
				if (this.Maxnf < this.Macro[26])
				{
					this.Qdo += "  OK hors flambement !\r\n";
				}
				else
				{
					this.Qdo += "  PAS BON !\r\n";
				}
				if (this.Macro[40] == 1.0)
				{
					this.Bmac = 3;
					for (this.j = 1; this.j <= this.N1i; this.j++)
					{
						if (this.Rn1[this.j] == 4.0)
						{
							this.Nmac = this.j;
						}
					}
					this.SRmacroCalcuNf();
					this.Qdo = this.Qdo + "(contrainte niveau corbeau " + Conversions.ToString(this.Maxnf) + " kg/mm²)\r\n";
				}
				this.SRmacroCalculDev1();
				if (this.Macro[40] == 0.0)
				{
					for (this.j = 1; this.j <= this.N1i; this.j++)
					{
						if (this.Rn1[this.j] == 2.0)
						{
							this.J1isi = this.j;
						}
					}
					for (this.j = 1; this.j <= this.N1i; this.j++)
					{
						if (this.Rn1[this.j] == 4.0)
						{
							this.J2isi = this.j;
						}
					}
					this.Nbetu = 3;
					for (this.j = 1; this.j <= this.N1i; this.j++)
					{
						if (this.Rn1[this.j] == 12.0)
						{
							this.Jine = this.j;
						}
					}
					this.Nbne = 6.0;
					for (this.j = 1; this.j <= this.N1i; this.j++)
					{
						if (this.Rn1[this.j] == 11.0)
						{
							this.Jinw = this.j;
						}
					}
					this.Nbnw = 5.0;
					this.Dev1 = this.J1isi;
					this.Dev2 = this.J2isi;
				}
				if (this.Macro[40] == 1.0)
				{
					for (this.j = 1; this.j <= this.N1i; this.j++)
					{
						if (this.Rn1[this.j] == 2.0)
						{
							this.J1isi = this.j;
						}
					}
					for (this.j = 1; this.j <= this.N1i; this.j++)
					{
						if (this.Rn1[this.j] == 5.0)
						{
							this.J2isi = this.j;
						}
					}
					this.Nbetu = 3;
					for (this.j = 1; this.j <= this.N1i; this.j++)
					{
						if (this.Rn1[this.j] == 15.0)
						{
							this.Jine = this.j;
						}
					}
					this.Nbne = 8.0;
					for (this.j = 1; this.j <= this.N1i; this.j++)
					{
						if (this.Rn1[this.j] == 14.0)
						{
							this.Jinw = this.j;
						}
					}
					this.Nbnw = 7.0;
					this.Dev1 = this.J1isi;
					for (this.j = 1; this.j <= this.N1i; this.j++)
					{
						if (this.Rn1[this.j] == 4.0)
						{
							this.Dev2 = this.j;
						}
					}
				}
				this.MacroFlambe = 1.0;
				this.FlambeDeverse();
				this.MacroFlambe = 0.0;
				// Here the test is <=, so a Mux of exactly 1.3 also takes the text-only branch.
				if (this.Mux <= 1.3)
				{
					this.Qdo = this.Qdo + this.Q2do + "\r\n";
				}
				else
				{
					this.Qdo += this.Q2do;
					if (this.Nflambe < this.Macro[26])
					{
						this.Qdo += "   OK !\r\n";
					}
					else
					{
						this.Qdo += "   DANGER !\r\n";
					}
				}
				// When Macro[40] is 0, a second buckling check runs through flambement89, with
				// Typetableau set to 9 and L10 set to 1. Its verdict depends on M rather than Mux.
				if (this.Macro[40] == 0.0)
				{
					this.Typetableau = 9;
					for (this.j = 1; this.j <= this.N1i; this.j++)
					{
						if (this.Rn1[this.j] == 2.0)
						{
							this.J1isi = this.j;
						}
					}
					for (this.j = 1; this.j <= this.N1i; this.j++)
					{
						if (this.Rn1[this.j] == 4.0)
						{
							this.J2isi = this.j;
						}
					}
					this.Nbetu = 3;
					this.L10 = 1.0;
					this.MacroFlambe = 1.0;
					this.flambement89();
					this.MacroFlambe = 0.0;
					if (this.M < 1.3)
					{
						this.Qdo = this.Qdo + this.Q2do + "\r\n";
					}
					else
					{
						this.Qdo += this.Q2do;
						if (this.Nflambe < this.Macro[26])
						{
							this.Qdo += "   OK !\r\n";
						}
						else
						{
							this.Qdo += "   DANGER !\r\n";
						}
					}
				}
				this.Qdo += "\n";
			}
			// The parapet post section runs when Macro[50] is 1. It only recomputes the stress, so
			// no deflection is reported for it.
			if (this.Macro[50] == 1.0)
			{
				if (this.Macro[7] == 0.0)
				{
					if (this.Macro[40] == 0.0)
					{
						this.Bmac = 7;
						for (this.j = 1; this.j <= this.N1i; this.j++)
						{
							if (this.Rn1[this.j] == 2.0)
							{
								this.Nmac = this.j;
							}
						}
					}
					else
					{
						this.Bmac = 11;
						for (this.j = 1; this.j <= this.N1i; this.j++)
						{
							if (this.Rn1[this.j] == 2.0)
							{
								this.Nmac = this.j;
							}
						}
					}
				}
				else
				{
					if (this.Macro[40] == 0.0)
					{
						this.Bmac = 12;
						for (this.j = 1; this.j <= this.N1i; this.j++)
						{
							if (this.Rn1[this.j] == 11.0)
							{
								this.Nmac = this.j;
							}
						}
					}
					else
					{
						this.Bmac = 19;
						for (this.j = 1; this.j <= this.N1i; this.j++)
						{
							if (this.Rn1[this.j] == 14.0)
							{
								this.Nmac = this.j;
							}
						}
					}
				}
				this.SRmacroCalcuNf();
				this.q = this.CR1[checked((int)Math.Round(this.TB1[this.Bmac])), 5];
				this.NomProfil = Module1.TableauDeStruct[checked((int)Math.Round(this.q))].nom;
				this.Qdo = this.Qdo + "BAIONNETTE acrotère  " + this.NomProfil + "\r\n";
				this.Qdo = this.Qdo + "Contrainte  " + Conversions.ToString(this.Maxnf) + " kg/mm²";
				if (this.Maxnf < this.Macro[26])
				{
					this.Qdo += "   OK !\r\n";
				}
				else
				{
					this.Qdo += "   PAS BON !\r\n";
				}
				// This text is appended without a trailing line break, so any later section
				// continues on the same line.
				this.Qdo += "Il faudra aller mettre la neige accumulée !";
			}
			// The canopy section runs when Macro[55] is 1. It uses bar 7 regardless of Macro[7]
			// and Macro[40].
			if (this.Macro[55] == 1.0)
			{
				this.Bmac = 7;
				for (this.j = 1; this.j <= this.N1i; this.j++)
				{
					if (this.Rn1[this.j] == 9.0)
					{
						this.Nmac = this.j;
					}
				}
				this.SRmacroCalcuNf();
				this.q = this.CR1[checked((int)Math.Round(this.TB1[this.Bmac])), 5];
				this.NomProfil = Module1.TableauDeStruct[checked((int)Math.Round(this.q))].nom;
				this.Qdo = this.Qdo + "AUVENT  " + this.NomProfil + "\r\n";
				this.Qdo = this.Qdo + "Contrainte au jarret  " + Conversions.ToString(this.Maxnf) + " kg/mm²";
				if (this.Maxnf < this.Macro[26])
				{
					this.Qdo += "   OK !\r\n";
				}
				else
				{
					this.Qdo += "   PAS BON !\r\n";
				}
				for (this.j = 1; this.j <= this.N1i; this.j++)
				{
					if (this.Rn1[this.j] == 8.0)
					{
						this.Nmac = this.j;
					}
				}
				// The deflection is taken at the row tagged 8, after the stress was taken at the
				// row tagged 9.
				this.SRmacroCalcuDep();
				// Twice Macro[56] serves as the reference length. For example, 1500 * 2 / 10 =
				// 300, which is above 200, so the result is OK.
				this.q = Math.Abs(Conversion.Int(this.Macro[56] * 2.0 / this.Maxiy));
				this.Qdo = this.Qdo + "Flèche extrémité auvent  " + Conversions.ToString(this.Maxiy) + " mm  1/" + Conversions.ToString(this.q) + "ème";
				if (this.q > 200.0)
				{
					this.Qdo += "   OK !\r\n";
				}
				else
				{
					this.Qdo += "   DEPASSE !\r\n";
				}
			}
		}

		/// <summary>
		/// Option and dimension slots are read by fixed index. Examples are 1 and 56 for lengths, 2
		/// to 4 for heights, 26 for the stress limit, and 7, 27, 40, 50 and 55 for layout flags
		/// compared with 0.0 or 1.0.
		/// </summary>
		private double[] Macro;

		/// <summary>
		/// This is set to 1.0 only around the FlambeDeverse and flambement89 calls, and is 0.0
		/// otherwise.
		/// </summary>
		private double MacroFlambe;




		private string Q1do;


		private string NomProfil;

		/// <summary>
		/// This is the inclusive upper bound for the 1-based scans over Rn1.
		/// </summary>
		private int N1i;

		/// <summary>
		/// This bar number indexes TB1 to reach the profile row in CR1.
		/// </summary>
		private int Bmac;

		/// <summary>
		/// This is the row index found by the last Rn1 tag scan, and it is set before each
		/// computation call.
		/// </summary>
		private int Nmac;

		private double Maxix;

		private double Maxiy;

		/// <summary>
		/// This stress is compared against Macro[26] after every SRmacroCalcuNf call.
		/// </summary>
		private double Maxnf;



		/// <summary>
		/// These numeric tags are matched exactly against whole-number doubles to locate rows.
		/// </summary>
		private double[] Rn1;

		private int Typetableau;

		private int Nbetu;

		private int J1isi;

		private int J2isi;

		private double L10;

		/// <summary>
		/// This is compared with Macro[26] only when Mux (or M) reaches the 1.3 threshold.
		/// </summary>
		private double Nflambe;

		private double M;

		private double Jinw;

		private double Jine;

		private double Nbnw;

		private double Nbne;

		private double Dev1;

		private double Dev2;

		/// <summary>
		/// This is read after FlambeDeverse to choose between text-only output and an OK/DANGER
		/// verdict.
		/// </summary>
		private double Mux;
	}
}
