/*
 * Handles the form's menu items that open PDF manuals and the buttons of the bar-entry panels.
 * Each manual item checks that its PDF exists in the "Documents PDF" folder under
 * Module1.dossinstal, passes it to the Windows shell if so, and otherwise shows a message.
 * Button142 opens Panel19, whose buttons lead to SRbutton143; that method prepares Panel20 for a
 * new bar. Button533 then derives a section shape code from the chosen profile, asks through the
 * shared MyMsgBox form for column or beam, placement and rotation, and starts click-driven entry
 * by setting TypSaisie. Form fields such as Qec1, TypModif, TypSaisie, Bt533, MenuPanel20, PotPou
 * and CodeForme carry state between these handlers and the redraw routine regenere.
 */
using System;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using System.Runtime.CompilerServices;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using StdPicture = System.Drawing.Image;

namespace DravaVia
{
	public partial class Form1 : System.Windows.Forms.Form
	{
        private void MenuItem85_Click(object sender, System.EventArgs e)
        {
            // The path is built by plain string concatenation, so Module1.dossinstal must not end
            // with a backslash or the path gets a doubled separator.
            if (File.Exists(Module1.dossinstal + "\\Documents PDF\\Manuel_DorvivelPRO_general_Fevrier15.pdf"))
            {
                // Creates the COM object Shell.Application and late-binds its ShellExecute method
                // with the arguments file, parameters, directory, verb "open" and show mode 1, a
                // normal window. The PDF therefore opens in whatever viewer the system associates
                // with .pdf files, and control returns at once without waiting for the viewer.
                NewLateBinding.LateCall(Interaction.CreateObject("Shell.Application", ""), null, "ShellExecute", new object[] { Module1.dossinstal + "\\Documents PDF\\Manuel_DorvivelPRO_general_Fevrier15.pdf", "", "", "open", 1 }, null, null, null, true);
            }
            else
            {
                // Only reached when the file is missing. The dialog names the expected file so the
                // user knows what to install.
                Interaction.MsgBox("Manuel 'Manuel_DorvivelPRO_general_Fevrier15.pdf' absent !", MsgBoxStyle.OkOnly, "Dorvivel");
            }
        }


        /// <summary>
        /// Same existence check and shell launch as the general manual, for another PDF in the same
        /// folder.
        /// </summary>
        private void MenuItem5_Click(object sender, EventArgs e)
        {
            if (File.Exists(Module1.dossinstal + "\\Documents PDF\\Objets3d_prog_octobre2008.pdf"))
            {
				NewLateBinding.LateCall(Interaction.CreateObject("Shell.Application", ""), null, "ShellExecute", new object[] { Module1.dossinstal + "\\Documents PDF\\Objets3d_prog_octobre2008.pdf", "", "", "open", 1 }, null, null, null, true);
            }
            else
            {
                // Unlike the general manual, this message does not name the missing file.
                Interaction.MsgBox("Manuel absent !", MsgBoxStyle.OkOnly, "Dorvivel");
            }
        }
        /// <summary>
        /// Opens the macros manual with the same check-then-ShellExecute pattern.
        /// </summary>
        private void MenuItem71_Click(object sender, EventArgs e)
        {
            if (File.Exists(Module1.dossinstal + "\\Documents PDF\\Manuel_DorvivelPRO_macros.pdf"))
            {
				NewLateBinding.LateCall(Interaction.CreateObject("Shell.Application", ""), null, "ShellExecute", new object[] { Module1.dossinstal + "\\Documents PDF\\Manuel_DorvivelPRO_macros.pdf", "", "", "open", 1 }, null, null, null, true);
            }
            else
            {
                Interaction.MsgBox("Manuel absent !", MsgBoxStyle.OkOnly, "Dorvivel");
            }
        }
        /// <summary>
        /// Opens the modelling manual with the same pattern.
        /// </summary>
        private void MenuItem72_Click(object sender, EventArgs e)
        {
            if (File.Exists(Module1.dossinstal + "\\Documents PDF\\Manuel_DorvivelPRO_modelisation.pdf"))
            {
				NewLateBinding.LateCall(Interaction.CreateObject("Shell.Application", ""), null, "ShellExecute", new object[] { Module1.dossinstal + "\\Documents PDF\\Manuel_DorvivelPRO_modelisation.pdf", "", "", "open", 1 }, null, null, null, true);
            }
            else
            {
                Interaction.MsgBox("Manuel absent !", MsgBoxStyle.OkOnly, "Dorvivel");
            }
        }
        /// <summary>
        /// Opens the manual for the "calepinage" PDF with the same pattern.
        /// </summary>
        private void MenuItem73_Click(object sender, EventArgs e)
        {
            if (File.Exists(Module1.dossinstal + "\\Documents PDF\\Manuel_DorvivelPRO_calepinage.pdf"))
            {
				NewLateBinding.LateCall(Interaction.CreateObject("Shell.Application", ""), null, "ShellExecute", new object[] { Module1.dossinstal + "\\Documents PDF\\Manuel_DorvivelPRO_calepinage.pdf", "", "", "open", 1 }, null, null, null, true);
            }
            else
            {
                Interaction.MsgBox("Manuel absent !", MsgBoxStyle.OkOnly, "Dorvivel");
            }
        }

