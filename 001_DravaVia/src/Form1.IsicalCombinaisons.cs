/*
 * Drives the load-combination step after the load cases are entered. It closes the load-case step,
 * then builds combinations in one of four ways: by default, automatically, by Eurocode psi rules,
 * or by hand. Every path writes the same shared form state: CB1 holds one row per combination
 * element (column 1 combination number, column 2 load case number, column 3 factor), CbE holds a
 * psi per row or -1, C2i counts combinations and C5i counts rows. Reactu_combi rebuilds the text
 * listing from these arrays, and each finishing path sets CombiFait, then calls MSJfait and
 * stockeisical. Manual entry runs Button316, then Enter in NumericUpDown95 and NumericUpDown96 for
 * each element, then Button318 for each new combination.
 */
using System;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Drawing;
using System.Windows.Forms;
using DravaVia.My;
using DravaVia.My.Resources;

namespace DravaVia
{
	public partial class Form1 : System.Windows.Forms.Form
	{
		/// <summary>
		/// Closes the load-case step in one of three modes. SismiqEnCours 4 builds a fixed single
		/// combination and returns. AutoCharges 1 steps Ncc through the cases one at a time.
		/// Otherwise the current case is named and the combination stage is opened.
		/// </summary>
		private void Button294_Click(object sender, System.EventArgs e)
		{
			Button410.Enabled = true;
			Button411.Enabled = true;
			Button412.Enabled = true;
			// _pi_ .Cs, Csdo, Ccdo  défini par les CasCharge  
			// .CB1, CbE défini par les combinaisons
			if (Module1.SismiqEnCours == 4)
			{
				Panel39.Visible = false;
				Ncc = 0;
				ChaFait = 1;
				// traitement pour isical...
				C2i = 1;
				C5i = 1;
				// Clears all 10000 rows of the combination table; a CbE of -1 marks a row with no
				// psi. The same clearing loop appears in every path that rebuilds the table.
				for (j = 1; j <= 10000; j += 1)
				{
					for (jj = 1; jj <= 3; jj += 1)
					{
						CB1[j, jj] = 0;
					}
					CbE[j] = -1;
				}
				for (i = 1; i <= 10; i += 1)
				{
					CatPsi[i, 1] = -1;
					CatPsi[i, 2] = -1;
				}
				// The only combination is row 1: combination 1, load case 1, factor 1.5. This
				// matches C2i = C5i = 1 above.
				CB1[1, 1] = 1;
				CB1[1, 2] = 1;
				CB1[1, 3] = 1.5;
				CombiFait = 1;
				MSJfait();
				stockeisical();
				Button298.Enabled = true;
				Button280.Visible = false;
				IlyaDesModifs = 1;
				NumericUpDown93.Maximum = C1i;
				NumericUpDown93.Value = C1i;
				GroupBox94.Enabled = false;
				Label229.Text = "EUROCODE";
				NumericUpDown98.Value = 100;
				RadioButton111.Checked = true;
				Label228.Text = "Calcul N° " + Conversions.ToString(Isical);
				TextBox18.Text = Module1.Hypodo[1];
				Panel43.Visible = true;
				LgIsiHT = 0;
				HtIsiHT = 0;
				// LgIsiHT and HtIsiHT become the largest first-column and second-column values of
				// NN2d over its N1i rows. Both start at 0, so negative values never replace them.
				for (j = 1; j <= N1i; j += 1)
				{
					if (NN2d[j, 1] > LgIsiHT)
						LgIsiHT = NN2d[j, 1];
					if (NN2d[j, 2] > HtIsiHT)
						HtIsiHT = NN2d[j, 2];
				}
				TypAffi = 0;
				regenere();
				return;
			} // fin module1.sismiq=4
			if (AutoCharges == 1)
			{
				Panel39.Visible = false;
				Panel48.Visible = true;
				if (FaireManu == 1)
				{
					TypModif = "";
					StatusBarPanel1.Text = "";
					StatusBarPanel2.Text = "";
					// After the last case C1i, Ncc is pushed to C1i + 1 and ChargesFini is set, so
					// the button leads on to combinations. The redo and add buttons still name
					// case Ncc - 1, the one just done. Example: C1i = 3 and Ncc = 3 gives Ncc = 4,
					// and the buttons read "Cc N° 3".
					if (Ncc == C1i)
					{
						Panel58.Visible = false;
						Panel48.Visible = true;
						Button339.Text = "FIN... passe aux combinaisons";
						Label301.Text = "";
						ChargesFini = 1;
						Ncc += 1;
						Button348.Text = "Refaire Cc N° " + Conversions.ToString(Ncc - 1);
						Button349.Text = "Rajoute charges au Cc N° " + Conversions.ToString(Ncc - 1);
						GroupBox104.Enabled = true;
					}
					else
					{
						Ncc += 1;
						Button339.Text = " Passe au Cc N° " + Conversions.ToString(Ncc) + " - " + Ccdo[Ncc];
						NomCasCharges();
						Label301.Text = NomCcDo;
						Panel58.Visible = false;
						Panel48.Visible = true;
						GroupBox104.Enabled = true;
						Button348.Text = "Refaire Cc N° " + Conversions.ToString(Ncc - 1);
						Button349.Text = "Rajoute charges au Cc N° " + Conversions.ToString(Ncc - 1);
						Button348.Enabled = true;
						Button349.Enabled = true;
						// The help image is shown only when the case just left is named exactly
						// "PERMAN." (case-sensitive compare).
						if (Operators.CompareString(Ccdo[Ncc - 1], "PERMAN.", false) == 0)
						{
							AideDO = "EIsical_PermaSupp.bmp";
							Aide();
						}
					}
				}
				else
				{
					Ncc += 1;
				}
				// Both flags are cleared on every AutoCharges pass, whichever branch ran.
				RajManu = 0;
				FaireManu = 0;
			}
			else
			{
				// Confirmation is asked only while ChaFait is 0; once it is 1, the step closes
				// without asking.
				if (ChaFait == 0)
				{
					Reponse = Interaction.MsgBox("CONFIRMER la FIN des CAS de CHARGES : ", MsgBoxStyle.YesNo, "CAS de CHARGES :");
					if (Reponse == MsgBoxResult.No)
					{
						return;
					}
				}
				// A name of "?" gets a generated label, for example Ncc = 2 gives "CC 2".
				if (Operators.CompareString(TextBox17.Text, "?", false) == 0)
					Ccdo[Ncc] = "CC " + Conversions.ToString(Ncc);
				else
				{
					Ccdo[Ncc] = TextBox17.Text;
				}
				ChaFait = 1;
				MSJfait();
				Panel39.Visible = false;
				Ncc = 0;
				regenere();
				// Existing combinations are kept and stored again. Otherwise the chooser panel
				// opens with only the default (Button295) and manual (Button316) choices enabled.
				if (CombiFait == 1)
				{
					Panel43.Visible = true;
					NumericUpDown93.Focus();
					NumericUpDown93.Select(0, 10);
					stockeisical();
				}
				else
				{
					Panel37.Visible = false;
					GroupBox96.Visible = false;
					Button317.Enabled = false;
					Button319.Enabled = false;
					Button316.Enabled = true;
					Button295.Enabled = true;
					Panel41.Size = new Size(248, 160);
					Panel41.Visible = true;
				}
			}
		}

