/*
 * Runs the analysis-sheet screens of the form. A sheet number (Ftab) picks a record set in
 * Ana[Ftab, row, column]. Row 50 holds a saved view (rapixP, XgmmP, XdmmP, YhmmP, YbmmP), and a
 * row whose column 1 is zero counts as free. Other handlers step through load combinations for
 * moment and deformed diagrams, scale those diagrams, and get tables ready to place. Each table
 * button sets TypetableauZ, the size LtabZ/HtabZ (with Ltab2/Htab2 as half size plus 5), resets
 * NbTabZ and NTabZ, sets TypSaisie or TypModif and calls Question. general_tableau copies those
 * values into row Ana1.
 */
using System;
using System.Data;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;


namespace DravaVia
{
	public partial class Form1 : Form
	{

		/// <summary>
		/// Opens the sheet chosen in NumericUpDown100. The current view is first saved into the
		/// *Psos fields so that Button350_Click can put it back. If row 50 of the sheet is empty
		/// (column 1 zero), the current view stays.
		/// </summary>
		private void Button351_Click(System.Object sender, System.EventArgs e)
		{
			TypAffi = 3;
			Panel43.Visible = false;
			Panel49.Visible = true;
			Ftab = System.Convert.ToInt32(NumericUpDown100.Value);
			rapixPsos = rapixP;
			XgPsos = XgmmP;
			XdPsos = XdmmP;
			YhPsos = YhmmP;
			YbPsos = YbmmP;

			if (Ana[Ftab, 50, 1] != 0)
			{
				rapixP = Ana[Ftab, 50, 1];
				XgmmP = Ana[Ftab, 50, 2];
				XdmmP = Ana[Ftab, 50, 3];
				YhmmP = Ana[Ftab, 50, 4];
				YbmmP = Ana[Ftab, 50, 5];
			}
			// Finds the first free row to store the next table in. For example, with rows 1 and 2
			// used and row 3 zero, Ana1 becomes 3. If none of rows 1 to 50 is zero, Ana1 keeps its
			// earlier value.
			for (i = 1; i <= 50; i++)
			{
				if (Ana[Ftab, i, 1] == 0)
				{
					Ana1 = i;
					break;
				}
			}

			regenere();
			NumericUpDown100.Focus();
			// Selecting the first 10 characters highlights the number, so typing a new one
			// replaces it.
			NumericUpDown100.Select(0, 10);
		}
		/// <summary>
		/// Starts the moment diagram at combination 1. CombiFull is set to 1 just before SRnumcombi
		/// so the label lists each load with its factor. Button386 is shown here so the envelope
		/// view can be reached.
		/// </summary>
		private void Button379_Click(System.Object sender, System.EventArgs e)
		{
			Panel43.Visible = false;
			Button386.Visible = true;
			Panel53.Visible = true;
			DiagMom = 1;
			DiagC2 = 1;
			Label251.Text = "MOMENTS combinaison N° " + Conversions.ToString(DiagC2) + " / " + Conversions.ToString(C2i);
			CombiFull = 1;
			SRnumcombi();
			Label253.Text = Q4do;
			Button385.Focus();
			regenere();
		}
		/// <summary>
		/// Builds Q4do, the label text for combination DiagC2, from the rows of CB1 (1..C5i). The
		/// scan skips rows with a smaller combination number and stops at the first larger one, so
		/// it relies on CB1 being sorted by column 1. Column 2, rounded, indexes Ccdo, and column 3
		/// is the factor. With TypCal other than 0 or 1, CbE[i1] adds a second factor unless it is
		/// -1. For example, a row (3, 1, 1) with DiagC2 = 3 in full mode appends Ccdo[1] + " x1  ".
		/// </summary>
		private void SRnumcombi()
		{
			Q4do = "";
			for (i1 = 1; i1 <= C5i; i1++)
			{
				if (CB1[i1, 1] < DiagC2)
				{
					continue;
				}
				if (CB1[i1, 1] > DiagC2)
				{
					break;
				}
				if ((TypCal == 0) || (TypCal == 1))
				{
					if (CombiFull == 1)
					{
						Q4do = Q4do + Ccdo[(int) Math.Round(CB1[i1, 2])] + " x" + Conversions.ToString(CB1[i1, 3]) + "  ";
					}
					else
					{
						if ((CB1[i1, 2] == 2) & (CB1[i1, 3] < 1))
						{
							Q4do = Q4do + " + " + Ccdo[(int) Math.Round(CB1[i1, 2])] + "x0.5";
						}
						else
						{
							Q4do = Q4do + " + " + Ccdo[(int) Math.Round(CB1[i1, 2])];
						}
					}
				}
				else
				{
					if (CombiFull == 1)
					{
						if (CbE[i1] == -1)
						{
							Q4do = Q4do + Ccdo[(int) Math.Round(CB1[i1, 2])] + " x" + Conversions.ToString(CB1[i1, 3]) + "  ";
						}
						else
						{
							Q4do = Q4do + Ccdo[(int) Math.Round(CB1[i1, 2])] + " x" + Conversions.ToString(CB1[i1, 3]) + "x" + Conversions.ToString(CbE[i1]) + " ";
						}
					}
					else
					{
						if (CbE[i1] == -1)
						{
							Q4do = Q4do + " + " + Ccdo[(int) Math.Round(CB1[i1, 2])];
						}
						else
						{
							Q4do = Q4do + " + " + Ccdo[(int) Math.Round(CB1[i1, 2])] + "x" + Conversions.ToString(CbE[i1]);
						}
					}
				}
			}
			// CombiFull goes back to 0 after every call. A caller that wants the full text must
			// set it to 1 again before each call.
			CombiFull = 0;
		}
		/// <summary>
		/// Moves to the next combination and wraps from C2i back to 1. TypAffi decides whether the
		/// title and text follow the moment form (full factors) or the deformed form (short).
		/// </summary>
		private void Button385_Click(System.Object sender, System.EventArgs e)
		{
			if (DiagC2 < C2i)
			{
				DiagC2 = DiagC2 + 1;
			}
			else
			{
				DiagC2 = 1;
			}
			if (TypAffi == 4)
			{
				DiagMom = 1;
				Label251.Text = "MOMENTS combinaison N° " + Conversions.ToString(DiagC2) + " / " + Conversions.ToString(C2i);
				CombiFull = 1;
			}
			if (TypAffi == 5)
			{
				DiagDef = 1;
				Label251.Text = "DEFORMEE combinaison N° " + Conversions.ToString(DiagC2) + " / " + Conversions.ToString(C2i);
				CombiFull = 0;
			}
			SRnumcombi();
			Label253.Text = Q4do;
			regenere();
			Button385.Focus();
		}