        /// <summary>
        /// Opens the accessory-shape method PDF with the same pattern.
        /// </summary>
        private void MenuItem95_Click(object sender, EventArgs e)
        {
            if (File.Exists(Module1.dossinstal + "\\Documents PDF\\Methode_forme_accessoire.pdf"))
            {
				NewLateBinding.LateCall(Interaction.CreateObject("Shell.Application", ""), null, "ShellExecute", new object[] { Module1.dossinstal + "\\Documents PDF\\Methode_forme_accessoire.pdf", "", "", "open", 1 }, null, null, null, true);
            }
            else
            {
                Interaction.MsgBox("Manuel absent !", MsgBoxStyle.OkOnly, "Dorvivel");
            }
        }


        // -----------------------ISI---------------------

        private void MenuItem74_Click(object sender, EventArgs e)
        {
            // The file names in this group contain spaces. ShellExecute receives the full path as
            // a single argument, so the spaces need no quoting.
            if (File.Exists(Module1.dossinstal + "\\Documents PDF\\Manuel_ISI_geometries_Avril14.pdf"))
            {
                NewLateBinding.LateCall(Interaction.CreateObject("Shell.Application", ""), null, "ShellExecute", new object[] { Module1.dossinstal + "\\Documents PDF\\Manuel_ISI_geometries_Avril14.pdf", "", "", "open", 1 }, null, null, null, true);
            }
            else
            {
                Interaction.MsgBox("Manuel 'Manuel_ISI_geometries_Avril14.pdf' absent !", MsgBoxStyle.OkOnly, "Dorvivel");
            }
        }

        /// <summary>
        /// Same launch pattern for the loads PDF whose name contains "cm66".
        /// </summary>
        private void MenuItem75_Click(object sender, EventArgs e)
        {
            if (File.Exists(Module1.dossinstal + "\\Documents PDF\\Manuel_ISI_charges cm66_Avril14.pdf"))
            {
                NewLateBinding.LateCall(Interaction.CreateObject("Shell.Application", ""), null, "ShellExecute", new object[] { Module1.dossinstal + "\\Documents PDF\\Manuel_ISI_charges cm66_Avril14.pdf", "", "", "open", 1 }, null, null, null, true);
            }
            else
            {
                Interaction.MsgBox("Manuel 'Manuel_ISI_charges cm66_Avril14.pdf' absent !", MsgBoxStyle.OkOnly, "Dorvivel");
            }
        }


        /// <summary>
        /// Same launch pattern for the PDF of loads per Eurocode 1.
        /// </summary>
        private void MenuItem35_Click(object sender, EventArgs e)
        {
            if (File.Exists(Module1.dossinstal + "\\Documents PDF\\Manuel_ISI_charges Eurocode 1_Fevrier15.pdf"))
            {
                NewLateBinding.LateCall(Interaction.CreateObject("Shell.Application", ""), null, "ShellExecute", new object[] { Module1.dossinstal + "\\Documents PDF\\Manuel_ISI_charges Eurocode 1_Fevrier15.pdf", "", "", "open", 1 }, null, null, null, true);
            }
            else
            {
                Interaction.MsgBox("Manuel 'Manuel_ISI_charges Eurocode 1_Fevrier15.pdf' absent !", MsgBoxStyle.OkOnly, "Dorvivel");
            }
        }