		/// <summary>
		/// Asks before discarding. On Yes it reopens the chooser and enables the automatic button
		/// that matches TypCal: Button317 for 1, Button319 for 2, none for 0. It also clears
		/// CombiFait. The CB1 rows are left untouched, so Button316 can still offer to complete
		/// them.
		/// </summary>
		private void Button321_Click(object sender, System.EventArgs e)
		{
			Reponse = Interaction.MsgBox("(" + Conversions.ToString(C2i) + " cb - " + Conversions.ToString(C5i) + " élé) : REFAIRE les COMBINAISONS ? (ou compléments manuels) ", MsgBoxStyle.YesNo, "COMBINAISONS des CAS de CHARGES :");
			if (Reponse == MsgBoxResult.No)
			{
				return;
			}
			Panel43.Visible = false;
			GroupBox96.Visible = false;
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
				Button316.Enabled = true;
				Button317.Enabled = false;
				Button319.Enabled = true;
				Button295.Enabled = true;
			}
			Panel41.Size = new Size(248, 160);
			Label303.Text = "/" + Conversions.ToString(C1i);
			Panel41.Visible = true;
			CombiFait = 0;
			MSJfait();
			StatusBarPanel3.Text = "";
		}

		/// <summary>
		/// Default combinations: each load case becomes its own combination with factor 1. Example:
		/// C1i = 3 gives rows (1,1,1), (2,2,1), (3,3,1) and C2i = C5i = 3.
		/// </summary>
		private void Button295_Click(object sender, System.EventArgs e)
		{
			AutoCharges = 0;
			for (j = 1; j <= 10000; j += 1)
			{
				for (jj = 1; jj <= 3; jj += 1)
				{
					CB1[j, jj] = 0;
				}
				CbE[j] = -1;
			}

			Interaction.MsgBox("PAR DEFAUT ---> Chaque cas de charges étudié séparemment avec une pondération de 1", MsgBoxStyle.OkOnly, "Dorvivel");
			CombiFait = 1;
			C2i = C1i;
			C5i = C1i;
			for (i = 1; i <= C5i; i += 1)
			{
				CB1[i, 1] = i;
				CB1[i, 2] = i;
				CB1[i, 3] = 1;
			}
			MSJfait();
			stockeisical();
			Panel41.Visible = false;
			Panel37.Visible = true;
			Button298.Enabled = true;
			Button280.Visible = false;
		}

