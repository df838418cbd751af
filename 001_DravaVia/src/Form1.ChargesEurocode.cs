/*
 * Holds Eurocode load-case handlers for a Windows Forms calculation screen. Button clicks choose a
 * wind pressure coefficient or a snow shape coefficient from values held in fields, and show the
 * choice in Label287; KeyPress handlers on numeric up-downs accept a typed value when Enter is
 * pressed. Each choice depends on the current load case code Ccdo[Ncc], either through its first
 * two letters "VP" or through a full code such as "N2verVg". SRstabAuVent sets up a single wind
 * case and rebuilds Ccdo in the order of the case numbers stored in Cs. combi_auto1E8 then reads
 * Cs rows 3 to 5 to fill CB1 with combination rows and CbE with psi values from CcPsi.
 */
using System;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.VisualBasic;
using DravaVia;

namespace DravaVia
{
    public partial class Form1 : System.Windows.Forms.Form
    {

        #region  Variable Declarations 

        /// <summary>
        /// Calculation number, shown in Label166 together with Module1.Hypodo[1].
        /// </summary>
        private int Isical;
        /// <summary>
        /// Load case number per category (row) and slot (column), using indices 1..12; 0 marks an
        /// empty slot, and index 0 is unused.
        /// </summary>
        private double[,] Cs = new double[12 + 1, 12 + 1];
        /// <summary>
        /// Combination rows 1..1000, filled in order by combi_auto1E8: column 1 is the combination
        /// number, column 2 a load case number, column 3 the factor (always 1 here).
        /// </summary>
        private double[,] CB1 = new double[1000 + 1, 3 + 1];
        /// <summary>
        /// Psi value per CB1 row; it is written only for rows whose case comes from Cs rows 3 to 5.
        /// </summary>
        private double[] CbE = new double[1000 + 1];
        private double[] RacLab = new double[11 + 1];
        /// <summary>
        /// Load case code per case number, filled by SRstabAuVent from Csdo; handlers compare
        /// against it either whole or by its first two characters.
        /// </summary>
        private string[] Ccdo = new string[99 + 1];
        /// <summary>
        /// Code text matching each Cs cell, copied into Ccdo when that cell's case number is
        /// reached.
        /// </summary>
        private string[,] Csdo = new string[12 + 1, 12 + 1];
        /// <summary>
        /// Factors per load case number; combi_auto1E8 reads column 2.
        /// </summary>
        private double[,] CcPsi = new double[12 + 1, 4 + 1];
        /// <summary>
        /// Ratio Hypodo[22] / Hypodo[21] rounded to 2 decimals, or 0 when the numerator is not the
        /// larger.
        /// </summary>
        private double Cext;
        /// <summary>
        /// Snow coefficient currently chosen and shown in Label287.
        /// </summary>
        private double muNeige;
        /// <summary>
        /// Value typed in NumericUpDown109, reapplied by Button452.
        /// </summary>
        private double muQQ;
        /// <summary>
        /// Candidate coefficients that the snow buttons copy into muNeige, sometimes halved.
        /// </summary>
        private double mu1G;
        private double mu1D;
        private double mu2N;
        private double mu2A;
        private double RacLab1;

        #endregion



        private void Button450_Click(object sender,EventArgs e)
        {


            // Substring needs at least two characters in the code, or it throws. Only the "VP"
            // prefix picks the first column of zones.
            if (Ccdo[Ncc].Substring(0, 1).ToString() + Ccdo[Ncc].Substring(1, 1).ToString() == "VP")
            {
                // Qlab 1 or 2 selects the A/B/C coefficient set; any other value selects the F to
                // J set.
                if (Qlab == 1 | Qlab == 2)
                {
                    Cpe10ABC = Cpe10B;
                    Label287.Text = "Coeff. extérieur = " + Cpe10ABC;


                }
                else
                {
                    Cpe10FGHIJ = Cpe10H1;
                    Label287.Text = "Coeff. extérieur = " + Cpe10FGHIJ;
                }
            }

            else
            {
                Cpe10FGHIJ = Cpe10I1;
                Label287.Text = "Coeff. extérieur = " + Cpe10FGHIJ;
            }

            // Clearing the two other labels leaves only the coefficient just chosen on screen.
            Label288.Text = "";
            Label289.Text = "";


        }