        /// <summary>
        /// Same launch pattern for the analysis PDF.
        /// </summary>
        private void MenuItem84_Click(object sender, EventArgs e)
        {
            if (File.Exists(Module1.dossinstal + "\\Documents PDF\\Manuel_ISI_analyse cm66 Ec3_Avril14.pdf"))
            {
                NewLateBinding.LateCall(Interaction.CreateObject("Shell.Application", ""), null, "ShellExecute", new object[] { Module1.dossinstal + "\\Documents PDF\\Manuel_ISI_analyse cm66 Ec3_Avril14.pdf", "", "", "open", 1 }, null, null, null, true);
            }
            else
            {
                Interaction.MsgBox("Manuel 'Manuel_ISI_analyse cm66 Ec3_Avril14.pdf' absent !", MsgBoxStyle.OkOnly, "Dorvivel");
            }
        }

        /// <summary>
        /// Same launch pattern for the seismic PDF.
        /// </summary>
        private void MenuItem83_Click(object sender, EventArgs e)
        {
            if (File.Exists(Module1.dossinstal + "\\Documents PDF\\Manuel_ISI_sismique_Aout14.pdf"))
            {
                NewLateBinding.LateCall(Interaction.CreateObject("Shell.Application", ""), null, "ShellExecute", new object[] { Module1.dossinstal + "\\Documents PDF\\Manuel_ISI_sismique_Aout14.pdf", "", "", "open", 1 }, null, null, null, true);
            }
            else
            {
                Interaction.MsgBox("Manuel 'Manuel_ISI_sismique.pdf' absent !", MsgBoxStyle.OkOnly, "Dorvivel");
                // This is the only manual handler that shows a second dialog when the file is
                // missing, telling the user the manual is sent on request.
                Interaction.MsgBox("Ce manuel vous sera envoyé sur demande de votre part !", MsgBoxStyle.OkOnly, "Dorvivel");
            }
        }


        // -------------------BARRE---------------------


        private void Button263_Click(object sender, EventArgs e)
        {
            // Clears Qec1 before regenere so the redraw does not keep the previous entry state,
            // then resets the click mode and status text before reopening the new-bar panel
            // through SRbutton143.
            Qec1 = 0;
            regenere();
            TypModif = "";
            TypSaisie = "";
            StatusBarPanel1.Text = "";
            SRbutton143();
        }
        private void Button264_Click(object sender, EventArgs e)
        {
            // Bt533 = 0 cancels any pending placement armed by Button533. The rest closes Panel20
            // and re-enables Button142, as Button148 does, before handing over to SRbutton146.
            Bt533 = 0;
            PictureBox68.Visible = false;
            Panel20.Visible = false;
            CheckBox41.Checked = false;
            Qec1 = 0;
            regenere();
            TypModif = "";
            TypSaisie = "";
            StatusBarPanel1.Text = "";
            Button142.Enabled = true;
            MenuPanel20 = 0;
            SRbutton146();
        }

        private void Button265_Click(object sender, EventArgs e)
        {
            // Same reset as Button264, but it continues with SRbutton145 instead.
            Bt533 = 0;
            PictureBox68.Visible = false;
            Panel20.Visible = false;
            CheckBox41.Checked = false;
            Qec1 = 0;
            regenere();
            TypModif = "";
            TypSaisie = "";
            StatusBarPanel1.Text = "";
            Button142.Enabled = true;
            MenuPanel20 = 0;
            SRbutton145();
        }