		// Automatique
		private void Button317_Click(object sender, System.EventArgs e)
		{
			C2i = 0;
			C5i = 0;
			for (j = 1; j <= 10000; j += 1)
			{
				for (jj = 1; jj <= 3; jj += 1)
				{
					CB1[j, jj] = 0;
				}
				CbE[j] = -1;
			}
			AutoCharges = 0;
			// Cext is read with Val, so text without a leading number gives 0. NeigeAccu becomes 3
			// only when case 3 is named exactly "NGaccu1". Both are set before Combi_auto1 runs.
			Cext = Conversion.Val(Module1.Hypodo[23]);
			if (Operators.CompareString(Ccdo[3], "NGaccu1", false) == 0)
				NeigeAccu = 3;
			else
			{
				NeigeAccu = 0;
			}
			Combi_auto1();

			// On No the generated set is final. On Yes the set is listed and the manual panel
			// opens, with the spinners disabled until Button318 starts a new combination.
			Reponse = Interaction.MsgBox(Conversions.ToString(C2i) + " combinaisons ----> VOIR ou RAJOUTER DES COMBINAISONS MANUELLES ? ", MsgBoxStyle.YesNo, "COMBINAISONS des CAS de CHARGES :");
			if (Reponse == MsgBoxResult.No)
			{
				CombiFait = 1;
				MSJfait();
				stockeisical();
				Panel41.Visible = false;
				Panel37.Visible = true;
				Button298.Enabled = true;
				Button280.Visible = false;
				return;
			}
			NumericUpDown95.Maximum = C1i;
			NumericUpDown95.Value = 1;
			NumericUpDown96.Value = 1;
			NumericUpDown95.Enabled = false;
			NumericUpDown96.Enabled = false;
			Panel41.Size = new Size(248, 448);
			Label304.Text = "";
			GroupBox96.Visible = true;
			Reactu_combi();
		}

