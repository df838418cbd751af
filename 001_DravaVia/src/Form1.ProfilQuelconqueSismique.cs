/*
 * Handles one page of Form1 with two jobs: choosing a profile section by its code and moving
 * through numeric fields with the Enter key, and running a seismic check step by step. The profile
 * part reads names and heights from Module1.TableauDeStruct by code. The seismic flow is a chain:
 * Button424 checks the title block and calls SR424 to reset every seismic value, Button428 opens
 * the zone map dialog, the category buttons feed AffiAgSis, the soil buttons feed AffiSol, and
 * AffiSol leads to RB155a157 for the ductility class. Button429 then copies the results into
 * Module1.Hypodo and starts load entry. Module1.SismiqEnCours switches each step between a
 * view-only layout (0) and an in-calculation layout (1).
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using DravaVia.My;

namespace DravaVia
{
	public partial class Form1 : Form
	{
                /// <summary>
                /// Clearing CheckBox45, 50 and 51 leaves CheckBox46 as the only checked option,
                /// which NumericUpDown77_KeyPress reads to pick the next field. Select(0, 20)
                /// highlights the shown number so the next keystroke replaces it.
                /// </summary>
                private void CheckBox46_CheckedChanged(System.Object sender, System.EventArgs e)
		{
			if (CheckBox46.Checked == true) {
				GroupBox88.Visible = false;
				GroupBox89.Visible = false;
				GroupBox91.Visible = false;
				GroupBox90.Location = new Point(8, 112);
				GroupBox90.Visible = true;
				CheckBox45.Checked = false;
				CheckBox50.Checked = false;
				CheckBox51.Checked = false;
				GroupBox93.Visible = false;
				Button286.Enabled = false;
				Button413.Enabled = false;
				NumericUpDown75.Value = 100000;
				NumericUpDown77.Value = 1;
				NumericUpDown77.Focus();
				NumericUpDown77.Select(0, 20);
			}
		}

                private void NumericUpDown77_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			// Character code 13 is the carriage return, so each KeyPress handler below acts only
			// when the Enter key is pressed.
			int Asc = (int)Strings.Asc(e.KeyChar);
			if (Asc == 13) {
				GroupBox93.Visible = false;
				Button286.Enabled = false;
				Button413.Enabled = false;
				// Enter sends focus to the first field of the checked option: 45 goes to 76 and
				// also shows a help image, 50 to 78, 51 to 87, and 46 to 84. Each chain then leads
				// on to Button287. If several boxes were checked, the last matching block would
				// take focus.
				if (CheckBox45.Checked == true) {
					NumericUpDown76.Focus();
					NumericUpDown76.Select(0, 20);
					AideDO = "Aide_isical_extraitcata.bmp";
					Aide();
				}
				if (CheckBox50.Checked == true) {
					NumericUpDown78.Focus();
					NumericUpDown78.Select(0, 20);
				}
				if (CheckBox51.Checked == true) {
					NumericUpDown87.Focus();
					NumericUpDown87.Select(0, 20);
				}
				if (CheckBox46.Checked == true) {
					NumericUpDown84.Focus();
					NumericUpDown84.Select(0, 20);
				}
			}
		}

                /// <summary>
                /// Enter commits a profile code. Math.Round on a decimal rounds half to even, so a
                /// value of 12.5 gives code 12 and 13.5 gives 14.
                /// </summary>
                private void NumericUpDown76_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			int Asc = (int)Strings.Asc(e.KeyChar);
			if (Asc == 13) {
				// The radio choice is reset to RadioButton103 and GroupBox92 is disabled before
				// the lookup, so every early return below leaves that default in place.
				RadioButton105.Checked = false;
				RadioButton103.Checked = true;
				GroupBox92.Enabled = false;
				GroupBox93.Visible = false;
				Button286.Enabled = false;
				Button413.Enabled = false;
				CodeProfil = (int)Math.Round(NumericUpDown76.Value);
				// Code 0 means no profile. The controls stay in the reset state set above.
				if (CodeProfil == 0) {
					return;
				}
				try {
					NomProfil = Module1.TableauDeStruct[CodeProfil].nom;
					// With the third argument false, CompareString compares the strings as binary
					// text and returns 0 when they are equal. A stored name of "0" marks an empty
					// table slot, so the name box is cleared.
					if (Operators.CompareString(NomProfil, "0", false) == 0) {
						TextBox16.Text = "";
						return;
					}
				} catch (Exception exception) {
					ProjectData.SetProjectError(exception);
					Exception ex = exception;
					ProjectData.ClearProjectError();
					return;
				}
				TextBox16.Text = NomProfil;
				// The first character of the profile name decides the options. A name starting
				// with "L" allows RadioButton108 and blocks RadioButton105, and any other name
				// does the reverse.
				Qdo = Conversions.ToString(NomProfil[0]);
				if (Operators.CompareString(Qdo, "L", false) == 0) {
					RadioButton108.Enabled = true;
					RadioButton105.Enabled = false;
					GroupBox92.Enabled = false;
				} else {
					RadioButton108.Enabled = false;
					RadioButton105.Enabled = true;
				}
				Button287.Focus();
			}
		}

                /// <summary>
                /// Live preview as the spinner value changes. It uses the same lookup as the
                /// KeyPress handler and also copies the profile's hauteur into NumericUpDown91. For
                /// code 0 it changes nothing, so TextBox16 and NumericUpDown91 keep their earlier
                /// values.
                /// </summary>
                private void NumericUpDown76_ValueChanged(System.Object sender, System.EventArgs e)
		{
			CodeProfil = (int)Math.Round(NumericUpDown76.Value);
			if (CodeProfil == 0) {
			} else {
				try {
					NomProfil = Module1.TableauDeStruct[CodeProfil].nom;
					if (Operators.CompareString(NomProfil, "0", false) == 0) {
						TextBox16.Text = "";
						return;
					}
				} catch (Exception exception) {
					ProjectData.SetProjectError(exception);
					Exception ex = exception;
					ProjectData.ClearProjectError();
					return;
				}
				Htpex = Module1.TableauDeStruct[CodeProfil].hauteur;
				TextBox16.Text = NomProfil;
				NumericUpDown91.Value = new decimal(Htpex);
				// Focus and selection return to the code field so the user can keep typing or
				// press Enter.
				NumericUpDown76.Focus();
				NumericUpDown76.Select(0, 20);
			}
		}

                /// <summary>
                /// The three radio handlers have the same body. They rebuild GroupBox92's state
                /// from all three buttons, so it is enabled only when RadioButton105 is checked.
                /// CheckedChanged fires for both the button being cleared and the one being set,
                /// and the result does not depend on which event comes first.
                /// </summary>
                private void RadioButton103_CheckedChanged(System.Object sender, System.EventArgs e)
		{
			if (RadioButton103.Checked == true)
                                GroupBox92.Enabled = false;
			if (RadioButton104.Checked == true)
                                GroupBox92.Enabled = false;
			if (RadioButton105.Checked == true)
                                GroupBox92.Enabled = true;
		}

                private void RadioButton105_CheckedChanged(System.Object sender, System.EventArgs e)
		{
			if (RadioButton103.Checked == true)
                                GroupBox92.Enabled = false;
			if (RadioButton104.Checked == true)
                                GroupBox92.Enabled = false;
			if (RadioButton105.Checked == true)
                                GroupBox92.Enabled = true;
		}

                private void RadioButton104_CheckedChanged(System.Object sender, System.EventArgs e)
		{
			if (RadioButton103.Checked == true)
                                GroupBox92.Enabled = false;
			if (RadioButton104.Checked == true)
                                GroupBox92.Enabled = false;
			if (RadioButton105.Checked == true)
                                GroupBox92.Enabled = true;
		}
                /// <summary>
                /// RadioButton106 and 107 share this logic. Choosing 107 shows the height field and
                /// its label and puts focus there, and choosing 106 hides them.
                /// </summary>
                private void RadioButton106_CheckedChanged(System.Object sender, System.EventArgs e)
		{
			if (RadioButton106.Checked == true) {
				Label208.Visible = false;
				NumericUpDown91.Visible = false;
			}
			if (RadioButton107.Checked == true) {
				Label208.Visible = true;
				NumericUpDown91.Visible = true;
				NumericUpDown91.Focus();
				NumericUpDown91.Select(0, 20);
			}
		}

                private void RadioButton107_CheckedChanged(System.Object sender, System.EventArgs e)
		{
			if (RadioButton106.Checked == true) {
				Label208.Visible = false;
				NumericUpDown91.Visible = false;
			}
			if (RadioButton107.Checked == true) {
				Label208.Visible = true;
				NumericUpDown91.Visible = true;
				NumericUpDown91.Focus();
				NumericUpDown91.Select(0, 20);
			}
		}

                /// <summary>
                /// The end of each Enter chain hands focus to Button287, so the whole entry can be
                /// done from the keyboard.
                /// </summary>
                private void NumericUpDown91_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			int Asc = (int)Strings.Asc(e.KeyChar);
			if (Asc == 13)
				Button287.Focus();
		}

                private void NumericUpDown84_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			int Asc = (int)Strings.Asc(e.KeyChar);
			if (Asc == 13) {
				NumericUpDown85.Focus();
				NumericUpDown85.Select(0, 20);
			}
		}

                private void NumericUpDown85_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			int Asc = (int)Strings.Asc(e.KeyChar);
			if (Asc == 13) {
				NumericUpDown86.Focus();
				NumericUpDown86.Select(0, 20);
			}
		}

                private void NumericUpDown86_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			int Asc = (int)Strings.Asc(e.KeyChar);
			if (Asc == 13)
				Button287.Focus();
		}

                private void NumericUpDown78_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			int Asc = (int)Strings.Asc(e.KeyChar);
			if (Asc == 13) {
				NumericUpDown79.Focus();
				NumericUpDown79.Select(0, 20);
			}
		}

                private void NumericUpDown79_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			int Asc = (int)Strings.Asc(e.KeyChar);
			if (Asc == 13) {
				NumericUpDown80.Focus();
				NumericUpDown80.Select(0, 20);
			}
		}

                private void NumericUpDown80_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			int Asc = (int)Strings.Asc(e.KeyChar);
			if (Asc == 13) {
				NumericUpDown81.Focus();
				NumericUpDown81.Select(0, 20);
			}
		}

                private void NumericUpDown81_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			int Asc = (int)Strings.Asc(e.KeyChar);
			if (Asc == 13) {
				NumericUpDown82.Focus();
				NumericUpDown82.Select(0, 20);
			}
		}

                private void NumericUpDown82_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			int Asc = (int)Strings.Asc(e.KeyChar);
			if (Asc == 13) {
				NumericUpDown83.Focus();
				NumericUpDown83.Select(0, 20);
			}
		}

                private void NumericUpDown83_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			int Asc = (int)Strings.Asc(e.KeyChar);
			if (Asc == 13)
				Button287.Focus();
		}

                private void NumericUpDown87_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			int Asc = (int)Strings.Asc(e.KeyChar);
			if (Asc == 13) {
				NumericUpDown88.Focus();
				NumericUpDown88.Select(0, 20);
			}
		}

                private void NumericUpDown88_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			int Asc = (int)Strings.Asc(e.KeyChar);
			if (Asc == 13) {
				NumericUpDown89.Focus();
				NumericUpDown89.Select(0, 20);
			}
		}

                private void NumericUpDown89_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			int Asc = (int)Strings.Asc(e.KeyChar);
			if (Asc == 13) {
				NumericUpDown90.Focus();
				NumericUpDown90.Select(0, 20);
			}
		}

                private void NumericUpDown90_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			int Asc = (int)Strings.Asc(e.KeyChar);
			if (Asc == 13)
				Button287.Focus();
		}
                /// <summary>
                /// While IsicalEnCours is 1, the seismic page cannot be opened.
                /// </summary>
                private void Button424_Click(System.Object sender, System.EventArgs e)
		{
			if (IsicalEnCours == 1) {
				Interaction.MsgBox("Calcul ISICAL en cours... ne pas utiliser ce bouton !", MsgBoxStyle.OkOnly, "Dorvivel");
			} else {
				// An empty Tnom1 shows the title-block help and a modal warning. Nothing returns
				// afterwards, so SR424 still runs once the warning is closed.
				if (Operators.CompareString(Module1.Tnom1, "", false) == 0) {
					AideDO = "Aide_Cartouche.bmp";
					Aide();
					// The title, style and question are placed in Module1 fields before the shared
					// MyMsgBox dialog is shown modally.
					Module1.MsTitre = " Vérification SISMIQUE ? ";
					MyProject.Forms.MyMsgBox.Text = Module1.MsTitre;
					Module1.MsStyle = Conversions.ToString(3);
					Module1.MsQuest = "Il faudrait remplir le CARTOUCHE avant de cliquer le bouton 'Sismique E8'\navec le menu 'Outils' + 'Libellés cartouche'";
					MyProject.Forms.MyMsgBox.ShowDialog();
					PictureBox68.Visible = false;
				}
				SR424();
			}
		}
		/// <summary>
		/// Resets the seismic page before a new check. First it picks the layout from
		/// SismiqEnCours. In mode 1 the panel is 486 high, GroupBox128 is moved to y 288 and left
		/// disabled, and Button429 reads "Suite" and is disabled until later steps. In mode 0 the
		/// panel is 432 high and Button429 reads "FIN" and is enabled.
		/// </summary>
		private void SR424()
		{
			if (Module1.SismiqEnCours == 1) {
				Button441.Visible = false;
				Button439.Visible = false;
				Button440.Visible = false;
				Button429.Text = "Suite";
				Button429.Enabled = false;
				GroupBox114.Visible = false;
				Panel57.Size = new Size(496, 486);
				GroupBox128.Location = new Point(8, 288);
				GroupBox128.Enabled = false;
				GroupBox128.Visible = true;
				Label326.Text = "";
			} else {
				Panel57.Size = new Size(496, 432);
				Button441.Visible = true;
				Button439.Visible = true;
				Button440.Visible = true;
				Button429.Text = "FIN";
				Button429.Enabled = true;
				GroupBox114.Visible = true;
				GroupBox128.Visible = false;
				Button439.Enabled = false;
				Button440.Enabled = false;
			}
			// All zone, category, soil and spectrum values go back to 0 with empty labels. EtaSis
			// is reset to 1 instead.
			Module1.RegSis = 0;
			Module1.RegSisDo = "";
			AgrSis = 0;
			GammaSis = 0;
			AgSis = 0;
			CatBatSis = 0;
			CatBatDo = "";
			SolSis = 0;
			SolDo = "";
			Ssis = 0;
			TBsis = 0;
			TCsis = 0;
			TDsis = 0;
			SsisV = 0;
			TBsisV = 0;
			TCsisV = 0;
			TDsisV = 0;
			AvgAgSis = 0;
			AvgSis = 0;
			EtaSis = 1;
			Tsis = 0;
			SeT0sis = 0;
			SeTBsis = 0;
			SeTCsis = 0;
			SeTDsis = 0;
			AideDO = "Sismique_decrets456.bmp";
			Aide();
			Panel57.Visible = true;
			Label267.Text = "";
			Label268.Text = "";
			Label269.Text = "";
			Label270.Text = "";
			Label271.Text = "";
			Label272.Text = "";
			Label274.Text = "";
			Label275.Text = "";
			Label276.Text = "";
			Label277.Text = "";
			Label278.Text = "";
			Label279.Text = "";
			Label280.Text = "";
			// The category help buttons, the soil and behaviour groups and the result labels are
			// hidden, disabled or cleared, so the user has to go through zone, category and soil
			// in that order.
			Button431.Visible = false;
			Button432.Visible = false;
			GroupBox112.Enabled = false;
			Button438.Visible = false;
			GroupBox113.Enabled = false;
			GroupBox114.Enabled = false;
		}

                /// <summary>
                /// Opens the zone map. It first clears every later result, as SR424 does, because a
                /// new zone makes the earlier category and soil results invalid.
                /// </summary>
                private void Button428_Click(System.Object sender, System.EventArgs e)
		{
			AideDO = "Sismique_zones1a5.bmp";
			Aide();
			Label267.Text = "";
			Label268.Text = "";
			Label269.Text = "";
			Label270.Text = "";
			Label271.Text = "";
			Label272.Text = "";
			Label274.Text = "";
			Label275.Text = "";
			Label276.Text = "";
			Label277.Text = "";
			Label278.Text = "";
			Label279.Text = "";
			Label280.Text = "";
			Button431.Visible = false;
			Button432.Visible = false;
			GroupBox112.Enabled = false;
			Button438.Visible = false;
			GroupBox113.Enabled = false;
			GroupBox114.Enabled = false;
			GroupBox128.Enabled = false;
			if (Module1.SismiqEnCours == 1) {
				Button441.Visible = false;
				Button439.Visible = false;
				Button440.Visible = false;
				Button429.Text = "Suite";
				Button429.Enabled = false;
				GroupBox114.Visible = false;
				GroupBox128.Enabled = false;
				Label323.Text = "";
				Label325.Text = "";
				GroupBox128.Visible = true;
				Label326.Text = "";
			} else {
				Button441.Visible = true;
				Button439.Visible = true;
				Button440.Visible = true;
				Button429.Text = "FIN";
				Button429.Enabled = true;
				GroupBox114.Visible = true;
				GroupBox128.Visible = false;
				Button439.Enabled = false;
				Button440.Enabled = false;
			}
			// ChargesFait is set to -2 before the modal CarteSismique dialog opens.
			Module1.ChargesFait = -2;
			MyProject.Forms.CarteSismique.ShowDialog();
			// Mono raises no Activated on the owner when a dialog closes: its result is taken here.
			Form1_activate(this, EventArgs.Empty);
		}
                /// <summary>
                /// Closes the seismic page. Only in calculation mode (SismiqEnCours 1) are the
                /// results stored and load entry started.
                /// </summary>
                private void Button429_Click(System.Object sender, System.EventArgs e)
		{
			Panel57.Visible = false;
			PictureBox68.Visible = false;
			if (Module1.SismiqEnCours == 1) {
				// The results are written as strings into fixed Hypodo slots: 27 to 40 for zone,
				// category, soil, spectrum values, ductility class, q and period, and 64, 65 and
				// 67 for the remaining values.
				Module1.Hypodo[27] = Conversions.ToString(Module1.RegSis);
				Module1.Hypodo[28] = Conversions.ToString(AgrSis);
				Module1.Hypodo[31] = CatBatDo;
				Module1.Hypodo[32] = Conversions.ToString(GammaSis);
				Module1.Hypodo[33] = SolDo;
				Module1.Hypodo[34] = Conversions.ToString(Ssis);
				Module1.Hypodo[35] = Conversions.ToString(TBsis);
				Module1.Hypodo[36] = Conversions.ToString(TCsis);
				Module1.Hypodo[37] = Conversions.ToString(TDsis);
				Module1.Hypodo[38] = ClasseDCdo;
				Module1.Hypodo[39] = Conversions.ToString(Qsis);
				Module1.Hypodo[40] = Conversions.ToString(T1sis);
				Module1.Hypodo[64] = Conversions.ToString(SdT1g);
				Module1.Hypodo[65] = Conversions.ToString(AgSis);
				Module1.Hypodo[67] = Conversions.ToString(BetaSis);
				// Load entry restarts at case 1, with the load-case name shown on Button339 and in
				// Label301.
				Module1.ChargesFait = 0;
				Ncc = 1;
				QC4 = 0;
				C4i = 0;
				AutoCharges = 1;
				Button339.Text = " Passe au Cc N° " + Conversions.ToString(Ncc) + " - " + Ccdo[Ncc];
				NomCasCharges();
				Label301.Text = NomCcDo;
				Button348.Enabled = false;
				Button349.Enabled = false;
				Reponse = Interaction.MsgBox("Sortie papier pour aider à la saisie des charges : ", MsgBoxStyle.YesNo, "Impression HYPOTHESES");
				if (Reponse == MsgBoxResult.Yes)
					Entete_racc();
				GroupBox104.Enabled = true;
				Panel48.Visible = true;
				// The current rech mode is saved in rechsos before it is switched to 12. The
				// cursor is loaded from the file Cur12.cur by a relative path.
				rechsos = rech;
				rech = 12;
				PictureBox1.Cursor = new Cursor("Cur12.cur");
			}
		}

                private void Button431_Click(System.Object sender, System.EventArgs e)
		{
			AideDO = "Sismique_categories1a4.bmp";
			Aide();
		}

                private void Button432_Click(System.Object sender, System.EventArgs e)
		{
			AideDO = "Sismique_erp1a5.bmp";
			Aide();
		}

                private void Button425_Click(System.Object sender, System.EventArgs e)
		{
			CatBatSis = 1;
			CatBatDo = "I";
			GammaSis = 0.8;
			AffiAgSis();
		}

                private void Button426_Click(System.Object sender, System.EventArgs e)
		{
			CatBatSis = 2;
			CatBatDo = "II";
			GammaSis = 1;
			AffiAgSis();
		}

                private void Button427_Click(System.Object sender, System.EventArgs e)
		{
			CatBatSis = 3;
			CatBatDo = "III";
			GammaSis = 1.2;
			AffiAgSis();
		}

                private void Button430_Click(System.Object sender, System.EventArgs e)
		{
			CatBatSis = 4;
			CatBatDo = "IV";
			GammaSis = 1.4;
			AffiAgSis();
		}
        /// <summary>
        /// Computes the design acceleration Ag and decides whether a seismic study is needed. The
        /// soil results are cleared first because they depend on Ag. For example, Agr 1.6 with
        /// category III (Gamma 1.2) gives Ag = 1.92 m/s².
        /// </summary>
        private void AffiAgSis()
        {
            Label274.Text = "";
            Label275.Text = "";
            Label276.Text = "";
            Label277.Text = "";
            Label278.Text = "";
            Label279.Text = "";
            Label280.Text = "";
            GroupBox113.Enabled = false;
            GroupBox114.Enabled = false;
            AgSis = (double)Math.Round(AgrSis * GammaSis, 2);
            Label268.Text = CatBatDo;
            Label270.Text = "  Ag= Agr * Gamma_i";
            Label272.Text = "  " + Conversions.ToString(AgrSis) + " * " + Conversions.ToString(GammaSis) + " = " + Conversions.ToString(AgSis) + " m/s²";
            if ((Module1.RegSis == 1 | CatBatSis == 1) == true)
            {
                if (Module1.RegSis == 1)
                    Label271.Text = "Zone " + Conversions.ToString(Module1.RegSis) + " " + Module1.RegSisDo + " : aucune exigence parasismique";
                if (CatBatSis == 1)
                    Label271.Text = "Bâtiment catégorie " + CatBatDo + " : aucune exigence parasismique";
                Button439.Enabled = true;
                Button440.Enabled = true;
                Parasis = 0;
            }
            else if ((Module1.RegSis == 2 & CatBatSis == 2) == true)
            {
                Label271.Text = "Zone " + Conversions.ToString(Module1.RegSis) + " " + Module1.RegSisDo + " - Catégorie " + CatBatDo + " : aucune exigence parasismique";
                Button439.Enabled = true;
                Button440.Enabled = true;
                Parasis = 0;
            }
            else
            {
                // Every other case sets Parasis to 1, enables the soil and behaviour groups, and
                // holds Button439 and 440 disabled until a soil is chosen.
                Label271.Text = "Parasismicité à étudier !";
                GroupBox113.Enabled = true;
                Button438.Visible = true;
                GroupBox114.Enabled = true;
                AideDO = "Sismique_solAaE.bmp";
                Aide();
                Button439.Enabled = false;
                Button440.Enabled = false;
                Parasis = 1;
            }
        }
                private void Button438_Click(System.Object sender, System.EventArgs e)
		{
			AideDO = "Sismique_solAaE.bmp";
			Aide();
		}

                private void Button491_Click(System.Object sender, System.EventArgs e)
		{
			AideDO = "Sismique_ductilite.bmp";
			Aide();
		}

                /// <summary>
                /// Each soil button, A to E, sets one table row. S, TB, TC and TD feed the
                /// horizontal line, the V-suffixed values feed the vertical line, and AvgAgSis is
                /// 0.8. When RegSis is 5, another row replaces all of these and AvgAgSis is 0.9.
                /// Each button then calls AffiSol.
                /// </summary>
                private void Button433_Click(System.Object sender, System.EventArgs e)
		{
			SolSis = 1;
			SolDo = "A";
			Ssis = 1;
			TBsis = 0.03;
			TCsis = 0.2;
			TDsis = 2.5;
			AvgAgSis = 0.8;
			SsisV = 1;
			TBsisV = 0.03;
			TCsisV = 0.2;
			TDsisV = 2.5;
			if (Module1.RegSis == 5) {
				Ssis = 1;
				TBsis = 0.15;
				TCsis = 0.4;
				TDsis = 2;
				AvgAgSis = 0.9;
				SsisV = 1;
				TBsisV = 0.15;
				TCsisV = 0.4;
				TDsisV = 2;
			}
			AffiSol();
		}

                private void Button434_Click(System.Object sender, System.EventArgs e)
		{
			SolSis = 2;
			SolDo = "B";
			Ssis = 1.35;
			TBsis = 0.05;
			TCsis = 0.25;
			TDsis = 2.5;
			AvgAgSis = 0.8;
			SsisV = 1;
			TBsisV = 0.03;
			TCsisV = 0.2;
			TDsisV = 2.5;
			if (Module1.RegSis == 5) {
				Ssis = 1.2;
				TBsis = 0.15;
				TCsis = 0.5;
				TDsis = 2;
				AvgAgSis = 0.9;
				SsisV = 1;
				TBsisV = 0.15;
				TCsisV = 0.4;
				TDsisV = 2;
			}
			AffiSol();
		}

                private void Button435_Click(System.Object sender, System.EventArgs e)
		{
			SolSis = 3;
			SolDo = "C";
			Ssis = 1.5;
			TBsis = 0.06;
			TCsis = 0.4;
			TDsis = 2;
			AvgAgSis = 0.8;
			SsisV = 1;
			TBsisV = 0.03;
			TCsisV = 0.2;
			TDsisV = 2.5;
			if (Module1.RegSis == 5) {
				Ssis = 1.15;
				TBsis = 0.2;
				TCsis = 0.6;
				TDsis = 2;
				AvgAgSis = 0.9;
				SsisV = 1;
				TBsisV = 0.15;
				TCsisV = 0.4;
				TDsisV = 2;
			}
			AffiSol();
		}

                private void Button436_Click(System.Object sender, System.EventArgs e)
		{
			SolSis = 4;
			SolDo = "D";
			Ssis = 1.6;
			TBsis = 0.1;
			TCsis = 0.6;
			TDsis = 1.5;
			AvgAgSis = 0.8;
			SsisV = 1;
			TBsisV = 0.03;
			TCsisV = 0.2;
			TDsisV = 2.5;
			if (Module1.RegSis == 5) {
				Ssis = 1.35;
				TBsis = 0.2;
				TCsis = 0.8;
				TDsis = 2;
				AvgAgSis = 0.9;
				SsisV = 1;
				TBsisV = 0.15;
				TCsisV = 0.4;
				TDsisV = 2;
			}
			AffiSol();
		}

                private void Button437_Click(System.Object sender, System.EventArgs e)
		{
			SolSis = 5;
			SolDo = "E";
			Ssis = 1.8;
			TBsis = 0.08;
			TCsis = 0.45;
			TDsis = 1.25;
			AvgAgSis = 0.8;
			SsisV = 1;
			TBsisV = 0.03;
			TCsisV = 0.2;
			TDsisV = 2.5;
			if (Module1.RegSis == 5) {
				Ssis = 1.4;
				TBsis = 0.15;
				TCsis = 0.5;
				TDsis = 2;
				AvgAgSis = 0.9;
				SsisV = 1;
				TBsisV = 0.15;
				TCsisV = 0.4;
				TDsisV = 2;
			}
			AffiSol();
		}
        /// <summary>
        /// Shows the soil results and moves to the next step.
        /// </summary>
        private void AffiSol()
        {
            // Computes the vertical acceleration from Ag. With Ag 1.92 and ratio 0.8, 1.536 rounds
            // to 1.54.
            AvgSis = (double)Math.Round(AvgAgSis * AgSis, 2);
            Label274.Text = SolDo;
            Label275.Text = "H : S=" + Conversions.ToString(Ssis) + "  Tb=" + Conversions.ToString(TBsis) + "  Tc=" + Conversions.ToString(TCsis) + "  Td=" + Conversions.ToString(TDsis);
            Label276.Text = "V : Avg=" + Conversions.ToString(AvgSis) + " Avg/Ag=" + Conversions.ToString(AvgAgSis) + " Tb=" + Conversions.ToString(TBsisV) + " Tc=" + Conversions.ToString(TCsisV) + " Td=" + Conversions.ToString(TDsisV);
            // In view-only mode it draws the horizontal spectrum and enables Button439 and 440.
            if (Module1.SismiqEnCours == 0)
            {
                SpectreHorizontal();
                Button439.Enabled = true;
                Button440.Enabled = true;
            }
            else
            {
                // In calculation mode it reads height, depth and width from Hypodo slots 61 to 63
                // with Conversion.Val, which parses the leading number of each string.
                PictureBox68.Visible = false;
                GroupBox128.Enabled = true;
                Label325.Text = "";
                hEC = Conversion.Val(Module1.Hypodo[61]);
                dEC = Conversion.Val(Module1.Hypodo[62]);
                bEC = Conversion.Val(Module1.Hypodo[63]);
                // The period is T = 0.085 × H^0.75, rounded to 2 places. For H = 16, 16^0.75 = 8,
                // so T = 0.68 s.
                T1sis = Math.Round(0.085d * Math.Pow(hEC, 0.75d), 2);
                Qdo = "T = Ct x H ^ 3/4 ---> 0.085 x " + Conversions.ToString(hEC) + " ^ 3/4 ---> T = " + Conversions.ToString(T1sis) + "s";
                Label323.Text = Qdo;
                RB155a157();
            }
        }

                /// <summary>
                /// RadioButton155 to 157 all call RB155a157. A switch of button raises two
                /// CheckedChanged events, so the routine and its help image run twice.
                /// </summary>
                private void RadioButton155_CheckedChanged(System.Object sender, System.EventArgs e)
		{
			RB155a157();
		}

                private void RadioButton156_CheckedChanged(System.Object sender, System.EventArgs e)
		{
			RB155a157();
		}

                private void RadioButton157_CheckedChanged(System.Object sender, System.EventArgs e)
		{
			RB155a157();
		}
		/// <summary>
		/// Sets the ductility class and the behaviour factor q: DCL 1.5, DCM 4 or DCH 5.5. If no
		/// button is checked, the earlier ClasseDCdo and Qsis are kept. The value is copied into
		/// NumericUpDown116, and Select(0, 3) highlights it so the user can overtype it.
		/// </summary>
		private void RB155a157()
		{
			AideDO = "Sismique_ductilite.bmp";
			Aide();
			if (RadioButton155.Checked == true) {
				ClasseDCdo = "DCL";
				Qsis = 1.5;
			}
			if (RadioButton156.Checked == true) {
				ClasseDCdo = "DCM";
				Qsis = 4;
			}
			if (RadioButton157.Checked == true) {
				ClasseDCdo = "DCH";
				Qsis = 5.5;
			}
			Label324.Text = "---> Coeff. comportement q =";
			Label325.Text = "";
			NumericUpDown116.Value = new decimal(Qsis);
			NumericUpDown116.Focus();
			NumericUpDown116.Select(0, 3);
		}
	}
}