        /// <summary>
        /// Works like Button450 one zone further along: C instead of B, I1 instead of H1, J1
        /// instead of I1.
        /// </summary>
        private void Button451_Click(object sender,EventArgs e)
        {
            if (Ccdo[Ncc].Substring(0, 1).ToString() + Ccdo[Ncc].Substring(1, 1).ToString() == "VP")
            {
                if (Qlab == 1 | Qlab == 2)
                {
                    Cpe10ABC = Cpe10C;
                    Label287.Text = "Coeff. extérieur = " + Cpe10ABC;


                }
                else
                {
                    Cpe10FGHIJ = Cpe10I1;
                    Label287.Text = "Coeff. extérieur = " + Cpe10FGHIJ;
                }
            }
            else
            {
                Cpe10FGHIJ = Cpe10J1;
                Label287.Text = "Coeff. extérieur = " + Cpe10FGHIJ;
            }

            Label288.Text = "";
            Label289.Text = "";
        }

        /// <summary>
        /// Buttons 463 to 467 pick the second set of zone coefficients (suffix 2), whatever the
        /// case code is.
        /// </summary>
        private void Button463_Click(object sender,EventArgs e)
        {
            Cpe10FGHIJ = Cpe10F2;
            Label287.Text = "Coeff. extérieur = " + Cpe10FGHIJ;
            Label288.Text = "";
            Label289.Text = "";
        }

        private void Button464_Click(object sender,EventArgs e)
        {
            Cpe10FGHIJ = Cpe10G2;
            Label287.Text = "Coeff. extérieur = " + Cpe10FGHIJ;
            Label288.Text = "";
            Label289.Text = "";
        }

        private void Button465_Click(object sender,EventArgs e)
        {
            Cpe10FGHIJ = Cpe10H2;
            Label287.Text = "Coeff. extérieur = " + Cpe10FGHIJ;
            Label288.Text = "";
            Label289.Text = "";
        }

        private void Button466_Click(object sender,EventArgs e)
        {
            Cpe10FGHIJ = Cpe10I2;
            Label287.Text = "Coeff. extérieur = " + Cpe10FGHIJ;
            Label288.Text = "";
            Label289.Text = "";
        }

        private void Button467_Click(object sender,EventArgs e)
        {
            // For "VP" cases this button repeats Button466's I2 value instead of J2.
            if (Ccdo[Ncc].Substring(0, 1).ToString() + Ccdo[Ncc].Substring(1, 1).ToString() == "VP")
                Cpe10FGHIJ = Cpe10I2;
            else
            {
                Cpe10FGHIJ = Cpe10J2;
            }
            Label287.Text = "Coeff. extérieur = " + Cpe10FGHIJ;
            Label288.Text = "";
            Label289.Text = "";
        }

        /// <summary>
        /// Only Enter (character 13) commits the value; other keys leave the coefficient unchanged.
        /// The decimal Value is converted to double.
        /// </summary>
        private void NumericUpDown106_KeyPress(object eventSender,KeyPressEventArgs eventArgs)
        {
            char KeyAscii = eventArgs.KeyChar;
            int a = (int)KeyAscii;
            if (a == 13)
            {
                CpnetAuv =System.Convert.ToDouble( NumericUpDown106.Value);
                Label287.Text = "Coeff. global = " + CpnetAuv;
                Label288.Text = "";
                Label289.Text = "";
            }
        }

        private void NumericUpDown108_KeyPress(object eventSender,KeyPressEventArgs eventArgs)
        {
            int a;
            char KeyAscii = eventArgs.KeyChar;
            a = (int)KeyAscii;
            if (a == 13)
            {
                CpeAcro = System.Convert.ToDouble( NumericUpDown108.Value);
                Label287.Text = "Coeff. global = " + CpeAcro;
                Label288.Text = "";
                Label289.Text = "";
            }
        }

        /// <summary>
        /// Reapplies the last value typed in NumericUpDown109; unlike the wind buttons, this one
        /// leaves Label288 untouched.
        /// </summary>
        private void Button452_Click(object eventSender,EventArgs eventArgs)
        {
            muNeige = muQQ;
            Label287.Text = "Coeff. mu1 ou mu2 = " + muNeige;
            Label289.Text = "";
        }

        private void NumericUpDown109_KeyPress(object eventSender,KeyPressEventArgs eventArgs)
        {
            int a;
            char KeyAscii = eventArgs.KeyChar;
            a = (int)KeyAscii;
            if (a == 13)
            {
                // The button caption is updated so that a later click on Button452 reapplies the
                // same value.
                muQQ =Convert.ToDouble(NumericUpDown109.Value);
                Button452.Text = "Autre = " + muQQ;
                muNeige = muQQ;
                Label287.Text = "Coeff. mu1 ou mu2 = " + muNeige;
                Label289.Text = "";
            }
        }