		/// <summary>
		/// Rebuilds the listing from scratch. For each combination 1..C2i it scans every row
		/// 1..C5i, so rows need not be grouped by combination. The format follows TypCal: 0 shows
		/// only numbers, 1 adds the case name, and 2 also adds Psi when CbE is not -1. Case numbers
		/// are stored as doubles and rounded to index Ccdo.
		/// </summary>
		private void Reactu_combi()
		{
			RichTextBox3.Text = "";
			for (i = 1; i <= C2i; i += 1)
			{
				RichTextBox3.Text = RichTextBox3.Text + "CB N° " + Conversions.ToString(i) + "\r";
				for (j = 1; j <= C5i; j += 1)
				{
					if (CB1[j, 1] == i)
					{
						if (TypCal == 0)
						{
							RichTextBox3.Text = RichTextBox3.Text + "   - CC " + Conversions.ToString(CB1[j, 2]) + "  x " + Conversions.ToString(CB1[j, 3]) + "\r";
						}
						if (TypCal == 1)
						{
							RichTextBox3.Text = RichTextBox3.Text + "  " + Conversions.ToString(CB1[j, 2]) + " " + Ccdo[(int)Math.Round(CB1[j, 2])] + " x " + Conversions.ToString(CB1[j, 3]) + "\r";
						}
						if (TypCal == 2)
						{
							if (CbE[j] == -1)
							{
								RichTextBox3.Text = RichTextBox3.Text + "  " + Conversions.ToString(CB1[j, 2]) + " " + Ccdo[(int)Math.Round(CB1[j, 2])] + " x " + Conversions.ToString(CB1[j, 3]) + "\r";
							}
							else
							{
								RichTextBox3.Text = RichTextBox3.Text + "  " + Conversions.ToString(CB1[j, 2]) + " " + Ccdo[(int)Math.Round(CB1[j, 2])] + " x " + Conversions.ToString(CB1[j, 3]) + "  Psi " + Conversions.ToString(CbE[j]) + "\r";
							}
						}

					}
				}
			}
			// Moves the caret to the end so the latest combination stays in view.
			RichTextBox3.Focus();
			RichTextBox3.SelectionStart = RichTextBox3.TextLength;
			RichTextBox3.ScrollToCaret();
			Label230.Text = "";
		}

