/*
 * Keeps the table of load cases and walks the user through loading them. Extra cases are placed in
 * category Ncat of Cs (case numbers) and Csdo (codes), at most 12 slots per category, with Ncc as
 * the running case number and q as the slot index. Button338_Click then turns these slots into the
 * ordered list Ccdo and opens a loading dialog or starts manual distribution. NomCasCharges turns
 * the current code into a label. Button339_Click steps through the cases or ends the process, and
 * the crane buttons read the crane values before a node is picked.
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
		/// rech holds the current click mode of the drawing; manual distribution saves the old mode
		/// in rechsos and sets 12, finishing sets 8.
		/// </summary>
		private int rech;
		private int rechsos;
		private int Qec1;
		private string Ventdo;
		private int AutoCharges;
		/// <summary>
		/// Rows 1 to NaccuN hold accumulated-snow loads, and their columns 2 to 6 are copied into
		/// CH1 by Button339_Click.
		/// </summary>
		private double[,] AccuN;
		private double ChargesFini;
		private double RajManu;
		private double FaireManu;
		private double DivCat;
		private int AutoVent;
		private int NaccuN;
		private int NeigeAccu;
		private string NomCcDo;

		private void Button346_Click(object sender, EventArgs e)
		{
			// Both branches stop at slot 12, so the second dimension of Cs and Csdo must be at
			// least 12, matching the scan in Button338_Click.
			if (TypCal == 2)
			{
				if (q == 12.0)
					return;
			}
			else if (q == 12.0)
			{
				return;
			}

			// DivCat numbers only the extra cases, so the third one added is named Divers3
			// whatever its case number.
			Ncc += 1;
			q++;
			DivCat++;
			Cs[Ncat, (int)Math.Round(q)] = Ncc;
			Csdo[Ncat, (int)Math.Round(q)] = "Divers" + Conversions.ToString(DivCat);
			RichTextBox4.Text = RichTextBox4.Text + " - Cc" + Conversions.ToString(Ncc) + "  " + Csdo[Ncat, (int)Math.Round(q)] + "\r";
			// The caret is moved to the end so the line just added stays visible.
			RichTextBox4.Focus();
			RichTextBox4.SelectionStart = RichTextBox4.TextLength;
			RichTextBox4.ScrollToCaret();
		}

		private void Button345_Click(object sender, EventArgs e)
		{
			if (TypCal == 2)
			{
				if (q == 12.0)
					return;
			}
			else if (q == 12.0)
			{
				return;
			}

			if (Module1.SismiqEnCours == 1)
			{
				Ncc += 1;
				q++;
				Cs[Ncat, (int)Math.Round(q)] = Ncc;
				Csdo[Ncat, (int)Math.Round(q)] = "PontSis";
				RichTextBox4.Text = RichTextBox4.Text + " - Cc" + Conversions.ToString(Ncc) + "  " + Csdo[Ncat, (int)Math.Round(q)] + " - PONT chargé pour sismique\r";
			}
			else
			{
				// Without seismic, four crane cases are added at once, so q must be 8 or less:
				// from q 8 they take slots 9 to 12.
				if (q > 8.0)
					return;
				Ncc += 1;
				q++;
				Cs[Ncat, (int)Math.Round(q)] = Ncc;
				Csdo[Ncat, (int)Math.Round(q)] = "Pont>CG";
				RichTextBox4.Text = RichTextBox4.Text + " - Cc" + Conversions.ToString(Ncc) + "  " + Csdo[Ncat, (int)Math.Round(q)] + " - Chariot à gauche vers droite\r";
				Ncc += 1;
				q++;
				Cs[Ncat, (int)Math.Round(q)] = Ncc;
				Csdo[Ncat, (int)Math.Round(q)] = "Pont>CD";
				RichTextBox4.Text = RichTextBox4.Text + " - Cc" + Conversions.ToString(Ncc) + "  " + Csdo[Ncat, (int)Math.Round(q)] + " - Chariot à droite vers droite\r";
				Ncc += 1;
				q++;
				Cs[Ncat, (int)Math.Round(q)] = Ncc;
				Csdo[Ncat, (int)Math.Round(q)] = "Pont<CG";
				RichTextBox4.Text = RichTextBox4.Text + " - Cc" + Conversions.ToString(Ncc) + "  " + Csdo[Ncat, (int)Math.Round(q)] + " - Chariot à gauche vers gauche\r";
				Ncc += 1;
				q++;
				Cs[Ncat, (int)Math.Round(q)] = Ncc;
				Csdo[Ncat, (int)Math.Round(q)] = "Pont<CD";
				RichTextBox4.Text = RichTextBox4.Text + " - Cc" + Conversions.ToString(Ncc) + "  " + Csdo[Ncat, (int)Math.Round(q)] + " - Chariot à droite vers gauche\r";
			}

			RichTextBox4.Focus();
			RichTextBox4.SelectionStart = RichTextBox4.TextLength;
			RichTextBox4.ScrollToCaret();
		}

		private void Button338_Click(object sender, EventArgs e)
		{
			// C1i takes the total number of cases, and C4i, the count of load records in CH1,
			// starts again at zero.
			C1i = Ncc;
			C4i = 0;
			q = 1.0;

			bool trouve;
			// Ccdo is rebuilt in case-number order: each pass scans Cs for the value q, copies its
			// code and starts over for q+1. The loop ends at the first missing number, so with
			// cases 1, 2 and 4 only Ccdo[1] and Ccdo[2] are filled.
			do
			{
				trouve = false;
				i = 1;
				do
				{
					j = 1;
					do
					{
						if (Cs[i, j] == q)
						{
							Ccdo[(int)Math.Round(q)] = Csdo[i, j];
							q++;
							trouve = true;
							// This break leaves only the slot loop; trouve then ends the category
							// loop so the scan restarts from category 1.
							break;
						}
						j++;
					}
					while (j <= 12);
					if (trouve)
						break;
					i++;
				}
				while (i <= 10);
			}
			while (trouve);

			Panel47.Visible = false;
			if (TypCal == 1)
			{
				My.MyProject.Forms.Charges.ShowDialog();
				// Mono raises no Activated on the owner when a dialog closes: its result is taken here.
				Form1_activate(this, EventArgs.Empty);
				return;
			}
			else if (TypCal == 2)
			{
				if ((Module1.SismiqEnCours == 0) | (Module1.SismiqEnCours == 1))
				{
					My.MyProject.Forms.ChargesEC.ShowDialog();
					Form1_activate(this, EventArgs.Empty);
					return;
				}
				else if (Module1.SismiqEnCours == 2)
				{
					// Seismic mode 2 skips the dialog and starts manual distribution at case 1
					// directly on the drawing, with the case name shown but locked.
					Module1.ChargesFait = 0;
					ChaFait = 0;
					Ncc = 1;
					QC4 = 0;
					C4i = 0;
					AutoCharges = 1;
					RajManu = 1.0;
					FaireManu = 1.0;
					Label240.Text = "Distribution des CHARGES Eurocodes";
					rechsos = rech;
					rech = 12;
					PictureBox1.Cursor = new Cursor("Cur12.cur");
					Label190.Text = "Cas de charges N° " + Conversions.ToString(Ncc);
					TextBox17.Text = Ccdo[Ncc];
					Label227.Visible = false;
					TextBox17.Enabled = false;
					Label192.Visible = false;
					NumericUpDown74.Visible = false;
					Label193.Visible = false;
					Button296.Visible = false;
					Button294.Enabled = true;
					Panel39.Visible = true;
					NomCasCharges();
					Label302.Text = NomCcDo;
					return;
				}
			}
		}

		private void Button442_Click(object sender, EventArgs e)
		{
			PictureBox68.Visible = false;
			Panel47.Visible = false;
			Panel46.Visible = true;
		}

		/// <summary>
		/// The comparisons are binary, so case and padding must match exactly, as in the two
		/// trailing spaces of "NEIGE  ".
		/// </summary>
		private void NomCasCharges()
		{
			if (Ncc == 0)
				NomCcDo = "";
			else if (Operators.CompareString(Ccdo[Ncc], "PERMAN.", false) == 0)
				NomCcDo = "Charges permanentes";
			else if (Operators.CompareString(Ccdo[Ncc], "Sismiq.", false) == 0)
				NomCcDo = "Charges sismiques";
			else if (Operators.CompareString(Ccdo[Ncc], "NEIGE  ", false) == 0)
				NomCcDo = "Neige normale";
			else if (Operators.CompareString(Ccdo[Ncc], "NGaccu1", false) == 0)
				NomCcDo = "Neige accumulée";
			else if (Operators.CompareString(Ccdo[Ncc], "NGaccu2", false) == 0)
				NomCcDo = "Neige accumulée";
			else if (Operators.CompareString(Ccdo[Ncc], "NGaccu3", false) == 0)
				NomCcDo = "Neige accumulée";
			else if (Operators.CompareString(Ccdo[Ncc], "N1vers.", false) == 0)
				NomCcDo = "Neige normale";
			else if (Operators.CompareString(Ccdo[Ncc], "N1verAc", false) == 0)
				NomCcDo = "Neige normale + l'acrotère";
			else if (Operators.CompareString(Ccdo[Ncc], "N2vers.", false) == 0)
				NomCcDo = "Neige normale";
			else if (Operators.CompareString(Ccdo[Ncc], "N2verVg", false) == 0)
				NomCcDo = "Neige normale + vent à gauche";
			else if (Operators.CompareString(Ccdo[Ncc], "N2verVd", false) == 0)
				NomCcDo = "Neige normale + vent à droite";
			else if (Operators.CompareString(Ccdo[Ncc], "N2verAc", false) == 0)
				NomCcDo = "Neige normale + 2 acrotères";
			else if (Operators.CompareString(Ccdo[Ncc], "NMvers.", false) == 0)
				NomCcDo = "Neige normale";
			else if (Operators.CompareString(Ccdo[Ncc], "NMverAn", false) == 0)
				NomCcDo = "Neige normale + accumulation noue";
			else if (Operators.CompareString(Ccdo[Ncc], "NMvAnAc", false) == 0)
				NomCcDo = "Neige normale + accumulation noue + acrotères";
			else if (Operators.CompareString(Ccdo[Ncc], "VG.ouv.", false) == 0)
				NomCcDo = "Bâtiment ouvert - Vent à gauche";
			else if (Operators.CompareString(Ccdo[Ncc], "VD.ouv.", false) == 0)
				NomCcDo = "Bâtiment ouvert - Vent à droite";
			else if (Operators.CompareString(Ccdo[Ncc], "VG.depr", false) == 0)
				NomCcDo = "Vent gauche dépression intérieure";
			else if (Operators.CompareString(Ccdo[Ncc], "VG.surp", false) == 0)
				NomCcDo = "Vent gauche surpression intérieure";
			else if (Operators.CompareString(Ccdo[Ncc], "VD.depr", false) == 0)
				NomCcDo = "Vent droite dépression intérieure";
			else if (Operators.CompareString(Ccdo[Ncc], "VD.surp", false) == 0)
				NomCcDo = "Vent droite surpression intérieure";
			else if (Operators.CompareString(Ccdo[Ncc], "VG2depr", false) == 0)
				NomCcDo = "Autre vent gauche dépress. intérieure";
			else if (Operators.CompareString(Ccdo[Ncc], "VG2surp", false) == 0)
				NomCcDo = "Autre vent gauche surpress. intérieure";
			else if (Operators.CompareString(Ccdo[Ncc], "VD2depr", false) == 0)
				NomCcDo = "Autre vent droite dépress. intérieure";
			else if (Operators.CompareString(Ccdo[Ncc], "VD2surp", false) == 0)
				NomCcDo = "Autre vent droite surpress. intérieure";
			else if (Operators.CompareString(Ccdo[Ncc], "VP.depr", false) == 0)
				NomCcDo = "Vent pignon dépression intérieure";
			else if (Operators.CompareString(Ccdo[Ncc], "VP.surp", false) == 0)
				NomCcDo = "Vent pignon surpression intérieure";
			else if (Operators.CompareString(Ccdo[Ncc], "Pont>CG", false) == 0)
				NomCcDo = "Chariot à gauche vers la droite";
			else if (Operators.CompareString(Ccdo[Ncc], "Pont>CD", false) == 0)
				NomCcDo = "Chariot à droite vers la droite";
			else if (Operators.CompareString(Ccdo[Ncc], "Pont<CG", false) == 0)
				NomCcDo = "Chariot à gauche vers la gauche";
			else if (Operators.CompareString(Ccdo[Ncc], "Pont<CD", false) == 0)
				NomCcDo = " Chariot à droite vers la gauche";
			else
			{
				// Any other non-empty code beginning with "Ve" is a wind case entered by hand;
				// every other code gives an empty name.
				if (Operators.CompareString(Ccdo[Ncc], "", false) != 0)
				{
					if (Operators.CompareString(Conversions.ToString(Ccdo[Ncc][0]) + Conversions.ToString(Ccdo[Ncc][1]), "Ve", false) == 0)
					{
						NomCcDo = " Vent manuel";
						return;
					}
				}

				NomCcDo = "";
			}
		}

		private void Button339_Click(object sender, EventArgs e)
		{
			PictureBox68.Visible = false;
			Panel58.Visible = false;
			Panel48.Visible = true;

			// ChargesFini means every case has been handled, so the click mode, the buttons for
			// the calculation type, Ncc and the wind state are reset before ChaFait is set.
			if (ChargesFini == 1.0)
			{
				rech = 8;
				PictureBox1.Cursor = new Cursor("Reticule1.cur");
				ChargesFini = 0.0;
				AutoVent = 0;
				Panel48.Visible = false;
				GroupBox96.Visible = false;
				// TypCal 0, 1 and 2 each choose which of Button316, Button317 and Button319 are
				// enabled; Button295 is enabled in all three.
				if (TypCal == 0)
				{
					Button316.Enabled = true;
					Button317.Enabled = false;
					Button319.Enabled = false;
					Button295.Enabled = true;
				}
				if (TypCal == 1)
				{
					Button316.Enabled = true;
					Button317.Enabled = true;
					Button319.Enabled = false;
					Button295.Enabled = true;
				}
				if (TypCal == 2)
				{
					Button316.Enabled = false;
					Button317.Enabled = false;
					Button319.Enabled = true;
					Button295.Enabled = true;
				}
				Panel41.Size = new Size(248, 160);
				Panel41.Visible = true;
				Ncc = 0;
				Qec1 = 0;
				Ventdo = "";
				regenere();
				StatusBarPanel3.Text = "";
				ChaFait = 1;
				MSJfait();
				return;
			}
			else
			{
				// A crane group starts at Pont>CG and covers the four cases Ncc to Ncc+3 loaded
				// together through Panel52, so case 5 gives cases 5 to 8.
				if (Operators.CompareString(Ccdo[Ncc], "Pont>CG", false) == 0)
				{
					Panel48.Visible = false;
					Panel52.Visible = true;
					Label245.Text = "Chargement automatique PONT des cas " + Conversions.ToString(Ncc) + " à " + Conversions.ToString(Ncc + 3);
					GroupBox107.Enabled = false;
				}
				else
				{
					// With NeigeAccu 3, reaching case 3 copies the accumulated-snow rows into case
					// 3, then into case 4 if Cs[2,3] is set and into case 5 if Cs[2,4] is set, and
					// Ncc moves past each case filled.
					if (NeigeAccu == 3)
					{
						if (Ncc == 3)
						{
							j = 1;
							int num = NaccuN;
							while (j <= num)
							{
								// Each CH1 record takes six slots from C4i*6+1: the case number,
								// then AccuN columns 2 to 6. With C4i at 2 the record fills
								// CH1[13] to CH1[18].
								CH1[C4i * 6 + 1] = Ncc;
								CH1[C4i * 6 + 2] = AccuN[j, 2];
								CH1[C4i * 6 + 3] = AccuN[j, 3];
								CH1[C4i * 6 + 4] = AccuN[j, 4];
								CH1[C4i * 6 + 5] = AccuN[j, 5];
								CH1[C4i * 6 + 6] = AccuN[j, 6];
								C4i++;
								j++;
							}
							Ncc++;
							if (Cs[2, 3] != 0.0)
							{
								j = 1;
								int num2 = NaccuN;
								while (j <= num2)
								{
									CH1[C4i * 6 + 1] = Ncc;
									CH1[C4i * 6 + 2] = AccuN[j, 2];
									CH1[C4i * 6 + 3] = AccuN[j, 3];
									CH1[C4i * 6 + 4] = AccuN[j, 4];
									CH1[C4i * 6 + 5] = AccuN[j, 5];
									CH1[C4i * 6 + 6] = AccuN[j, 6];
									C4i++;
									j++;
								}
								Ncc++;
								if (Cs[2, 4] != 0.0)
								{
									j = 1;
									int num3 = NaccuN;
									while (j <= num3)
									{
										CH1[C4i * 6 + 1] = Ncc;
										CH1[C4i * 6 + 2] = AccuN[j, 2];
										CH1[C4i * 6 + 3] = AccuN[j, 3];
										CH1[C4i * 6 + 4] = AccuN[j, 4];
										CH1[C4i * 6 + 5] = AccuN[j, 5];
										CH1[C4i * 6 + 6] = AccuN[j, 6];
										C4i++;
										j++;
									}
									Ncc++;
								}
							}
							// Caption and label are refreshed because Ncc has moved past the snow
							// cases just filled.
							Button339.Text = " Passe au Cc N° " + Conversions.ToString(Ncc) + " - " + Ccdo[Ncc];
							NomCasCharges();
							Label301.Text = NomCcDo;
						}
					}

					PictureBox1.Cursor = new Cursor("Cur12.cur");
					B339();
				}
				return;
			}
		}

		private void Button378_Click(object sender, EventArgs e)
		{
			// Leaving the crane panel clears Ventdo, redraws, and continues through B339 as for
			// any other case.
			Ventdo = "";
			regenere();
			Panel52.Visible = false;
			Panel48.Visible = true;
			B339();
		}

		private void Button377_Click(object sender, EventArgs e)
		{
			// Panel52 stays open while GroupBox107 is enabled for typing the crane values, with
			// the first field selected.
			Ventdo = "";
			regenere();
			GroupBox107.Enabled = true;
			NumericUpDown101.Focus();
			NumericUpDown101.Select(0, 20);
		}

		private void Button376_Click(object sender, EventArgs e)
		{
			// Pontvmini is read from NumericUpDown104 and Ponthmini from NumericUpDown103, so the
			// controls are not in number order.
			Pontvmaxi = Conversions.ToDouble(NumericUpDown101.Value);
			Ponthmaxi = Conversions.ToDouble(NumericUpDown102.Value);
			Pontvmini = Conversions.ToDouble(NumericUpDown104.Value);
			Ponthmini = Conversions.ToDouble(NumericUpDown103.Value);
			Panel52.Visible = false;
			// TypModif PONTAUTO and the status prompt ask for the node at the end of the left
			// console before Question is called.
			TypModif = "PONTAUTO";
			StatusBarPanel1.Text = " Cliquer NOEUD sur EXTREMITE de CONSOLE GAUCHE ...";
			Question();
		}
	}
}