        private void Button142_Click(object sender, EventArgs e)
        {
            // Entering bar mode turns off every PexVisu display option and the text overlay, so
            // the view shows only the structure.
            RichTextBox2.Visible = false;
            CheckBox24.Checked = false;
            PexVisu = 0;
            PexVisuP = 0;
            PexVisuL = 0;
            PexVisuT = 0;
            PexVisuQQ = 0;
            // Forces wireframe display (PexFilaire = 1). The radio button is only updated when the
            // mode actually changes, which avoids firing its change event when wireframe is
            // already on.
            if (PexFilaire != 1)
            {
                PexFilaire = 1;
                RadioButton41.Checked = true;
            }
            TypMesure = 0;
            TypModif = "";
            TypSaisie = "";
            StatusBarPanel1.Text = "";
            StatusBarPanel2.Text = "";
            // Redraws once the display flags and modes are cleared, so the new settings take
            // effect before the panel appears.
            regenere();
            // Disabled while bar mode is open. Button148, Button264 and Button265 are the handlers
            // in this file that enable it again.
            Button142.Enabled = false;
            // Marks the project as modified from the moment bar mode is entered, even before any
            // bar is added.
            IlyaDesModifs = 1;
            // Relabels the five shared Panel19 buttons for this mode, since the same buttons serve
            // other menus with other captions.
            Button143.Text = "NOUVEAU";
            Button143.Visible = true;
            Button144.Text = "QUITTER";
            Button144.Visible = true;
            Button145.Text = "Découpes";
            Button145.Visible = true;
            Button146.Text = "MODIFIER";
            Button146.Visible = true;
            Button147.Text = "Supprimer";
            Button147.Visible = true;
            Panel19.Visible = true;
            // PanneauDevant is called with the panel as sender, the same way Panel20 is brought
            // forward in SRbutton143.
            PanneauDevant(Panel19, EventArgs.Empty);
            // Blanks the title of the shared MyMsgBox dialog so the prompts that follow do not
            // show a caption left by an earlier use.
            Module1.MsTitre = " ";
            My.MyProject.Forms.MyMsgBox.Text = Module1.MsTitre;
        }

        private void Button262_Click(object sender, EventArgs e)
        {
            // FullPex switches between 0 and 1. Each state loads its own bitmap from the "aide"
            // folder, so the button image always matches the current state.
            if (FullPex == 0)
            {
                FullPex = 1;
                // The path's backslashes are replaced with forward slashes before loading.
                // Image.FromFile accepts either separator on Windows.
                Button262.Image = Image.FromFile((Module1.dossinstal + "\\aide\\vb_full1.bmp").Replace("\\", "/"));
            }
            else
            {
                FullPex = 0;
                Button262.Image = Image.FromFile((Module1.dossinstal + "\\aide\\vb_full0.bmp").Replace("\\", "/"));
            }
            regenere();
        }
        // *****************************************************************************
        private void Button143_Click(object sender, EventArgs e)
        {
            // The bar limit applies only when Module1.OKbase is 0. For example, with LIMITbarre =
            // 50 and Pex1 = 50, the message appears and no entry starts, while Pex1 = 49 still
            // lets bar number 50 be entered.
            if (Module1.OKbase == 0)
            {
                if (Pex1 >= Module1.LIMITbarre)
                {
                    Interaction.MsgBox(System.Convert.ToString(Module1.LIMITbarre) + "  barres maxi pour version STANDARD", MsgBoxStyle.OkOnly, "Dorvivel");
                    return;
                }
            }
            SRbutton143();
        }
        private void Button536_Click(object sender, EventArgs e)
        {
            // Sets the help image name first, because Aide reads AideDO to choose what to display.
            AideDO = "Aide_modeli3.bmp";
            Aide();

        }
        private void SRbutton143()
        {
            // Swaps the panel's buttons: Button263 is hidden while Button264 and Button265 become
            // available for the new-bar state.
            Button263.Visible = false;
            Button264.Visible = true;

            Button265.Visible = true;

            Button249.Enabled = true;
            Button150.Enabled = false;
            Button151.Enabled = false;
            Button155.Enabled = false;
            Button243.Enabled = false;
            Button156.Enabled = true;
            Button533.Enabled = true;
            Button535.Enabled = true;
            CheckBox22.Visible = false;
            CheckBox22.Checked = false;
            CheckBox43.Visible = false;
            CheckBox43.Checked = false;
            CheckBox41.Checked = false;
            // Clears and disables the optional offset and extra-parameter inputs, so a new bar
            // never inherits values from the previous entry.
            GroupBox65.Enabled = false;
            NumericUpDown64.Value = 0;
            GroupBox74.Enabled = false;
            NumericUpDown65.Value = 0;
            NumericUpDown66.Value = 0;
            // MenuPanel20 = 143 records which command opened Panel20. Button148, Button264 and
            // Button265 set it back to 0 when the panel closes.
            MenuPanel20 = 143;
            Panel19.Visible = false;
            // The light green background marks Panel20 as being in new-bar mode.
            Panel20.BackColor = Color.LightGreen;
            Panel20.Visible = true;
            PanneauDevant(Panel20, EventArgs.Empty);
            Button149.Enabled = false;
            // Rotation (NumericUpDown33) and the values in NumericUpDown62 and NumericUpDown63
            // start at zero. Button533 fills them in from the user's answers.
            NumericUpDown33.Value = 0;
            NumericUpDown62.Value = 0;
            NumericUpDown63.Value = 0;
            GroupBox140.Enabled = false;
            MenuPanel36 = 0;
            Panel36.Visible = false;
            // CheckBox1 selects Matiere 0, which uses the profile catalogue of NumericUpDown2 in
            // GroupBox37. CheckBox2 selects Matiere 1, which uses GroupBox38. If both are checked,
            // the second block runs last and wins. If neither is checked, Matiere keeps its
            // previous value.
            if (CheckBox1.Checked)
            {
                GroupBox37.Visible = true;
                GroupBox38.Visible = false;
                NumericUpDown2.Focus();
                // Selects up to ten characters of the current value so typing replaces it
                // directly.
                NumericUpDown2.Select(0, 10);
                Matiere = 0;
                GB46ou47();
            }
            if (CheckBox2.Checked)
            {
                PictureBox68.Visible = false;
                GroupBox37.Visible = false;
                GroupBox38.Visible = true;
                NumericUpDown48.Focus();
                NumericUpDown48.Select(0, 10);
                Matiere = 1;
                GB46ou47();
            }
            // Pex1 holds the number of bars already entered, so the prompt shows the number the
            // next bar will get. For example, Pex1 = 3 gives "N° 4".
            Label54.Text = "Saisie BARRE N° " + System.Convert.ToString(Pex1 + 1) + "  ?";
            // ModifPex = 0 marks this as a new bar rather than an edit of an existing one.
            ModifPex = 0;

        }
        private void Button531_Click(object sender, EventArgs e)
        {
            NumericUpDown2.Focus();
            NumericUpDown2.Select(0, 10);
            AideDO = "Aide_isical_extraitcata.bmp";
            Aide();

        }