		/// <summary>
		/// Eurocode-style automatic combinations. It derives psi0 and psi2 for each load category,
		/// copies them onto each load case through CcPsi, then generates combinations with the
		/// seismic or non-seismic routine.
		/// </summary>
		private void Button319_Click(object sender, System.EventArgs e)
		{
			C2i = 0;
			C5i = 0;
			for (j = 1; j <= 10000; j += 1)
			{
				for (jj = 1; jj <= 3; jj += 1)
				{
					CB1[j, jj] = 0;
				}
				CbE[j] = -1;
			}
			AutoCharges = 0;

			for (i = 1; i <= 10; i += 1)
			{
				CatPsi[i, 1] = -1;
				CatPsi[i, 2] = -1;
			}

			// Categories 2 to 10 that have a first case (Cs[i,1] not 0) get psi values chosen by
			// the first letter of their name. Category 1 and names starting with "S" keep -1.
			for (i = 2; i <= 10; i += 1)
			{
				if (Cs[i, 1] != 0)
				{
					if (Operators.CompareString(Conversions.ToString(Csdo[i, 1][0]), "N", false) == 0 | Operators.CompareString(Conversions.ToString(Csdo[i, 1][0]), "V", false) == 0)
					{
						if (Operators.CompareString(Conversions.ToString(Csdo[i, 1][0]), "N", false) == 0)
						{
							// The threshold reads hypothesis 19 with Val: 1000 or less gives 0.5 /
							// 0, above gives 0.7 / 0.2.
							if (Conversion.Val(Module1.Hypodo[19]) <= 1000)
							{
								CatPsi[i, 1] = 0.5;
								CatPsi[i, 2] = 0;
							}
							else
							{
								CatPsi[i, 1] = 0.7;
								CatPsi[i, 2] = 0.2;
							}
						}
						if (Operators.CompareString(Conversions.ToString(Csdo[i, 1][0]), "V", false) == 0)
						{
							CatPsi[i, 1] = 0.6;
							CatPsi[i, 2] = 0;
						}
					}
					else
					{
						if (Operators.CompareString(Conversions.ToString(Csdo[i, 1][0]), "S", false) != 0)
						{
							Qdo = "Catégorie n° " + Conversions.ToString(i) + " CC. " + Csdo[i, 1];
							// The 0.7 / 0.6 values are overwritten in every branch below. A "PL"
							// or "Pl" prefix gives 0.7 / 0.3 with a help image, "Po" gives 1 / 0.8
							// with a help image, and anything else gives 1 / 0.8. psi0psi2 runs
							// after these values are set, and psi0 and psi2 as they stand after
							// that call are what get stored.
							psi0 = 0.7;
							psi2 = 0.6;
							if (Operators.CompareString(Conversions.ToString(Csdo[i, 1][0]) + Conversions.ToString(Csdo[i, 1][1]), "PL", false) == 0 | Operators.CompareString(Conversions.ToString(Csdo[i, 1][0]) + Conversions.ToString(Csdo[i, 1][1]), "Pl", false) == 0)
							{
								AideDO = "Aide_isical_psiPlanchers.bmp";
								Aide();
								psi0 = 0.7;
								psi2 = 0.3;
								psi0psi2();
							}
							else
							{
								if (Operators.CompareString(Conversions.ToString(Csdo[i, 1][0]) + Conversions.ToString(Csdo[i, 1][1]), "Po", false) == 0)
								{
									AideDO = "Aide_isical_psiPonts.bmp";
									Aide();
									psi0 = 1;
									psi2 = 0.8;
									psi0psi2();
								}
								else
								{
									psi0 = 1;
									psi2 = 0.8;
									psi0psi2();
								}
							}
							CatPsi[i, 1] = psi0;
							CatPsi[i, 2] = psi2;
							PictureBox68.Visible = false;
						}
					}
				}
			}

			// Maps each load case i to the category that lists it among the 12 slots of Cs. CcPsi
			// receives that category's psi0, psi2 and index. If a case is listed in several
			// categories, the last match scanned (highest j) wins. A case listed nowhere keeps its
			// earlier CcPsi values.
			for (i = 1; i <= C1i; i += 1)
			{
				for (j = 1; j <= 10; j += 1)
				{
					for (jj = 1; jj <= 12; jj += 1)
					{
						if (Cs[j, jj] == i)
						{
							CcPsi[i, 1] = CatPsi[j, 1];
							CcPsi[i, 2] = CatPsi[j, 2];
							CcPsi[i, 3] = j;
						}
					}
				}
			}

			// SismiqEnCours 1 selects combi_auto1E8; any other value selects combi_auto1E.
			if (Module1.SismiqEnCours == 1)
				combi_auto1E8();
			else
			{
				combi_auto1E();
			}

			Reponse = Interaction.MsgBox(Conversions.ToString(C2i) + " combinaisons ----> VOIR ou RAJOUTER DES COMBINAISONS MANUELLES ? ", MsgBoxStyle.YesNo, "COMBINAISONS des CAS de CHARGES :");
			if (Reponse == MsgBoxResult.No)
			{
				CombiFait = 1;
				MSJfait();
				stockeisical();
				Panel41.Visible = false;
				Panel37.Visible = true;
				Button298.Enabled = true;
				Button280.Visible = false;
				return;
			}
			NumericUpDown95.Maximum = C1i;
			NumericUpDown95.Value = 1;
			NumericUpDown96.Value = 1;
			NumericUpDown95.Enabled = false;
			NumericUpDown96.Enabled = false;
			Panel41.Size = new Size(248, 448);
			Label304.Text = "";
			GroupBox96.Visible = true;
			Reactu_combi();
		}

		/// <summary>
		/// Deletes the last combination. If the last row does not belong to C2i, combination C2i
		/// was opened but got no element, so only the count drops.
		/// </summary>
		private void Button471_Click(object sender, System.EventArgs e)
		{
			// si la derniere combinatoire c'est un CC
			if (CB1[C5i, 1] != C2i)
			{
				C2i -= 1;
				Reactu_combi();
			}
			else
			{
				// si la derniere combi est composée...
				bool trouve = true;
				// Each pass clears the last row still tagged with combination C2i and lowers C5i
				// once, so the loop repeats until none is left. Example: rows 7 and 8 belong to
				// combination 4, so two passes clear them and C5i goes from 8 to 6.
				while (trouve)
				{
					trouve = false;
					for (i = C5i; i >= 1; i -= 1)
					{
						if (CB1[i, 1] == C2i)
						{
							CB1[i, 1] = 0;
							CB1[i, 2] = 0;
							CB1[i, 3] = 0;
							CbE[i] = -1;
							C5i -= 1;
							trouve = true;
							break;
						}
					}
				}
				C2i -= 1;
				Reactu_combi();
			}
		}