		/// <summary>
		/// Moves to the previous combination and wraps from 1 to C2i. The rest matches
		/// Button385_Click.
		/// </summary>
		private void Button383_Click(System.Object sender, System.EventArgs e)
		{
			if (DiagC2 == 1)
			{
				DiagC2 = C2i;
			}
			else
			{
				DiagC2 = DiagC2 - 1;
			}
			if (TypAffi == 4)
			{
				DiagMom = 1;
				Label251.Text = "MOMENTS combinaison N° " + Conversions.ToString(DiagC2) + " / " + Conversions.ToString(C2i);
				CombiFull = 1;
			}
			if (TypAffi == 5)
			{
				DiagDef = 1;
				Label251.Text = "DEFORMEE combinaison N° " + Conversions.ToString(DiagC2) + " / " + Conversions.ToString(C2i);
				CombiFull = 0;
			}
			SRnumcombi();
			Label253.Text = Q4do;
			regenere();
			Button383.Focus();
		}

		/// <summary>
		/// Switches whichever diagram is active (value 1) to its all-combinations view by setting
		/// it to -1, and clears the combination text. The two checks are separate, so both flags
		/// are handled if both are 1.
		/// </summary>
		private void Button386_Click(System.Object sender, System.EventArgs e)
		{
			if (DiagMom == 1)
			{
				DiagMom = -1;
				Label251.Text = "ENVELOPPE des MOMENTS";
			}
			if (DiagDef == 1)
			{
				DiagDef = -1;
				Label251.Text = "Déformées";
			}
			Label253.Text = "";
			regenere();
		}

		private void Button380_Click(System.Object sender, System.EventArgs e)
		{
			Panel43.Visible = false;
			Button386.Visible = false;
			Panel53.Visible = true;
			DiagDef = 1;
			DiagC2 = 1;
			Label251.Text = "DEFORMEE combinaison N° " + Conversions.ToString(DiagC2) + " / " + Conversions.ToString(C2i);
			CombiFull = 0;
			SRnumcombi();
			Label253.Text = Q4do;
			Button385.Focus();
			regenere();
		}

		/// <summary>
		/// Enlarges the active diagram by 1.3. Button388_Click divides by the same factor, so one
		/// click on each brings the scale back (apart from floating-point rounding). A diagram flag
		/// at -1 leaves its scale unchanged.
		/// </summary>
		private void Button387_Click(System.Object sender, System.EventArgs e)
		{
			if (DiagMom == 1)
			{
				Cdiag = Cdiag * 1.3;
			}
			if (DiagDef == 1)
			{
				Depanime = Depanime * 1.3;
			}
			regenere();
			Button387.Focus();
		}

