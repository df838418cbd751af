/*
 * Runs an in-plane (XY) buckling check for one bar, NbTab, and writes a three-line verdict into
 * the result table drawn on graph. The bar's effective length comes from its end factors and node
 * coordinates, and its slenderness and a critical stress R4 come from its section row in CR1. Each
 * force row of the bar in Mef is then amplified by factors built from the ratio of R4 to its
 * compressive stress, and the worst row is kept in the Qq fields. The result is printed as that
 * amplified-stress formula or, when TypCal is 2, as Eurocode values with the Ned/NbRd ratio. Each
 * drawn line is also appended to LigneS when Imprime is 1.
 */
using System;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Windows.Forms;
using System.Drawing;

namespace DravaVia
{
	public partial class Form1 : Form
	{
        
        // Variables déclarées au niveau de l'instance pour porter l'état
        private double R2;
        private double R1;
        /// <summary>
        /// A value of 2 selects the Eurocode path through Ec3_intermed1 and the NbRd ratio; any
        /// other value uses the Cm66 amplification, which stops at M &lt;= 1.3.
        /// </summary>
        private int TypCal;
        /// <summary>
        /// Index of the bar being checked: it selects the bar's row in AR1, BB1 and TB1 and is
        /// matched against column 1 of Mef, so it must be set before flambementXY runs.
        /// </summary>
        private int NbTab;
        private double Rgir;
        private double Elan;
        private double R4;
        /// <summary>
        /// Qqk1, Qqr3, Qqk2 and Qqr2 keep K1, R3, K2 and R2 of the row with the largest amplified
        /// stress, so the formula line can print them after the loop.
        /// </summary>
        private double Qqk1;
        private double Qqr3;
        private double Qqk2;
        private double Qqr2;
        /// <summary>
        /// Absolute value of the current row's compressive force.
        /// </summary>
        private double Enormal;
        private double R3;
        private double K2;

        #region Procédures Form1