		/// <summary>
		/// Starts manual entry. If combinations exist, Yes keeps them, relists them and opens
		/// combination C2i + 1. No (the default button) or an empty table clears everything and
		/// opens combination 1. C5i2 counts the elements entered in the current combination.
		/// </summary>
		private void Button316_Click(object sender, System.EventArgs e)
		{
			AutoCharges = 0;
			if (C2i != 0 & C5i != 0)
			{
				Reponse = Interaction.MsgBox(Conversions.ToString(C2i) + " Il y a déjà des combinaisons... ON COMPLETE ou NON ? ", MsgBoxStyle.YesNo | MsgBoxStyle.DefaultButton2, "COMBINAISONS des CAS de CHARGES :");
				if (Reponse == MsgBoxResult.Yes)
				{
					Reactu_combi();
					C2i += 1;
				}
				else
				{
					C2i = 1;
					C5i = 0;
					for (j = 1; j <= 10000; j += 1)
					{
						for (jj = 1; jj <= 3; jj += 1)
						{
							CB1[j, jj] = 0;
						}
						CbE[j] = -1;
					}
					RichTextBox3.Text = "";
				}
			}
			else
			{
				C2i = 1;
				C5i = 0;
				for (j = 1; j <= 10000; j += 1)
				{
					for (jj = 1; jj <= 3; jj += 1)
					{
						CB1[j, jj] = 0;
					}
					CbE[j] = -1;
				}
				RichTextBox3.Text = "";
			}
			NumericUpDown95.Maximum = C1i;
			NumericUpDown95.Value = 1;
			NumericUpDown96.Value = 1;
			NumericUpDown95.Enabled = true;
			NumericUpDown96.Enabled = true;
			Panel41.Size = new Size(248, 448);
			Label304.Text = "";
			GroupBox96.Visible = true;
			Qdo = "Combinaison N° " + Conversions.ToString(C2i);
			if (TypCal == 1)
				Qdo = "Combinaison CM66 N° " + Conversions.ToString(C2i);
			if (TypCal == 2)
				Qdo = "Combinaison ELU/ELS N° " + Conversions.ToString(C2i);
			Label230.Text = Qdo;
			RichTextBox3.Text = RichTextBox3.Text + "CB N° " + Conversions.ToString(C2i) + "\r";
			NumericUpDown95.Focus();
			NumericUpDown95.Select(0, 10);
			C5i2 = 0;


		}

		private void NumericUpDown95_KeyPress(object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			int KeyAscii = Strings.Asc(e.KeyChar);
			// Enter (13) confirms the case number, shows its name and moves focus to the factor.
			if (KeyAscii == 13)
			{
				q = Convert.ToDouble(NumericUpDown95.Value);
				Label304.Text = Ccdo[(int)Math.Round(q)];
				// In ELU/ELS mode the factor is prefilled: 1.35 for the first element of a
				// combination (C5i2 = 0) and 1.5 for later ones.
				if (TypCal == 2)
				{
					if (C5i2 == 0)
						NumericUpDown96.Value = 1.35m;
					else
					{
						NumericUpDown96.Value = 1.5m;
					}
				}
				NumericUpDown96.Focus();
				NumericUpDown96.Select(0, 10);
				// Stays disabled until the factor is confirmed, so a new combination cannot start
				// between choosing a case and storing it.
				Button318.Enabled = false;
			}
		}