		private void Button388_Click(System.Object sender, System.EventArgs e)
		{
			if (DiagMom == 1)
			{
				Cdiag = Cdiag / 1.3;
			}
			if (DiagDef == 1)
			{
				Depanime = Depanime / 1.3;
			}
			regenere();
			Button388.Focus();
		}

		/// <summary>
		/// Char code 13 is Enter. This does the same sheet reload as Button351_Click, but it does
		/// not save the *Psos view or change panels, so Button350_Click still restores the view
		/// from when the sheet screen was opened.
		/// </summary>
		private void NumericUpDown100_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			if (Strings.Asc(e.KeyChar) == 13)
			{
				Ftab = System.Convert.ToInt32(NumericUpDown100.Value);
				if (Ana[Ftab, 50, 1] != 0)
				{
					rapixP = Ana[Ftab, 50, 1];
					XgmmP = Ana[Ftab, 50, 2];
					XdmmP = Ana[Ftab, 50, 3];
					YhmmP = Ana[Ftab, 50, 4];
					YbmmP = Ana[Ftab, 50, 5];
				}
				for (i = 1; i <= 50; i++)
				{
					if (Ana[Ftab, i, 1] == 0)
					{
						Ana1 = i;
						break;
					}
				}

				regenere();
				NumericUpDown100.Focus();
				NumericUpDown100.Select(0, 10);
			}
		}


		/// <summary>
		/// Leaves the sheet screen. stockeisical runs before the view saved by Button351_Click is
		/// restored, and TypAffi returns to 0.
		/// </summary>
		private void Button350_Click(System.Object sender, System.EventArgs e)
		{
			stockeisical();
			rapixP = rapixPsos;
			XgmmP = XgPsos;
			XdmmP = XdPsos;
			YhmmP = YhPsos;
			YbmmP = YbPsos;
			TypAffi = 0;
			regenere();
			Panel49.Visible = false;
			Panel43.Visible = true;
		}

		private void Button384_Click(System.Object sender, System.EventArgs e)
		{
			Panel53.Visible = false;
			Panel43.Visible = true;
		}

		/// <summary>
		/// Hc and Lc are the character height and width units that every table button below uses to
		/// size LtabZ and HtabZ. They are set here, before Panel50 with those buttons is shown.
		/// </summary>
		private void Button352_Click(System.Object sender, System.EventArgs e)
		{
			Panel49.Visible = false;
			Label241.Text = "Feuille d'analyse  N° " + Conversions.ToString(Ftab);
			Panel50.Visible = true;
			Hc = 12;
			Lc = 6;
		}

		private void Button354_Click(System.Object sender, System.EventArgs e)
		{
			Panel50.Visible = false;
			Panel49.Visible = true;
			NumericUpDown100.Focus();
			NumericUpDown100.Select(0, 10);
		}

		/// <summary>
		/// This button and Button364_Click only set a TypSaisie mode and a status prompt. The pick
		/// itself is left to Question.
		/// </summary>
		private void Button365_Click(System.Object sender, System.EventArgs e)
		{
			Panel50.Visible = false;
			TypSaisie = "EFFATAB";
			StatusBarPanel1.Text = " CLIQUER un TABLEAU à EFFACER ... ";
			Question();
		}

		private void Button364_Click(System.Object sender, System.EventArgs e)
		{
			Panel50.Visible = false;
			TypSaisie = "DEPLATAB";
			StatusBarPanel1.Text = " CLIQUER un TABLEAU à DEPLACER ... ";
			Question();
		}

		/// <summary>
		/// For example, with Lc = 6 and Hc = 12: LtabZ = 32 * 6 = 192 and HtabZ = 12 * 19 = 228.
		/// Then Ltab2 = round(96 + 5) = 101 and Htab2 = round(114 + 5) = 119. This table is placed
		/// through TypSaisie, while the bar-based tables below use TypModif.
		/// </summary>
		private void Button353_Click(System.Object sender, System.EventArgs e)
		{
			TypetableauZ = 4;
			LtabZ = (24 + 8) * Lc;
			HtabZ = Hc * 19;
			Ltab2 = (int) Math.Round((double) LtabZ / 2d + 5d);
			Htab2 = (int) Math.Round((double) HtabZ / 2d + 5d);
			NbTabZ = 0;
			NTabZ = 0;
			Panel50.Visible = false;
			TypSaisie = "POSITAB";
			StatusBarPanel1.Text = " POSITION du TABLEAU d'HYPOTHESES ... ";
			Question();
		}


		private void Button355_Click(System.Object sender, System.EventArgs e)
		{
			TypetableauZ = -1;
			LtabZ = (6 + 8) * Lc;
			HtabZ = Hc * 4;
			Ltab2 = (int) Math.Round((double) LtabZ / 2d + 5d);
			Htab2 = (int) Math.Round((double) HtabZ / 2d + 5d);
			NbTabZ = 0;
			NTabZ = 0;
			Panel50.Visible = false;
			TypModif = "BARRETAB";
			StatusBarPanel1.Text = " BARRE à ANALYSER ... ";
			Question();
		}

