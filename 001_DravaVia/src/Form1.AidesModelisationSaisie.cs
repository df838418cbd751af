/*
 * Handles confirmation of a modelling element typed into two numeric fields. When MacroIndep is 1
 * and StyleBar is 8 to 19, it calls one placement routine, redraws and ends the entry sequence.
 * Otherwise it appends a new Pex row with the two endpoints, applies the offset if needed,
 * redraws, and records the row in SerieBar so more elements can follow. Nud71 and Nud72 keep the
 * last stored field values between calls so an unchanged repeat can be refused.
 */
using Microsoft.VisualBasic;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace DravaVia
{
	public partial class Form1 : Form
	{
		/// <summary>
		/// Stored in columns 17 and 20 of each new Pex row, next to Bx1/By1 and Bx2/By2.
		/// </summary>
		private double Bz1;
		private double Bz2;
		/// <summary>
		/// Values of NumericUpDown71/72 when the last row was appended; compared on the next call
		/// to refuse an identical element.
		/// </summary>
		private double Nud71;
		private double Nud72;
		
		
		
		private void SRbutton256()
		{
			
			// A nonzero Bt258 skips the repeat check once and is reset to 0, so the following call
			// checks again.
			if (Bt258 == 0)
			{
				// Only during sequential entry with StyleBar 2 to 7; e.g. Nud71 = 3.5 with the
				// field still at 3.5, and likewise for Nud72, shows the message and stores
				// nothing.
				if (SaisirSuite == 1 && StyleBar > 1 && StyleBar < 8 && (double) NumericUpDown71.Value == Nud71 && (double) NumericUpDown72.Value == Nud72)
				{
					Interaction.MsgBox("NON parce que les valeurs de positions n'ont pas changé !", MsgBoxStyle.OkOnly, "Dorvivel");
					return;
				}
			}
			else
			{
				Bt258 = 0;
			}
			Button257.Enabled = true;
			VerifEtRens();
			// If VerifEtRens leaves ok at 0 nothing more happens, though Button257 is already
			// enabled.
			if (ok == 0)
			{
			}
			else
			{
				// Each StyleBar pair below chooses Cardi 1 or 2 or a single coordinate, then
				// clears the labels and StyleDep/StyleFin and ends the sequence; other StyleBar
				// values reach the generic append.
				if (MacroIndep == 1.0)
				{
					Pex1sos = Pex1;
					if (StyleBar == 8 | StyleBar == 9)
					{
						XpotD2 = Bx1;
						XpotA2 = Bx2;
						Yext = (double) NumericUpDown71.Value;
						if (StyleBar == 8) Cardi = 2.0; else Cardi = 1.0;
						SRplaceFENETRE();
						regenere();
						Label155.Text = "";
						Label156.Text = "";
						StyleDep = 0;
						StyleFin = 0;
						SaisirSuite = 0;
						Button256.Enabled = false;
						return;
					}
					if (StyleBar == 10 | StyleBar == 11)
					{
						YpotD2 = By1;
						YpotA2 = By2;
						Xext = (double) NumericUpDown71.Value;
						if (StyleBar == 11) Cardi = 2.0; else Cardi = 1.0;
						SRplaceFENETRE_T();
						regenere();
						Label155.Text = "";
						Label156.Text = "";
						StyleDep = 0;
						StyleFin = 0;
						SaisirSuite = 0;
						Button256.Enabled = false;
						return;
					}
					if (StyleBar == 12 | StyleBar == 13)
					{
						XpotD2 = Bx1;
						XpotA2 = Bx2;
						Yext = (double) NumericUpDown71.Value;
						if (StyleBar == 12) Cardi = 2.0; else Cardi = 1.0;
						SRplacePORTE();
						MacroCOMP = 0.0;
						regenere();
						Label155.Text = "";
						Label156.Text = "";
						StyleDep = 0;
						StyleFin = 0;
						SaisirSuite = 0;
						Button256.Enabled = false;
						return;
					}
					if (StyleBar == 14 | StyleBar == 15)
					{
						YpotD2 = By1;
						YpotA2 = By2;
						Xext = (double) NumericUpDown71.Value;
						if (StyleBar == 15) Cardi = 2.0; else Cardi = 1.0;
						SRplacePORTE_T();
						MacroCOMP = 0.0;
						regenere();
						Label155.Text = "";
						Label156.Text = "";
						StyleDep = 0;
						StyleFin = 0;
						SaisirSuite = 0;
						Button256.Enabled = false;
						return;
					}
					if (StyleBar == 16 | StyleBar == 17)
					{
						if (StyleBar == 16)
						{
							Ymi = (double) NumericUpDown71.Value;
							SRplacePORSTAB();
						}
						else
						{
							Xmi = (double) NumericUpDown71.Value;
							SRplacePORSTAB_T();
						}
						MacroCOMP = 0.0;
						regenere();
						Label155.Text = "";
						Label156.Text = "";
						StyleDep = 0;
						StyleFin = 0;
						SaisirSuite = 0;
						Button256.Enabled = false;
						return;
					}
					if (StyleBar == 18 | StyleBar == 19)
					{
						if (StyleBar == 18)
						{
							Ymi = (double) NumericUpDown71.Value;
							SRplaceCROIXVER();
						}
						else
						{
							Xmi = (double) NumericUpDown71.Value;
							SRplaceCROIXVER_T();
						}
						MacroCOMP = 0.0;
						regenere();
						Label155.Text = "";
						Label156.Text = "";
						StyleDep = 0;
						StyleFin = 0;
						SaisirSuite = 0;
						Button256.Enabled = false;
						return;
					}
				}
				Nud71 = (double) NumericUpDown71.Value;
				Nud72 = (double) NumericUpDown72.Value;
				// All 100 columns of the new row are zeroed before rempliDebutPex, so no earlier
				// values remain in it.
				checked { ++Pex1; }
				j = 1;
				do
				{
					Pex[Pex1, j] = 0.0;
					checked { ++j; }
				}
				while (j <= 100);
				Qpex = Pex1;
				rempliDebutPex();
				Pex[Pex1, 1] = PotOuPou;
				Pex[Pex1, 7] = Agpex;
				Pex[Pex1, 12] = DecaPex;
				Pex[Pex1, 15] = Bx1;
				Pex[Pex1, 16] = By1;
				Pex[Pex1, 17] = Bz1;
				Pex[Pex1, 18] = Bx2;
				Pex[Pex1, 19] = By2;
				Pex[Pex1, 20] = Bz2;
				if (CodeForme == 1 | CodeForme == 2 | CodeForme == 9 | CodeForme == 10) Button258.Enabled = false; else Button258.Enabled = true;
				// Agpex is read back from column 7 around diff33_62, which gets DecaPex through
				// Qdiff.
				if (DecaPex != 0.0)
				{
					Agpex = Pex[Pex1, 7];
					Qdiff = DecaPex;
					diff33_62();
					Agpex = Pex[Pex1, 7];
				}
				Npex = Pex1;
				ContourPex();
				regenere();
				// The first element turns on SaisirSuite, which enables the repeat check, and
				// relabels the button.
				if (SaisirSuite == 0)
				{
					SaisirSuite = 1;
					Button256.Text = "Elément suivant";
				}
				NumericUpDown72.Focus();
				NumericUpDown72.Select(0, 20);
				// SerieBar lists the Pex row of each element of the series in entry order.
				checked { ++SerieBar1; }
				SerieBar[SerieBar1] = Pex1;
				// Button259 is enabled only for StyleBar below 4, and Button261 only for StyleBar
				// 1.
				if (StyleBar < 4)
				{
					Button259.Enabled = true;
					Bt259 = 0;
				}
				if (StyleBar == 1) Button261.Enabled = true;
			}
		}
	}
}
