/*
 * Draws the hypotheses block of a structural report onto `graph`, reading the string slots of
 * `Module1.Hypodo` and the bar and node tables, and computing a gross weight from them. When
 * `Imprime` is 1, each drawn line is also appended as a row of `LigneS`. The rows sit at the
 * current cursor `ipx`/`ipy`, and the cursor advances by `Hc` after each one. `TypCal` picks the
 * heading, the x offset and the wording of several rows. `SismiqEnCours` chooses between the wind
 * rows and the seismic rows. The method shares `Qdo`, `q`, `Poids`, `jj`, `j`, `Lg` and the
 * `LigneS1` counter with the rest of the form, so its output depends on those fields and it leaves
 * new values in them.
 */
using System;
using System.Drawing.Printing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
	public partial class Form1 : Form
	{
		/// <summary>
		/// Expects `graph`, `FontTab`, `EcriTab1`/`EcriTab2`, `x1p`, `y1p`, `Lc`, `Hc`, `Hc1` and
		/// the `Hypodo` slots to be set before the call. With `Imprime` equal to 1, `LigneS` must
		/// have room for every row added past the current `LigneS1`.
		/// </summary>
		private void hypothesesCM66()
		{
			// Default placement: the heading is shifted ten `Lc` steps right of `x1p` and sits
			// `Hc1` below `y1p`. A `TypCal` outside 0 to 2 keeps this offset and also leaves `Qdo`
			// holding whatever it held before.
			ipx = x1p + Lc * 10;
			ipy = y1p + Hc1;
			if (TypCal == 0)
			{
				Qdo = "HYPOTHESES";
				ipx = x1p + Lc * 10;
			}
			if (TypCal == 1)
			{
				Qdo = "HYPOTHESES selon CM66";
				// A longer heading gets a smaller indent: five `Lc` steps for this one and one
				// step for the next, so the wider text starts further left.
				ipx = x1p + Lc * 5;
			}
			if (TypCal == 2)
			{
				Qdo = "HYPOTHESES  Eurocodes";
				ipx = x1p + Lc;
			}
			// The checked casts to float throw `OverflowException` only if a coordinate is outside
			// float range. Coordinates are kept as doubles for the `LigneS` strings.
			graph.DrawString(Qdo, FontTab, EcriTab2, checked((float)ipx), checked((float)ipy));
			if (Imprime == 1.0)
			{
				// `LigneS1` is a double counter that is incremented before each write and rounded
				// to an int index. Entries therefore fill consecutive rows after whatever the
				// caller left. Column 1 holds 14, column 2 holds 1 or 2, column 3 the text, column
				// 4 zero, and columns 5 and 6 the drawing position as strings.
				LigneS1 += 1.0;
				LigneS[checked((int)Math.Round(LigneS1)), 1] = Conversions.ToString(14);
				LigneS[checked((int)Math.Round(LigneS1)), 2] = Conversions.ToString(2);
				LigneS[checked((int)Math.Round(LigneS1)), 3] = Qdo;
				LigneS[checked((int)Math.Round(LigneS1)), 4] = Conversions.ToString(0);
				LigneS[checked((int)Math.Round(LigneS1)), 5] = Conversions.ToString(ipx);
				LigneS[checked((int)Math.Round(LigneS1)), 6] = Conversions.ToString(ipy);
			}
			// The underline is placed `Hc` below `y1p`, independent of `Hc1`, and uses the
			// heading's x position.
			ipy = y1p + Hc;
			graph.DrawString("----------", FontTab, EcriTab2, checked((float)ipx), checked((float)ipy));
			if (Imprime == 1.0)
			{
				LigneS1 += 1.0;
				LigneS[checked((int)Math.Round(LigneS1)), 1] = Conversions.ToString(14);
				LigneS[checked((int)Math.Round(LigneS1)), 2] = Conversions.ToString(2);
				LigneS[checked((int)Math.Round(LigneS1)), 3] = "----------";
				LigneS[checked((int)Math.Round(LigneS1)), 4] = Conversions.ToString(0);
				LigneS[checked((int)Math.Round(LigneS1)), 5] = Conversions.ToString(ipx);
				LigneS[checked((int)Math.Round(LigneS1)), 6] = Conversions.ToString(ipy);
			}
			// Body rows start at one `Lc` right of `x1p`, two `Hc` steps below `y1p`, and every
			// row that follows moves down by one `Hc`.
			ipx = x1p + Lc;
			ipy = y1p + Hc * 2;
			// `CompareString` with `false` is a binary comparison. Only an exactly empty slot 11
			// falls back to the default label "Couverture".
			if (Operators.CompareString(Module1.Hypodo[11], "", false) == 0)
			{
				Qdo = "Couverture";
			}
			else
			{
				Qdo = Module1.Hypodo[11];
			}
			// Slot 12 is appended verbatim. An empty slot still prints the label and unit, with
			// nothing between them.
			Qdo = Qdo + " : " + Module1.Hypodo[12] + " kg/m2";
			graph.DrawString(Qdo, FontTab, EcriTab1, checked((float)ipx), checked((float)ipy));
			if (Imprime == 1.0)
			{
				LigneS1 += 1.0;
				LigneS[checked((int)Math.Round(LigneS1)), 1] = Conversions.ToString(14);
				LigneS[checked((int)Math.Round(LigneS1)), 2] = Conversions.ToString(1);
				LigneS[checked((int)Math.Round(LigneS1)), 3] = Qdo;
				LigneS[checked((int)Math.Round(LigneS1)), 4] = Conversions.ToString(0);
				LigneS[checked((int)Math.Round(LigneS1)), 5] = Conversions.ToString(ipx);
				LigneS[checked((int)Math.Round(LigneS1)), 6] = Conversions.ToString(ipy);
			}
			ipy += Hc;
			Qdo = "Ossature : " + Module1.Hypodo[13] + " kg/m2";
			graph.DrawString(Qdo, FontTab, EcriTab1, checked((float)ipx), checked((float)ipy));
			if (Imprime == 1.0)
			{
				LigneS1 += 1.0;
				LigneS[checked((int)Math.Round(LigneS1)), 1] = Conversions.ToString(14);
				LigneS[checked((int)Math.Round(LigneS1)), 2] = Conversions.ToString(1);
				LigneS[checked((int)Math.Round(LigneS1)), 3] = Qdo;
				LigneS[checked((int)Math.Round(LigneS1)), 4] = Conversions.ToString(0);
				LigneS[checked((int)Math.Round(LigneS1)), 5] = Conversions.ToString(ipx);
				LigneS[checked((int)Math.Round(LigneS1)), 6] = Conversions.ToString(ipy);
			}
			ipy += Hc;
			// Optional load rows appear only when the value slot is not the exact string "0".
			// "0.0" or an empty string still prints. A skipped row does not advance `ipy`, so
			// later rows close the gap.
			if (Operators.CompareString(Module1.Hypodo[15], "0", false) != 0)
			{
				Qdo = Module1.Hypodo[14] + " : " + Module1.Hypodo[15] + " kg/m2";
				graph.DrawString(Qdo, FontTab, EcriTab1, checked((float)ipx), checked((float)ipy));
				if (Imprime == 1.0)
				{
					LigneS1 += 1.0;
					LigneS[checked((int)Math.Round(LigneS1)), 1] = Conversions.ToString(14);
					LigneS[checked((int)Math.Round(LigneS1)), 2] = Conversions.ToString(1);
					LigneS[checked((int)Math.Round(LigneS1)), 3] = Qdo;
					LigneS[checked((int)Math.Round(LigneS1)), 4] = Conversions.ToString(0);
					LigneS[checked((int)Math.Round(LigneS1)), 5] = Conversions.ToString(ipx);
					LigneS[checked((int)Math.Round(LigneS1)), 6] = Conversions.ToString(ipy);
				}
				ipy += Hc;
			}
			if (Operators.CompareString(Module1.Hypodo[17], "0", false) != 0)
			{
				Qdo = Module1.Hypodo[16] + " : " + Module1.Hypodo[17] + " kg/m2";
				graph.DrawString(Qdo, FontTab, EcriTab1, checked((float)ipx), checked((float)ipy));
				if (Imprime == 1.0)
				{
					LigneS1 += 1.0;
					LigneS[checked((int)Math.Round(LigneS1)), 1] = Conversions.ToString(14);
					LigneS[checked((int)Math.Round(LigneS1)), 2] = Conversions.ToString(1);
					LigneS[checked((int)Math.Round(LigneS1)), 3] = Qdo;
					LigneS[checked((int)Math.Round(LigneS1)), 4] = Conversions.ToString(0);
					LigneS[checked((int)Math.Round(LigneS1)), 5] = Conversions.ToString(ipx);
					LigneS[checked((int)Math.Round(LigneS1)), 6] = Conversions.ToString(ipy);
				}
				ipy += Hc;
			}
			// The whole snow section is skipped when slot 18 is empty. The wind or seismic rows
			// then start where the load rows ended.
			if (Operators.CompareString(Module1.Hypodo[18], "", false) != 0)
			{
				// A slot 22 equal to "2000" selects the imposed-value form, which prints slots 20
				// and 21 as normal and extreme snow. Any other value prints region, altitude and
				// three further snow rows.
				if (Operators.CompareString(Module1.Hypodo[22], "2000", false) == 0)
				{
					Qdo = "Neige normale imposée : " + Module1.Hypodo[20] + " kg/m2";
					graph.DrawString(Qdo, FontTab, EcriTab2, checked((float)ipx), checked((float)ipy));
					if (Imprime == 1.0)
					{
						LigneS1 += 1.0;
						LigneS[checked((int)Math.Round(LigneS1)), 1] = Conversions.ToString(14);
						LigneS[checked((int)Math.Round(LigneS1)), 2] = Conversions.ToString(2);
						LigneS[checked((int)Math.Round(LigneS1)), 3] = Qdo;
						// This row sets columns 1, 2, 3, 5 and 6 of its `LigneS` entry but not
						// column 4.
						LigneS[checked((int)Math.Round(LigneS1)), 5] = Conversions.ToString(ipx);
						LigneS[checked((int)Math.Round(LigneS1)), 6] = Conversions.ToString(ipy);
					}
					ipy += Hc;
					Qdo = "Neige extrême imposée : " + Module1.Hypodo[21] + " kg/m2";
					graph.DrawString(Qdo, FontTab, EcriTab2, checked((float)ipx), checked((float)ipy));
					if (Imprime == 1.0)
					{
						LigneS1 += 1.0;
						LigneS[checked((int)Math.Round(LigneS1)), 1] = Conversions.ToString(14);
						LigneS[checked((int)Math.Round(LigneS1)), 2] = Conversions.ToString(2);
						LigneS[checked((int)Math.Round(LigneS1)), 3] = Qdo;
						LigneS[checked((int)Math.Round(LigneS1)), 4] = Conversions.ToString(0);
						LigneS[checked((int)Math.Round(LigneS1)), 5] = Conversions.ToString(ipx);
						LigneS[checked((int)Math.Round(LigneS1)), 6] = Conversions.ToString(ipy);
					}
					ipy += Hc;
				}
				else
				{
					Qdo = "NEIGE région : " + Module1.Hypodo[18];
					graph.DrawString(Qdo, FontTab, EcriTab2, checked((float)ipx), checked((float)ipy));
					if (Imprime == 1.0)
					{
						LigneS1 += 1.0;
						LigneS[checked((int)Math.Round(LigneS1)), 1] = Conversions.ToString(14);
						LigneS[checked((int)Math.Round(LigneS1)), 2] = Conversions.ToString(2);
						LigneS[checked((int)Math.Round(LigneS1)), 3] = Qdo;
						LigneS[checked((int)Math.Round(LigneS1)), 4] = Conversions.ToString(0);
						LigneS[checked((int)Math.Round(LigneS1)), 5] = Conversions.ToString(ipx);
						LigneS[checked((int)Math.Round(LigneS1)), 6] = Conversions.ToString(ipy);
					}
					ipy += Hc;
					Qdo = "Altitude : " + Module1.Hypodo[19] + " m";
					graph.DrawString(Qdo, FontTab, EcriTab2, checked((float)ipx), checked((float)ipy));
					if (Imprime == 1.0)
					{
						LigneS1 += 1.0;
						LigneS[checked((int)Math.Round(LigneS1)), 1] = Conversions.ToString(14);
						LigneS[checked((int)Math.Round(LigneS1)), 2] = Conversions.ToString(2);
						LigneS[checked((int)Math.Round(LigneS1)), 3] = Qdo;
						LigneS[checked((int)Math.Round(LigneS1)), 4] = Conversions.ToString(0);
						LigneS[checked((int)Math.Round(LigneS1)), 5] = Conversions.ToString(ipx);
						LigneS[checked((int)Math.Round(LigneS1)), 6] = Conversions.ToString(ipy);
					}
					ipy += Hc;
					// Under `TypCal` 2 the same slots carry other labels: slot 21 is shown as Sk
					// and slot 22 as Sad. Otherwise slot 20 is normal snow, 21 extreme and 22
					// accidental.
					if (TypCal == 2)
					{
						Qdo = "Neige normale Sk " + Module1.Hypodo[21] + " kg/m2";
					}
					else
					{
						Qdo = "Neige normale : " + Module1.Hypodo[20] + " kg/m2";
					}
					graph.DrawString(Qdo, FontTab, EcriTab2, checked((float)ipx), checked((float)ipy));
					if (Imprime == 1.0)
					{
						LigneS1 += 1.0;
						LigneS[checked((int)Math.Round(LigneS1)), 1] = Conversions.ToString(14);
						LigneS[checked((int)Math.Round(LigneS1)), 2] = Conversions.ToString(2);
						LigneS[checked((int)Math.Round(LigneS1)), 3] = Qdo;
						LigneS[checked((int)Math.Round(LigneS1)), 4] = Conversions.ToString(0);
						LigneS[checked((int)Math.Round(LigneS1)), 5] = Conversions.ToString(ipx);
						LigneS[checked((int)Math.Round(LigneS1)), 6] = Conversions.ToString(ipy);
					}
					ipy += Hc;
					if (TypCal == 2)
					{
						Qdo = "Neige exception. Sad " + Module1.Hypodo[22] + " kg/m2";
					}
					else
					{
						Qdo = "Neige extrême : " + Module1.Hypodo[21] + " kg/m2";
					}
					graph.DrawString(Qdo, FontTab, EcriTab2, checked((float)ipx), checked((float)ipy));
					if (Imprime == 1.0)
					{
						LigneS1 += 1.0;
						LigneS[checked((int)Math.Round(LigneS1)), 1] = Conversions.ToString(14);
						LigneS[checked((int)Math.Round(LigneS1)), 2] = Conversions.ToString(2);
						LigneS[checked((int)Math.Round(LigneS1)), 3] = Qdo;
						LigneS[checked((int)Math.Round(LigneS1)), 4] = Conversions.ToString(0);
						LigneS[checked((int)Math.Round(LigneS1)), 5] = Conversions.ToString(ipx);
						LigneS[checked((int)Math.Round(LigneS1)), 6] = Conversions.ToString(ipy);
					}
					ipy += Hc;
					// The third row differs in kind between modes. It shows the two coefficients
					// in slots 23 and 25 under `TypCal` 2, and the accidental snow from slot 22
					// otherwise.
					if (TypCal == 2)
					{
						Qdo = "Exposition Ce=" + Module1.Hypodo[23] + " Thermique Ct=" + Module1.Hypodo[25];
					}
					else
					{
						Qdo = "Neige accident. : " + Module1.Hypodo[22] + " kg/m2";
					}
					graph.DrawString(Qdo, FontTab, EcriTab2, checked((float)ipx), checked((float)ipy));
					if (Imprime == 1.0)
					{
						LigneS1 += 1.0;
						LigneS[checked((int)Math.Round(LigneS1)), 1] = Conversions.ToString(14);
						LigneS[checked((int)Math.Round(LigneS1)), 2] = Conversions.ToString(2);
						LigneS[checked((int)Math.Round(LigneS1)), 3] = Qdo;
						LigneS[checked((int)Math.Round(LigneS1)), 4] = Conversions.ToString(0);
						LigneS[checked((int)Math.Round(LigneS1)), 5] = Conversions.ToString(ipx);
						LigneS[checked((int)Math.Round(LigneS1)), 6] = Conversions.ToString(ipy);
					}
					ipy += Hc;
				}
			}
			// Only the values 0 and 1 of `SismiqEnCours` print a block. Any other value prints
			// neither wind nor seismic rows, and the span rows follow directly.
			if (Module1.SismiqEnCours == 0)
			{
				// Slot 35 is shown only in the `TypCal` 2 form. Other modes print the region from
				// slot 24 alone.
				if (TypCal == 2)
				{
					Qdo = "VENT région " + Module1.Hypodo[24] + "  Terrain " + Module1.Hypodo[35];
				}
				else
				{
					Qdo = "VENT région : " + Module1.Hypodo[24];
				}
				graph.DrawString(Qdo, FontTab, EcriTab1, checked((float)ipx), checked((float)ipy));
				if (Imprime == 1.0)
				{
					LigneS1 += 1.0;
					LigneS[checked((int)Math.Round(LigneS1)), 1] = Conversions.ToString(14);
					LigneS[checked((int)Math.Round(LigneS1)), 2] = Conversions.ToString(1);
					LigneS[checked((int)Math.Round(LigneS1)), 3] = Qdo;
					LigneS[checked((int)Math.Round(LigneS1)), 4] = Conversions.ToString(0);
					LigneS[checked((int)Math.Round(LigneS1)), 5] = Conversions.ToString(ipx);
					LigneS[checked((int)Math.Round(LigneS1)), 6] = Conversions.ToString(ipy);
				}
				ipy += Hc;
				// Slot 25 appears here as the site coefficient when `TypCal` is not 2, while the
				// snow section shows it as Ct under `TypCal` 2. The meaning of a slot depends on
				// the mode.
				if (TypCal == 2)
				{
					Qdo = "Exposi. Cez " + Module1.Hypodo[37] + " (orographie=1)";
				}
				else
				{
					Qdo = "Coeff. SITE : " + Module1.Hypodo[25];
				}
				graph.DrawString(Qdo, FontTab, EcriTab1, checked((float)ipx), checked((float)ipy));
				if (Imprime == 1.0)
				{
					LigneS1 += 1.0;
					LigneS[checked((int)Math.Round(LigneS1)), 1] = Conversions.ToString(14);
					LigneS[checked((int)Math.Round(LigneS1)), 2] = Conversions.ToString(1);
					LigneS[checked((int)Math.Round(LigneS1)), 3] = Qdo;
					LigneS[checked((int)Math.Round(LigneS1)), 4] = Conversions.ToString(0);
					LigneS[checked((int)Math.Round(LigneS1)), 5] = Conversions.ToString(ipx);
					LigneS[checked((int)Math.Round(LigneS1)), 6] = Conversions.ToString(ipy);
				}
				// The structural-coefficient row is added only under `TypCal` 2 when slot 67 is
				// not exactly "1". `ipy` advances before drawing here, so that row takes the line
				// under the exposure row. When it is skipped, the shared advance that follows
				// keeps the spacing.
				if (TypCal == 2 && Operators.CompareString(Module1.Hypodo[67], "1", false) != 0)
				{
					ipy += Hc;
					Qdo = "Coeff. structural : " + Module1.Hypodo[67];
					graph.DrawString(Qdo, FontTab, EcriTab1, checked((float)ipx), checked((float)ipy));
					if (Imprime == 1.0)
					{
						LigneS1 += 1.0;
						LigneS[checked((int)Math.Round(LigneS1)), 1] = Conversions.ToString(14);
						LigneS[checked((int)Math.Round(LigneS1)), 2] = Conversions.ToString(1);
						LigneS[checked((int)Math.Round(LigneS1)), 3] = Qdo;
						LigneS[checked((int)Math.Round(LigneS1)), 4] = Conversions.ToString(0);
						LigneS[checked((int)Math.Round(LigneS1)), 5] = Conversions.ToString(ipx);
						LigneS[checked((int)Math.Round(LigneS1)), 6] = Conversions.ToString(ipy);
					}
				}
				ipy += Hc;
				if (TypCal == 2)
				{
					Qdo = "Vitesse ref. +10m Vb= " + Module1.Hypodo[31] + " m/s";
				}
				else
				{
					Qdo = "PRESSION de BASE : " + Module1.Hypodo[26] + " kg/m2";
				}
				graph.DrawString(Qdo, FontTab, EcriTab1, checked((float)ipx), checked((float)ipy));
				if (Imprime == 1.0)
				{
					LigneS1 += 1.0;
					LigneS[checked((int)Math.Round(LigneS1)), 1] = Conversions.ToString(14);
					LigneS[checked((int)Math.Round(LigneS1)), 2] = Conversions.ToString(1);
					LigneS[checked((int)Math.Round(LigneS1)), 3] = Qdo;
					LigneS[checked((int)Math.Round(LigneS1)), 4] = Conversions.ToString(0);
					LigneS[checked((int)Math.Round(LigneS1)), 5] = Conversions.ToString(ipx);
					LigneS[checked((int)Math.Round(LigneS1)), 6] = Conversions.ToString(ipy);
				}
				ipy += Hc;
				// Under `TypCal` 2 this row is only a caption ending in a colon, and the value
				// follows on the next row. Otherwise it is a complete normal-wind row.
				if (TypCal == 2)
				{
					Qdo = "Pression dynam. pointe à +" + Module1.Hypodo[34] + " m :";
				}
				else
				{
					Qdo = "Vent normal : " + Module1.Hypodo[27] + " km/h";
				}
				graph.DrawString(Qdo, FontTab, EcriTab1, checked((float)ipx), checked((float)ipy));
				if (Imprime == 1.0)
				{
					LigneS1 += 1.0;
					LigneS[checked((int)Math.Round(LigneS1)), 1] = Conversions.ToString(14);
					LigneS[checked((int)Math.Round(LigneS1)), 2] = Conversions.ToString(1);
					LigneS[checked((int)Math.Round(LigneS1)), 3] = Qdo;
					LigneS[checked((int)Math.Round(LigneS1)), 4] = Conversions.ToString(0);
					LigneS[checked((int)Math.Round(LigneS1)), 5] = Conversions.ToString(ipx);
					LigneS[checked((int)Math.Round(LigneS1)), 6] = Conversions.ToString(ipy);
				}
				ipy += Hc;
				if (TypCal == 2)
				{
					// `Conversion.Val` reads the leading number of slot 38 and yields 0 for
					// non-numeric text. For example "100" gives sqrt(100 × 16.3) ≈ 40.37, then ×
					// 3.6 ≈ 145.34, rounded to one decimal as 145.3. The result is written into
					// the shared field `q`.
					q = Math.Round(Math.Sqrt(Conversion.Val(Module1.Hypodo[38]) * 16.3) * 3.6, 1);
					Qdo = "  Qpz= " + Module1.Hypodo[38] + " kg/m² (" + Conversions.ToString(q) + " km/h)";
				}
				else
				{
					// In the non-Eurocode wind form, slots 27 and 28 are printed as speeds in
					// km/h. In seismic mode slot 27 is read instead as the seismic zone.
					Qdo = "Vent extrême : " + Module1.Hypodo[28] + " km/h";
				}
				graph.DrawString(Qdo, FontTab, EcriTab1, checked((float)ipx), checked((float)ipy));
				if (Imprime == 1.0)
				{
					LigneS1 += 1.0;
					LigneS[checked((int)Math.Round(LigneS1)), 1] = Conversions.ToString(14);
					LigneS[checked((int)Math.Round(LigneS1)), 2] = Conversions.ToString(1);
					LigneS[checked((int)Math.Round(LigneS1)), 3] = Qdo;
					LigneS[checked((int)Math.Round(LigneS1)), 4] = Conversions.ToString(0);
					LigneS[checked((int)Math.Round(LigneS1)), 5] = Conversions.ToString(ipx);
					LigneS[checked((int)Math.Round(LigneS1)), 6] = Conversions.ToString(ipy);
				}
				ipy += Hc;
			}
			// The seismic block first adds one `Hc`, leaving an empty line after the previous
			// section. It ends with a double step, so a blank line also separates it from the span
			// rows.
			if (Module1.SismiqEnCours == 1)
			{
				ipy += Hc;
				// The seismic rows are drawn with `EcriTab1`, yet their `LigneS` entries record 2
				// in column 2.
				Qdo = "Zone sismique : " + Module1.Hypodo[27];
				graph.DrawString(Qdo, FontTab, EcriTab1, checked((float)ipx), checked((float)ipy));
				if (Imprime == 1.0)
				{
					LigneS1 += 1.0;
					LigneS[checked((int)Math.Round(LigneS1)), 1] = Conversions.ToString(14);
					LigneS[checked((int)Math.Round(LigneS1)), 2] = Conversions.ToString(2);
					LigneS[checked((int)Math.Round(LigneS1)), 3] = Qdo;
					LigneS[checked((int)Math.Round(LigneS1)), 4] = Conversions.ToString(0);
					LigneS[checked((int)Math.Round(LigneS1)), 5] = Conversions.ToString(ipx);
					LigneS[checked((int)Math.Round(LigneS1)), 6] = Conversions.ToString(ipy);
				}
				ipy += Hc;
				Qdo = "Catégorie de bâtiment : " + Module1.Hypodo[31];
				graph.DrawString(Qdo, FontTab, EcriTab1, checked((float)ipx), checked((float)ipy));
				if (Imprime == 1.0)
				{
					LigneS1 += 1.0;
					LigneS[checked((int)Math.Round(LigneS1)), 1] = Conversions.ToString(14);
					LigneS[checked((int)Math.Round(LigneS1)), 2] = Conversions.ToString(2);
					LigneS[checked((int)Math.Round(LigneS1)), 3] = Qdo;
					LigneS[checked((int)Math.Round(LigneS1)), 4] = Conversions.ToString(0);
					LigneS[checked((int)Math.Round(LigneS1)), 5] = Conversions.ToString(ipx);
					LigneS[checked((int)Math.Round(LigneS1)), 6] = Conversions.ToString(ipy);
				}
				ipy += Hc;
				Qdo = "Classe de sol : " + Module1.Hypodo[33];
				graph.DrawString(Qdo, FontTab, EcriTab1, checked((float)ipx), checked((float)ipy));
				if (Imprime == 1.0)
				{
					LigneS1 += 1.0;
					LigneS[checked((int)Math.Round(LigneS1)), 1] = Conversions.ToString(14);
					LigneS[checked((int)Math.Round(LigneS1)), 2] = Conversions.ToString(2);
					LigneS[checked((int)Math.Round(LigneS1)), 3] = Qdo;
					LigneS[checked((int)Math.Round(LigneS1)), 4] = Conversions.ToString(0);
					LigneS[checked((int)Math.Round(LigneS1)), 5] = Conversions.ToString(ipx);
					LigneS[checked((int)Math.Round(LigneS1)), 6] = Conversions.ToString(ipy);
				}
				ipy += Hc * 2;
			}
			// Slot 29 is multiplied by 1000 for display in mm, so "6.5" prints as 6500. A
			// non-numeric slot prints 0 because `Val` stops at the first character it cannot
			// parse.
			q = Conversion.Val(Module1.Hypodo[29]) * 1000.0;
			Qdo = "Longueur TRAVEE : " + Conversions.ToString(q) + " mm";
			graph.DrawString(Qdo, FontTab, EcriTab2, checked((float)ipx), checked((float)ipy));
			if (Imprime == 1.0)
			{
				LigneS1 += 1.0;
				LigneS[checked((int)Math.Round(LigneS1)), 1] = Conversions.ToString(14);
				LigneS[checked((int)Math.Round(LigneS1)), 2] = Conversions.ToString(2);
				LigneS[checked((int)Math.Round(LigneS1)), 3] = Qdo;
				LigneS[checked((int)Math.Round(LigneS1)), 4] = Conversions.ToString(0);
				LigneS[checked((int)Math.Round(LigneS1)), 5] = Conversions.ToString(ipx);
				LigneS[checked((int)Math.Round(LigneS1)), 6] = Conversions.ToString(ipy);
			}
			ipy += Hc;
			Qdo = "Coeff. CONTINUITE PANNES: " + Module1.Hypodo[30];
			graph.DrawString(Qdo, FontTab, EcriTab2, checked((float)ipx), checked((float)ipy));
			if (Imprime == 1.0)
			{
				LigneS1 += 1.0;
				LigneS[checked((int)Math.Round(LigneS1)), 1] = Conversions.ToString(14);
				LigneS[checked((int)Math.Round(LigneS1)), 2] = Conversions.ToString(2);
				LigneS[checked((int)Math.Round(LigneS1)), 3] = Qdo;
				LigneS[checked((int)Math.Round(LigneS1)), 4] = Conversions.ToString(0);
				LigneS[checked((int)Math.Round(LigneS1)), 5] = Conversions.ToString(ipx);
				LigneS[checked((int)Math.Round(LigneS1)), 6] = Conversions.ToString(ipy);
			}
			ipy += Hc;
			// `Poids` is reset here so that repeated calls do not accumulate. Only bars 1 through
			// `B1i` are summed, and with `B1i` at 0 or below the weight stays 0.
			Poids = 0.0;
			int nbBarres = B1i;
			for (jj = 1; jj <= nbBarres; jj = checked(jj + 1))
			{
				// `BB1[jj,1]` and `BB1[jj,2]` give the end-node indices, and columns 1 and 2 of
				// `NN1` give their coordinates, so `Lg` is the straight-line bar length. For
				// example, nodes at (0,0) and (3,4) give `Lg` = 5.
				Lg = Math.Sqrt(checked(Math.Pow(NN1[(int)Math.Round(BB1[jj, 1]), 1] - NN1[(int)Math.Round(BB1[jj, 2]), 1], 2.0) + Math.Pow(NN1[(int)Math.Round(BB1[jj, 1]), 2] - NN1[(int)Math.Round(BB1[jj, 2]), 2], 2.0)));
				// `TB1[jj]` selects the row of `CR1` for the bar, and column 9 of that row is the
				// per-length factor. In the example, a factor of 20 adds 5 × 20 = 100 to `Poids`.
				j = checked((int)Math.Round(TB1[jj]));
				Poids += Lg * CR1[j, 9];
			}
			// The weight is rounded to whole units only for display, and `Poids` keeps its
			// unrounded sum.
			Qdo = "Poids brut :   " + Conversions.ToString(Math.Round(Poids, 0)) + " kg";
			graph.DrawString(Qdo, FontTab, EcriTab1, checked((float)ipx), checked((float)ipy));
			if (Imprime == 1.0)
			{
				LigneS1 += 1.0;
				LigneS[checked((int)Math.Round(LigneS1)), 1] = Conversions.ToString(14);
				LigneS[checked((int)Math.Round(LigneS1)), 2] = Conversions.ToString(1);
				LigneS[checked((int)Math.Round(LigneS1)), 3] = Qdo;
				LigneS[checked((int)Math.Round(LigneS1)), 4] = Conversions.ToString(0);
				LigneS[checked((int)Math.Round(LigneS1)), 5] = Conversions.ToString(ipx);
				LigneS[checked((int)Math.Round(LigneS1)), 6] = Conversions.ToString(ipy);
			}
			// The cursor is left one `Hc` below the last row, so a caller drawing further content
			// continues directly underneath.
			ipy += Hc;
		}
	}
}