		/// <summary>
		/// NXYracc records the CheckBox62 choice. general_tableau stores it in column 10 only for
		/// table type 1.
		/// </summary>
		private void Button356_Click(System.Object sender, System.EventArgs e)
		{
			TypetableauZ = 1;
			if (CheckBox62.Checked)
			{
				NXYracc = 1;
			}
			else
			{
				NXYracc = 0;
			}
			// The width grows by 8 units per C1i. With C1i = 3 and Lc = 6: (6 + 8 + 24) * 6 = 228.
			LtabZ = (6 + 8 + 8 * C1i) * Lc;
			HtabZ = Hc * 10;
			Ltab2 = (int) Math.Round((double) LtabZ / 2d + 5d);
			Htab2 = (int) Math.Round((double) HtabZ / 2d + 5d);
			NbTabZ = 0;
			NTabZ = 0;
			Panel50.Visible = false;
			TypModif = "BARRETAB";
			StatusBarPanel1.Text = " BARRE à ANALYSER ... ";
			Question();
		}
		private void Button357_Click(System.Object sender, System.EventArgs e)
		{
			TypetableauZ = 2;
			LtabZ = 8 * Lc * 4;
			// The height has one Hc row per C1i plus two more. For example, C1i = 3 and Hc = 12
			// gives 60.
			HtabZ = Hc * (C1i + 2);
			Ltab2 = (int) Math.Round((double) LtabZ / 2d + 5d);
			Htab2 = (int) Math.Round((double) HtabZ / 2d + 5d);
			NbTabZ = 0;
			NTabZ = 0;
			Panel50.Visible = false;
			TypModif = "BARRETAB";
			StatusBarPanel1.Text = " BARRE pour DESCENTES de CHARGES ... ";
			Question();
		}
		private void Button358_Click(System.Object sender, System.EventArgs e)
		{
			TypetableauZ = 5;
			LtabZ = 39 * Lc;
			HtabZ = Hc * 6;
			Ltab2 = (int) Math.Round((double) LtabZ / 2d + 5d);
			Htab2 = (int) Math.Round((double) HtabZ / 2d + 5d);
			NbTabZ = 0;
			NTabZ = 0;
			Panel50.Visible = false;
			TypModif = "BARRETAB";
			StatusBarPanel1.Text = " BARRE pour EFFORTS MAXI ... ";
			Question();
		}

		private void Button361_Click(System.Object sender, System.EventArgs e)
		{
			TypetableauZ = 7;
			LtabZ = 33 * Lc;
			HtabZ = Hc * 5;
			Ltab2 = (int) Math.Round((double) LtabZ / 2d + 5d);
			Htab2 = (int) Math.Round((double) HtabZ / 2d + 5d);
			NbTabZ = 0;
			NTabZ = 0;
			Jisw = 0;
			Jis = 0;
			Jise = 0;
			Jinw = 0;
			Jin = 0;
			Jine = 0;
			Nbsw = 0;
			Nbs = 0;
			Nbse = 0;
			Nbnw = 0;
			Nbn = 0;
			Nbne = 0;
			Panel50.Visible = false;
			TypModif = "DEVND";
			StatusBarPanel1.Text = " BAS de POTEAU à VERIFIER au FLAMBEMENT-DEVERSEMENT ...";
			Question();
			AideDO = "Aide_isical_deversement.bmp";
			Aide();
		}

		/// <summary>
		/// Available only when TypCal is 2. Otherwise a message box is shown and no state changes.
		/// It also clears TLcrZ, TLcrLT and ModeInsta along with the counters.
		/// </summary>
		private void Button492_Click(System.Object sender, System.EventArgs e)
		{
			if (! (TypCal == 2))
			{
				Interaction.MsgBox("Uniquement pour Eurocode !", MsgBoxStyle.OkOnly, null);
			}
			else
			{
				TypetableauZ = 15;
				LtabZ = 38 * Lc;
				HtabZ = Hc * 8;
				Ltab2 = (int) Math.Round((double) LtabZ / 2d + 5d);
				Htab2 = (int) Math.Round((double) HtabZ / 2d + 5d);
				NbTabZ = 0;
				NTabZ = 0;
				Jisw = 0;
				Jis = 0;
				Jise = 0;
				Jinw = 0;
				Jin = 0;
				Jine = 0;
				Nbsw = 0;
				Nbs = 0;
				Nbse = 0;
				Nbnw = 0;
				Nbn = 0;
				Nbne = 0;
				TLcrZ = 0;
				TLcrLT = 0;
				ModeInsta = 0;
				Panel50.Visible = false;
				TypModif = "DEVND";
				StatusBarPanel1.Text = " BAS de POTEAU à VERIFIER au FLAMBEMENT ...";
				Question();
				AideDO = "Aide_isical_deversement.bmp";
				Aide();
			}
		}