        private void Button156_Click(object sender, EventArgs e)
        {
            PictureBox68.Visible = false;
            // selectBA is set to 1 only for the duration of selectionligne, which changes how that
            // routine behaves, and is reset right after.
            selectBA = 1;
            selectionligne();
            selectBA = 0;
            Question();
            // The next click on the drawing is read as the choice of a bar to view, as the status
            // text asks.
            TypModif = "VOIRBA";
            StatusBarPanel1.Text = " Cliquer sur la BARRE à VOIR ... ";
        }
        private void Button148_Click(object sender, EventArgs e)
        {
            PictureBox68.Visible = false;
            Panel20.Visible = false;
            CheckBox41.Checked = false;
            Qec1 = 0;
            regenere();
            TypModif = "";
            TypSaisie = "";
            StatusBarPanel1.Text = "";
            Button142.Enabled = true;
            MenuPanel20 = 0;
        }
        private void Button149_Click(object sender, EventArgs e)
        {
            Bt533 = 0;
            TypModif = "";
            // REPEX starts a repositioning entry. The next click gives the new start point of bar
            // number Qpex, and Bt533 = 0 cancels any pending new-bar placement.
            TypSaisie = "REPEX";
            StatusBarPanel1.Text = " Cliquer sur DEBUT NOUVELLE POSITION barre n° " + System.Convert.ToString(Qpex) + " ...";
            Question();
        }

