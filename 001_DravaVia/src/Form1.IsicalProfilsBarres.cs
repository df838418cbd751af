namespace DravaVia
{
    using Microsoft.VisualBasic;
    using Microsoft.VisualBasic.CompilerServices;
    using System;
    using System.Windows.Forms;

    public partial class Form1 : Form
    {
        /// <summary>
        /// Button285 sets this to 1 once every bar has a profile; after that, Button285 skips the
        /// check and goes straight to stockeisical and regenere.
        /// </summary>
        private int CaracFait;
        /// <summary>
        /// Button410 resets entries 1 to C4i to 0 before entering the COEFFMULTISI picking mode.
        /// </summary>
        private double[] CH1fait;
        /// <summary>
        /// Pressing Enter in NumericUpDown74 appends the chosen number Qcha to this text, which the
        /// status prompts then show.
        /// </summary>
        private string NomCC;
        /// <summary>
        /// Built-up section dimensions read from NumericUpDown87 to 90 (height, flange width,
        /// flange thickness, web thickness); the *isi fields below hold the same values divided by
        /// 10.
        /// </summary>
        private double Hprs;
        private double Lprs;
        private double Eprs;
        private double Aprs;
        private double Hisi;
        private double Lisi;
        private double Eisi;
        private double Aisi;
        /// <summary>
        /// Leg length and thickness divided by 10, used only in the doubled-profile inertia
        /// formula.
        /// </summary>
        private double L1i;
        private double E1i;
        /// <summary>
        /// Multiplier read by Button410; the input box offers the previous value as its default,
        /// and only 0.1 to 10 is accepted.
        /// </summary>
        private double CoeffMulti;
        /// <summary>
        /// Position typed in NumericUpDown99 for TypCC 4 to 7; a value of 0 is refused and keeps
        /// focus in the box.
        /// </summary>
        private double Posicha;

        /// <summary>
        /// Builds CR2 from the checked source boxes and shows it in GroupBox93. The source blocks
        /// run in order 45, 46, 50, 51, so if several boxes are checked, later blocks overwrite
        /// CR2[7] and the property slots.
        /// </summary>
        private void Button287_Click(object sender, EventArgs e)
        {
            // Clearing slots 1 to 30 means any slot the chosen source does not set reads 0. For
            // example, CR2[6] stays 0 unless a reinforcement is applied, so the label then omits
            // "+ Renf.".
            for (this.j = 1; this.j <= 30; this.j++)
            {
                this.CR2[this.j] = 0.0;
            }
            this.CR2[1] = Convert.ToDouble(this.NumericUpDown75.Value);
            this.CR2[12] = Convert.ToDouble(this.NumericUpDown77.Value);
            // Only the exact values 23.5 and 27.5 are rounded up, to 24 and 28; every other value
            // is kept as entered.
            if (this.CR2[12] == 23.5)
            {
                this.CR2[12] = 24.0;
            }
            if (this.CR2[12] == 27.5)
            {
                this.CR2[12] = 28.0;
            }

            // CR2[13] defaults to 0 and becomes 1 only when RadioButton104 swaps the two axes
            // below.
            this.CR2[13] = 0.0;
            if (this.CheckBox45.Checked)
            {
                this.CR2[7] = 1.0;

                this.CR2[5] = Convert.ToDouble(this.NumericUpDown76.Value);
                // A zero code stops here, before GroupBox93 is shown and before the store buttons
                // are enabled.
                if (this.CR2[5] == 0.0)
                {
                    Interaction.MsgBox("Il faut un code profil", MsgBoxStyle.OkOnly, "Dorvivel");
                    return;
                }
                // The code is rounded to an integer index into Module1.TableauDeStruct; Qdo keeps
                // the first character of the profile name.
                this.NomProfil = Module1.TableauDeStruct[(int) Math.Round(this.CR2[5])].nom;
                this.Qdo = Conversions.ToString(this.NomProfil[0]);
                this.TextBox16.Text = this.NomProfil;
                // The comparison is binary and case-sensitive. A name starting with "L" enables
                // only the doubling option RadioButton108; any other name enables only the
                // reinforcement option RadioButton105.
                if (Operators.CompareString(this.Qdo, "L", false) == 0)
                {
                    this.CR2[8] = 1.0;
                    RadioButton105.Enabled = false;
                    RadioButton108.Enabled = true;
                }
                else
                {
                    this.CR2[8] = 0.0;
                    RadioButton105.Enabled = true;
                    RadioButton108.Enabled = false;
                }
                this.CR2[9] = Module1.TableauDeStruct[(int) Math.Round(this.CR2[5])].poid;
                this.CR2[3] = Module1.TableauDeStruct[(int) Math.Round(this.CR2[5])].section;
                // With any of these three options, the catalog Ix and IxV go to CR2[2] and CR2[4],
                // and Yx and YxV go to CR2[10] and CR2[11]; RadioButton104 below does the reverse.
                if (this.RadioButton103.Checked | this.RadioButton105.Checked | this.RadioButton108.Checked)
                {
                    this.CR2[2] = Module1.TableauDeStruct[(int) Math.Round(this.CR2[5])].Ix;
                    this.CR2[4] = Module1.TableauDeStruct[(int) Math.Round(this.CR2[5])].IxV;
                    this.CR2[10] = Module1.TableauDeStruct[(int) Math.Round(this.CR2[5])].Yx;
                    this.CR2[11] = Module1.TableauDeStruct[(int) Math.Round(this.CR2[5])].YxV;
                    this.CR2[13] = 0.0;

                    // Doubling multiplies the main-axis inertia, modulus, section and weight by 2.
                    // The other-axis inertia is rebuilt from two parts per profile with the
                    // parallel-axis rule and then doubled. For example, with height 50, width 50
                    // and thickness 5: L1i=5, E1i=0.5, H1i=4.5, the parts are
                    // 0.052+0.625+3.797+20.25, so Iez=49.45, giving CR2[10]=49 and Ivz=49.45/5.25,
                    // giving CR2[11]=9.4.
                    if (this.RadioButton108.Checked)
                    {
                        this.CR2[8] = 2.0;
                        this.CR2[2] *= 2.0;
                        this.CR2[4] *= 2.0;
                        this.CR2[3] *= 2.0;
                        this.CR2[9] *= 2.0;
                        this.Htpex = Module1.TableauDeStruct[(int) Math.Round(this.CR2[5])].hauteur;
                        this.Lgpex = Module1.TableauDeStruct[(int) Math.Round(this.CR2[5])].largeur;
                        this.Aipex = Module1.TableauDeStruct[(int) Math.Round(this.CR2[5])].aile;
                        this.H1i = (this.Lgpex - this.Aipex) / 10.0;
                        this.L1i = this.Htpex / 10.0;
                        this.E1i = this.Aipex / 10.0;
                        this.Iez = ((((((this.L1i * Math.Pow(this.E1i, 3.0)) / 12.0) + (((this.L1i *
                            this.E1i) * Math.Pow(this.E1i, 2.0)) / 1.0)) + ((this.E1i * Math.Pow(this.H1i, 3.0)) / 12.0)) +
                            (((this.E1i * this.H1i) * Math.Pow(((this.E1i * 1.5) + (this.H1i / 2.0)), 2.0)) / 1.0)) * 2.0);
                        this.Ivz = this.Iez / (this.H1i + (this.E1i * 1.5));
                        this.CR2[10] = Math.Round(this.Iez, 0);
                        this.CR2[11] = Math.Round(this.Ivz, 1);
                    }
                    // Adds two plates to the catalog section: one of web thickness Ampex and
                    // height Hti, then one of width Lgpex and thickness Aipex above it. The
                    // combined centroid and inertia come from the parallel-axis rule. CR2[10] and
                    // CR2[11] keep the catalog values for the other axis.
                    if (this.RadioButton105.Checked)
                    {
                        this.Ie = this.CR2[2];
                        this.Iv = this.CR2[4];
                        this.Iez = this.CR2[10];
                        this.Ivz = this.CR2[11];
                        this.Se = this.CR2[3];
                        this.Poids = this.CR2[9];
                        this.Htpex = Module1.TableauDeStruct[(int) Math.Round(this.CR2[5])].hauteur;
                        this.Lgpex = Module1.TableauDeStruct[(int) Math.Round(this.CR2[5])].largeur;
                        this.Ampex = Module1.TableauDeStruct[(int) Math.Round(this.CR2[5])].ame;
                        this.Aipex = Module1.TableauDeStruct[(int) Math.Round(this.CR2[5])].aile;
                        // With RadioButton106, Hti is 0.666 of the profile height, cut to an
                        // integer: height 200 gives Int(133.2)=133. Otherwise the typed height is
                        // stored in CR2[14] and scaled the same way.
                        if (this.RadioButton106.Checked)
                        {
                            this.Hti = Conversion.Int(this.Htpex * 0.666);
                            this.CR2[14] = this.Htpex;
                        }
                        else
                        {
                            this.Hti = Convert.ToDouble(this.NumericUpDown91.Value);
                            this.CR2[14] = this.Hti;
                            this.Hti = Conversion.Int(this.Hti * 0.666);
                        }
                        this.hi = this.Htpex / 10.0;
                        this.B6i = this.Lgpex / 10.0;
                        this.B4i = this.Ampex / 10.0;
                        this.H1i = this.Aipex / 10.0;
                        this.I5i = this.Ie;
                        this.S5i = this.Se;
                        this.x1i = this.hi / 2.0;
                        this.H2i = this.Hti / 10.0;
                        // xi is the area-weighted centroid measured from the profile base. The
                        // profile's own centre is at hi/2, the first plate's at hi+H2i/2, and the
                        // second plate's at hi+H2i+H1i/2.
                        this.xi = (((this.S5i * this.x1i) + ((this.B4i * this.H2i) * (((this.x1i * 2.0) + (this.H2i / 2.0)) / 1.0))) + ((this.B6i * this.H1i) * ((((this.x1i * 2.0) + this.H2i) + (this.H1i / 2.0)) / 1.0))) / (this.S5i + (this.B4i * this.H2i) + (this.B6i * this.H1i));
                        this.iRenf = (((((this.I5i + (this.S5i * Math.Pow((this.xi - this.x1i), 2.0))) + ((this.B4i * Math.Pow(this.H2i, 3.0)) / 12.0)) + (((this.B4i * this.H2i) *
                            Math.Pow((((this.x1i * 2.0) + (this.H2i / 2.0)) - this.xi), 2.0)) / 1.0)) + ((this.B6i * Math.Pow(this.H1i, 3.0)) / 12.0)) + (((this.B6i * this.H1i) *
                            Math.Pow((((this.x1i * 2.0) + this.H2i) + ((this.H1i / 2.0) - this.xi)), 2.0)) / 1.0));
                        // The modulus uses the larger of the two fibre distances, to the top of
                        // the top plate or to the base, so vi is the smaller section modulus.
                        if (((this.x1i * 2.0) + this.H2i) + (this.H1i - this.xi) > this.xi)
                        {
                            this.vi = this.iRenf / (((this.x1i * 2.0) + this.H2i) + (this.H1i - this.xi));
                        }
                        else
                        {
                            this.vi = this.iRenf / this.xi;
                        }
                        this.Ie = this.iRenf;
                        this.Se = (this.S5i + (this.B6i * this.H1i)) + (this.B4i * this.H2i);
                        this.Iv = this.vi;
                        // Plate areas in mm² divided by 1E+06 give m², and multiplying by 7850
                        // gives the weight per metre added. For example, width 100, thickness 8,
                        // Hti 133 and web 5.6 give (800+744.8)/1E+06*7850 ≈ 12.1.
                        this.Poids += (((((this.Lgpex * this.Aipex) / 1E+06) + ((this.Hti * this.Ampex) / 1E+06)) * 7850.0));
                        this.CR2[2] = Math.Round(this.Ie, 0);
                        this.CR2[3] = Math.Round(this.Se, 1);
                        this.CR2[4] = Math.Round(this.Iv, 1);
                        this.CR2[9] = Math.Round(this.Poids, 1);

                        // A nonzero CR2[6] is what makes the results label add "+ Renf." with this
                        // height.
                        this.CR2[6] = this.Hti;
                    }

                }

                // This sits outside the block above, so checking RadioButton104 overwrites slots
                // 2, 4, 10 and 11 with the swapped catalog values and sets the axis flag.
                if (this.RadioButton104.Checked)
                {
                    this.CR2[2] = Module1.TableauDeStruct[(int)Math.Round(this.CR2[5])].Yx;
                    this.CR2[4] = Module1.TableauDeStruct[(int) Math.Round(this.CR2[5])].YxV;
                    this.CR2[10] = Module1.TableauDeStruct[(int) Math.Round(this.CR2[5])].Ix;
                    this.CR2[11] = Module1.TableauDeStruct[(int) Math.Round(this.CR2[5])].IxV;
                    this.CR2[13] = 1.0;
                }
            }

            // Wood rectangle with source code 3: height and width in mm, density from
            // NumericUpDown86. For example, height 200 and width 100 give Se=200,
            // Ie=10*20³/12≈6667 and Iv=6666.7/10≈666.7, and the weight is 0.1*0.2*density.
            if (this.CheckBox46.Checked)
            {
                this.CR2[7] = 3.0;
                this.CR2[16] = Convert.ToDouble(this.NumericUpDown84.Value);
                this.CR2[17] = Convert.ToDouble(this.NumericUpDown85.Value);
                this.Dbois = Convert.ToDouble(this.NumericUpDown86.Value);
                this.Hbois = this.CR2[16];
                this.Lbois = this.CR2[17];
                this.Se = (this.Lbois / 10.0) * (this.Hbois / 10.0);
                this.Poids = ((this.Lbois / 1000.0) * (this.Hbois / 1000.0)) * this.Dbois;
                this.Ie = (this.Lbois / 10.0) * (Math.Pow((this.Hbois / 10.0), 3.0) / 12.0);
                this.Iv = this.Ie / ((this.Hbois / 10.0) / 2.0);
                this.Iez = (this.Hbois / 10.0) * (Math.Pow((this.Lbois / 10.0), 3.0) / 12.0);
                this.Ivz = this.Iez / ((this.Lbois / 10.0) / 2.0);
                this.CR2[2] = Math.Round(this.Ie, 0);
                this.CR2[3] = Math.Round(this.Se, 1);
                this.CR2[4] = Math.Round(this.Iv, 1);
                this.CR2[9] = Math.Round(this.Poids, 1);
                this.CR2[10] = Math.Round(this.Iez, 0);
                this.CR2[11] = Math.Round(this.Ivz, 1);

            }

            // Manual source code 0: the typed values are copied as they are, with no rounding.
            if (this.CheckBox50.Checked)
            {
                this.CR2[7] = 0.0;
                this.CR2[2] = Convert.ToDouble(this.NumericUpDown78.Value);
                this.CR2[3] = Convert.ToDouble(this.NumericUpDown82.Value);
                this.CR2[4] = Convert.ToDouble(this.NumericUpDown79.Value);
                this.CR2[9] = Convert.ToDouble(this.NumericUpDown83.Value);
                this.CR2[10] = Convert.ToDouble(this.NumericUpDown80.Value);
                this.CR2[11] = Convert.ToDouble(this.NumericUpDown81.Value);
            }

            if (this.CheckBox51.Checked)
            {
                this.CR2[7] = 2.0;
                this.Hprs = Convert.ToDouble(this.NumericUpDown87.Value);
                this.Lprs = Convert.ToDouble(this.NumericUpDown88.Value);
                this.Eprs = Convert.ToDouble(this.NumericUpDown89.Value);
                this.Aprs = Convert.ToDouble(this.NumericUpDown90.Value);
                this.Hisi = this.Hprs / 10.0;
                this.Lisi = this.Lprs / 10.0;
                this.Eisi = this.Eprs / 10.0;
                this.Aisi = this.Aprs / 10.0;
                this.Ie = ((this.Lisi * Math.Pow(this.Hisi, 3.0)) / 12.0) - ((((this.Lisi - this.Aisi) * Math.Pow((this.Hisi - (2.0 * this.Eisi)), 3.0)) / 12.0));
                this.Iv = this.Ie / (this.Hisi / 2.0);
                this.Iez = this.Eisi * Math.Pow(this.Lisi, 3.0) * 2.0 / 12.0;
                this.Ivz = this.Iez / (this.Lisi / 2.0);
                this.Se = (this.Lisi * this.Eisi) * 2.0 + (this.Hisi - 2.0 * this.Eisi) * this.Aisi;
                this.Poids = ((((this.Lprs * this.Eprs) * 2.0 / 1E+06) + ((this.Hprs - (2.0 * this.Eprs)) * this.Aprs / 1E+06))) * 7850.0;
                this.CR2[2] = Math.Round(this.Ie, 0);
                this.CR2[3] = Math.Round(this.Se, 1);
                this.CR2[4] = Math.Round(this.Iv, 1);
                this.CR2[9] = Math.Round(this.Poids, 1);
                this.CR2[10] = Math.Round(this.Iez, 0);
                this.CR2[11] = Math.Round(this.Ivz, 1);
                // The raw mm dimensions are kept in slots 16 to 19 only for the results label
                // below.
                this.CR2[16] = this.Hprs;
                this.CR2[17] = this.Lprs;
                this.CR2[18] = this.Eprs;
                this.CR2[19] = this.Aprs;

            }

            // The label text depends on CR2[7], which was cleared at the start. If no source box
            // is checked, the text reads MANUEL and every value is shown as 0.
            this.GroupBox93.Visible = true;
            this.GroupBox93.Text = " Résultats ";
            if (this.CR2[7] == 0.0)
            {
                this.Label210.Text = " MANUEL";
            }
            if (this.CR2[7] == 1.0)
            {
                 this.Label210.Text = " Catalogue acier " + this.NomProfil;
                if (this.CR2[6] != 0.0)
                {
                    this.Label210.Text = " Catalogue acier " + this.NomProfil + " + Renf. " + Conversions.ToString(this.CR2[6]);
                }
            }
            if (this.CR2[7] == 2.0)
            {
                // The order shown is height CR2[16], web CR2[19], then flange width CR2[17] x
                // thickness CR2[18].
                this.Label210.Text = string.Concat(new object[] { " P R S   ", Conversions.ToString(this.CR2[16]), "   Ame ", Conversions.ToString(this.CR2[19]), "   Aile ", Conversions.ToString(this.CR2[17]), " x ", Conversions.ToString(this.CR2[18]) });
            }
            if (this.CR2[7] == 3.0)
            {
                this.Label210.Text = " Bois " + Conversions.ToString(this.CR2[16]) + " x " + Conversions.ToString(this.CR2[17]);
            }

            this.Label212.Text = Conversions.ToString(this.CR2[2]);
            this.Label215.Text = Conversions.ToString(this.CR2[4]);

            this.Label213.Text = Conversions.ToString(this.CR2[10]);
            this.Label217.Text = Conversions.ToString(this.CR2[11]);

            this.Label219.Text = Conversions.ToString(this.CR2[3]);
            this.Label221.Text = Conversions.ToString(this.CR2[9]);
            // The two store buttons become active only after a successful calculation, because
            // both copy CR2 as it is now.
            this.Button286.Enabled = true;
            this.Button413.Enabled = true;
            this.Button286.Focus();
            this.PictureBox68.Visible = false;


        }

        /// <summary>
        /// Stores CR2 in CR1 and sets QC3 to its row number, then switches to bar clicking with
        /// TypModif "PROFILISI".
        /// </summary>
        private void Button286_Click(object sender, EventArgs e)
        {

            int num2;
            // The first profile ever stored goes into row 1 with no search.
            if (this.C3i == 0)
            {
                this.C3i++;
                this.j = 1;
                do
                {
                    this.CR1[this.C3i, this.j] = this.CR2[this.j];
                    this.j++;
                }
                while (this.j <= 30);
                this.QC3 = this.C3i;
            }
            else
            {
                this.j = 1;
                int num = this.C3i;
                bool trouve = false;
                // Scans rows 1 to C3i. The inner loop breaks at the first slot that differs, so jj
                // only passes 30 when all 30 slots match exactly. An identical profile therefore
                // reuses its row instead of creating a new one.
                while (!trouve && this.j <= num)
                {
                    this.jj = 1;
                    do
                    {
                        if (this.CR1[this.j, this.jj] != this.CR2[this.jj])
                        {
                            break;
                        }
                        this.jj++;
                    }
                    while (this.jj <= 30);
                    if (this.jj > 30)
                    {
                        this.QC3 = this.j;
                        trouve = true;
                    }
                    else
                    {
                        this.j++;
                    }
                }
                // When no row matches, the record is appended as row C3i+1.
                if (!trouve)
                {
                    this.C3i++;
                    this.j = 1;
                    do
                    {
                        this.CR1[this.C3i, this.j] = this.CR2[this.j];
                        this.j++;
                    }
                    while (this.j <= 30);
                    this.QC3 = this.C3i;
                }
            }
            this.TypModif = "PROFILISI";
            this.StatusBarPanel1.Text = " Cliquer les BARRES de profil N° " + Conversions.ToString(this.QC3);
            // In modify mode, entries 1 to B1i of TB1modi are reset to 0 before picking.
            if (this.ModiCarac == 1)
            {
                this.j = 1;
                num2 = this.B1i;
                while (this.j <= num2)
                {
                    this.TB1modi[this.j] = 0.0;
                    this.j++;
                }
            }
            // Question runs after TypModif and the status prompt are already set.
            this.Question();
            this.GroupBox93.Visible = false;
            this.Panel38.Visible = false;

        }

        /// <summary>
        /// Stores CR2 with the same lookup as Button286, but then also sets window-selection fields
        /// so bars are chosen by drawing a window.
        /// </summary>
        private void Button413_Click(object sender, EventArgs e)
        {

            int num2;

            if (this.C3i == 0)
            {
                this.C3i++;
                this.j = 1;
                do
                {
                    this.CR1[this.C3i, this.j] = this.CR2[this.j];
                    this.j++;
                }
                while (this.j <= 30);
                this.QC3 = this.C3i;
            }
            else
            {
                this.j = 1;
                int num = this.C3i;
                bool trouve = false;
                while (!trouve && this.j <= num)
                {
                    this.jj = 1;
                    do
                    {
                        if (this.CR1[this.j, this.jj] != this.CR2[this.jj])
                        {
                            break;
                        }
                        this.jj++;
                    }
                    while (this.jj <= 30);
                    if (this.jj > 30)
                    {
                        this.QC3 = this.j;
                        trouve = true;
                    }
                    else
                    {
                        this.j++;
                    }
                }
                if (!trouve)
                {
                    this.C3i++;
                    this.j = 1;
                    do
                    {
                        this.CR1[this.C3i, this.j] = this.CR2[this.j];
                        this.j++;
                    }
                    while (this.j <= 30);
                    this.QC3 = this.C3i;
                }
            }

            if (this.ModiCarac == 1)
            {
                this.j = 1;
                num2 = this.B1i;
                while (this.j <= num2)
                {
                    this.TB1modi[this.j] = 0.0;
                    this.j++;
                }
            }


            // Question is called twice: first with the state set so far, then again after TypGlobe
            // 15 and TypSaisie "RECELA" are set.
            this.Question();
            this.GroupBox93.Visible = false;
            this.Panel38.Visible = false;


            this.TypGlobe = 15;
            this.TypSaisie = "RECELA";
            this.Question();
            this.StatusBarPanel1.Text = (" OUVRIR FENETRE autour des BARRES de profil N° " + Conversions.ToString(this.QC3));
        }

        /// <summary>
        /// After the first successful pass, CaracFait is 1 and the click only stores and redraws.
        /// Before that, every bar must have a nonzero TB1 entry.
        /// </summary>
        private void Button285_Click(object sender, EventArgs e)
        {
            if (this.CaracFait == 1)
            {
                this.Panel38.Visible = false;
                this.Panel43.Visible = true;
                stockeisical();
                this.ModiCarac = 0;
                regenere();
                PictureBox68.Visible = false;

            }
            else
            {
                // The first bar from 1 to B1i with a zero profile is named in the message, and the
                // store buttons are disabled until the next calculation re-enables them.
                for (this.j = 1; this.j <= B1i; this.j++)
                {
                    if (this.TB1[this.j] == 0.0)
                    {
                        Interaction.MsgBox("Il y a des barres qui n\'ont pas reçues de PROFILS (dont la " + 
                            Conversions.ToString(this.j) + ")", MsgBoxStyle.OkOnly, "Dorvivel");
                        Button286.Enabled = false;
                        Button413.Enabled = false;
                        return;

                    }
                }
                // CaracFait is set only after all bars pass the check.
                this.CaracFait = 1;
                this.MSJfait();
                this.GroupBox93.Visible = false;
                this.Panel38.Visible = false;

                this.AideDO = "Aide_isical_sortie2.bmp";
                this.Aide();
                // Yes opens the load-type panel Panel46 after a redraw; No calls stockeisical and
                // shows Panel37.
                this.Reponse = Interaction.MsgBox("Saisir les CAS de CHARGES MAINTENANT : ", MsgBoxStyle.YesNo, "Saisie des CHARGES :");
                PictureBox68.Visible = false;
                if (Reponse == MsgBoxResult.Yes)
                {
                    regenere();
                    this.Panel46.Visible = true;
                    this.AideDO = "Aide_isical_typecharges.bmp";
                    this.Aide();
                }
                if (Reponse == MsgBoxResult.No)
                {
                    stockeisical();
                    Panel37.Visible = true;
                }
            }

            
        }

        /// <summary>
        /// Acts only on Enter (character code 13). The chosen load type TypCC decides what input
        /// comes next.
        /// </summary>
        private void NumericUpDown74_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (Strings.Asc(e.KeyChar) == 13)
            {
                // The cursor is loaded from the file "Cur8.cur" each time Enter is pressed.
                PictureBox1.Cursor = new Cursor("Cur8.cur");
                this.Qcha = Convert.ToInt32(this.NumericUpDown74.Value);
                NomCC += Conversions.ToString(this.Qcha);

                // Types 4 to 7 also need a position, so GroupBox105 opens with NumericUpDown99
                // reset and its text selected. The method returns before Question;
                // NumericUpDown99_KeyPress finishes this step.
                if (((TypCC == 4) | (TypCC == 5) | (TypCC == 6) | (TypCC == 7)))
                {
                    GroupBox105.Visible = true;
                    NumericUpDown99.Value = new decimal(0);
                    NumericUpDown99.Focus();
                    NumericUpDown99.Select(0, 20);
                    return;
                }
                // Types 1 to 3 are applied to nodes and types 8 to 10 to bars. For any other
                // value, neither mode is set, but the panel is still hidden and Question still
                // runs.
                if (((TypCC == 1) | (TypCC == 2) | (TypCC == 3)))
                {
                    this.TypModif = "CHANOEUDISI";
                    this.StatusBarPanel1.Text = (" Cliquer les NOEUDS pour " + this.NomCC);
                    if (this.RajManu == 0.0)
                    {
                        this.StatusBarPanel2.Text = ("Cas de charge N° " + Conversions.ToString(this.Ncc) + " - Charge N° " + Conversions.ToString((int) (this.QC4 + 1)));
                    }
                }
                if (((TypCC == 8) | (TypCC == 9) | (TypCC == 10)))
                {
                    this.TypModif = "CHABARREISI";
                    this.StatusBarPanel1.Text = (" Cliquer les BARRES pour " + this.NomCC);
                    if (this.RajManu == 0.0)
                    {
                        this.StatusBarPanel2.Text = ("Cas de charge N° " + Conversions.ToString(this.Ncc) + " - Charge N° " + Conversions.ToString((int) (this.QC4 + 1)));
                    }

                }
                this.Panel39.Visible = false;
                this.Question();
            }
        }

        /// <summary>
        /// Completes the position step for TypCC 4 to 7. Only a nonzero value switches to
        /// CHAPONCBARRE bar picking.
        /// </summary>
        private void NumericUpDown99_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (Strings.Asc(e.KeyChar) == 13)
            {
                this.Posicha = Conversions.ToDouble(this.NumericUpDown99.Value);
                if (this.Posicha == 0.0)
                {
                    this.NumericUpDown99.Focus();
                    this.NumericUpDown99.Select(0, 20);
                }
                else
                {
                    this.TypModif = "CHAPONCBARRE";
                    this.StatusBarPanel1.Text = " Cliquer les BARRES pour " + NomCC;
                    if (this.RajManu == 0.0)
                    {
                        this.StatusBarPanel2.Text = "Cas de charge N° " + Conversions.ToString(this.Ncc) + " - Charge N° " + Conversions.ToString((int) (this.QC4 + 1));
                    }
                    GroupBox105.Visible = false;
                    Panel39.Visible = false;
                    Question();
                }
            }

        }

        private void Button296_Click(object sender, EventArgs e)
        {

            // A name left as "?" is saved as "CC " plus the case number, so case 3 becomes "CC 3".
            if (Operators.CompareString(this.TextBox17.Text, "?", false) == 0)
            {
                this.Ccdo[this.Ncc] = "CC " + Conversions.ToString(this.Ncc);
            }
            else
            {
                this.Ccdo[this.Ncc] = this.TextBox17.Text;
            }
            // Closes the current case and opens a new one. Ncc moves to the new count even if the
            // user had stepped back to an earlier case. QC4 restarts at 0, so load numbering
            // begins again at 1.
            this.TextBox17.Text = "?";

            this.C1i++;
            this.Label190.Text = "Cas de charges N° " + Conversions.ToString(this.C1i);
            this.Ncc = this.C1i;
            this.QC4 = 0;
            regenere();

            // The button names the case after the new one; for example, with C1i now 4, the text
            // says N° 5.
            this.Button296.Text = "Passe au Cas de charges suivant N° " + Conversions.ToString((int) (this.C1i + 1));

            this.Label302.Text = "";
        }

        private void Button411_Click(object sender, EventArgs e)
        {

            // Steps back one case, never below 1. Maximum is set before Value, because a Value
            // above Maximum would throw in NumericUpDown.
            if (this.Ncc > 1)
            {
                this.Ncc--;
                this.Label190.Text = "Cas de charges N° " + Conversions.ToString(this.Ncc);
                this.TextBox17.Text = this.Ccdo[this.Ncc];
                regenere();
                this.NumericUpDown93.Maximum = new decimal(this.C1i);
                this.NumericUpDown93.Value = new decimal(Ncc);
                // NomCasCharges runs first because Label302 shows the NomCcDo it leaves behind.
                NomCasCharges();
                this.Label302.Text = this.NomCcDo;
            }
        }

        private void Button412_Click(object sender, EventArgs e)
        {

            // Steps forward one case, never past the last case created, C1i.
            if (this.Ncc < this.C1i)
            {
                this.Ncc++;
                this.Label190.Text = "Cas de charges N° " + Conversions.ToString(this.Ncc);
                this.TextBox17.Text = this.Ccdo[this.Ncc];
                regenere();
                this.NumericUpDown93.Maximum = new decimal(this.C1i);
                this.NumericUpDown93.Value = new decimal(Ncc);
                NomCasCharges();
                this.Label302.Text = this.NomCcDo;
            }
        }

        private void Button410_Click(object sender, EventArgs e)
        {
            bool annule = false;
            this.Panel39.Visible = false;
            this.AideDO = "Aide_isical_coeffmultipli.bmp";
            this.Aide();
            try
            {
                this.CoeffMulti = Conversions.ToDouble(Interaction.InputBox("COEFFICIENT MULTIPLICATEUR pour MODIFIER EN SERIE des CHARGES UNIFORMES ou PONCTUELLES : ", "COEFFICIENT MULTIPLICATEUR : ", Conversions.ToString(this.CoeffMulti), -1, -1));
                // 0 cancels without a message; values below 0.1 or above 10 are refused with a
                // message. For example, 2 is accepted and 0.05 is refused.
                if (this.CoeffMulti == 0.0)
                {
                    annule = true;
                }
                else if ((this.CoeffMulti < 0.1) | (this.CoeffMulti > 10.0))
                {
                    Interaction.MsgBox(" de 0.1 à 10 ", MsgBoxStyle.OkOnly, "Dorvivel");
                    annule = true;
                }
            }
            catch (Exception exception1)
            {
                ProjectData.SetProjectError(exception1);
                this.PictureBox68.Visible = false;
                this.Panel39.Visible = true;
                this.NomCasCharges();
                this.Label302.Text = this.NomCcDo;
                ProjectData.ClearProjectError();
                return;
            }
            if (annule)
            {
                this.PictureBox68.Visible = false;
                this.Panel39.Visible = true;
                this.NomCasCharges();
                this.Label302.Text = this.NomCcDo;
                return;
            }
            // Entries 1 to C4i of CH1fait are reset so that the clicks in the COEFFMULTISI mode
            // start from zero.
            this.j = 1;
            int num = this.C4i;
            while (j <= num)
            {
                this.CH1fait[this.j] = 0.0;
                j++;
            }
            this.PictureBox68.Visible = false;
            this.TypModif = "COEFFMULTISI";
            this.StatusBarPanel1.Text = " Cliquer BARRES et NOEUDS pour multiplier charges x " + Conversions.ToString(this.CoeffMulti);
            this.StatusBarPanel2.Text = "Cas de charge : " + this.Ccdo[this.Ncc];
            this.Panel39.Visible = false;
            this.Question();
        }

        private void Button481_Click(object sender, EventArgs e)
        {
            this.Panel39.Visible = false;
            this.TypModif = "URPONCTU";
            this.StatusBarPanel1.Text = " Cliquer BARRES pour changer UR en PONCTUELLES sur NOEUDS";
            this.StatusBarPanel2.Text = "Cas de charge : " + this.Ccdo[this.Ncc];
            this.StatusBarPanel3.Text = ("Cc " + Conversions.ToString(this.Ncc) + "  C4i=" + Conversions.ToString(this.C4i) + "  Qc4=" + Conversions.ToString(this.QC4));
            this.Question();
        }
    }
}