        /// <summary>
        /// Draws at fixed offsets from x1p, y1p, Lc, Hc1 and Hc, so these and graph must be ready
        /// before the call.
        /// </summary>
        void flambementXY()
        {
            // L10 turns the two end factors into an effective-length ratio. For example, Ka = Kb =
            // 0 gives 3/3 = 1, and Ka = Kb = 1 gives 0.64/1.28 = 0.5.
            Ka = AR1[NbTab, 1];
            Kb = AR1[NbTab, 2];
            L10 = (3d - 1.6 * (Ka + Kb) + 0.84 * Ka * Kb) / (3d - (Ka + Kb) + 0.28 * Ka * Kb);
            // Euclidean distance between the bar's two end nodes; their indices are stored as
            // doubles in BB1 and are rounded to index NN1, whose columns 1 and 2 hold the
            // coordinates.
            L0 = Math.Sqrt(Math.Pow(NN1[(int)Math.Round(BB1[NbTab, 1]), 1] - NN1[(int)Math.Round(BB1[NbTab, 2]), 1], 2d) + Math.Pow(NN1[(int)Math.Round(BB1[NbTab, 1]), 2] - NN1[(int)Math.Round(BB1[NbTab, 2]), 2], 2d));
            L = L10 * L0;
            Cara = TB1[NbTab];
            Se = CR1[(int)Math.Round(Cara), 3];
            Ie = CR1[(int)Math.Round(Cara), 2];
            Mela = CR1[(int)Math.Round(Cara), 1] / 100d;
            // Radius of gyration sqrt(Ie/Se), using column 2 over column 3 of the section row.
            Rgir = Math.Sqrt(Ie / Se);
            Elan = L * 100d / Rgir;
            // The constant equals π squared, so R4 = π²·Mela/Elan². It falls with the square of
            // slenderness, so doubling Elan quarters R4.
            R4 = 9.869604401089358 * Mela / Math.Pow(Elan, 2d);
            R1 = CR1[(int)Math.Round(Cara), 12];
            // This is called only in Eurocode mode and before the row loop. The Eurocode summary
            // below prints lambdaRED, khiREDUC, Coufldo and NbRd.
            if (TypCal == 2) Ec3_intermed1();
            // Finds the first Mef row whose column 1 equals NbTab. The break leaves j on that row,
            // and the bar's 2*C2i rows are read as a consecutive block starting there.
            for (j = 1; j <= (B1i * 2 * C2i); j++)
            {
                if (Mef[j, 1] == NbTab) break;
            }
            // Nflambe starts at 0, so a row is kept only if its amplified stress is positive. Ned
            // collects the largest compressive force over all rows.
            Nflambe = 0d;
            Ned = 0d;
            Qqk1 = 0d;
            Qqr3 = 0d;
            Qqk2 = 0d;
            Qqr2 = 0d;

            // Row j-1+jj walks the bar's block, and jj = 1 is row j itself.
            for (jj = 1; jj <= (C2i * 2); jj++)
            {
                Ntotisi = 0d;
                // Column 4 is the normal force, and positive counts as tension. Tension needs no
                // amplification, so K1 = 1. R3 is the tension stress, and M is not used for a
                // tension case.
                if (Mef[j - 1 + jj, 4] > 0d)
                {
                    K1 = 1d;
                    R3 = Math.Abs(Mef[j - 1 + jj, 4]) / (Se * 100d);

                }
                else
                {
                    Enormal = Math.Abs(Mef[j - 1 + jj, 4]);
                    if (Enormal > Ned) Ned = Enormal;
                    R3 = Enormal / (Se * 100d);
                    // M is the ratio of the critical stress R4 to the working stress R3. The Cm66
                    // path stops at M <= 1.3 because both K1 and K2 divide by M - 1.3.
                    M = R4 / R3;
                    if (TypCal != 2)
                    {
                        if (M <= 1.3)
                        {
                            //Ligne: 2 
                            ipx = x1p + Lc;
                            ipy = y1p + Hc1;
                            // Draws a three-line warning and returns at once, so the remaining
                            // rows, the Qq fields and the summary lines are skipped for this bar.
                            graph.DrawString("   FLAMBEMENT Cm66 !", FontTab, EcriTab1, ipx, ipy);
                            if (Imprime == 1d)
                            {
                                LigneS1++;
                                // Each printed line goes to the next LigneS row: column 1 is 14,
                                // column 2 is 1 or 2 to match EcriTab1 or EcriTab2, column 3 is
                                // the text, column 4 is zero, and columns 5 and 6 hold the
                                // position.
                                LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
                                LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(1);
                                LigneS[(int)Math.Round(LigneS1), 3] = "   FLAMBEMENT Cm66 !";
                                LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
                                LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
                                LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
                            }
                            ipy = y1p + Hc1 + Hc * 1;
                            graph.DrawString("COEFF. ETAT CRITIQUE", FontTab, EcriTab1, ipx, ipy);
                            if (Imprime == 1d)
                            {
                                LigneS1++;
                                LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
                                LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(1);
                                LigneS[(int)Math.Round(LigneS1), 3] = "COEFF. ETAT CRITIQUE";
                                LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
                                LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
                                LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
                            }
                            ipy = y1p + Hc1 + Hc * 2;
                            graph.DrawString("   < 1.3", FontTab, EcriTab1, ipx, ipy);
                            if (Imprime == 1d)
                            {
                                LigneS1++;
                                LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
                                LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(1);
                                LigneS[(int)Math.Round(LigneS1), 3] = "   < 1.3";
                                LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
                                LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
                                LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
                            }
                            return;
                        }
                    }
                    // Example: M = 2.3 gives K1 = 1.3/1.0 = 1.3. K1 tends to 1 as M grows and
                    // rises without bound as M nears 1.3.
                    K1 = (M - 1d) / (M - 1.3);
                }
                Ntotisi = K1 * R3;
                // Column 8 of the row, rounded to one decimal and made absolute. A value that
                // rounds to 0 adds no second term and leaves K2 at 0, which later selects the
                // short printout.
                R2 = Math.Abs(Math.Round(Mef[j - 1 + jj, 8], 1));
                K2 = 0d;
                if (R2 == 0d)
                {

                }
                else
                {
                    // Under tension K2 is 1. Under compression K2 = (M + 0.25)/(M - 1.3), so M =
                    // 2.3 gives 2.55, and with R3 = 10, K1 = 1.3 and R2 = 5 the total is 13 +
                    // 12.75 = 25.75.
                    if (Mef[j - 1 + jj, 4] > 0d)
                        K2 = 1d;
                    else
                        K2 = (M + 0.25) / (M - 1.3);
                    Ntotisi += K2 * R2;
                }
                // The strict comparison keeps the first row on a tie. If no row gives a positive
                // total, the Qq fields stay at 0.
                if (Ntotisi > Nflambe)
                {
                    Nflambe = Ntotisi;
                    Qqk1 = K1;
                    Qqr3 = R3;
                    Qqk2 = K2;
                    Qqr2 = R2;
                }
            }
            //Ligne: 2 
            ipx = x1p + Lc;
            // The three summary lines are drawn at ipy = y1p + Hc1 + Hc*k for k = 0, 1 and 2.
            ipy = y1p + Hc1;
            // Qqk2 = 0 means the worst case had no bending, so the short form without the Nf * Kf
            // term is printed. Eurocode mode always takes this branch.
            if (Qqk2 == 0d || TypCal == 2)
            {
                if (TypCal == 2)
                {
                    Qdo = "Ec3: lambR=" + Conversions.ToString(Math.Round(lambdaRED, 1)) + " khi=" + Conversions.ToString(Math.Round(khiREDUC, 2)) + " Coufl=" + Coufldo; //!<«Bleue  »
                    graph.DrawString(Qdo, FontTab, EcriTab2, ipx, ipy);
                    if (Imprime == 1d)
                    {
                        LigneS1++;
                        LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
                        LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(2);
                        LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
                        LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
                        LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
                        LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
                    }
                    ipy = y1p + Hc1 + Hc * 1;
                    // Ned is the largest compressive force over all rows, whether or not that row
                    // gave the worst amplified stress.
                    Qdo = "Ned/NbRd : " + Strings.Format(Ned, "#0") + "/" + Strings.Format(NbRd, "#0");
                    graph.DrawString(Qdo, FontTab, EcriTab1, ipx, ipy);
                    if (Imprime == 1d)
                    {
                        LigneS1++;
                        LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
                        LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(1);
                        LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
                        LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
                        LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
                        LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
                    }
                    ipy = y1p + Hc1 + Hc * 2;
                    // A ratio of exactly 1 falls to the else branch and is printed with the "> 1"
                    // message.
                    if (Ned / NbRd < 1d)
                        Qdo = Strings.Format(Ned / NbRd, "#0.00") + " < 1, sens XY= OK !";
                    else
                    {
                        Qdo = Strings.Format(Ned / NbRd, "#0.00") + " > 1, XY= PAS BON !";
                    }
                    graph.DrawString(Qdo, FontTab, EcriTab1, ipx, ipy);
                    if (Imprime == 1d)
                    {
                        LigneS1++;
                        LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
                        LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(1);
                        LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
                        LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
                        LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
                        LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
                    }
                }
                else
                {
                    // Cm66 without a second term: prints the formula, then the worst row's R3 and
                    // K1, then Nflambe.
                    graph.DrawString("Cm66:  Nc * K1", FontTab, EcriTab2, ipx, ipy);
                    if (Imprime == 1d)
                    {
                        LigneS1++;
                        LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
                        LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(2);
                        LigneS[(int)Math.Round(LigneS1), 3] = "Cm66:  Nc * K1";
                        LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
                        LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
                        LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
                    }
                    ipy = y1p + Hc1 + Hc * 1;
                    Qdo = Strings.Format(Qqr3, "#0.0") + " * " + Strings.Format(Qqk1, "#0.00"); //!<«Bleue  »
                    graph.DrawString(Qdo, FontTab, EcriTab2, ipx, ipy);
                    if (Imprime == 1d)
                    {
                        LigneS1++;
                        LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
                        LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(2);
                        LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
                        LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
                        LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
                        LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
                    }
                    ipy = y1p + Hc1 + Hc * 2;
                    Qdo = Strings.Format(Nflambe, "#0.00") + " Kg/mm2 sens XY";
                    graph.DrawString(Qdo, FontTab, EcriTab1, ipx, ipy);
                    if (Imprime == 1d)
                    {
                        LigneS1++;
                        LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
                        LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(1);
                        LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
                        LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
                        LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
                        LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
                    }
                }
            }
            else
            {
                //Ligne: 2 
                Qdo = "Cm66: Nc * K1 + Nf * Kf";
                // Cm66 with a second term: the next line shows R3*K1 + R2*K2 of the worst row, and
                // their sum is the Nflambe printed on the third line.
                graph.DrawString(Qdo, FontTab, EcriTab2, ipx, ipy);
                if (Imprime == 1d)
                {
                    LigneS1++;
                    LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
                    LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(2);
                    LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
                    LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
                    LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
                    LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
                }
                Qdo = Strings.Format(Qqr3, "#0.0");
                // Each factor is formatted to two decimals and each stress to one, so the printed
                // product can differ slightly from Nflambe.
                Qdo = Qdo + "*" + Strings.Format(Qqk1, "#0.00") + " + " + Strings.Format(Qqr2, "#0.0") + "*" + Strings.Format(Qqk2, "#0.00"); //!<«Bleue  »
                ipy = y1p + Hc1 + Hc * 1;
                graph.DrawString(Qdo, FontTab, EcriTab2, ipx, ipy);
                if (Imprime == 1d)
                {
                    LigneS1++;
                    LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
                    LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(2);
                    LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
                    LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
                    LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
                    LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
                }
                ipy = y1p + Hc1 + Hc * 2;
                Qdo = Strings.Format(Nflambe, "#0.00") + " Kg/mm2 sens XY";
                graph.DrawString(Qdo, FontTab, EcriTab1, ipx, ipy);
                if (Imprime == 1d)
                {
                    LigneS1++;
                    LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
                    LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(1);
                    LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
                    LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
                    LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
                    LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
                }
            }
        }
        #endregion
    }
}