        private void Button533_Click(object sender, EventArgs e)
        {
            PictureBox68.Visible = false;
            if (Matiere == 0)
            {
                CodeProfil = System.Convert.ToInt32(NumericUpDown2.Value);
                NomProfil = Module1.TableauDeStruct[CodeProfil].nom;
                // Qdo holds the first character of the name and Q1do the first two, so "TP 120"
                // gives Qdo "T" and Q1do "TP".
                Qdo = System.Convert.ToString(NomProfil[0]);
                Q1do = System.Convert.ToString(NomProfil[0]) + System.Convert.ToString(NomProfil[1]);
                if (Operators.CompareString(Qdo, "I", false) == 0 | Operators.CompareString(Qdo, "H", false) == 0 | Operators.CompareString(Qdo, "T", false) == 0)
                {
                    if (Operators.CompareString(Qdo, "I", false) == 0 | Operators.CompareString(Qdo, "H", false) == 0)
                        CodeForme = 2;
                    else
                    {
                        if (Operators.CompareString(Q1do, "TR", false) == 0)
                            CodeForme = 9;
                        if (Operators.CompareString(Q1do, "TC", false) == 0 | Operators.CompareString(Q1do, "TG", false) == 0)
                            CodeForme = 1;
                        if (Operators.CompareString(Q1do, "TP", false) == 0)
                        {
                            CodeForme = 1;
                        }
                    }
                }
                else
                {
                    if (Operators.CompareString(Qdo, "U", false) == 0)
                        CodeForme = 3;
                    if (Operators.CompareString(Qdo, "Z", false) == 0)
                        CodeForme = 7;
                    if (Operators.CompareString(Qdo, "L", false) == 0)
                        CodeForme = 5;
                }
            }
            else
            {
                CodeForme = 1;
            }

            // Clears both dimension fields before the branch below. Only the TP branch sets
            // NumericUpDown62 again.
            NumericUpDown63.Value = 0;
            NumericUpDown62.Value = 0;
            // Q1do is only set in the steel branch above, so the TP test applies only when
            // Matiere is 0.
            if (Matiere == 0 & Operators.CompareString(Q1do, "TP", false) == 0)
            {
                // A TP profile is always entered as a beam (PotPou = 2), and the profile height
                // from the catalogue goes into NumericUpDown62. No column/beam question is asked.
                PotPou = 2;
                NumericUpDown62.Value = System.Convert.ToDecimal(Module1.TableauDeStruct[CodeProfil].hauteur);
                Module1.MsStyle = System.Convert.ToString(11);
                Module1.MsQuest = "ROTATION poutre PANNE en Degrés de -90 à 90° ?";
                // The loop repeats until the input lies in -90..90, and each round resets the
                // default to 0. The cancel code is not checked here, so the only way out of the
                // loop is a value in range.
                do
                {
                    Module1.MsBtResu = 0;
                    Module1.MsInput = 0.0;
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                }
                while (Module1.MsInput < -90 | Module1.MsInput > 90);
                NumericUpDown33.Value = System.Convert.ToDecimal(Module1.MsInput);
            }
            else
            {
                Module1.MsStyle = System.Convert.ToString(0);
                Module1.MsQuest = "Type de BARRE à SAISIR :";
                // Asks a two-button question. Button 1 sets PotPou = 1, a column, and any other
                // result sets PotPou = 2, a beam.
                Module1.MsNBt = 2;
                Module1.MsBtLab[1] = "POTEAU";
                Module1.MsBtLab[2] = "POUTRE";
                Module1.MsBtFocus = 1;
                Module1.MsBtResu = 0;
                My.MyProject.Forms.MyMsgBox.ShowDialog();
                if (Module1.MsBtResu == 1)
                    PotPou = 1;
                else
                    PotPou = 2;
                // T, wood and I/H sections offer five placements. The help image shown first
                // depends on the shape, on column or beam, and for shape 1 on Matiere.
                if (CodeForme == 1 | CodeForme == 2)
                {
                    if (CodeForme == 1)
                    {
                        if (PotPou == 1)
                        {
                            if (Matiere == 0)
                                AideDO = "Aide_MacroPotT.bmp";
                            else
                                AideDO = "Aide_MacroPotBois.bmp";
                        }
                        else
                        {
                            if (Matiere == 0)
                                AideDO = "Aide_MacroPouT.bmp";
                            else
                                AideDO = "Aide_MacroPouBois.bmp";
                        }
                    }
                    if (CodeForme == 2)
                    {
                        if (PotPou == 1)
                            AideDO = "Aide_MacroPotIH.bmp";
                        else
                            AideDO = "Aide_MacroPouIH.bmp";
                    }
                    Aide();
                    Module1.MsStyle = System.Convert.ToString(1);
                    if (PotPou == 1)
                        Module1.MsQuest = "POSITIONNEMENT poteau " + NomProfil + " de 1 à 5 ?";
                    else
                        Module1.MsQuest = "POSITIONNEMENT poutre " + NomProfil + " de 1 à 5 ?";
                    // The input is rounded to the nearest integer with Math.Round, which rounds
                    // halves to even, so 2.5 gives 2 and 4.6 gives 5. The loop repeats until the
                    // result is in 1..5. Result code 9 leaves the handler at once, so Bt533 and
                    // TypSaisie stay unchanged and no placement starts.
                    do
                    {
                        Module1.MsBtResu = 0;
                        Module1.MsInput = 1.0;
                        My.MyProject.Forms.MyMsgBox.ShowDialog();
                        if (Module1.MsBtResu == 9)
                        {
                            return;
                        }
                        CodePosi = System.Convert.ToInt32(Math.Round(Module1.MsInput));
                    }
                    while (CodePosi < 1 | CodePosi > 5);
                    // Placements 1 to 4 map to fixed rotations of 0, 180, 270 and 90 degrees.
                    if (CodePosi == 1)
                        NumericUpDown33.Value = 0;
                    if (CodePosi == 2)
                        NumericUpDown33.Value = 180;
                    if (CodePosi == 3)
                        NumericUpDown33.Value = 270;
                    if (CodePosi == 4)
                        NumericUpDown33.Value = 90;
                    // pour ROTATION Manuelle !
                    if (CodePosi == 5)
                    {
                        NumericUpDown33.Value = 0;
                        Module1.MsStyle = System.Convert.ToString(11);
                        if (PotPou == 1)
                            Module1.MsQuest = "ROTATION poteau en Degrés de 0 à 360° ?";
                        else
                            Module1.MsQuest = "ROTATION poutre en Degrés de 0 à 360° ?";
                        // Manual rotation repeats the prompt until the input lies in 0..360.
                        // Unlike the placement prompt, there is no exit on the cancel code.
                        do
                        {
                            Module1.MsBtResu = 0;
                            Module1.MsInput = 0.0;
                            My.MyProject.Forms.MyMsgBox.ShowDialog();
                        }
                        while (Module1.MsInput < 0 | Module1.MsInput > 360);
                        NumericUpDown33.Value = System.Convert.ToDecimal(Module1.MsInput);
                    }
                }
                // U, L and Z sections offer ten placements. Shapes 4, 6 and 8 are the horizontal
                // forms of 3, 5 and 7, and they can only come from the change below or from a
                // value left by an earlier call.
                if (CodeForme == 3 | CodeForme == 4 | CodeForme == 5 | CodeForme == 6 | CodeForme == 7 | CodeForme == 8)
                {
                    if (CodeForme == 3 | CodeForme == 4)
                    {
                        if (PotPou == 1)
                            AideDO = "Aide_MacroPotU.bmp";
                        else
                            AideDO = "Aide_MacroPouU.bmp";
                    }
                    if (CodeForme == 5 | CodeForme == 6)
                    {
                        if (PotPou == 1)
                            AideDO = "Aide_MacroPotL.bmp";
                        else
                            AideDO = "Aide_MacroPouL.bmp";
                    }
                    if (CodeForme == 7 | CodeForme == 8)
                    {
                        if (PotPou == 1)
                            AideDO = "Aide_MacroPotZ.bmp";
                        else
                            AideDO = "Aide_MacroPouZ.bmp";
                    }
                    Aide();
                    Module1.MsStyle = System.Convert.ToString(1);
                    if (PotPou == 1)
                        Module1.MsQuest = "POSITIONNEMENT poteau " + NomProfil + " de 1 à 10 ?";
                    else
                        Module1.MsQuest = "POSITIONNEMENT poutre " + NomProfil + " de 1 à 10 ?";
                    // Same rounding, range loop and cancel exit as the five-placement prompt, but
                    // the range is 1..10.
                    do
                    {
                        Module1.MsBtResu = 0;
                        Module1.MsInput = 1.0;
                        My.MyProject.Forms.MyMsgBox.ShowDialog();
                        if (Module1.MsBtResu == 9)
                        {
                            return;
                        }
                        CodePosi = System.Convert.ToInt32(Math.Round(Module1.MsInput));
                    }
                    while (CodePosi < 1 | CodePosi > 10);
                    // Placements 1, 4, 5, 7 and 8 keep the shape vertical. Placements 2, 3, 6, 9
                    // and 10 switch it to its horizontal form. For example, a U profile with
                    // placement 6 becomes CodeForme 4 with rotation 0, while placement 7 stays
                    // CodeForme 3 with rotation 180.
                    if (CodePosi == 1 | CodePosi == 4 | CodePosi == 5 | CodePosi == 7 | CodePosi == 8)
                        RadioButton52.Checked = true;    // vertical
                    else
                    {
                        if (CodeForme == 3)
                            CodeForme = 4;
                        if (CodeForme == 7)
                            CodeForme = 8;  // Z
                        if (CodeForme == 5)
                            CodeForme = 6;  // L
                        RadioButton59.Checked = true;    // horizontal
                    }
                    // The angle depends only on the placement taken modulo five: 1 and 6 give 0, 2
                    // and 7 give 180, 3 and 8 give 270, 4 and 9 give 90, and 5 and 10 ask for a
                    // manual angle.
                    if (CodePosi == 1 | CodePosi == 6)
                        NumericUpDown33.Value = 0;
                    if (CodePosi == 2 | CodePosi == 7)
                        NumericUpDown33.Value = 180;
                    if (CodePosi == 3 | CodePosi == 8)
                        NumericUpDown33.Value = 270;
                    if (CodePosi == 4 | CodePosi == 9)
                        NumericUpDown33.Value = 90;
                    // pour ROTATION Manuelle !
                    if (CodePosi == 5 | CodePosi == 10)
                    {
                        NumericUpDown33.Value = 0;
                        Module1.MsStyle = System.Convert.ToString(11);
                        if (PotPou == 1)
                            Module1.MsQuest = "ROTATION poteau en Degrés de 0 à 360° ?";
                        else
                            Module1.MsQuest = "ROTATION poutre en Degrés de 0 à 360° ?";
                        do
                        {
                            Module1.MsBtResu = 0;
                            Module1.MsInput = 0.0;
                            My.MyProject.Forms.MyMsgBox.ShowDialog();
                        }
                        while (Module1.MsInput < 0 | Module1.MsInput > 360);
                        NumericUpDown33.Value = System.Convert.ToDecimal(Module1.MsInput);

                    }
                }
                // TR sections (shape 9) are asked neither for placement nor for rotation and
                // always start at 0 degrees.
                if (CodeForme == 9)
                    NumericUpDown33.Value = 0;
            }

            PictureBox68.Visible = false;
            // Bt533 = 1 records that the bar parameters are set. With TypSaisie = "PEX", the next
            // click on the drawing starts placing the bar at its base or start point, as the
            // status text asks. EnchainePex = 0 makes this the first point of the entry.
            Bt533 = 1;
            EnchainePex = 0;
            Question();
            TypSaisie = "PEX";
            if (PotPou == 1)
                StatusBarPanel1.Text = " Cliquer sur BAS du POTEAU ... ";
            else
                StatusBarPanel1.Text = " Cliquer sur DEBUT de la POUTRE ... ";


        }

        private void CheckBox41_CheckedChanged(object sender, EventArgs e)
        {
            // Any change of this box triggers a full redraw, so the display follows the checkbox
            // at once.
            regenere();
        }

        private void Button249_Click(object sender, EventArgs e)
        {
            Bt533 = 0;
            AideDO = "Aide_modeli1.bmp";
            Aide();
            // Panel36 can only open once TextBox7 holds a profile, because that profile text is
            // copied into TextBox14 for the next step.
            if (Operators.CompareString(TextBox7.Text, "", false) == 0)
                Interaction.MsgBox("Il faut déjà saisir un profil de barre !", MsgBoxStyle.OkOnly, "Dorvivel");
            else
            {
                AnnuReta();
                TextBox14.Text = TextBox7.Text;
                Panel20.Visible = false;
                // MenuPanel36 = 1 records that Panel36 is open. SRbutton143 sets it back to 0 and
                // hides the panel when a new bar is started.
                MenuPanel36 = 1;
                SRbt249();
                Panel36.Visible = true;
            }
        }
    }
}