        /// <summary>
        /// Chooses the left-hand value mu1G. For a code matched by none of the tests, muNeige keeps
        /// its previous value, and the label shows that value again.
        /// </summary>
        private void Button453_Click(object eventSender,EventArgs eventArgs)
        {
            if (Ccdo[Ncc] == "N1vers." | Ccdo[Ncc] == "N1verAc" | Ccdo[Ncc] == "N2vers." | Ccdo[Ncc] == "N2verAc" | Ccdo[Ncc] == "NMvers." | Ccdo[Ncc] == "NMverAn" | Ccdo[Ncc] == "NMvAnAc")
                muNeige = mu1G;
            // On "N2verVg" the left side gets half, rounded to 2 decimals, e.g. mu1G 0.8 gives
            // 0.4.
            if (Ccdo[Ncc] == "N2verVg")
                muNeige = Math.Round(mu1G / 2, 2);
            if (Ccdo[Ncc] == "N2verVd")
                muNeige = mu1G;
            Label287.Text = "Coeff. mu1 ou mu2 = " + muNeige;
            Label289.Text = "";
        }

        /// <summary>
        /// Chooses the right-hand value mu1D. "N1vers." and "N1verAc" are not listed, so for them
        /// muNeige stays unchanged.
        /// </summary>
        private void Button454_Click(object eventSender,EventArgs eventArgs)
        {
            if (Ccdo[Ncc] == "N2vers." | Ccdo[Ncc] == "N2verAc" | Ccdo[Ncc] == "NMvers." | Ccdo[Ncc] == "NMverAn" | Ccdo[Ncc] == "NMvAnAc")
                muNeige = mu1D;
            if (Ccdo[Ncc] == "N2verVg")
                muNeige = mu1D;
            // Mirror of Button453: on "N2verVd" the right side is halved, e.g. 0.8 gives 0.4.
            if (Ccdo[Ncc] == "N2verVd")
                muNeige = Math.Round(mu1D / 2, 2);
            Label287.Text = "Coeff. mu1 ou mu2 = " + muNeige;
            Label289.Text = "";
        }

        private void Button458_Click(object eventSender,EventArgs eventArgs)
        {
            // mu2A applies only to the three codes ending in "Ac"; for other codes the label
            // repeats the previous muNeige.
            if (Ccdo[Ncc] == "N1verAc" | Ccdo[Ncc] == "N2verAc" | Ccdo[Ncc] == "NMvAnAc")
                muNeige = mu2A;
            Label287.Text = "Coeff. mu1 ou mu2 = " + muNeige;
            Label289.Text = "";
        }

        private void Button459_Click(object eventSender,EventArgs eventArgs)
        {
            // mu2N applies only to "NMverAn" and "NMvAnAc".
            if (Ccdo[Ncc] == "NMverAn" | Ccdo[Ncc] == "NMvAnAc")
                muNeige = mu2N;
            Label287.Text = "Coeff. mu1 ou mu2 = " + muNeige;
            Label289.Text = "";
        }

        /// <summary>
        /// Steps back one load case. It does nothing while Module1.SismiqEnCours is 2.
        /// </summary>
        private void Button348_Click(object sender,EventArgs eventArgs)
        {
            if (Module1.SismiqEnCours == 2)
            {
                return;
            }

            NaccuN = 0;
            // The Cursor(string) constructor loads "Cur12.cur" from a file path relative to the
            // working directory, and throws if the file is absent.
            PictureBox1.Cursor = new Cursor("Cur12.cur");
            Ncc = Ncc - 1;
            Button339.Text = " Passe au Cc N° " + Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Ncc) + " - " + Ccdo[Ncc];
            NomCasCharges();

            Label301.Text = NomCcDo;
            GroupBox104.Enabled = false;
            // Takes QC4 off the running C4i.
            C4i = C4i - QC4;

            // Resets RacLab entries 1..8 to 1; entries 9 to 11 keep their values.
            jj = 1;
            do
            {
                RacLab[jj] = 1;
                jj = jj + 1;
            } while (jj <= 8);
            RacLab1 = 0;
            B339();
        }

