/*
 * Runs a step-by-step wizard that builds the table of load categories and load cases, and
 * validates the user's load combinations. Each handler adds one category or case: Ncat is the
 * current category row, and Ncc is the running case number. Each case goes into Cs[Ncat, slot],
 * with its short label in Csdo and a readable line in RichTextBox4. Each handler then unlocks the
 * next group of controls and disables the current one, giving the order permanent loads, snow,
 * wind, then extra categories such as floors. TypCal and Module1.SismiqEnCours choose which branch
 * of that order runs, and Button347 wipes the tables and restarts from Button340.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
    public partial class Form1 : Form
    {
        /// <summary>
        /// Closes combination entry. C2i counts the combinations opened and C5i counts the elements
        /// placed in them, with CB1[k,1] holding the combination number of element k.
        /// </summary>
        private void Button320_Click(object sender, EventArgs e)
        {
            // With no element at all, both counters reset and Panel41 shrinks back, so entry
            // restarts from Button316.
            if (C5i == 0)
            {
                Interaction.MsgBox("Il n'y a pas eu de combinaisons de saisies... il en faut !", MsgBoxStyle.OkOnly, "Dorvivel");
                C2i = 0;
                C5i = 0;
                this.Button316.Enabled = true;
                this.GroupBox96.Visible = false;
                this.Panel41.Size = new System.Drawing.Size(248, 160);
            }
            else
            {
                // Here the last element belongs to an earlier combination, so the newest
                // combination was opened but left empty and is dropped. For example, C2i = 3 with
                // CB1[C5i,1] = 2 leaves C2i = 2.
                if (CB1[C5i, 1] != C2i)
                {
                    Interaction.MsgBox("Il n'y a pas eu d'élément à la combinaison précédente... il en faut au moins un... on enlève la dernière combinaison !", MsgBoxStyle.OkOnly, "Dorvivel");
                    C2i += -1;
                }
                // The count shown already reflects any dropped empty combination.
                Reponse = Interaction.MsgBox(Conversions.ToString(C2i) + " combinaisons - " + Conversions.ToString(C5i) + " éléments combinés ---> CORRECT ? ", MsgBoxStyle.YesNo, "COMBINAISONS des CAS de CHARGES :");
                // Refusing discards everything, as in the empty case, rather than keeping the
                // counted combinations.
                if (Reponse == MsgBoxResult.No)
                {
                    C2i = 0;
                    C5i = 0;
                    this.Button316.Enabled = true;
                    this.GroupBox96.Visible = false;
                    this.Panel41.Size = new System.Drawing.Size(248, 160);
                }
                else
                {
                    // On confirmation, combinations are marked done, MSJfait runs before
                    // stockeisical, and Panel41 gives way to Panel37.
                    CombiFait = 1;
                    MSJfait();
                    stockeisical();
                    this.Panel41.Visible = false;
                    this.Button298.Enabled = true;
                    this.Button280.Visible = false;
                    this.Panel37.Visible = true;
                }
            }
        }

        /// <summary>
        /// Starts manual entry of load cases (TypCal 0), outside the category wizard. Seismic mode
        /// is cleared, case numbering restarts at 1, and TextBox17 is primed with "?" and focused
        /// for the first case.
        /// </summary>
        private void Button333_Click(object sender, EventArgs e)
        {
            PictureBox68.Visible = false;

            TypCal = 0;
            AutoCharges = 0;
            Module1.SismiqEnCours = 0;
            Panel46.Visible = false;
            Panel39.Visible = true;
            NomCasCharges();
            Label302.Text = NomCcDo;
            Label192.Visible = false;
            NumericUpDown74.Visible = false;
            Label193.Visible = false;
            C1i = 1;
            Label190.Text = "Cas de charges N° " + Conversions.ToString(C1i);
            Label227.Visible = true;
            Button296.Enabled = true;
            Button296.Visible = true;
            Button296.Text = "Passe au Cas de charges suivant N° " + Conversions.ToString(C1i + 1);
            TextBox17.Enabled = true;
            TextBox17.Text = "?";
            TextBox17.Select();
            // Ncc follows C1i so the case counter matches the case being typed, and QC4 restarts
            // at zero with it.
            Ncc = C1i; QC4 = 0;
        }
        /// <summary>
        /// Starts the category wizard in TypCal 1 mode with automatic wind on, clearing earlier
        /// entries before any category is added.
        /// </summary>
        private void Button334_Click(object sender, EventArgs e)
        {
            PictureBox68.Visible = false;
            Module1.SismiqEnCours = 0;
            AutoVent = 1;
            TypCal = 1;
            Label261.Text = "Selon CM 66";
            // Only Hypodo entries 11 to 100 are cleared, so entries below 11 survive.
            for (i = 11; i <= 100; i++)
                Module1.Hypodo[i] = "";
            for (i = 1; i <= 30; i++)
                Ccdo[i] = "";
            // Cs and Csdo are wiped over 10 categories by 12 case slots. Button347 uses the same
            // bounds, and the 12-slot cap in Button344 relies on them.
            for (i = 1; i <= 10; i++)
            {
                for (j = 1; j <= 12; j++)
                {
                    Cs[i, j] = 0.0;
                    Csdo[i, j] = "";
                }
            }
            DivCat = 0;
            Module1.ChargesFait = 0;
            Panel46.Visible = false;
            GroupBox117.Location = new System.Drawing.Point(8, 84);
            GroupBox117.Visible = true;
            GroupBox101.Visible = true;
            GroupBox116.Visible = false;
            GroupBox118.Visible = false;
            GroupBox116.Enabled = false;
            // Every group starts disabled, so Button340 is the only way in, and it unlocks the
            // next stage.
            GroupBox117.Enabled = false;
            GroupBox101.Enabled = false;
            GroupBox118.Enabled = false;
            GroupBox103.Enabled = false;
            Button338.Enabled = false;
            Button347.Enabled = false;
            Button340.Enabled = true;
            RichTextBox4.Text = "";
            Button344.Text = "PLANCHER";
            Button345.Text = "Pont 4 cas";
            NoPlanch = 0;
            Panel47.Visible = true;
        }

        /// <summary>
        /// Opens category 1 with the permanent-load case as case 1, then branches by TypCal. Mode 1
        /// goes to the snow buttons; mode 2 goes to the roof-type list or, in a seismic run, to the
        /// seismic category and the extra categories.
        /// </summary>
        private void Button340_Click(object sender, EventArgs e)
        {
            Button340.Enabled = false;
            Ncat = 1;
            RichTextBox4.Text = RichTextBox4.Text + "Catégorie de charges N° " + Conversions.ToString(Ncat) + "\r";

            // Resetting Ncc to 1 here restarts case numbering, so entering again after Button347
            // numbers from 1 again.
            Ncc = 1; Cs[Ncat, 1] = Ncc; Csdo[Ncat, 1] = "PERMAN.";
            RichTextBox4.Text = RichTextBox4.Text + " - Cc" + Conversions.ToString(Ncc) + "  " + Csdo[Ncat, 1] + " - Charges permanentes" + "\r";
            if (TypCal == 1)
            {
                GroupBox117.Enabled = true;
                GroupBox117.Visible = true;
                Button445.Enabled = true;
                Button446.Enabled = false;
                Button477.Enabled = false;
                Button478.Enabled = false;
                Button479.Enabled = false;
                AideDO = "Aide_isical_accuneige1.bmp";
                Aide();
            }
            if (TypCal == 2)
            {
                PictureBox68.Visible = false;
                if (Module1.SismiqEnCours == 0)
                {
                    GroupBox116.Enabled = true;
                    ComboBox3.Focus();
                    ComboBox3.DroppedDown = true;
                    AideDO = "EIsical_guide1.bmp";
                    Aide();
                }
                // In a seismic pass, category 2 becomes the seismic forces with the next case
                // number. Snow is kept only when AltiSismiq is above 1000.
                if (Module1.SismiqEnCours == 1)
                {
                    Ncat = Ncat + 1;
                    RichTextBox4.Text = RichTextBox4.Text + "Catégorie de charges N° " + Conversions.ToString(Ncat) + "\r";
                    Ncc = Ncc + 1; Cs[Ncat, 1] = Ncc; Csdo[Ncat, 1] = "Sismiq.";
                    RichTextBox4.Text = RichTextBox4.Text + " - Cc" + Conversions.ToString(Ncc) + "  " + Csdo[Ncat, 1] + " - Forces sismiques" + "\r";
                    if (Module1.AltiSismiq <= 1000)
                    {
                        // When snow is skipped, the roof-type record is blanked and its type
                        // stored as 0, in the two slots that ComboBox3 otherwise fills.
                        Module1.Hypodo[70] = "";
                        Module1.Hypodo[71] = Conversions.ToString(0);
                        GroupBox103.Enabled = true;
                        Button344.Enabled = false;
                        Button345.Enabled = false;
                        Button346.Enabled = false;
                        Button342.Focus();
                    }
                    else
                    {
                        GroupBox116.Enabled = true;
                        ComboBox3.Focus();
                        ComboBox3.DroppedDown = true;
                    }
                }
                // SismiqEnCours 2 skips both the roof type and the seismic category and goes
                // straight to the extra-category group.
                if (Module1.SismiqEnCours == 2)
                {
                    GroupBox103.Enabled = true;
                    Button344.Enabled = false;
                    Button345.Enabled = false;
                    Button346.Enabled = false;
                    Button342.Focus();
                }
            }
        }

        /// <summary>
        /// In mode 1, snow is always category 2, case slot 1. The handler then allows either the
        /// first accumulated-snow case or leaving snow with Button479.
        /// </summary>
        private void Button445_Click(object sender, EventArgs e)
        {
            Ncat = 2;
            RichTextBox4.Text = RichTextBox4.Text + "Catégorie de charges N° " + Conversions.ToString(Ncat) + "\r";
            Ncc = Ncc + 1; Cs[Ncat, 1] = Ncc; Csdo[Ncat, 1] = "NEIGE  ";
            RichTextBox4.Text = RichTextBox4.Text + " - Cc" + Conversions.ToString(Ncc) + "  " + Csdo[Ncat, 1] + " - Neige normale" + "\r";
            NeigeAccu = 0;
            Button445.Enabled = false;
            Button446.Enabled = true;
            Button479.Enabled = true;
        }

        /// <summary>
        /// Adds accumulated snow into slot 2 of the current category, and NeigeAccu 3 marks that
        /// accumulation was chosen. Buttons 446, 477 and 478 form a chain, each enabling the next,
        /// so at most three accumulated cases fill slots 2 to 4 in order.
        /// </summary>
        private void Button446_Click(object sender, EventArgs e)
        {
            NeigeAccu = 3;
            Ncc = Ncc + 1; Cs[Ncat, 2] = Ncc; Csdo[Ncat, 2] = "NGaccu1";
            RichTextBox4.Text = RichTextBox4.Text + " - Cc" + Conversions.ToString(Ncc) + "  " + Csdo[Ncat, 2] + " - Neige accumulée" + "\r";
            Button446.Enabled = false;
            Button477.Enabled = true;
        }

        private void Button477_Click(object sender, EventArgs e)
        {
            Ncc = Ncc + 1; Cs[Ncat, 3] = Ncc; Csdo[Ncat, 3] = "NGaccu2";
            RichTextBox4.Text = RichTextBox4.Text + " - Cc" + Conversions.ToString(Ncc) + "  " + Csdo[Ncat, 3] + " - Neige accumulée" + "\r";
            Button477.Enabled = false;
            Button478.Enabled = true;
        }

        private void Button478_Click(object sender, EventArgs e)
        {
            Ncc = Ncc + 1; Cs[Ncat, 4] = Ncc; Csdo[Ncat, 4] = "NGaccu3";
            RichTextBox4.Text = RichTextBox4.Text + " - Cc" + Conversions.ToString(Ncc) + "  " + Csdo[Ncat, 4] + " - Neige accumulée" + "\r";
            Button478.Enabled = false;
        }

        /// <summary>
        /// Leaves the snow stage without adding further cases and unlocks the wind group.
        /// </summary>
        private void Button479_Click(object sender, EventArgs e)
        {
            Button479.Enabled = false;
            GroupBox117.Enabled = false;
            PictureBox68.Visible = false;
            GroupBox101.Enabled = true;
        }

        /// <summary>
        /// Only the Enter key (code 13) commits the roof type chosen in ComboBox3. The text is
        /// compared exactly and case-sensitively to six fixed labels. Each label sets
        /// Module1.TypVersant and adds the normal-snow case in slot 1, plus, outside seismic mode,
        /// one or two asymmetric cases in the following slots.
        /// </summary>
        private void ComboBox3_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (Strings.Asc(e.KeyChar) == 13)
            {
                if (Module1.SismiqEnCours == 0)
                {
                    AideDO = "EIsical_CCvent.bmp";
                    Aide();
                }
                NeigeAccu = 0;
                // The category is opened before the text is tested, so text that matches no label
                // leaves an empty category with TypVersant unchanged from before.
                Ncat = Ncat + 1;
                RichTextBox4.Text = RichTextBox4.Text + "Catégorie de charges N° " + Conversions.ToString(Ncat) + "\r";
                Qdo = ComboBox3.Text;
                if (Operators.CompareString(Qdo, "1 versant", false) == 0)
                {
                    Module1.TypVersant = 1;
                    Ncc += 1; Cs[Ncat, 1] = Ncc; Csdo[Ncat, 1] = "N1vers.";
                    RichTextBox4.Text = RichTextBox4.Text + " - Cc" + Conversions.ToString(Ncc) + "  " + Csdo[Ncat, 1] + " - Neige normale (pas d'acrotère)" + "\r";
                }
                if (Operators.CompareString(Qdo, "1 versant + acrotère", false) == 0)
                {
                    // The tenths digit of TypVersant flags parapets on top of the base roof type,
                    // so 1.1, 2.1 and 3.1 mirror 1, 2 and 3.
                    Module1.TypVersant = 1.1;
                    Ncc += 1; Cs[Ncat, 1] = Ncc; Csdo[Ncat, 1] = "N1vers.";
                    RichTextBox4.Text = RichTextBox4.Text + " - Cc" + Conversions.ToString(Ncc) + "  " + Csdo[Ncat, 1] + " - Neige normale sans l'acrotère" + "\r";
                    if (Module1.SismiqEnCours == 0)
                    {
                        Ncc += 1; Cs[Ncat, 2] = Ncc; Csdo[Ncat, 2] = "N1verAc";
                        RichTextBox4.Text = RichTextBox4.Text + " - Cc" + Conversions.ToString(Ncc) + "  " + Csdo[Ncat, 2] + " - Neige normale + l'acrotère" + "\r";
                    }
                }
                if (Operators.CompareString(Qdo, "2 versants", false) == 0)
                {
                    Module1.TypVersant = 2;
                    Ncc += 1; Cs[Ncat, 1] = Ncc; Csdo[Ncat, 1] = "N2vers.";
                    RichTextBox4.Text = RichTextBox4.Text + " - Cc" + Conversions.ToString(Ncc) + "  " + Csdo[Ncat, 1] + " - Neige normale" + "\r";
                    // For two slopes, the two wind-unbalanced snow cases are added only after the
                    // user confirms; declining keeps the single symmetric case.
                    if (Module1.SismiqEnCours == 0)
                    {
                        Reponse = Interaction.MsgBox("Confirmez les 2 nouveaux cas de NEIGE DESEQUILIBREE par le VENT : ", MsgBoxStyle.YesNo, " Bâtiment 2 versants :");
                        if (Reponse == MsgBoxResult.Yes)
                        {
                            Ncc += 1; Cs[Ncat, 2] = Ncc; Csdo[Ncat, 2] = "N2verVg";
                            RichTextBox4.Text = RichTextBox4.Text + " - Cc" + Conversions.ToString(Ncc) + "  " + Csdo[Ncat, 2] + " - Neige normale + vent à gauche" + "\r";
                            Ncc += 1; Cs[Ncat, 3] = Ncc; Csdo[Ncat, 3] = "N2verVd";
                            RichTextBox4.Text = RichTextBox4.Text + " - Cc" + Conversions.ToString(Ncc) + "  " + Csdo[Ncat, 3] + " - Neige normale + vent à droite" + "\r";
                        }
                        else
                        {
                            Interaction.MsgBox("Bâtiment 2 versants: 1 seul cas de neige étudié (symétrique) !", MsgBoxStyle.OkOnly, "Dorvivel");
                        }
                    }
                }
                if (Operators.CompareString(Qdo, "2 versants + acrotères", false) == 0)
                {
                    Module1.TypVersant = 2.1;
                    Ncc += 1; Cs[Ncat, 1] = Ncc; Csdo[Ncat, 1] = "N2vers.";
                    RichTextBox4.Text = RichTextBox4.Text + " - Cc" + Conversions.ToString(Ncc) + "  " + Csdo[Ncat, 1] + " - Neige normale" + "\r";
                    if (Module1.SismiqEnCours == 0)
                    {
                        Ncc += 1; Cs[Ncat, 2] = Ncc; Csdo[Ncat, 2] = "N2verAc";
                        RichTextBox4.Text = RichTextBox4.Text + " - Cc" + Conversions.ToString(Ncc) + "  " + Csdo[Ncat, 2] + " - Neige normale + 2 acrotères" + "\r";
                    }
                }
                if (Operators.CompareString(Qdo, "versants multiples", false) == 0)
                {
                    Module1.TypVersant = 3;
                    Ncc += 1; Cs[Ncat, 1] = Ncc; Csdo[Ncat, 1] = "NMvers.";
                    RichTextBox4.Text = RichTextBox4.Text + " - Cc" + Conversions.ToString(Ncc) + "  " + Csdo[Ncat, 1] + " - Neige normale" + "\r";
                    if (Module1.SismiqEnCours == 0)
                    {
                        Ncc += 1; Cs[Ncat, 2] = Ncc; Csdo[Ncat, 2] = "NMverAn";
                        RichTextBox4.Text = RichTextBox4.Text + " - Cc" + Conversions.ToString(Ncc) + "  " + Csdo[Ncat, 2] + " - Neige normale + accum. noue" + "\r";
                    }
                }
                if (Operators.CompareString(Qdo, "versants multiples + acrotères", false) == 0)
                {
                    Module1.TypVersant = 3.1;
                    Ncc += 1; Cs[Ncat, 1] = Ncc; Csdo[Ncat, 1] = "NMvers.";
                    RichTextBox4.Text = RichTextBox4.Text + " - Cc" + Conversions.ToString(Ncc) + "  " + Csdo[Ncat, 1] + " - Neige normale" + "\r";
                    if (Module1.SismiqEnCours == 0)
                    {
                        Ncc += 1; Cs[Ncat, 2] = Ncc; Csdo[Ncat, 2] = "NMvAnAc";
                        RichTextBox4.Text = RichTextBox4.Text + " - Cc" + Conversions.ToString(Ncc) + "  " + Csdo[Ncat, 2] + " - Neige normale +accu.noue +acrot." + "\r";
                    }
                }
                // Hypodo[70] and [71] keep the roof text and type for later steps. The seismic
                // branch of Button340 writes a blank and 0 there when snow is skipped.
                Module1.Hypodo[70] = Qdo;
                Module1.Hypodo[71] = Conversions.ToString(Module1.TypVersant);
                GroupBox116.Enabled = false;
                // Non-seismic runs continue to GroupBox118, where RadioButton137 and
                // RadioButton136 decide whether GroupBox123 is usable. Seismic runs jump to the
                // extra categories, with the load-type buttons locked until Button343 opens one.
                if (Module1.SismiqEnCours == 0)
                {
                    GroupBox118.Enabled = true;
                    if (RadioButton137.Checked == true) GroupBox123.Enabled = true;
                    if (RadioButton136.Checked == true) GroupBox123.Enabled = false;
                    Button443.Focus();
                }
                else
                {
                    GroupBox103.Enabled = true;
                    Button344.Enabled = false;
                    Button345.Enabled = false;
                    Button346.Enabled = false;
                    Button342.Focus();
                }
            }
        }

        /// <summary>
        /// Wind is fixed as category 3, after permanent loads (1) and snow (2). An open building
        /// gives two cases, left and right. Otherwise left and right each get a suction case and a
        /// pressure case, and RadioButton124 adds the gable pair, for four or six cases in all.
        /// </summary>
        private void Button341_Click(object sender, EventArgs e)
        {
            Ncat = 3;
            RichTextBox4.Text = RichTextBox4.Text + "Catégorie de charges N° " + Conversions.ToString(Ncat) + "\r";
            if (RadioButton121.Checked == true)
            {
                Ncc = Ncc + 1; Cs[Ncat, 1] = Ncc; Csdo[Ncat, 1] = "VG.ouv.";
                RichTextBox4.Text = RichTextBox4.Text + " - Cc" + Conversions.ToString(Ncc) + "  " + Csdo[Ncat, 1] + " - Vent à gauche, ouvert" + "\r";
                Ncc = Ncc + 1; Cs[Ncat, 2] = Ncc; Csdo[Ncat, 2] = "VD.ouv.";
                RichTextBox4.Text = RichTextBox4.Text + " - Cc" + Conversions.ToString(Ncc) + "  " + Csdo[Ncat, 2] + " - Vent à droite, ouvert" + "\r";
            }
            else
            {
                Ncc = Ncc + 1; Cs[Ncat, 1] = Ncc; Csdo[Ncat, 1] = "VG.depr";
                RichTextBox4.Text = RichTextBox4.Text + " - Cc" + Conversions.ToString(Ncc) + "  " + Csdo[Ncat, 1] + " - Vent gauche dépression" + "\r";

                Ncc = Ncc + 1; Cs[Ncat, 2] = Ncc; Csdo[Ncat, 2] = "VG.surp";
                RichTextBox4.Text = RichTextBox4.Text + " - Cc" + Conversions.ToString(Ncc) + "  " + Csdo[Ncat, 2] + " - Vent gauche surpression" + "\r";

                Ncc = Ncc + 1; Cs[Ncat, 3] = Ncc; Csdo[Ncat, 3] = "VD.depr";
                RichTextBox4.Text = RichTextBox4.Text + " - Cc" + Conversions.ToString(Ncc) + "  " + Csdo[Ncat, 3] + " - Vent droite dépression" + "\r";
                Ncc = Ncc + 1; Cs[Ncat, 4] = Ncc; Csdo[Ncat, 4] = "VD.surp";
                RichTextBox4.Text = RichTextBox4.Text + " - Cc" + Conversions.ToString(Ncc) + "  " + Csdo[Ncat, 4] + " - Vent droite surpression" + "\r";
                if (RadioButton124.Checked == true)
                {
                    Ncc = Ncc + 1; Cs[Ncat, 5] = Ncc; Csdo[Ncat, 5] = "VP.depr";
                    RichTextBox4.Text = RichTextBox4.Text + " - Cc" + Conversions.ToString(Ncc) + "  " + Csdo[Ncat, 5] + " - Vent pignon dépression" + "\r";
                    Ncc = Ncc + 1; Cs[Ncat, 6] = Ncc; Csdo[Ncat, 6] = "VP.surp";
                    RichTextBox4.Text = RichTextBox4.Text + " - Cc" + Conversions.ToString(Ncc) + "  " + Csdo[Ncat, 6] + " - Vent pignon surpression" + "\r";
                }
            }
            // The extra-category group opens with its load-type buttons disabled, so Button343
            // must create a category before any case can be added.
            GroupBox101.Enabled = false;
            GroupBox103.Enabled = true;
            Button344.Enabled = false;
            Button345.Enabled = false;
            Button346.Enabled = false;
        }

        /// <summary>
        /// Ends the extra categories and offers either Button338 or the Button347 restart.
        /// </summary>
        private void Button342_Click(object sender, EventArgs e)
        {
            PictureBox68.Visible = false;
            GroupBox103.Enabled = false;
            Button338.Enabled = true;
            Button347.Enabled = true;
            Button338.Focus();
        }

        /// <summary>
        /// Restarts by clearing the case tables and the listing, then reopening only Button340.
        /// Ncat and Ncc are not reset here, because Button340 sets both back to 1 when pressed.
        /// </summary>
        private void Button347_Click(object sender, EventArgs e)
        {
            for (i = 1; i <= 10; ++i)
            {
                for (j = 1; j <= 12; j++)
                {
                    Cs[i, j] = 0.0;
                    Csdo[i, j] = "";
                }
            }
            DivCat = 0;
            RichTextBox4.Text = "";
            GroupBox116.Enabled = false;
            Button445.Enabled = true;
            Button446.Enabled = true;
            GroupBox117.Enabled = false;
            GroupBox101.Enabled = false;
            GroupBox103.Enabled = false;
            Button338.Enabled = false;
            Button347.Enabled = false;
            Button340.Enabled = true;
            Button340.Focus();
        }

        /// <summary>
        /// Opens a new extra category, refusing once the limit is reached: 5 in mode 1, 4 in a
        /// seismic mode 2 run, and 8 otherwise. Each test runs before the increment, so Ncat tops
        /// out at that limit.
        /// </summary>
        private void Button343_Click(object sender, EventArgs e)
        {
            if (TypCal == 1 && Ncat.CompareTo(5) == 0)
            {
                Interaction.MsgBox("MAXIMUM 5 catégories de charges (8 pour Eurocode)! ", MsgBoxStyle.OkOnly, "Dorvivel");
                return;
            }
            if (TypCal == 2)
            {
                if (Module1.SismiqEnCours == 1)
                {
                    if (Ncat.CompareTo(4) == 0)
                    {
                        Interaction.MsgBox("MAXIMUM 4 catégories de charges pour calcul sismique ! ", MsgBoxStyle.OkOnly, "Dorvivel");
                        return;
                    }
                }
                else
                {
                    if (Ncat.CompareTo(8) == 0)
                    {
                        Interaction.MsgBox("MAXIMUM 8 catégories de charges ! ", MsgBoxStyle.OkOnly, "Dorvivel");
                        return;
                    }
                }
            }
            Button344.Text = "PLANCHER";
            Button344.Enabled = true;
            NoPlanch = 0;
            Button345.Enabled = true;
            Button346.Enabled = true;
            // q counts the cases already placed in the new category, and NoPlanch restarts floor
            // naming.
            q = 0.0;
            Ncat = Ncat + 1;
            RichTextBox4.Text = RichTextBox4.Text + "Catégorie de charges N° " + Conversions.ToString(Ncat) + "\r";
            // Moving the caret to the end and scrolling keeps the newest line visible.
            RichTextBox4.SelectionStart = RichTextBox4.TextLength;
            RichTextBox4.ScrollToCaret();
        }
        /// <summary>
        /// Adds one floor case to the current category at slot q + 1, stopping at 12, the slot
        /// count of Cs. Both branches of the TypCal test apply the same limit.
        /// </summary>
        private void Button344_Click(object sender, EventArgs e)
        {
            if (TypCal == 2)
            {
                if (q.CompareTo(12) == 0)
                    return;
            }
            else { if (q.CompareTo(12) == 0) return; }
            Ncc += 1; ++q; Cs[Ncat, (int)Math.Round(q)] = Ncc;
            // Naming jumps from 0 to 2 so that the second floor is "Planch2". The first floor gets
            // "PLANCH." with NoPlanch 2, the second "Planch2" with 3, and the third "Planch3" with
            // 4, which disables the button, so a category holds at most three floors.
            if (NoPlanch == 0) { Csdo[Ncat, (int)Math.Round(q)] = "PLANCH."; NoPlanch += 2; }
            else { Csdo[Ncat, (int)Math.Round(q)] = "Planch" + Conversions.ToString(NoPlanch); NoPlanch += 1; }
            RichTextBox4.Text = RichTextBox4.Text + " - Cc" + Conversions.ToString(Ncc) + "  " + Csdo[Ncat, (int)Math.Round(q)] + " - Plancher" + "\r";
            RichTextBox4.SelectionStart = RichTextBox4.TextLength;
            RichTextBox4.ScrollToCaret();
            if (NoPlanch > 3) Button344.Enabled = false;
            else { Button344.Text = "Planch" + Conversions.ToString(NoPlanch); }
            // Once a floor case is added, the group's other load types are locked for this
            // category.
            Button345.Enabled = false;
            Button346.Enabled = false;
        }
    }
}
