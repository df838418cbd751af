/*
 * Drives the bar-list screen: sorting frames, previewing and printing cut lists and single-bar
 * drawings, and saving quantity rows to a text file. PexTri2 asks regenere to fill PexList, groups
 * rows whose six key columns match into PexT with a count, then FiltreCouleur builds the seven-row
 * colour filter from the check boxes. TriPex96 writes a rounded span into column 96 of each TriPex
 * row before PrintDocument4 or PrintDocument5 runs. Before PrintDocument3 or PrintDocument4 is
 * printed or previewed, Page, Reprendre and Rp are set to 1, 0 and 0. Before PrintDocument5 runs,
 * Itrip, EchTra and TraEnCoul are set from the user's answers.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Drawing.Printing;
using System.IO;
using System.Windows.Forms;
namespace DravaVia
{
	public partial class Form1 : Form
	{
		private string chemindevis;
		/// <summary>
		/// Bar number typed by the user; values of 0 or above TriPex1 end the command before
		/// anything is drawn.
		/// </summary>
		private int Itrip;
		/// <summary>
		/// Used flag for each PexList row, indexed from 1; a value of 1 means the row already
		/// belongs to a group in PexT.
		/// </summary>
		private double[] Ut;
		private int Pex1;
		private int TraEnCoul;
		private int Qta1;
		private int Qtra;
		private int PexList1;
		private int ListePex;
		private int TriPex1;
		/// <summary>
		/// Rows 1..PexList1 as filled by regenere; columns 2, 4, 5, 6, 7 and 9 together form the
		/// grouping key read by PexTri2.
		/// </summary>
		private double[,] PexList;
		/// <summary>
		/// One row per group: columns 1-6 hold the key values and column 7 holds how many PexList
		/// rows share them. PexT1 is the last row used.
		/// </summary>
		private double[,] PexT;
		/// <summary>
		/// Rows 1..TriPex1: column 3 is a type code, column 18 the base value, columns 21-48 and
		/// 55-76 the values scanned by TriPex96, and column 96 the computed span.
		/// </summary>
		private double[,] TriPex;
		private double Lglistmax;
		private double Lglistmin;
		private double EchTra;
		private double PexT1;
		private double ProfLs;
		private double HtLs;
		private double LgLs;
		private double DenLs;
		private double GamLs;
		private double LgHtLs;
		/// <summary>
		/// Seven colour rows: column 1 holds the name, columns 2 and 3 hold "1" or "0" from paired
		/// check boxes, and column 4 holds the row number as text.
		/// </summary>
		private string[,] FiltreLs;
		/// <summary>
		/// Rows 1..Qta1 with seven text columns each, written out line by line by Button269_Click.
		/// </summary>
		private string[,] Qta;


		//' --------------------------------------------------------------------
		//'                Procedure de tri des portiques du 31/01/97
		//'             avec filtre sur l'Hauteur des Lisses Sablieres
		//' --------------------------------------------------------------------
		private void Button271_Click(System.Object sender, EventArgs e)
		{
			// The buttons enabled below all print or draw from the sorted data, so they stay
			// usable only once the sort has run.
			TriLesBarres();

			Button272.Enabled = true;
			Button273.Enabled = true;
			Button275.Enabled = true;
			Button276.Enabled = true;
			return;
		}
		//' --------------------------------------------------------------------
		//'           Procedure de tri des portiques du 31/01/97
		//' --------------------------------------------------------------------
		private void Button272_Click(System.Object sender, EventArgs e)
		{
			Panel35.Visible = false;
			TriPex96();

			// Page, Reprendre and Rp are set to 1, 0 and 0 so the PrintDocument4 output begins at
			// its first page.
			Page = 1;
			Reprendre = 0;
			Rp = 0;
			// The preview window is sized 750 by 1030 to fit a portrait page; ShowDialog blocks
			// until it closes, and only then is the panel shown again.
			PrintDocument4.DefaultPageSettings.Landscape = false;
			PrintPreviewDialog Aperçu = new PrintPreviewDialog();
			Aperçu.Height = 1030;
			Aperçu.Width = 750;
			Aperçu.StartPosition = FormStartPosition.Manual;
			Aperçu.Document = PrintDocument4;
			var result = Aperçu.ShowDialog();
			Panel35.Visible = true;
		}
		//' --------------------------------------------------------------
		//' Sélection de l'impression du plan de débitage des portiques
		//' --------------------------------------------------------------
		private void Button275_Click(System.Object sender, EventArgs e)
		{
			TriPex96();

			PrintDialog SelIm = new PrintDialog();
			SelIm.Document = PrintDocument4;
			var result = SelIm.ShowDialog();
			if (result == DialogResult.OK)
			{
				Page = 1;
				Reprendre = 0;
				Rp = 0;
				PrintDocument4.DefaultPageSettings.Landscape = false;
				PrintDocument4.Print();
			}

			return;
		}
		//' --------------------------------------------------------------------
		//'                Procedure du plan de débitage des portiques
		//' --------------------------------------------------------------------
		private void Button273_Click(System.Object sender, EventArgs e)
		{
			Panel35.Visible = false;
			object textR273 = global::Microsoft.VisualBasic.Interaction.InputBox("N° de repère de la barre ?", "Visualisation du plan d'une barre", "0", -1, -1);
			try
			{
				Itrip = Conversions.ToInteger(textR273);
				// Text that is not a number raises an exception in the conversion and lands in the
				// catch below, so both a bad entry and an out-of-range bar end the command with
				// the panel restored.
				if (Itrip == 0 | Itrip > TriPex1)
				{
					Panel35.Visible = true;
					return;
				}
			}
			catch (Exception ex1)
			{
				ProjectData.SetProjectError(ex1);
				var erreurlecture1 = ex1;
				Panel35.Visible = true;
				ProjectData.ClearProjectError();
				return;
			}

			// The prompt tells the user that a scale of 0 leaves the scale choice to the program.
			textR273 = global::Microsoft.VisualBasic.Interaction.InputBox("Echelle : Ex. 20 pour 1/20ème ?\n(0 pour laisser faire le programme)", "Echelle du plan (0 pour laisser faire le programme)", "0", -1, -1);
			try
			{
				EchTra = Conversions.ToDouble(textR273);
			}
			catch (Exception ex2)
			{
				ProjectData.SetProjectError(ex2);
				var erreurlecture2 = ex2;
				Panel35.Visible = true;
				ProjectData.ClearProjectError();
				return;
			}

			// TraEnCoul is set to 1 when CheckBox44 is ticked and to 0 otherwise.
			if (CheckBox44.Checked)
				TraEnCoul = 1;
			else
			{
				TraEnCoul = 0;
			}

			// sr273 reruns TriPex96 and then previews PrintDocument5 in landscape at 1500 by 1030.
			sr273();
			Panel35.Visible = true;
		}
		//' --------------------------------------------------------------------
		//'                sous-routine d'apres le 30/09/99
		//' --------------------------------------------------------------------
		private void sr273()
		{
			TriPex96();

			PrintDocument5.DefaultPageSettings.Landscape = true;
			PrintPreviewDialog Aperçu = new PrintPreviewDialog();
			Aperçu.Height = 1030;
			Aperçu.Width = 1500;
			Aperçu.StartPosition = FormStartPosition.Manual;
			Aperçu.Document = PrintDocument5;
			var result = Aperçu.ShowDialog();
		}
		//' --------------------------------------------------------------
		//' Sélection de l'impression du plan de débitage des portiques
		//' --------------------------------------------------------------
		private void Button276_Click(System.Object sender, EventArgs e)
		{
			TriPex96();

			PrintDialog SelIm = new PrintDialog();
			SelIm.Document = PrintDocument5;
			var result = SelIm.ShowDialog();
			if (result == DialogResult.OK)
			{
				// Here the bar number and scale are asked only after the printer dialog returns
				// OK; cancelling the printer dialog skips both prompts.
				object textR273 = global::Microsoft.VisualBasic.Interaction.InputBox("N° de repère de la barre ?", "Visualisation du plan d'une barre", "0", -1, -1);
				try
				{
					Itrip = Conversions.ToInteger(textR273);
					if (Itrip == 0 | Itrip > TriPex1)
					{
						return;
					}
				}
				catch (Exception ex1)
				{
					ProjectData.SetProjectError(ex1);
					var erreurlecture1 = ex1;
					ProjectData.ClearProjectError();
					return;
				}

				textR273 = global::Microsoft.VisualBasic.Interaction.InputBox("Echelle (Ex. 20 pour 1/20ème) ?", "Echelle du plan (0 pour laisser faire le programme)", "0", -1, -1);
				try
				{
					EchTra = Conversions.ToDouble(textR273);
				}
				catch (Exception ex2)
				{
					ProjectData.SetProjectError(ex2);
					var erreurlecture2 = ex2;
					ProjectData.ClearProjectError();
					return;
				}

				if (CheckBox44.Checked)
					TraEnCoul = 1;
				else
				{
					TraEnCoul = 0;
				}
				PrintDocument5.DefaultPageSettings.Landscape = true;
				PrintDocument5.Print();
			}
			return;
		}
		//' --------------------------------------------------------------------
		//'           Procedure Pour retour a la visualisation des portiques
		//' --------------------------------------------------------------------
		private void Button247_Click(System.Object sender, EventArgs e)
		{
			Panel35.Visible = false;
			// Only when Qtra is 1: it is cleared and Pex1 is stepped back by one before regenere
			// runs again.
			if (Qtra == 1)
			{
				Qtra = 0;
				Pex1 = (Pex1 - 1);
				regenere();
			}

			return;
		}
		//' --------------------------------------------------------------------
		//'                procedure du 01/06/1997
		//'        Sauvegarde des infos pour la mise a jour de la quantitatif
		//' --------------------------------------------------------------------
		private void Button269_Click(System.Object sender, EventArgs e)
		{
			SaveFileDialog SaveFileDialog1 = new SaveFileDialog();
			SaveFileDialog1.InitialDirectory = Module1.dossinstal + "\\svgdevis";
			SaveFileDialog1.Filter = "txt files (*.txt)|*.txt|All files (*.*)|*.*";
			SaveFileDialog1.FilterIndex = 1;
			SaveFileDialog1.RestoreDirectory = true;

			if (SaveFileDialog1.ShowDialog() == DialogResult.OK)
			{
				chemindevis = SaveFileDialog1.FileName;
				StreamWriter fic22 = new System.IO.StreamWriter(SaveFileDialog1.FileName);

				// File layout: date, name, town and the first reference, then a 0 line, then the
				// seven columns of every Qta row, one per line. With Qta1 = 3 that gives 5 + 21 =
				// 26 lines.
				fic22.WriteLine(Module1.Tdate1);
				fic22.WriteLine(Module1.Tnom1);
				fic22.WriteLine(Module1.Tville1); //        ' 3 : ville
				fic22.WriteLine(Module1.Tref[1]);

				fic22.WriteLine(0);
				{
					i = 1;
					int tov = Qta1;
					for (i = 1; i <= tov; i++)
					{
						for (j = 1; j <= 7; j++)
						{
							fic22.WriteLine(Qta[i, j]);
						} // j
					} // i
				}
				fic22.Close();
			}

			return;
		}
		private void Button248_Click(System.Object sender, EventArgs e)
		{
			PexTri2();

			PrintDialog SelIm = new PrintDialog();
			SelIm.Document = PrintDocument3;
			var result = SelIm.ShowDialog();
			if (result == DialogResult.OK)
			{
				Page = 1;
				Reprendre = 0;
				Rp = 0;
				PrintDocument3.DefaultPageSettings.Landscape = false;
				PrintDocument3.Print();
				// Button269 becomes usable only after PexTri2 has run and the print was confirmed.
				Button269.Enabled = true;
			}
		}
		private void Button251_Click(System.Object sender, EventArgs e)
		{
			PexTri2();

			Page = 1;
			Reprendre = 0;
			Rp = 0;
			PrintDocument3.DefaultPageSettings.Landscape = false;
			PrintPreviewDialog Aperçu = new PrintPreviewDialog();
			Aperçu.Height = 1030;
			Aperçu.Width = 750;
			Aperçu.StartPosition = FormStartPosition.Manual;
			Aperçu.Document = PrintDocument3;
			var result = Aperçu.ShowDialog();
			// Unlike Button248, this enables saving once the preview closes, whatever the user did
			// in it.
			Button269.Enabled = true;
		}
		//' --------------------------------------------------------------------
		//'           sous-procedure du tri des portiques du 31/01/97
		//' --------------------------------------------------------------------
		private void PexTri2()
		{
			// regenere runs with ListePex at 1 and PexList1 reset to 0; after it returns, PexList1
			// is used as the PexList row count.
			ListePex = 1;
			PexList1 = 0;
			regenere();
			ListePex = 0;

			{
				j = 1;
				int tov1 = PexList1;
				for (j = 1; j <= tov1; j++)
				{
					Ut[j] = 0;
				} // j
			}
			PexT1 = 0;

			{
				j = 1;
				int tov2 = PexList1;
				for (j = 1; j <= tov2; j++)
				{
					// Each row not yet used starts a new PexT group with count 1; the inner loop
					// then adds every other unused row with the same key. Example: if rows 1 and 3
					// match and row 2 differs, PexT1 ends at 2, with PexT[1,7] = 2 and PexT[2,7] =
					// 1.
					if (Ut[j] == 1)
					{ }
					else
					{
						ProfLs = PexList[j, 2];
						HtLs = PexList[j, 4];
						LgLs = PexList[j, 5];
						DenLs = PexList[j, 6];
						GamLs = PexList[j, 7];
						LgHtLs = PexList[j, 9];
						PexTri1();
						Ut[j] = 1;

						{
							jj = 1;
							int tov3 = PexList1;
							for (jj = 1; jj <= tov3; jj++)
							{
								// Rows before j are already marked, because each of them was
								// either grouped earlier or started its own group, so only later
								// rows can join. The key values are compared as exact doubles.
								if (Ut[jj] == 1)
								{ }
								else if (PexList[jj, 2] == ProfLs &
									PexList[jj, 4] == HtLs &
									PexList[jj, 5] == LgLs &
									PexList[jj, 6] == DenLs &
									PexList[jj, 7] == GamLs &
									PexList[jj, 9] == LgHtLs)
								{
									checked
									{
										// PexT1 is a double used as a row counter and is rounded
										// for indexing; the increment runs under overflow
										// checking.
										PexT[(int)Math.Round(PexT1), 7] = PexT[(int)Math.Round(PexT1), 7] + 1;
									}
									Ut[jj] = 1;
								}
							} // jj
						}
					}
				} // j
			}
			// The colour filter is rebuilt after every grouping, so it follows the check boxes as
			// they stand at that moment.
			FiltreCouleur();
		}
		private void FiltreCouleur()
		{
			{
				j = 1;
				do
				{
					// Row j always gets the same colour, and columns 2 and 3 start as "1" before
					// the check boxes below are applied.
					if (j == 1) FiltreLs[j, 1] = "Brun";
					if (j == 2) FiltreLs[j, 1] = "Vert";
					if (j == 3) FiltreLs[j, 1] = "Bleu";
					if (j == 4) FiltreLs[j, 1] = "Gris";
					if (j == 5) FiltreLs[j, 1] = "Jaune";
					if (j == 6) FiltreLs[j, 1] = "Rouge";
					if (j == 7) FiltreLs[j, 1] = "Mauve";
					FiltreLs[j, 2] = Conversions.ToString(1);
					FiltreLs[j, 3] = Conversions.ToString(1);
					FiltreLs[j, 4] = Conversions.ToString(j);
					j = checked(j + 1);
				}
				while (j <= 7);
			}
			// Each colour has two boxes, one for column 2 and one for column 3, for example
			// CheckBox28 and CheckBox34 for row 1. Colour 7 uses CheckBox60 and CheckBox59.
			if (CheckBox28.Checked == false) FiltreLs[1, 2] = Conversions.ToString(0);
			if (CheckBox34.Checked == false) FiltreLs[1, 3] = Conversions.ToString(0);
			if (CheckBox29.Checked == false) FiltreLs[2, 2] = Conversions.ToString(0);
			if (CheckBox35.Checked == false) FiltreLs[2, 3] = Conversions.ToString(0);
			if (CheckBox30.Checked == false) FiltreLs[3, 2] = Conversions.ToString(0);
			if (CheckBox36.Checked == false) FiltreLs[3, 3] = Conversions.ToString(0);
			if (CheckBox31.Checked == false) FiltreLs[4, 2] = Conversions.ToString(0);
			if (CheckBox37.Checked == false) FiltreLs[4, 3] = Conversions.ToString(0);
			if (CheckBox32.Checked == false) FiltreLs[5, 2] = Conversions.ToString(0);
			if (CheckBox38.Checked == false) FiltreLs[5, 3] = Conversions.ToString(0);
			if (CheckBox33.Checked == false) FiltreLs[6, 2] = Conversions.ToString(0);
			if (CheckBox39.Checked == false) FiltreLs[6, 3] = Conversions.ToString(0);
			if (CheckBox60.Checked == false) FiltreLs[7, 2] = Conversions.ToString(0);
			if (CheckBox59.Checked == false) FiltreLs[7, 3] = Conversions.ToString(0);
		}
		//' --------------------------------------------------------------------
		//'           sous-procedure du tri des portiques du 31/01/97
		//' --------------------------------------------------------------------
		private void PexTri1()
		{
			// Appends a new group row taken from the current key fields (ProfLs..LgHtLs); PexTri2
			// sets those fields just before calling this.
			PexT1 = (PexT1 + 1);
			PexT[(int)Math.Round(PexT1), 1] = ProfLs;
			PexT[(int)Math.Round(PexT1), 2] = HtLs;
			PexT[(int)Math.Round(PexT1), 3] = LgLs;
			PexT[(int)Math.Round(PexT1), 4] = DenLs;
			PexT[(int)Math.Round(PexT1), 5] = GamLs;
			PexT[(int)Math.Round(PexT1), 6] = LgHtLs;
			PexT[(int)Math.Round(PexT1), 7] = 1;
		}
		//' --------------------------------------------------------------------
		//'           sous-procedure du tri des portiques du 31/01/97
		//' --------------------------------------------------------------------
		private void TriPex96()
		{
			//' --------------------------------------------------------------------
			//'                       MAXI-MINI
			//' --------------------------------------------------------------------

			{
				i1 = 1;
				int tov = TriPex1;
				for (i1 = 1; i1 <= tov; i1++)
				{
					// The maximum starts at column 18 and the minimum at 0, so the span is never
					// smaller than column 18.
					q = TriPex[i1, 18];
					TriPex[i1, 96] = Math.Round(q, 1);
					Lglistmax = q;
					Lglistmin = 0;
					// q steps 21, 24, ..., 48, a loop variable shared with the field q. Columns
					// 24, 27, 36, 39 and 48 can lower the minimum, while columns 21, 30, 33, 42
					// and 45 can raise the maximum.
					for (q = 21; q <= 48; q += 3)
					{
						if (q == 24 | q == 27 | q == 36 | q == 39 | q == 48)
						{
							// Types 3 and 5 ignore columns 27, 39, 30 and 42, and types 4 and 6
							// ignore columns 36, 48, 33 and 45, so each type reads only its own
							// subset of columns.
							if ((TriPex[i1, 3] == 3 | TriPex[i1, 3] == 5) && (q == 27 | q == 39))
								continue;
							if ((TriPex[i1, 3] == 4 | TriPex[i1, 3] == 6) && (q == 36 | q == 48))
								continue;
							if (TriPex[i1, checked((int)Math.Round(q))] < Lglistmin)
								Lglistmin = TriPex[i1, checked((int)Math.Round(q))];
						}
						else
						{
							if ((TriPex[i1, 3] == 3 | TriPex[i1, 3] == 5) && (q == 30 | q == 42))
								continue;
							if ((TriPex[i1, 3] == 4 | TriPex[i1, 3] == 6) && (q == 33 | q == 45))
								continue;
							if (TriPex[i1, checked((int)Math.Round(q))] > Lglistmax)
								Lglistmax = TriPex[i1, checked((int)Math.Round(q))];
						}
					} // q

					// Type 9 also scans columns 55-76: columns 55, 61, 67 and 73 can lower the
					// minimum, and columns 58, 64, 70 and 76 can raise the maximum.
					if (TriPex[i1, 3] == 9)
					{
						for (q = 55; q <= 76; q += 3)
						{
							if (q == 55 | q == 61 | q == 67 | q == 73)
							{
								if (TriPex[i1, checked((int)Math.Round(q))] < Lglistmin)
									Lglistmin = TriPex[i1, checked((int)Math.Round(q))];
							}
							else if (TriPex[i1, checked((int)Math.Round(q))] > Lglistmax)
								Lglistmax = TriPex[i1, checked((int)Math.Round(q))];
						} // q
					}
					// Example: with column 18 = 5, column 21 = 6.2, column 24 = -0.5 and all other
					// columns 0 for type 1, the maximum is 6.2 and the minimum -0.5, so column 96
					// becomes 6.7.
					TriPex[i1, 96] = Math.Round(Lglistmax - Lglistmin, 1);
				} // i1
			}
		}
	}
}