        /// <summary>
        /// Steps back one load case on the manual entry panel, sets RajManu to 1 and hides the
        /// editing controls.
        /// </summary>
        private void Button349_Click(object eventSender,EventArgs eventArgs)
        {
            PictureBox68.Visible = false;
            PictureBox1.Cursor = new Cursor("Cur12.cur");
            Panel48.Visible = false;
            RajManu = 1;
            Ncc = Ncc - 1;
            Label190.Text = "Cas de charges N° " + Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Ncc) ;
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
        }



        /// <summary>
        /// Module1.OKeurocode 0 stops with an "absent" message. 2 allows the panel only until
        /// Module1.OKDATE, and DateTime.Compare &gt; 0 means now is later. Any other value opens
        /// Panel61 directly.
        /// </summary>
        private void Button335_Click(object sender,EventArgs e)
        {
            if (Module1.OKeurocode == 0)
            {
                Interaction.MsgBox("Le module 'ISICAL Eurocode' est absent !",  MsgBoxStyle.Critical,  "ATOMCAD :");
                return;
            }

            if (Module1.OKeurocode == 2)
            {
                DateTime a = DateTime.Now;
                int dt = DateTime.Compare(a, Module1.OKDATE);
                if (dt > 0)
                {
                    Interaction.MsgBox("Le module 'ISICAL Eurocode' version temporaire est périmé !",  MsgBoxStyle.Critical,  "ATOMCAD :");
                    return;
                }
            }
            PictureBox68.Visible = false;
            Panel46.Visible = false;
            Panel61.Visible = true;
        }

        /// <summary>
        /// Returns from Panel61 to Panel46.
        /// </summary>
        private void Button490_Click(object sender,EventArgs e)
        {

            Panel61.Visible = false;
            Panel46.Visible = true;


        }

        /// <summary>
        /// Sets up a wind-only case list: category Ncat 1 slot 1 gets case number 1, coded "VENT
        /// " (the trailing spaces are part of the code).
        /// </summary>
        private void SRstabAuVent()
        {
            PictureBox68.Visible = false;

            Ncat = 1;
            Ncc = 1;
            Cs[Ncat, 1] = 1;
            Csdo[Ncat, 1] = "VENT   ";
            C1i = Ncc;
            C4i = 0;

            // Rebuilds Ccdo by case number. For q = 1, 2, ... it scans Cs rows 1..10 and columns
            // 1..12 for a cell equal to q, copies its Csdo text to Ccdo[q], and stops at the first
            // q not found. With only Cs[1,1] = 1 set, Ccdo[1] = "VENT   " and the search ends at q
            // = 2.
            q = 1;
            bool found = true;
            while (found)
            {
                found = false;
                for (i = 1; i <= 10; i++)
                {
                    for (j = 1; j <= 12; j++)
                    {
                        if (Cs[i, j] == q)
                        {
                            Ccdo[Convert.ToInt32(Math.Round(q))] = Csdo[i, j];
                            q = q + 1;
                            found = true;
                            // Breaking both loops restarts the scan from row 1 for the next q, so
                            // cases are found in any order across rows.
                            break;
                        }
                    }
                    if (found)
                        break;
                }
            }
            TypAffi = 0;
            Label190.Text = "Cas de charges N° " +Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Ncc);
            TextBox17.Text = Ccdo[Ncc];
            // Button296 is both disabled and hidden.
            Button296.Enabled = false;
            Button296.Visible = false;
            
            Panel39.Visible = true;
            NomCasCharges();
            Label302.Text = NomCcDo;
        }

        /// <summary>
        /// Clears Module1.SismiqEnCours, shows the calculation number and case name, and calls
        /// MSJfait before Panel37 is made visible with "Continuer" and "QUITTER".
        /// </summary>
        private void Button336_Click(object sender,EventArgs e)
        {

            Module1.SismiqEnCours = 0;
            PictureBox68.Visible = false;
            Panel46.Visible = false;
            Label166.Text = "Calcul N° " + Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Isical) + " - " + Module1.Hypodo[1];
            Button280.Text = "Continuer";
            Button280.Visible = true;
            Button279.Text = "QUITTER";
            Button279.Visible = true;
            MSJfait();
            Panel37.Visible = true;

        }
        
        /// <summary>
        /// Builds combinations. C2i counts combinations and C5i counts CB1 rows, and both restart
        /// at 0. Each combination starts with cases 1 and 2, then adds one case from Cs row 3, 4 or
        /// 5, or a pair from rows 3 and 4. Example: Cs[3,1] = 3 and Cs[4,1] = 4 with row 5 empty
        /// give {1,2}, {1,2,3}, {1,2,4} and {1,2,3,4}, so C2i = 4 and C5i = 12. At most 2 + 3·36 +
        /// 4·144 = 686 rows are written, which fits in CB1.
        /// </summary>
        private void combi_auto1E8()
        {
            C2i = 0;
            C5i = 0;

            // With Hypodo[18] null or empty, Cext keeps its previous value. Example: Hypodo[22]
            // "30" and Hypodo[21] "20" give 1.5.
            bool a = Module1.Hypodo[18] != null && Module1.Hypodo[18] != "";
            if (a)
            {
                if (Conversion.Val(Module1.Hypodo[22]) > Conversion.Val(Module1.Hypodo[21]))
                {
                    Cext = Conversion.Val(Module1.Hypodo[22]) / Conversion.Val(Module1.Hypodo[21]);
                    Cext = Math.Round(Cext, 2);
                }
                else
                {
                    Cext = 0;
                }
            }
            C2i = C2i + 1;
            C5i = C5i + 1;
            CB1[C5i, 1] = C2i;
            CB1[C5i, 2] = 1;
            CB1[C5i, 3] = 1;
            C5i = C5i + 1;
            CB1[C5i, 1] = C2i;
            CB1[C5i, 2] = 2;
            CB1[C5i, 3] = 1;

            // A row is scanned only when its first slot is nonzero. After that, every slot is
            // tested, so a zero slot in the middle is skipped, not treated as the end.
            if (Cs[3, 1] != 0)
            {
                i2 = 1;
                do
                {
                    if (Cs[3, i2] != 0)
                    {
                        C2i = C2i + 1;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = 1;
                        CB1[C5i, 3] = 1;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = 2;
                        CB1[C5i, 3] = 1;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = Cs[3, i2];
                        CB1[C5i, 3] = 1;
                        // The rows for cases 1 and 2 get no CbE write; only the added case gets
                        // its CcPsi column-2 value.
                        CbE[C5i] = CcPsi[Convert.ToInt32(Math.Round(Cs[3, i2])), 2];
                    }
                    i2 = i2 + 1;
                } while (i2 <= 12);
            }


            if (Cs[4, 1] != 0)
            {
                i2 = 1;
                do
                {
                    if (Cs[4, i2] != 0)
                    {
                        C2i = C2i + 1;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = 1;
                        CB1[C5i, 3] = 1;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = 2;
                        CB1[C5i, 3] = 1;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = Cs[4, i2];
                        CB1[C5i, 3] = 1;
                        CbE[C5i] = CcPsi[Convert.ToInt32(Math.Round(Cs[4, i2])), 2];
                    }

                    i2 = i2 + 1;
                } while (i2 <= 12);
            }



            if (Cs[5, 1] != 0)
            {
                i2 = 1;
                do
                {
                    if (Cs[5, i2] != 0)
                    {
                        C2i = C2i + 1;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = 1;
                        CB1[C5i, 3] = 1;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = 2;
                        CB1[C5i, 3] = 1;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = Cs[5, i2];
                        CB1[C5i, 3] = 1;
                        CbE[C5i] = CcPsi[Convert.ToInt32(Math.Round(Cs[5, i2])), 2];
                    }
                    i2 = i2 + 1;
                } while (i2 <= 12);
            }

            // Pairs every nonzero slot of row 3 with every nonzero slot of row 4, so 2 and 3
            // filled slots give 6 combinations of 4 rows each.
            if (Cs[3, 1] != 0 & Cs[4, 1] != 0)
            {
                i2 = 1;
                do
                {
                    if (Cs[3, i2] != 0)
                    {
                        i3 = 1;
                        do
                        {
                            if (Cs[4, i3] != 0)
                            {
                                C2i = C2i + 1;
                                C5i = C5i + 1;
                                CB1[C5i, 1] = C2i;
                                CB1[C5i, 2] = 1;
                                CB1[C5i, 3] = 1;
                                C5i = C5i + 1;
                                CB1[C5i, 1] = C2i;
                                CB1[C5i, 2] = 2;
                                CB1[C5i, 3] = 1;
                                C5i = C5i + 1;
                                CB1[C5i, 1] = C2i;
                                CB1[C5i, 2] = Cs[3, i2];
                                CB1[C5i, 3] = 1;
                                CbE[C5i] = CcPsi[Convert.ToInt32(Math.Round(Cs[3, i2])), 2];
                                C5i = C5i + 1;
                                CB1[C5i, 1] = C2i;
                                CB1[C5i, 2] = Cs[4, i3];
                                CB1[C5i, 3] = 1;
                                CbE[C5i] = CcPsi[Convert.ToInt32(Math.Round(Cs[4, i3])), 2];
                            }
                            i3 = i3 + 1;
                        } while (i3 <= 12);
                    }
                    i2 = i2 + 1;
                } while (i2 <= 12);
            }

        }
    }
}