		private void Button494_Click(System.Object sender, System.EventArgs e)
		{
			if (! (TypCal == 2))
			{
				Interaction.MsgBox("Uniquement pour Eurocode !", MsgBoxStyle.OkOnly, null);
			}
			else
			{
				TypetableauZ = 17;
				LtabZ = 38 * Lc;
				HtabZ = Hc * 9;
				Ltab2 = (int) Math.Round((double) LtabZ / 2d + 5d);
				Htab2 = (int) Math.Round((double) HtabZ / 2d + 5d);
				NbTabZ = 0;
				NTabZ = 0;
				J1isi = 0;
				J2isi = 0;
				Nbetu = 0;
				Panel50.Visible = false;
				TypModif = "DEVNDTRAEC3";
				StatusBarPanel1.Text = " NOEUD TRAVERSE le PLUS à GAUCHE pour DEVERSEMENT ...";
				Question();
				AideDO = "Aide_isical_deverse_tra.bmp";
				Aide();
			}
		}

		/// <summary>
		/// Types 9 here and 8 in Button359_Click share the size and the FLAMBND mode. Only
		/// TypetableauZ tells them apart.
		/// </summary>
		private void Button362_Click(System.Object sender, System.EventArgs e)
		{
			TypetableauZ = 9;
			LtabZ = 24 * Lc;
			HtabZ = Hc * 3;
			Ltab2 = (int) Math.Round((double) LtabZ / 2d + 5d);
			Htab2 = (int) Math.Round((double) HtabZ / 2d + 5d);
			NbTabZ = 0;
			NTabZ = 0;
			Panel50.Visible = false;
			TypModif = "FLAMBND";
			StatusBarPanel1.Text = " NOEUD DEPART (plus BAS ou plus à GAUCHE) pour vérif. FLAMBEMENT ... ";
			Question();
		}

		private void Button363_Click(System.Object sender, System.EventArgs e)
		{
			TypetableauZ = 6;
			LtabZ = 24 * Lc;
			HtabZ = Hc * 3;
			Ltab2 = (int) Math.Round((double) LtabZ / 2d + 5d);
			Htab2 = (int) Math.Round((double) HtabZ / 2d + 5d);
			NbTabZ = 0;
			NTabZ = 0;
			Panel50.Visible = false;
			TypModif = "BARRETABXY";
			StatusBarPanel1.Text = " BARRE pour FLAMBEMENT XY ... ";
			Question();
		}
		private void Button359_Click(System.Object sender, System.EventArgs e)
		{
			TypetableauZ = 8;
			LtabZ = 24 * Lc;
			HtabZ = Hc * 3;
			Ltab2 = (int) Math.Round((double) LtabZ / 2d + 5d);
			Htab2 = (int) Math.Round((double) HtabZ / 2d + 5d);
			NbTabZ = 0;
			NTabZ = 0;
			Panel50.Visible = false;
			TypModif = "FLAMBND";
			StatusBarPanel1.Text = " NOEUD DEPART (plus BAS ou plus à GAUCHE) pour vérif. FLAMBEMENT ... ";
			Question();
		}
		/// <summary>
		/// Does not call Question. It clears RadioButton138 to 140, disables GroupBox125,
		/// GroupBox126 and NumericUpDown115, and opens Panel60, where the next choice is made.
		/// </summary>
		private void Button366_Click(System.Object sender, System.EventArgs e)
		{
			TypetableauZ = 14;
			LtabZ = 58 * Lc;
			HtabZ = Hc * 5;
			Ltab2 = (int) Math.Round((double) LtabZ / 2d + 5d);
			Htab2 = (int) Math.Round((double) HtabZ / 2d + 5d);
			NbTabZ = 0;
			NTabZ = 0;
			Panel50.Visible = false;
			RadioButton138.Checked = false;
			RadioButton139.Checked = false;
			RadioButton140.Checked = false;
			GroupBox125.Enabled = false;
			GroupBox126.Enabled = false;
			NumericUpDown115.Enabled = false;
			Panel60.Visible = true;
		}
		/// <summary>
		/// The message box is modal, so the table setup below runs only after it is closed.
		/// Button473_Click does the same.
		/// </summary>
		private void Button472_Click(System.Object sender, System.EventArgs e)
		{
			Interaction.MsgBox("FAIRE AUSSI LE CALCUL avec 'CALCULS ANNEXES' pour OPTIMISER !", MsgBoxStyle.OkOnly, "Dorvivel");
			TypetableauZ = 10;
			LtabZ = 57 * Lc;
			HtabZ = Hc * 14;
			Ltab2 = (int) Math.Round((double) LtabZ / 2d + 5d);
			Htab2 = (int) Math.Round((double) HtabZ / 2d + 5d);
			NbTabZ = 0;
			NTabZ = 0;
			Panel50.Visible = false;
			TypModif = "JARRET";
			StatusBarPanel1.Text = " BARRE pour calcul ASSEMBLAGE JARRET ... ";
			Question();
		}

