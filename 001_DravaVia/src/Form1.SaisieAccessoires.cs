/*
 * Runs a multi-step dialog on the form for entering, copying and validating the plans counted by
 * Ncalepi, then for naming accessories and starting their entry. Button162 acts on the stage held
 * in MenuPanel22: stage 1 resets the point counters and opens Panel32, where Button218 picks fresh
 * entry or a copy type, nud46 loads the source plan, and Button219 builds the copy as plan
 * Ncalepi+1 and sets stage 2. Stage 2 opens Panel31, whose Button217 can set stage 3, and stage 3
 * increments Ncalepi and saves. Accessory names live in Biacdo[1..Biac1], mirrored in ComboBox6
 * behind a placeholder at index 0. All handlers share form fields such as B3d, O3d, Tol, Bd and
 * TypSaisie, so their call order matters.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Windows.Forms;
using System;

namespace DravaVia
{
    public partial class Form1 : System.Windows.Forms.Form
    {
        /// <summary>
        /// Each click does the step named by MenuPanel22: 1 starts a new plan, 2 opens Panel31 and
        /// describes the plan just entered, and 3 validates and saves it, then moves to 4.
        /// </summary>
        private void Button162_Click(object sender, EventArgs e)
        {
            if (MenuPanel22 == 1)
            {
                // The plan-count limit applies only while Module1.OKbase is 0; any other value
                // allows unlimited plans.
                if (Module1.OKbase == 0)
                {
                    // Ncalepi counts the plans already validated, so reaching LIMITcalepi blocks a
                    // new one before any state is reset.
                    if (Ncalepi >= Module1.LIMITcalepi)
                    {
                        Interaction.MsgBox(Conversions.ToString(Module1.LIMITcalepi) + "  plans de calepinage maxi pour version STANDARD", MsgBoxStyle.OkOnly, "Dorvivel");
                        return;
                    }
                }

                Panel22.Visible = false;
                // Every point, opening and counter field is zeroed here so the new plan starts
                // empty; Button218 and the copy path then fill B3d and O3d from index 1.
                VueCalepi = 0;
                B3d1 = 0;
                O3d1 = 0;
                O3d11 = 0;
                Pgp = 0;
                RajOuv = 0;
                AffiB3d = 1;
                NOcalepi = 0;
                Panel32.Visible = true;
                PanneauDevant(Panel32, EventArgs.Empty);
                GroupBox71.Text = "Sélection plan à copier";
                // The copy selection stays disabled until Button218 confirms that an existing plan
                // is to be copied.
                GroupBox71.Enabled = false;
            }
            else if (MenuPanel22 == 2)
            {
                Panel22.Visible = false;
                Panel31.Visible = true;
                PanneauDevant(Panel31, EventArgs.Empty);
                Label83.Text = "Plan n° " + Conversions.ToString(Ncalepi + 1) + " en cours...";
                Label84.Text = "Plan quelconque.";
                // Compares the rounded Y of points 1, 2 and B3d1-1: if all three match, the plan
                // is treated as lying at constant Y. For example, Y values 12.04, 12.01 and 11.96
                // all round to 12.0, so the label shows Y = 12.
                if (Math.Round(B3d[1, 2], 1) == Math.Round(B3d[2, 2], 1) & Math.Round(B3d[1, 2], 1) == Math.Round(B3d[B3d1 - 1, 2], 1))
                    Label84.Text = "Plan longitudinal posi.Y = " + Conversions.ToString(Math.Round(B3d[1, 2], 1));
                // Runs after the Y test, so if both X and Y are constant over those three points
                // the X text replaces the Y text.
                if (Math.Round(B3d[1, 1], 1) == Math.Round(B3d[2, 1], 1) & Math.Round(B3d[1, 1], 1) == Math.Round(B3d[B3d1 - 1, 1], 1))
                    Label84.Text = "Plan longitudinal posi.X = " + Conversions.ToString(Math.Round(B3d[1, 1], 1));
            }
            else if (MenuPanel22 == 3)
            {
                // The new plan takes the next number, and NOcalepi is pointed at it before saving,
                // so enregistrePlanCalepi works on this plan.
                Ncalepi += 1;
                NOcalepi = Ncalepi;
                enregistrePlanCalepi();
                Label58.Text = "Plan N° " + Conversions.ToString(NOcalepi);
                // Marks the data as changed.
                IlyaDesModifs = 1;
                Button163.Text = "QUITTER";
                Button162.Visible = false;
                Button161.Text = "Travailler le plan N° " + Conversions.ToString(NOcalepi);
                Button161.Visible = true;
                Button159.Text = "Saisie  TOLES";
                Button159.Visible = true;
                Button164.Text = "Saisie Accessoires";
                Button164.Visible = true;
                // Stage 4 has no branch in this handler, so further clicks on Button162 do
                // nothing; the other buttons shown here take over.
                MenuPanel22 = 4;
                Panel22.Visible = true;
            }
        }

        /// <summary>
        /// Backs out of Panel32 to the main menu panel without changing any plan data.
        /// </summary>
        private void Button220_Click(object sender, EventArgs e)
        {
            Panel22.Visible = true;
            Panel32.Visible = false;
        }

        private void Button218_Click(object sender, EventArgs e)
        {
            // TypeCopie stays 0 unless one of the copy radio buttons below is checked, and TOL1sos
            // keeps the current count of Tol rows.
            TypeCopie = 0;
            TOL1sos = TOL1;
            double a;
            // RadioButton87 means a new plan drawn by clicking points rather than a copy.
            if (RadioButton87.Checked)
            {
                // copie d'un plan à créer
                Panel32.Visible = false;
                if (Operators.CompareString(typdess, "LONG", false) == 0)
                {
                    // Conversion.Val returns 0 for text that does not start with a number, so a
                    // cancelled or invalid input places the plan at 0.
                    a = Conversion.Val(Interaction.InputBox("Donner la position Y de ce plan ", "Saisies en vue LONGITUDINALE :", Conversions.ToString(0)));
                    PosiCalepiL = Conversion.Val(a);
                    Interaction.MsgBox("Restez en vue LONGITUDINALE !", MsgBoxStyle.OkOnly, "Dorvivel");
                }

                // typdess is compared exactly (case-sensitive); if it is neither LONG nor TRANS,
                // no position is asked and both PosiCalepi values stay unchanged.
                if (Operators.CompareString(typdess, "TRANS", false) == 0)
                {
                    a = Conversion.Val(Interaction.InputBox("Donner la position X de ce plan ", "Saisies en vue TRANSVERSALE :", Conversions.ToString(0)));
                    PosiCalepiT = Conversion.Val(a);
                    Interaction.MsgBox("Restez en vue TRANSVERSALE !", MsgBoxStyle.OkOnly, "Dorvivel");
                }

                // TypSaisie tells the click handling that the next point belongs to the new plan.
                TypSaisie = "NCALEPI";
                Pgp = 0;
                AnnuReta();
                Question();
                // Shows the index of the next point, B3d1+1, against a fixed count of 50.
                StatusBarPanel1.Text = " Cliquer sur POINT du PLAN de BARDAGE N° " + Conversions.ToString(B3d1 + 1) + "/" + Conversions.ToString(50) + " ... ";
                AideDO = "Aide_calepi_cont.bmp";
                Aide();
            }
            else if (Ncalepi == 0)
            {
                // le cas d'un seul plan de calpinage qu'on peut pas copier
                Panel22.Visible = true;
                // With Ncalepi at 0 no earlier plan exists to copy, so the dialog just returns to
                // the menu.
                Panel32.Visible = false;
            }
            else
            {
                // copie d'un plan existant
                GroupBox71.Enabled = true;
                Label91.Visible = false;
                NumericUpDown49.Visible = false;
                Label93.Visible = false;
                Button221.Visible = false;
                // The selector is capped at Ncalepi, so only existing plan numbers 0..Ncalepi can
                // be chosen.
                NumericUpDown46.Value = 0m;
                NumericUpDown46.Maximum = new decimal(Ncalepi);
                NumericUpDown46.Focus();
                NumericUpDown46.Select(0, 10);
                // Button219 stays disabled until a valid source is chosen (nud46 for type 4) or a
                // new position is entered (NumericUpDown49).
                Button219.Enabled = false;
                if (RadioButton88.Checked)
                {
                    // copie d'un plan longitudinal
                    GroupBox71.Text = "Sélection plan longitudinal à copier";
                    // TypeCopie codes used by nud46 and Button219: 1 constant Y, 2 constant X, 3
                    // mirror about a picked point, 4 plain copy of the Bd row.
                    TypeCopie = 1;
                }
                else if (RadioButton89.Checked)
                {
                    // copie d'un plan transversal
                    GroupBox71.Text = "Sélection plan transversal à copier";
                    TypeCopie = 2;
                }
                else if (RadioButton90.Checked) // copie d'un plan chevron (VERSANT)
                {
                    GroupBox71.Text = "Sélection du VERSANT à copier";
                    TypeCopie = 3;
                }
                else if (RadioButton66.Checked)
                {
                    // copie d'un plan quelconque
                    GroupBox71.Text = "Sélection du PLAN à copier";
                    TypeCopie = 4;
                }
            }
        }

        /// <summary>
        /// Both value changes and Enter in the selector reload the chosen source plan through
        /// nud46.
        /// </summary>
        private void NumericUpDown46_ValueChanged(object sender, EventArgs e)
        {
            nud46();
        }
        private void NumericUpDown46_KeyPress(object sender, KeyPressEventArgs e)
        {
            int key = Strings.Asc(e.KeyChar);
            if (key == 13) nud46();
        }
        /// <summary>
        /// Loads plan NOcalepi as the copy source and shows what can be done with it given
        /// TypeCopie. It first hides the position and symmetry controls, so each call starts from a
        /// clean display.
        /// </summary>
        private void nud46()
        {
            NOcalepi = Convert.ToInt32(NumericUpDown46.Value);
            Label92.Text = "";
            Label93.Text = "un point de symétrie";
            Label91.Visible = false;
            NumericUpDown49.Visible = false;
            Label93.Visible = false;
            Button221.Visible = false;
            // A zero in column 1 of the Bd row marks a removed plan; it is reported and nothing is
            // loaded.
            if (Bd[NOcalepi, 1] == 0)
            {
                Label92.Text = "Supprimé";
                NumericUpDown46.Focus();
                NumericUpDown46.Select(0, 10);
                return;
            }

            // A plain copy needs no position or symmetry point, so Button219 is enabled at once
            // and the plan is shown.
            if (TypeCopie == 4)
            {
                Label92.Text = "";
                Label91.Visible = false;
                NumericUpDown49.Visible = false;
                Button219.Enabled = true;
                relirePlanCalepi();
                AffiB3d = 1;
                regenere();
                NumericUpDown46.Focus();
                NumericUpDown46.Select(0, 10);
            }

            // The position controls appear only when column 2 of the Bd row equals the chosen copy
            // type; otherwise the plan is still loaded below, but nothing more is offered.
            if (Bd[NOcalepi, 2] == TypeCopie)
            {
                // This text remains only if none of the three cases below overwrites it.
                Label92.Text = "NON !";
                if (TypeCopie == 1)
                {
                    // Shows the source's Y from column 22 of its Bd row, rounded to a whole
                    // number, then asks for the new Y.
                    Label92.Text = "Y=" + Conversions.ToString(Math.Round(Bd[NOcalepi, 22], 0));
                    Label91.Text = "Nouvelle position Y";
                    Label91.Visible = true;
                    NumericUpDown49.Visible = true;
                }

                if (TypeCopie == 2)
                {
                    // Same as the case above for X, read from column 21.
                    Label92.Text = "X=" + Conversions.ToString(Math.Round(Bd[NOcalepi, 21], 0));
                    Label91.Text = "Nouvelle position X";
                    Label91.Visible = true;
                    NumericUpDown49.Visible = true;
                }

                if (TypeCopie == 3)
                {
                    // si c'est un versant
                    if (Bd[NOcalepi, 11] == 1)
                    {
                        Pgp1x = Bd[NOcalepi, 12];
                        Pgp1y = Bd[NOcalepi, 13];
                        Pgp2x = Bd[NOcalepi, 15];
                        Pgp2y = Bd[NOcalepi, 16];
                        // Equal points give no direction to mirror across, so the method returns
                        // before the symmetry button is shown or the plan is reloaded.
                        if (Math.Round(Pgp1x, 1) == Math.Round(Pgp2x, 1) & Math.Round(Pgp1y, 1) == Math.Round(Pgp2y, 1))
                        {
                            // c'est un plan horizontal
                            return;
                        }

                        if (Math.Round(Pgp1y, 1) == Math.Round(Pgp2y, 1))
                        {
                            // c'est un plan longitudinal 
                        }
                        else if (Math.Round(Pgp1x, 1) == Math.Round(Pgp2x, 1))
                        {
                            // c'est un plan transversal 
                        }
                        else
                        {
                            // Points that differ in both X and Y are not handled, and the method
                            // returns the same way.
                            return;
                        }
                    }

                    Label92.Text = "Versant";
                    Label93.Visible = true;
                    // Button221 lets the user pick the symmetry point used by the mirror in
                    // Button219.
                    Button221.Visible = true;
                }
            }

            // Reloads the source into B3d and O3d and redraws; Button219 then edits these arrays
            // in place to form the copy.
            relirePlanCalepi();
            AffiB3d = 1;
            regenere();
            NumericUpDown46.Focus();
            NumericUpDown46.Select(0, 10);
        }

        private void NumericUpDown49_ValueChanged(object sender, EventArgs e)
        {
            // The new position is kept as a whole number, and any change makes the copy
            // confirmable.
            PosiCopie = Convert.ToInt32(NumericUpDown49.Value);
            Button219.Enabled = true;
        }
        private void NumericUpDown49_KeyPress(object sender, KeyPressEventArgs e)
        {
            int key = Strings.Asc(e.KeyChar);
            if (key == 13)
            {
                PosiCopie = Convert.ToInt32(NumericUpDown49.Value);
                Button219.Enabled = true;
            }

        }
        /// <summary>
        /// Sets TypSaisie so the next drawing click is taken as the symmetry point.
        /// </summary>
        private void Button221_Click(object sender, EventArgs e)
        {
            Question();
            TypSaisie = "BT221";
            StatusBarPanel1.Text = " Cliquer le POINT de SYMETRIE ... ";
        }

        /// <summary>
        /// Builds plan Ncalepi+1 from the loaded source: it moves or mirrors the points in B3d and
        /// O3d in place, and can also duplicate the source's Tol rows. It then moves MenuPanel22 to
        /// stage 2 so the next Button162 click shows the copied plan.
        /// </summary>
        private void Button219_Click(object sender, EventArgs e)
        {
            Panel32.Visible = false;
            // création
            if (TypeCopie == 4)
            {
                // Copies all 660 columns of the source Bd row into the next plan's row.
                for (i = 1; i <= 660; i++)
                    Bd[Ncalepi + 1, i] = Bd[NOcalepi, i];
            }            

            if (TypeCopie == 1)
            {
                // pour les plans lolngitudinaux
                for (i = 1; i <= B3d1; i++)
                    B3d[i, 2] = PosiCopie;
                for (i = 1; i <= O3d1; i++)
                {
                    // Each O3d row has four points stored as X,Y,Z triplets, so columns 2, 5, 8
                    // and 11 are their Y values.
                    O3d[i, 2] = PosiCopie;
                    O3d[i, 5] = PosiCopie;
                    O3d[i, 8] = PosiCopie;
                    O3d[i, 11] = PosiCopie;
                }
                // on change les TOLES aussi
                CopieTOL = 0;
                Reponse = Interaction.MsgBox("ON COPIE AUSSI les TOLES ?", MsgBoxStyle.YesNo, "COPIE des TOLES :");
                if (Reponse == MsgBoxResult.Yes)
                {
                    CopieTOL = 1;
                    TOL1sos = TOL1;
                    // TOL1 grows inside the loop, so the new rows are scanned too, but they carry
                    // plan number Ncalepi+1, which cannot equal NOcalepi when NOcalepi is at most
                    // Ncalepi.
                    for (i = 1; i <= TOL1; i++)
                    {
                        if (Tol[i, 1] == NOcalepi)
                        {
                            TOL1 += 1;
                            // Each duplicated row gets the new plan number in column 1 and the
                            // other 38 columns from the source row.
                            Tol[TOL1, 1] = Ncalepi + 1;
                            for (j = 2; j <= 39; j++)
                                Tol[TOL1, j] = Tol[i, j];
                            // Columns 11, 14, ... 38 take the new Y, ten values in all, matching
                            // the Y slots of the stored points.
                            for (j = 11; j <= 38; j += 3)
                                Tol[TOL1, j] = PosiCopie;
                        }
                    }
                }
            }
            else if (TypeCopie == 2)
            {
                for (i = 1; i <= B3d1; i++)
                    B3d[i, 1] = PosiCopie;
                for (i = 1; i <= O3d1; i++)
                {
                    O3d[i, 1] = PosiCopie;
                    O3d[i, 4] = PosiCopie;
                    O3d[i, 7] = PosiCopie;
                    O3d[i, 10] = PosiCopie;
                }
                CopieTOL = 0;
                Reponse = Interaction.MsgBox("ON COPIE AUSSI les TOLES ?", MsgBoxStyle.YesNo, "COPIE des TOLES :");
                if (Reponse == MsgBoxResult.Yes)
                {
                    CopieTOL = 1;
                    TOL1sos = TOL1;
                    for (i = 1; i <= TOL1; i++)
                    {
                        if (Tol[i, 1] == NOcalepi)
                        {
                            TOL1 += 1;
                            Tol[TOL1, 1] = Ncalepi + 1;
                            for (j = 2; j <= 39; j++)
                                Tol[TOL1, j] = Tol[i, j];
                            // For constant-X copies the X columns 10, 13, ... 37 are set instead.
                            for (j = 10; j <= 37; j += 3)
                                Tol[TOL1, j] = PosiCopie;
                        }
                    }
                }
            }
            else if (TypeCopie == 3)
            {
                // If the two classification points share X, the copy is mirrored across Y.
                if (Math.Round(Pgp1x, 1) == Math.Round(Pgp2x, 1))
                {
                    // pour les plans longitudinaux faitage
                    for (i = 1; i <= B3d1; i++)
                        B3d[i, 2] = B3d[i, 2] + (T221y - B3d[i, 2]) * 2d;
                    for (i = 1; i <= O3d1; i++)
                    {
                        O3d[i, 2] = O3d[i, 2] + (T221y - O3d[i, 2]) * 2d;
                        O3d[i, 5] = O3d[i, 5] + (T221y - O3d[i, 5]) * 2d;
                        O3d[i, 8] = O3d[i, 8] + (T221y - O3d[i, 8]) * 2d;
                        O3d[i, 11] = O3d[i, 11] + (T221y - O3d[i, 11]) * 2d;
                    }
                    // on change les TOLES aussi
                    CopieTOL = 0;
                    Reponse = Interaction.MsgBox("ON COPIE AUSSI les TOLES ?", MsgBoxStyle.YesNo, "COPIE des TOLES :");
                    if (Reponse == MsgBoxResult.Yes)
                    {
                        CopieTOL = 1;
                        TOL1sos = TOL1;
                        for (i = 1; i <= TOL1; i++)
                        {
                            if (Tol[i, 1] == NOcalepi)
                            {
                                TOL1 += 1;
                                Tol[TOL1, 1] = Ncalepi + 1;
                                for (j = 2; j <= 39; j++)
                                    Tol[TOL1, j] = Tol[i, j];
                                for (j = 11; j <= 38; j += 3)
                                    Tol[TOL1, j] = Tol[TOL1, j] + (T221y - Tol[TOL1, j]) * 2d;
                            }
                        }
                    }
                }

                // A second separate test: if the points share Y, X is mirrored about T221x. Both
                // branches run when both coordinates match.
                if (Math.Round(Pgp1y, 1) == Math.Round(Pgp2y, 1))
                {
                    // pour les plans transversaux faitage
                    for (i = 1; i <= B3d1; i++)
                        B3d[i, 1] = B3d[i, 1] + (T221x - B3d[i, 1]) * 2d;
                    for (i = 1; i <= O3d1; i++)
                    {
                        O3d[i, 1] = O3d[i, 1] + (T221x - O3d[i, 1]) * 2d;
                        O3d[i, 4] = O3d[i, 4] + (T221x - O3d[i, 4]) * 2d;
                        O3d[i, 7] = O3d[i, 7] + (T221x - O3d[i, 7]) * 2d;
                        O3d[i, 10] = O3d[i, 10] + (T221x - O3d[i, 10]) * 2d;
                    }
                    // on change les TOLES aussi
                    CopieTOL = 0;
                    Reponse = Interaction.MsgBox("ON COPIE AUSSI les TOLES ?", MsgBoxStyle.YesNo, "COPIE des TOLES :");
                    if (Reponse == MsgBoxResult.Yes)
                    {
                        CopieTOL = 1;
                        TOL1sos = TOL1;
                        for (i = 1; i <= TOL1; i++)
                        {
                            if (Tol[i, 1] == NOcalepi)
                            {
                                TOL1 += 1;
                                Tol[TOL1, 1] = Ncalepi + 1;
                                for (j = 2; j <= 39; j++)
                                    Tol[TOL1, j] = Tol[i, j];
                                for (j = 10; j <= 37; j += 3)
                                    Tol[TOL1, j] = Tol[TOL1, j] + (T221x - Tol[TOL1, j]) * 2d;
                            }
                        }
                    }
                }
            }
            // The copy becomes the current plan, and the stage change below sends the next
            // Button162 click to stage 2.
            NOcalepi = Ncalepi + 1;
            regenere();
            TypSaisie = "";
            StatusBarPanel1.Text = "";
            Button163.Text = "ABANDON";
            Button162.Text = "Compléments de saisies";
            MenuPanel22 = 2;
            Button160.Visible = false;
            Panel22.Visible = true;
        }

        private void Button217_Click(object sender, EventArgs e)
        {
            // Maps the checked radio button to CoteCalepi: 1 to 4 for the four faces and 0 for a
            // versant.
            Panel31.Visible = false;
            if (RadioButton85.Checked)
                CoteCalepi = 1;
            if (RadioButton84.Checked)
                CoteCalepi = 2;
            if (RadioButton82.Checked)
                CoteCalepi = 3;
            if (RadioButton83.Checked)
                CoteCalepi = 4;
            if (RadioButton86.Checked)
                CoteCalepi = 0;
            // When CoteCalepi1 is 1, the face is shown in Label122 and Panel25 opens. The flag is
            // cleared, so this branch runs only once, and the menu stage is left unchanged.
            if (CoteCalepi1 == 1)
            {
                if (CoteCalepi == 1)
                    Label122.Text = "Face orientée au SUD";
                if (CoteCalepi == 2)
                    Label122.Text = "Face orientée au NORD";
                if (CoteCalepi == 3)
                    Label122.Text = "Face orientée à l'OUEST";
                if (CoteCalepi == 4)
                    Label122.Text = "Face orientée à l'EST";
                if (CoteCalepi == 0)
                    Label122.Text = "Face considérée VERSANT";

                CoteCalepi1 = 0;
                Panel25.Visible = true;
                return;
            }
            // calepage seul
            Button162.Text = "Valider ce plan N° " + Conversions.ToString(Ncalepi + 1);
            // Stage 3 makes the next Button162 click number and save this plan.
            MenuPanel22 = 3;
            Panel22.Visible = true;
        }

        /// <summary>
        /// Opens the accessory entry panel after two display choices, then either asks for a first
        /// accessory name or lists the existing ones.
        /// </summary>
        private void Button164_Click(object sender, EventArgs e)
        {
            Panel22.Visible = false;
            // DefaultButton2 makes No the default answer, so pressing Enter keeps the sheets
            // visible.
            Reponse = Interaction.MsgBox("Voir uniquement les accessoires ?", MsgBoxStyle.YesNo | MsgBoxStyle.DefaultButton2, "Plan de calepinage :");
            if (Reponse == MsgBoxResult.Yes)
                CacheTole = 1;
            else
            {
                CacheTole = 0;
            }

            Reponse = Interaction.MsgBox("On cache les couleurs ?", MsgBoxStyle.YesNo, "Plan de calepinage :");
            if (Reponse == MsgBoxResult.Yes)
                PasEnCoul = 1;
            else
            {
                PasEnCoul = 0;
            }

            // Redraws first so the CacheTole and PasEnCoul choices take effect before entry
            // starts.
            regenere();
            Panel14.Visible = true;
            PanneauDevant(Panel14, EventArgs.Empty);
            TextBox21.Text = "";
            TextBox21.Enabled = false;
            Button516.Visible = false;
            RadioButton164.Checked = true;
            CheckBox65.Checked = false;
            // With no accessories yet there is nothing to list, so the name box is opened for
            // typing.
            if (Biac1 == 0)
            {
                // on commence à saisie les acceccoires
                ComboBox6.Visible = false;
                TextBox21.Text = "Nom de l'accessoire ...";
                TextBox21.Enabled = true;
                TextBox21.Focus();
                AideDO = "Aide_calepi_nom10.bmp";
                Aide();
            }
            else
            {
                // Index 0 holds the "Nouvel accessoire ..." entry, so accessory n sits at index n
                // and index 1 selects the first existing one.
                IndexCB6 = 1;
                ComboBox6.Visible = true;
                ComboBox6.Items.Clear();
                ComboBox6.Items.Add("Nouvel accessoire ...");
                for (i = 1; i <= (int)Math.Round(Biac1); i++)
                    ComboBox6.Items.Add(Conversions.ToString(i) + " : " + Biacdo[i]);
                ComboBox6.SelectedIndex = (int)Math.Round(IndexCB6);
                ComboBox6.Focus();
                ComboBox6.DroppedDown = true;
                Button516.Visible = true;
                AideDO = "Aide_calepi_nom20.bmp";
                Aide();
            }
        }
        private void ComboBox6_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Shows the selected item's text, which includes its "n : " prefix, or the placeholder
            // when index 0 is chosen.
            IndexCB6 = ComboBox6.SelectedIndex;
            TextBox21.Text = ComboBox6.Items[(int)Math.Round(IndexCB6)].ToString();
            if (IndexCB6 == 0)
                TextBox21.Text = "Nom de l'accessoire ...";
        }
        private void ComboBox6_KeyPress(object sender, KeyPressEventArgs e)
        {
            int key = Strings.Asc(e.KeyChar);
            if (key == 13)
            {
                // Enter on index 0 unlocks the name box so a new accessory can be typed.
                if (IndexCB6 == 0)
                {
                    TextBox21.Text = "Nom de l'accessoire ...";
                    TextBox21.Enabled = true;
                    TextBox21.Focus();
                    return;
                }

                // Enter on an existing accessory locks the name box and moves on to the three
                // numeric fields.
                TextBox21.Enabled = false;
                IndexCB6 = ComboBox6.SelectedIndex;
                TextBox21.Text = ComboBox6.Items[(int)Math.Round(IndexCB6)].ToString();
                PictureBox68.Visible = false;
                NumericUpDown25.Focus();
                NumericUpDown25.Select(0, 10);
            }
        }
        private void TextBox21_KeyPress(object sender, KeyPressEventArgs e)
        {
            int key = Strings.Asc(e.KeyChar);
            if (key == 13)
            {
                // Rejects the placeholder text itself as a name.
                if (Operators.CompareString(TextBox21.Text, "Nom de l'accessoire ...", false) == 0)
                {
                    Interaction.MsgBox("Donner un nom autre que 'Nom de l'accessoire ...' !", MsgBoxStyle.OkOnly, "Calepinage");
                    TextBox21.Focus();
                    return;
                }

                Qdo = TextBox21.Text;
                // Duplicate names are refused; the comparison is exact and case-sensitive, so
                // names that differ only in case are both accepted.
                for (j = 1; j <= (int)Math.Round(Biac1); j++)
                {
                    if (Operators.CompareString(Qdo, Biacdo[j], false) == 0)
                    {
                        Interaction.MsgBox("Ce profil existe déjà dans la liste... donner un autre nom !", MsgBoxStyle.OkOnly, "Calepinage");
                        TextBox21.Focus();
                        return;
                    }
                }

                PictureBox68.Visible = false;
                // Appends the name at index Biac1 after incrementing it, so Biacdo stays filled
                // from 1 to Biac1.
                Biac1 += 1;
                Biacdo[(int)Math.Round(Biac1)] = TextBox21.Text;
                ComboBox6.Items.Add(Biacdo[(int)Math.Round(Biac1)]);
                TextBox21.Enabled = false;
                IndexCB6 = Biac1;
                // The list is cleared and rebuilt with numbered entries, which discards the plain
                // item just added.
                ComboBox6.Items.Clear();
                ComboBox6.Items.Add("Nouvel accessoire ...");
                for (i = 1; i <= (int)Math.Round(Biac1); i++)
                    ComboBox6.Items.Add(Conversions.ToString(i) + " : " + Biacdo[i]);
                // The new accessory's list index equals Biac1 because of the placeholder at index
                // 0.
                ComboBox6.SelectedIndex = (int)Math.Round(IndexCB6);
                ComboBox6.Visible = true;
                NumericUpDown25.Focus();
                NumericUpDown25.Select(0, 10);
            }
        }
        /// <summary>
        /// Enter moves focus through NumericUpDown25, 34 and 44, then to Button513, so the values
        /// can be typed without the mouse.
        /// </summary>
        private void NumericUpDown25_KeyPress(object sender, KeyPressEventArgs e)
        {
            int key = Strings.Asc(e.KeyChar);
            if (key == 13)
            {
                NumericUpDown34.Focus();
                NumericUpDown34.Select(0, 10);
            }
        }
        private void NumericUpDown34_KeyPress(object sender, KeyPressEventArgs e)
        {
            int key = Strings.Asc(e.KeyChar);
            if (key == 13)
            {
                NumericUpDown44.Focus();
                NumericUpDown44.Select(0, 10);
            }
        }
        private void NumericUpDown44_KeyPress(object sender, KeyPressEventArgs e)
        {
            int key = Strings.Asc(e.KeyChar);
            if (key == 13)
            {
                Button513.Focus();
            }
        }
        /// <summary>
        /// Stores the chosen accessory index and its three numeric values, then arms the next
        /// drawing click as the accessory's start point.
        /// </summary>
        private void Button513_Click(object sender, EventArgs e)
        {
            PictureBox68.Visible = false;
            AccessUn = 0;
            // Because of the placeholder at index 0, IndexCB6 equals the accessory's index in
            // Biacdo.
            Naccess = IndexCB6;
            LgVu = Convert.ToDouble(NumericUpDown25.Value);
            DepDeb = Convert.ToDouble(NumericUpDown34.Value);
            DepFin = Convert.ToDouble(NumericUpDown44.Value);
            Question();
            TypSaisie = "DebAcc";
            StatusBarPanel1.Text = " Cliquer sur DEBUT de l'ACCESSOIRE ...";
        }
        /// <summary>
        /// Undoes the first point only while AccessUn is 1, by dropping the last Tol row and
        /// redrawing; otherwise the click does nothing.
        /// </summary>
        private void Button514_Click(object sender, EventArgs e)
        {
            if (AccessUn == 1) // si annulation du premier point
            {
                TOL1 -= 1;
                regenere();
                AccessUn = 0;
            }
        }
        /// <summary>
        /// Ends accessory entry and returns to the menu panel, clearing AccessUn so a later cancel
        /// cannot remove a row.
        /// </summary>
        private void Button515_Click(object sender, EventArgs e)
        {
            // stop acces
            PictureBox68.Visible = false;
            AccessUn = 0;
            Panel22.Visible = true;
            Panel14.Visible = false;
        }
    }
}