		private void NumericUpDown96_KeyPress(object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			int KeyAscii = Strings.Asc(e.KeyChar);
			if (KeyAscii == 13)
			{
				// Appends one row to the current combination. C5i2 counts rows within this
				// combination and C5i counts all rows.
				C5i2 = C5i2 + 1;
				C5i += 1;
				CB1[C5i, 1] = C2i;
				CB1[C5i, 2] = Convert.ToDouble(NumericUpDown95.Value);
				CB1[C5i, 3] = Convert.ToDouble(NumericUpDown96.Value);
				// In ELU/ELS mode only the third and later elements get a psi, taken as psi0 of
				// their case from CcPsi. Example: entering three elements gives C5i2 = 1, 2, 3, so
				// only the third row gets CbE set and the first two keep -1.
				if (TypCal == 2)
				{
					if (C5i2 > 2)
						CbE[C5i] = CcPsi[(int)Math.Round(CB1[C5i, 2]), 1];
				}

				if (TypCal == 0)
				{
					RichTextBox3.Text = RichTextBox3.Text + "   - CC " + Conversions.ToString(CB1[C5i, 2]) + "  x " + Conversions.ToString(CB1[C5i, 3]) + "\r";
				}
				if (TypCal == 1)
				{
					RichTextBox3.Text = RichTextBox3.Text + "  " + Conversions.ToString(CB1[C5i, 2]) + " " + Ccdo[(int)Math.Round(CB1[C5i, 2])] + " x " + Conversions.ToString(CB1[C5i, 3]) + "\r";
				}
				if (TypCal == 2)
				{
					if (CbE[C5i] == -1)
					{
						RichTextBox3.Text = RichTextBox3.Text + "  " + Conversions.ToString(CB1[C5i, 2]) + " " + Ccdo[(int)Math.Round(CB1[C5i, 2])] + " x " + Conversions.ToString(CB1[C5i, 3]) + "\r";
					}
					else
					{
						RichTextBox3.Text = RichTextBox3.Text + "  " + Conversions.ToString(CB1[C5i, 2]) + " " + Ccdo[(int)Math.Round(CB1[C5i, 2])] + " x " + Conversions.ToString(CB1[C5i, 3]) + "  Psi " + Conversions.ToString(CbE[C5i]) + "\r";
					}
				}

				RichTextBox3.Focus();
				RichTextBox3.SelectionStart = RichTextBox3.TextLength;
				RichTextBox3.ScrollToCaret();
				Button318.Enabled = true;
				Label304.Text = "";
				// Resets the spinners to 1 and returns focus to the case number, ready for the
				// next element.
				NumericUpDown95.Value = 1;
				NumericUpDown96.Value = 1;
				NumericUpDown95.Focus();
				NumericUpDown95.Select(0, 10);
			}
		}

		/// <summary>
		/// Opens the next combination. It refuses while the current one has no row, which it checks
		/// through the last row's combination number. It also re-enables the spinners that the
		/// automatic paths leave disabled.
		/// </summary>
		private void Button318_Click(object sender, System.EventArgs e)
		{
			NumericUpDown95.Enabled = true;
			NumericUpDown96.Enabled = true;
			if (CB1[C5i, 1] != C2i)
			{
				Interaction.MsgBox("Il n'y a pas eu d'élément à la combinaison précédente... il en faut au moins un !", MsgBoxStyle.OkOnly, "Dorvivel");
				NumericUpDown95.Value = 1;
				NumericUpDown96.Value = 1;
				NumericUpDown95.Focus();
				NumericUpDown95.Select(0, 10);
				return;
			}
			NumericUpDown95.Value = 1;
			NumericUpDown96.Value = 1;
			C5i2 = 0;
			C2i = C2i + 1;
			Qdo = "Combinaison N° " + Conversions.ToString(C2i);
			if (TypCal == 1)
				Qdo = "Combinaison CM66 N° " + Conversions.ToString(C2i);
			if (TypCal == 2)
				Qdo = "Combinaison ELU/ELS N° " + Conversions.ToString(C2i);
			Label230.Text = Qdo;
			RichTextBox3.Text = RichTextBox3.Text + "CB N° " + Conversions.ToString(C2i) + "\r";
			NumericUpDown95.Focus();
			NumericUpDown95.Select(0, 10);
		}
	} // FIN PART Class Form1
} // FIN NAMESPACE