		private void Button473_Click(System.Object sender, System.EventArgs e)
		{
			Interaction.MsgBox("FAIRE AUSSI LE CALCUL avec 'CALCULS ANNEXES' pour OPTIMISER !", MsgBoxStyle.OkOnly, "Dorvivel");
			TypetableauZ = 11;
			LtabZ = 60 * Lc;
			HtabZ = Hc * 11;
			Ltab2 = (int) Math.Round((double) LtabZ / 2d + 5d);
			Htab2 = (int) Math.Round((double) HtabZ / 2d + 5d);
			NbTabZ = 0;
			NTabZ = 0;
			Panel50.Visible = false;
			TypModif = "CLE";
			StatusBarPanel1.Text = " BARRE pour calcul ASSEMBLAGE CLE ... ";
			Question();
		}
		private void Button475_Click(System.Object sender, System.EventArgs e)
		{
			TypetableauZ = 12;
			LtabZ = 59 * Lc;
			HtabZ = Hc * 5;
			Ltab2 = (int) Math.Round((double) LtabZ / 2d + 5d);
			Htab2 = (int) Math.Round((double) HtabZ / 2d + 5d);
			NbTabZ = 0;
			NTabZ = 0;
			Panel50.Visible = false;
			TypModif = "ASSCV";
			StatusBarPanel1.Text = " BARRE pour calcul ASSEMBLAGE type CONTREVENTEMENT ... ";
			Question();
		}
		private void Button476_Click(System.Object sender, System.EventArgs e)
		{
			TypetableauZ = 13;
			LtabZ = 63 * Lc;
			HtabZ = Hc * 7;
			Ltab2 = (int) Math.Round((double) LtabZ / 2d + 5d);
			Htab2 = (int) Math.Round((double) HtabZ / 2d + 5d);
			NbTabZ = 0;
			NTabZ = 0;
			Panel50.Visible = false;
			TypModif = "ASSPIEDS";
			StatusBarPanel1.Text = " BARRE pour calcul ASSEMBLAGE PIEDS POTEAU ... ";
			Question();
		}
		/// <summary>
		/// Opens Panel54 with default settings for the load-case table and clears both TypSaisie
		/// and TypModif, so no pick mode from earlier is still active.
		/// </summary>
		private void Button360_Click(System.Object sender, System.EventArgs e)
		{
			Panel50.Visible = false;
			Panel54.Visible = true;
			Button382.Focus();
			Espcc = 6;
			Largcc = 25;
			Echcc = 1;
			Esparang = 0;
			Afficeci = 0;
			Posicc = 0;
			TypSaisie = "";
			TypModif = "";
		}

		private void Button392_Click(System.Object sender, System.EventArgs e)
		{
			Panel54.Visible = false;
			Panel50.Visible = true;
		}

		/// <summary>
		/// The square size is twice rech. Ltab2 and Htab2 are not recomputed here, so they keep the
		/// values from the last table button.
		/// </summary>
		private void Button382_Click(System.Object sender, System.EventArgs e)
		{
			TypetableauZ = 3;
			LtabZ = rech * 2;
			HtabZ = rech * 2;
			NbTabZ = 0;
			NTabZ = 0;
			TypSaisie = "POSITABCC";
			StatusBarPanel1.Text = " POSITION des CAS de CHARGES ... ";
			Question();
		}

		private void Button381_Click(System.Object sender, System.EventArgs e)
		{
			Largcc = Largcc + 5;
			RegenereCC();
			Button381.Focus();
		}

		/// <summary>
		/// Width steps by 5 and is reduced only while above 5, so it never drops below 5 through
		/// this button.
		/// </summary>
		private void Button393_Click(System.Object sender, System.EventArgs e)
		{
			if (Largcc > 5)
			{
				Largcc = Largcc - 5;
				RegenereCC();
				Button393.Focus();
			}
		}

		private void Button389_Click(System.Object sender, System.EventArgs e)
		{
			Espcc = Espcc + 2;
			RegenereCC();
			Button389.Focus();
		}

		private void Button391_Click(System.Object sender, System.EventArgs e)
		{
			Espcc = Espcc - 2;
			RegenereCC();
			Button391.Focus();
		}

		private void Button390_Click(System.Object sender, System.EventArgs e)
		{
			Echcc = Echcc + 0.2;
			RegenereCC();
			Button390.Focus();
		}

		/// <summary>
		/// The scale steps by 0.2 and is reduced only while above 0.2. RegenereCC runs either way.
		/// </summary>
		private void Button394_Click(System.Object sender, System.EventArgs e)
		{
			if (Echcc > 0.2)
			{
				Echcc = Echcc - 0.2;
			}
			RegenereCC();
			Button394.Focus();
		}

		/// <summary>
		/// Esparang 0 stands for off. Button395_Click turns it on at the current width, and the
		/// step buttons below act only while it is nonzero.
		/// </summary>
		private void Button396_Click(System.Object sender, System.EventArgs e)
		{
			Esparang = 0;
			RegenereCC();
		}

		private void Button395_Click(System.Object sender, System.EventArgs e)
		{
			Esparang = Largcc;
			RegenereCC();
		}

		private void Button398_Click(System.Object sender, System.EventArgs e)
		{
			if (Esparang != 0)
			{
				Esparang = Esparang + 5;
				RegenereCC();
				Button398.Focus();
			}
		}

		/// <summary>
		/// Reduced by 5 only when above 5, so a value of 5 or less is left unchanged.
		/// </summary>
		private void Button397_Click(System.Object sender, System.EventArgs e)
		{
			if (Esparang != 0)
			{
				if (Esparang > 5)
				{
					Esparang = Esparang - 5;
					RegenereCC();
					Button397.Focus();
				}
			}
		}

		private void Button400_Click(System.Object sender, System.EventArgs e)
		{
			Afficeci = 1;
			RegenereCC();
		}

		private void Button399_Click(System.Object sender, System.EventArgs e)
		{
			Afficeci = 0;
			RegenereCC();
		}
		/// <summary>
		/// Every load-case setting button calls this. Ana1 is stepped back one row before writing,
		/// so the values land on the row just before the one Ana1 indexed. Columns 10 and 13 to 16
		/// match what general_tableau stores for table type 3.
		/// </summary>
		private void RegenereCC()
		{
			Ana1 = Ana1 - 1;
			Ana[Ftab, Ana1, 10] = Afficeci;
			Ana[Ftab, Ana1, 13] = Espcc;
			Ana[Ftab, Ana1, 14] = Largcc;
			Ana[Ftab, Ana1, 15] = Echcc;
			Ana[Ftab, Ana1, 16] = Esparang;
			regenere();
		}
		/// <summary>
		/// Writes the table set up by the last table button into row Ana1 of sheet Ftab. Column 1 =
		/// 1 marks the row as used, which is what the free-row scans look for. Columns 2 to 9 take
		/// the type, counters, position CtabX/CtabY and size. Columns 10 to 12 are reset to 0
		/// before any type-specific values are set.
		/// </summary>
		private void general_tableau()
		{
			Ana[Ftab, Ana1, 1] = 1;
			Ana[Ftab, Ana1, 2] = TypetableauZ;
			Ana[Ftab, Ana1, 3] = 0;
			Ana[Ftab, Ana1, 4] = NbTabZ;
			Ana[Ftab, Ana1, 5] = NTabZ;
			Ana[Ftab, Ana1, 6] = CtabX;
			Ana[Ftab, Ana1, 7] = CtabY;
			Ana[Ftab, Ana1, 8] = LtabZ;
			Ana[Ftab, Ana1, 9] = HtabZ;
			Ana[Ftab, Ana1, 10] = 0;
			Ana[Ftab, Ana1, 11] = 0;
			Ana[Ftab, Ana1, 12] = 0;
			// Each table type stores its own parameters from column 10 or 13 on. The same column
			// means different things for different types; for example, column 14 is Largcc for
			// type 3, Hass for types 10 and 11, and Dbou for type 14.
			if (TypetableauZ == 1)
			{
				Ana[Ftab, Ana1, 10] = NXYracc;
			}
			if (TypetableauZ == 3)
			{
				Ana[Ftab, Ana1, 10] = Afficeci;
				Ana[Ftab, Ana1, 13] = Espcc;
				Ana[Ftab, Ana1, 14] = Largcc;
				Ana[Ftab, Ana1, 15] = Echcc;
				Ana[Ftab, Ana1, 16] = Esparang;
			}
			if (TypetableauZ == 10)
			{
				Ana[Ftab, Ana1, 13] = Nbpot;
				Ana[Ftab, Ana1, 14] = Hass;
				Ana[Ftab, Ana1, 15] = Lplat;
				Ana[Ftab, Ana1, 16] = Tp;
				Ana[Ftab, Ana1, 17] = Bfb;
				Ana[Ftab, Ana1, 18] = Tfb;
				Ana[Ftab, Ana1, 19] = Twb;
				Ana[Ftab, Ana1, 20] = Raid1;
				Ana[Ftab, Ana1, 21] = Raid2;
				Ana[Ftab, Ana1, 22] = Bl0;
				Ana[Ftab, Ana1, 23] = Bl1;
				Ana[Ftab, Ana1, 24] = Bl2;
				Ana[Ftab, Ana1, 25] = Dbou;
				Ana[Ftab, Ana1, 26] = Dtrou;
				Ana[Ftab, Ana1, 27] = Clbou;
				Ana[Ftab, Ana1, 28] = Ebou;
				Ana[Ftab, Ana1, 29] = Hr;
				Ana[Ftab, Ana1, 30] = Nbou;
			}
			if (TypetableauZ == 11)
			{
				Ana[Ftab, Ana1, 14] = Hass;
				Ana[Ftab, Ana1, 15] = Lplat;
				Ana[Ftab, Ana1, 16] = Tp;
				Ana[Ftab, Ana1, 22] = Bl0;
				Ana[Ftab, Ana1, 23] = Bl1;
				Ana[Ftab, Ana1, 24] = Bl2;
				Ana[Ftab, Ana1, 25] = Dbou;
				Ana[Ftab, Ana1, 26] = Dtrou;
				Ana[Ftab, Ana1, 27] = Clbou;
				Ana[Ftab, Ana1, 28] = Ebou;
				Ana[Ftab, Ana1, 29] = Hr;
				Ana[Ftab, Ana1, 30] = Nbou;
			}
			if (TypetableauZ == 12)
			{
				Ana[Ftab, Ana1, 13] = Dbou;
				Ana[Ftab, Ana1, 14] = NbouE3;
				Ana[Ftab, Ana1, 15] = EminiE3;
				Ana[Ftab, Ana1, 16] = NplanE3;
				Ana[Ftab, Ana1, 17] = Clbou;
				Ana[Ftab, Ana1, 18] = NormeE3;
			}
			if (TypetableauZ == 13)
			{
				Ana[Ftab, Ana1, 13] = Attapieds;
				Ana[Ftab, Ana1, 14] = EPplat;
				Ana[Ftab, Ana1, 15] = LGplat;
				Ana[Ftab, Ana1, 16] = HTplat;
				Ana[Ftab, Ana1, 17] = Dbou;
				Ana[Ftab, Ana1, 18] = NbouE3;
				Ana[Ftab, Ana1, 19] = Clbou;
				Ana[Ftab, Ana1, 20] = GcE3;
				Ana[Ftab, Ana1, 21] = L1E3;
				Ana[Ftab, Ana1, 22] = L2E3;
				Ana[Ftab, Ana1, 23] = RcintreE3;
				Ana[Ftab, Ana1, 24] = D1E3;
				Ana[Ftab, Ana1, 25] = Eaxecanne;
				Ana[Ftab, Ana1, 26] = Epraidiss;
				Ana[Ftab, Ana1, 27] = Htraidiss;
			}
			if (TypetableauZ == 14)
			{
				Ana[Ftab, Ana1, 13] = TypeBou;
				Ana[Ftab, Ana1, 14] = Dbou;
				Ana[Ftab, Ana1, 15] = Clbou;
				Ana[Ftab, Ana1, 16] = EminiE3;
				Ana[Ftab, Ana1, 17] = GcE3;
				Ana[Ftab, Ana1, 18] = L1E3;
				Ana[Ftab, Ana1, 19] = L2E3;
				Ana[Ftab, Ana1, 20] = RcintreE3;
				Ana[Ftab, Ana1, 21] = D1E3;
			}
		}
		/// <summary>
		/// Printing happens only in display modes 1, 2, 4 and 5. In any other mode the click does
		/// nothing.
		/// </summary>
		private void Button301_Click(System.Object sender, System.EventArgs e)
		{
			System.Windows.Forms.PrintDialog PrintDialog1;
			System.Windows.Forms.DialogResult result;
			if (!((TypAffi == 1) | (TypAffi == 2) | (TypAffi == 4) | (TypAffi == 5)))
			{
				return;
			}
			// RadioButton128 picks the PrintCouleur2 flag before the dialog opens, so the choice
			// is set for the print run.
			if (RadioButton128.Checked)
			{
				PrintCouleur2 = 1;
			}
			else
			{
				PrintCouleur2 = 0;
			}

			PrintDialog1 = new System.Windows.Forms.PrintDialog();
			PrintDialog1.Document = PrintDocument7;
			result = PrintDialog1.ShowDialog();
			// If OKButton is clicked, send document to printer.
			if (result == System.Windows.Forms.DialogResult.OK)
			{
				// Portrait orientation is forced each time before printing, whatever the dialog
				// left in the page settings.
				PrintDocument7.DefaultPageSettings.Landscape = false;
				PrintDocument7.Print();
			}
		}
	}
}
