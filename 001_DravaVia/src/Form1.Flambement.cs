/*
 * Runs a buckling check on the member between joints J1isi and J2isi and writes the result both to
 * the screen and, when printing, to a line buffer. It first finds the bar at each end of the
 * member in BB1 and reads one end coefficient per end from AR1. Those coefficients give the length
 * factor L10, which is combined with section data from CR1 to get a slenderness and a critical
 * stress R4. It then walks the Mef rows that belong to the end bar Nbj2 and keeps the row with the
 * largest amplified stress. All inputs, intermediate values and outputs are shared Form1 fields,
 * so the method depends on state the caller has already set and leaves its results in those
 * fields.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Drawing;
using System.Windows.Forms;

namespace DravaVia
{
    public partial class Form1 : Form
    {


        /// <summary>
        /// Sets Nbj1/Cotej1 (bar and bar end at J1isi) and Nbj2/Cotej2 (bar and bar end at J2isi),
        /// then builds the buckling result from them. It may return early without drawing the
        /// summary when the critical-state ratio is too low.
        /// </summary>
        private void flambement89()
        {
            // Records whether one bar joins both joints directly, so the multi-bar searches below
            // are skipped.
            bool barreTrouvee = false;
            // The loop uses the shared field j, not a local, and stops at the first bar whose two
            // ends are J1isi and J2isi.
            for (j = 1; j <= B1i; j++)
            {
                // If bar j runs from J1isi to J2isi, end 1 is at J1isi and end 2 is at J2isi. The
                // same bar then serves as both Nbj1 and Nbj2.
                if (BB1[j, 1] == J1isi & BB1[j, 2] == J2isi)
                {
                    Nbj1 = j;
                    Cotej1 = 1d;
                    Nbj2 = j;
                    Cotej2 = 2d;
                    barreTrouvee = true;
                    break;
                }

                // The bar is stored in the other direction, so the end indices are swapped: J1isi
                // is end 2 and J2isi is end 1.
                if (BB1[j, 2] == J1isi & BB1[j, 1] == J2isi)
                {
                    Nbj1 = j;
                    Cotej1 = 2d;
                    Nbj2 = j;
                    Cotej2 = 1d;
                    barreTrouvee = true;
                    break;
                }
            }

            // The member spans several bars. Each end bar is found on its own: the bar touching
            // J1isi that runs towards J2isi, and the bar touching J2isi that runs back towards
            // J1isi. If no bar matches, Nbj1/Cotej1 or Nbj2/Cotej2 keep whatever values they
            // already held.
            if (!barreTrouvee)
            {
                // The x values in NN2d match to 3 decimals, so the member is vertical, and bars
                // are matched on a shared NN1 x value and on their direction in y instead of on
                // slope.
                if (Math.Round(NN2d[J1isi, 1], 3) == Math.Round(NN2d[J2isi, 1], 3))
                {
                    for (j = 1; j <= B1i; j++)
                    {
                        Ndeb = BB1[j, 1];
                        Nfin = (int)Math.Round(BB1[j, 2]);
                        // A bar that starts at J1isi counts only if its far end is higher in NN1
                        // (column 2) and has the same rounded x. Cotej1 = 1 then marks its start
                        // as the end at J1isi.
                        if (Ndeb == J1isi & NN1[Nfin, 2] > NN1[(int)Math.Round(Ndeb), 2] & Math.Round(NN1[(int)Math.Round(Ndeb), 1], 3) == Math.Round(NN1[Nfin, 1], 3))
                        {
                            Nbj1 = j;
                            Cotej1 = 1d;
                            break;
                        }

                        // The same test for a bar stored the other way round: it ends at J1isi and
                        // its start is higher.
                        if (Nfin == J1isi & NN1[(int)Math.Round(Ndeb), 2] > NN1[Nfin, 2] & Math.Round(NN1[(int)Math.Round(Ndeb), 1], 3) == Math.Round(NN1[Nfin, 1], 3))
                        {
                            Nbj1 = j;
                            Cotej1 = 2d;
                            break;
                        }
                    }

                    // At J2isi the matching bar must lead downward, back towards J1isi, which is
                    // the reverse of the test above.
                    for (j = 1; j <= B1i; j++)
                    {
                        Ndeb = BB1[j, 1];
                        Nfin = (int)Math.Round(BB1[j, 2]);
                        if (Ndeb == J2isi & NN1[Nfin, 2] < NN1[(int)Math.Round(Ndeb), 2] & Math.Round(NN1[(int)Math.Round(Ndeb), 1], 3) == Math.Round(NN1[Nfin, 1], 3))
                        {
                            Nbj2 = j;
                            Cotej2 = 1d;
                            break;
                        }

                        if (Nfin == J2isi & NN1[(int)Math.Round(Ndeb), 2] < NN1[Nfin, 2] & Math.Round(NN1[(int)Math.Round(Ndeb), 1], 3) == Math.Round(NN1[Nfin, 1], 3))
                        {
                            Nbj2 = j;
                            Cotej2 = 2d;
                            break;
                        }
                    }
                }
                else
                {
                    // This is the slope angle of the whole member in NN2d. The vertical case was
                    // handled above, so the x difference is non-zero here.
                    Ag1 = Math.Atan((NN2d[J2isi, 2] - NN2d[J1isi, 2]) / (NN2d[J2isi, 1] - NN2d[J1isi, 1]));
                    for (j = 1; j <= B1i; j++)
                    {
                        Jj1 = BB1[j, 1];
                        Jj2 = BB1[j, 2];
                        if (Jj1 == J1isi)
                        {
                            // The far end of a candidate bar must lie strictly between J1isi and
                            // J2isi in NN1 x. This test assumes J1isi has the smaller x.
                            if (NN1[(int)Math.Round(Jj2), 1] > NN1[J1isi, 1] & NN1[(int)Math.Round(Jj2), 1] < NN1[J2isi, 1])
                            {
                                Ag2 = Math.Atan((NN2d[(int)Math.Round(Jj2), 2] - NN2d[J1isi, 2]) / (NN2d[(int)Math.Round(Jj2), 1] - NN2d[J1isi, 1]));
                                // Angles are compared after rounding to 0.1 rad. For example, 0.46
                                // and 0.54 rad both round to 0.5 and so match, while 0.44 rounds
                                // to 0.4 and does not.
                                if (Math.Round(Ag1, 1) == Math.Round(Ag2, 1))
                                {
                                    Nbj1 = j;
                                    Cotej1 = 1d;
                                    break;
                                }
                            }
                        }

                        if (Jj2 == J1isi)
                        {
                            if (NN1[(int)Math.Round(Jj1), 1] > NN1[J1isi, 1] & NN1[(int)Math.Round(Jj1), 1] < NN1[J2isi, 1])
                            {
                                Ag2 = Math.Atan((NN2d[(int)Math.Round(Jj1), 2] - NN2d[J1isi, 2]) / (NN2d[(int)Math.Round(Jj1), 1] - NN2d[J1isi, 1]));
                                if (Math.Round(Ag1, 1) == Math.Round(Ag2, 1))
                                {
                                    Nbj1 = j;
                                    Cotej1 = 2d;
                                    break;
                                }
                            }
                        }
                    }

                    // This mirrors the J1isi search for the bar at J2isi. Its slope is measured
                    // from the inner joint to J2isi, so the angle has the same sign convention as
                    // Ag1.
                    for (j = 1; j <= B1i; j++)
                    {
                        Jj1 = BB1[j, 1];
                        Jj2 = BB1[j, 2];
                        if (Jj2 == J2isi)
                        {
                            if (NN1[(int)Math.Round(Jj1), 1] < NN1[J2isi, 1] & NN1[(int)Math.Round(Jj1), 1] > NN1[J1isi, 1])
                            {
                                Ag2 = Math.Atan((NN2d[J2isi, 2] - NN2d[(int)Math.Round(Jj1), 2]) / (NN2d[J2isi, 1] - NN2d[(int)Math.Round(Jj1), 1]));
                                if (Math.Round(Ag1, 1) == Math.Round(Ag2, 1))
                                {
                                    Nbj2 = j;
                                    Cotej2 = 2d;
                                    break;
                                }
                            }
                        }

                        if (Jj1 == J2isi)
                        {
                            if (NN1[(int)Math.Round(Jj2), 1] < NN1[J2isi, 1] & NN1[(int)Math.Round(Jj2), 1] > NN1[J1isi, 1])
                            {
                                Ag2 = Math.Atan((NN2d[J2isi, 2] - NN2d[(int)Math.Round(Jj2), 2]) / (NN2d[J2isi, 1] - NN2d[(int)Math.Round(Jj2), 1]));
                                if (Math.Round(Ag1, 1) == Math.Round(Ag2, 1))
                                {
                                    Nbj2 = j;
                                    Cotej2 = 1d;
                                    break;
                                }
                            }
                        }
                    }
                }
            }

            // Reads the coefficient for the chosen end of each end bar. Ka belongs to the J1isi
            // end and Kb to the J2isi end.
            Ka = AR1[(int)Math.Round(Nbj1), (int)Math.Round(Cotej1)];
            Kb = AR1[(int)Math.Round(Nbj2), (int)Math.Round(Cotej2)];
            if (Typetableau == 8)
            {
                // The length factor comes from the two end coefficients. With Ka = Kb = 0 it is
                // 3/3 = 1. With Ka = Kb = 1 it is (3 − 3.2 + 0.84)/(3 − 2 + 0.28) = 0.64/1.28 =
                // 0.5. For any other Typetableau, L10 keeps its earlier value.
                L10 = (3d - 1.6 * (Ka + Kb) + 0.84 * Ka * Kb) / (3d - (Ka + Kb) + 0.28 * Ka * Kb);
            }

            // L0 is the straight distance between the two joints in NN1 coordinates. It is shown
            // later in metres as part of L.
            L0 = Math.Sqrt(Math.Pow(NN1[J2isi, 1] - NN1[J1isi, 1], 2d) + Math.Pow(NN1[J2isi, 2] - NN1[J1isi, 2], 2d));
            L = L10 * L0;
            // Cara is the section row in CR1 for the current bar Nbetu. Column 1 gives Mela,
            // column 2 Ixpo, column 3 Spo, column 10 Iypo and column 12 R1.
            Cara = TB1[Nbetu];
            Ixpo = CR1[(int)Math.Round(Cara), 2];
            Iypo = CR1[(int)Math.Round(Cara), 10];
            Spo = CR1[(int)Math.Round(Cara), 3];
            Se = Spo;
            // Typetableau 8 uses the inertia from column 2 and any other value uses column 10, so
            // the check runs about the matching axis.
            if (Typetableau == 8)
            {
                Ie = Ixpo;
            }
            else
            {
                Ie = Iypo;
            }

            Mela = CR1[(int)Math.Round(Cara), 1] / 100;
            // The radius of gyration sqrt(I/S) gives the slenderness Elan = 100·L/Rgir. R4 then
            // follows the Euler form π²·Mela/Elan², so doubling L cuts R4 by a factor of four.
            Rgir = Math.Sqrt(Ie / Se);
            Elan = L * 100 / Rgir;
            R4 = Math.PI * Math.PI * Mela / Math.Pow(Elan, 2d);
            R1 = CR1[(int)Math.Round(Cara), 12];
            // In Eurocode mode the display reads lambdaRED, khiREDUC, Coufldo and NbRd, and this
            // method assigns none of them.
            if (TypCal == 2)
                Ec3_intermed1();
            // Finds the first Mef row that belongs to bar Nbj2. The field j keeps that row after
            // the break and is used as the base index below, so no code may reuse j in between.
            int loopTo = B1i * 2 * C2i;
            for (j = 1; j <= loopTo; j++)
            {
                if (Mef[j, 1] == Nbj2)
                    break;
            }

            // These accumulators must be reset, because the loop keeps only rows whose total is
            // above the running maximum. If no row is positive, every Qq value stays 0.
            Nflambe = 0;
            Ned = 0;
            Qqk1 = 0;
            Qqr3 = 0;
            Qqk2 = 0;
            Qqr2 = 0;
            int loopTo1 = C2i * 2;
            // Walks the 2·C2i consecutive Mef rows that start at row j, which are the rows for bar
            // Nbj2.
            for (jj = 1; jj <= loopTo1; jj++)
            {
                Ntotisi = 0;
                // A positive value in column 4 is treated as tension: there is no amplification
                // (K1 = 1), and R3 is the force divided by Se·100.
                if (Mef[(int)Math.Round((double)(j - 1 + jj)), 4] > 0)
                {
                    K1 = 1;
                    R3 = Math.Abs(Mef[(int)Math.Round((double)(j - 1 + jj)), 4]) / (Se * 100);
                }
                else
                {
                    // Zero or negative column 4 is treated as compression. Ned keeps the largest
                    // compression magnitude seen, and it is compared with NbRd in Eurocode mode.
                    Enormal = Math.Abs(Mef[(int)Math.Round((double)(j - 1 + jj)), 4]);
                    if (Enormal > Ned)
                        Ned = Enormal;
                    R3 = Enormal / (Se * 100);
                    // M is the ratio of critical stress to actual compressive stress. For example,
                    // R4 = 23 and R3 = 10 give M = 2.3.
                    M = R4 / R3;
                    if (TypCal != 2)
                    {
                        // Outside Eurocode mode, M ≤ 1.3 is reported as buckling and the method
                        // leaves at once, so no summary is drawn and Nflambe holds only the rows
                        // handled so far.
                        if (M <= 1.3)
                        {
                            // In macro mode the message goes only into Q2do and nothing is drawn.
                            if (MacroFlambe == 1)
                            {
                                Q2do = "FLAMBEMENT !  Coeff. ETAT CRITIQUE < 1.3";
                            }
                            else
                            {
                                ipx = x1p + Lc;
                                ipy = y1p + Hc1;
                                graph.DrawString("   FLAMBEMENT Cm66 !", FontTab, EcriTab1, ipx, ipy);
                                if (Imprime == 1)
                                {
                                    // Each LigneS record repeats what was drawn: column 1 holds
                                    // 14, column 2 holds 1 for EcriTab1 or 2 for EcriTab2, column
                                    // 3 the text, column 4 holds 0, and columns 5 and 6 the
                                    // position.
                                    LigneS1 += 1;
                                    LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
                                    LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(1);
                                    LigneS[(int)Math.Round(LigneS1), 3] = "   FLAMBEMENT Cm66 !";
                                    LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
                                    LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
                                    LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
                                }

                                ipy = y1p + Hc1 + Hc * 1;
                                graph.DrawString("COEFF. ETAT CRITIQUE", FontTab, EcriTab1, ipx, ipy);
                                if (Imprime == 1)
                                {
                                    LigneS1 += 1;
                                    LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
                                    LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(1);
                                    LigneS[(int)Math.Round(LigneS1), 3] = "COEFF. ETAT CRITIQUE";
                                    LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
                                    LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
                                    LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
                                }

                                ipy = y1p + Hc1 + Hc * 2;
                                graph.DrawString("   < 1.3", FontTab, EcriTab1, ipx, ipy);
                                if (Imprime == 1)
                                {
                                    LigneS1 += 1;
                                    LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
                                    LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(1);
                                    LigneS[(int)Math.Round(LigneS1), 3] = "   < 1.3";
                                    LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
                                    LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
                                    LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
                                }
                            }

                            // This return exits the whole method, not just the row loop.
                            return;
                        }
                    }

                    // The compression amplification factor is (M − 1)/(M − 1.3). For M = 2.3 this
                    // gives 1.3/1.0 = 1.3, and it tends to 1 as M grows.
                    K1 = (M - 1) / (M - 1.3);
                }

                // This is the amplified axial stress. Under Typetableau 8 a bending term is added
                // to it.
                Ntotisi = K1 * R3;
                if (Typetableau == 8)
                {
                    // Column 8 is rounded to 3 decimals before the zero test, so values smaller
                    // than 0.0005 in magnitude add no bending term.
                    R2 = Math.Abs(Math.Round(Mef[(int)Math.Round((double)(j - 1 + jj)), 8], 3));
                    K2 = 0;
                    if (R2 != 0d)
                    {
                        if (Mef[(int)Math.Round((double)(j - 1 + jj)), 4] > 0)
                        {
                            K2 = 1;
                        }
                        else
                        {
                            // The bending factor under compression is (M + 0.25)/(M − 1.3),
                            // reusing this row's M. For M = 2.3 it is 2.55/1.0 = 2.55.
                            K2 = (M + 0.25) / (M - 1.3);
                        }

                        Ntotisi += K2 * R2;
                    }
                }

                // Keeps the worst row together with the factors and stresses that produced it, so
                // the display shows the terms of that row.
                if (Ntotisi > Nflambe)
                {
                    Nflambe = Ntotisi;
                    Qqk1 = K1;
                    Qqr3 = R3;
                    if (Typetableau == 8)
                    {
                        Qqk2 = K2;
                        Qqr2 = R2;
                    }
                }
            }

            // Text starts at the top-left of the result cell. Rows are spaced by Hc below y1p +
            // Hc1.
            ipx = x1p + Lc;
            ipy = y1p + Hc1;
            // Qqk2 is zero when there is no bending term, so only the axial result is shown. A
            // non-zero Qqk2 switches to the combined Nc*K1 + Nf*Kf display, but not in Eurocode
            // mode.
            if (Qqk2 == 0d || TypCal == 2)
            {
                // The heading and the Nc*K1 line are drawn only when not in macro mode. Otherwise
                // ipy stays on the first row for the lines below.
                if (MacroFlambe == 0d)
                {
                    if (TypCal == 2)
                    {
                        // The Eurocode heading shows the reduced slenderness, the reduction factor
                        // and the curve label.
                        Qdo = "Ec3: lambR=" + Conversions.ToString(Math.Round(lambdaRED, 1)) + " khi=" + Conversions.ToString(Math.Round(khiREDUC, 2)) + " Coufl=" + Coufldo;
                    }
                    else
                    {
                        // The Cm66 heading shows the factor and the buckling length, for example
                        // "L=0.5*L0= 2.40 m" when L0 is 4.8.
                        Qdo = "Cm66: L=" + Strings.Format(L10, "#0.0") + "*L0= " + Strings.Format(L, "#0.00") + " m";
                    }

                    graph.DrawString(Qdo, FontTab, EcriTab2, ipx, ipy);
                    if (Imprime == 1)
                    {
                        LigneS1 += 1;
                        LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
                        LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(2);
                        LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
                        LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
                        LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
                        LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
                    }

                    // Eurocode mode leaves ipy on the second row, so its ratio lines start there.
                    // Cm66 moves down one more row for the stress line.
                    ipy = y1p + Hc1 + Hc * 1;
                    if (TypCal != 2)
                    {
                        Qdo = "Nc*K1 --> " + Strings.Format(Qqr3, "#0.00") + " * " + Strings.Format(Qqk1, "#0.00");
                        graph.DrawString(Qdo, FontTab, EcriTab2, ipx, ipy);
                        if (Imprime == 1)
                        {
                            LigneS1 += 1;
                            LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
                            LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(2);
                            LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
                            LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
                            LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
                            LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
                        }

                        ipy = y1p + Hc1 + Hc * 2;
                    }
                }

                // The Typetableau 8 branch labels results "XY" and the other branch labels them
                // "Z". Both branches give the same Eurocode layout.
                if (Typetableau == 8)
                {
                    if (TypCal == 2)
                    {
                        Qdo = "Ned/NbRd : " + Strings.Format(Ned, "#0") + "/" + Strings.Format(NbRd, "#0");
                        graph.DrawString(Qdo, FontTab, EcriTab1, ipx, ipy);
                        if (Imprime == 1)
                        {
                            LigneS1 += 1;
                            LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
                            LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(1);
                            LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
                            LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
                            LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
                            LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
                        }

                        ipy = y1p + Hc1 + Hc * 2;
                        // A ratio of exactly 1 falls into the "> 1" message.
                        if (Ned / NbRd < 1d)
                        {
                            Qdo = Strings.Format(Ned / NbRd, "#0.00") + " < 1, sens XY= OK !";
                        }
                        else
                        {
                            Qdo = Strings.Format(Ned / NbRd, "#0.00") + " > 1, XY= PAS BON !";
                        }

                        graph.DrawString(Qdo, FontTab, EcriTab1, ipx, ipy);
                        if (Imprime == 1)
                        {
                            LigneS1 += 1;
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
                        // The Cm66 result for this direction is drawn even in macro mode.
                        Qdo = Strings.Format(Nflambe, "#0.00") + " Kg/mm2 sens XY";
                        graph.DrawString(Qdo, FontTab, EcriTab1, ipx, ipy);
                        if (Imprime == 1)
                        {
                            LigneS1 += 1;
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
                    // Same as above for the Z direction.
                    if (TypCal == 2)
                    {
                        Qdo = "Ned/NbRd : " + Strings.Format(Ned, "#0") + "/" + Strings.Format(NbRd, "#0");
                        graph.DrawString(Qdo, FontTab, EcriTab1, ipx, ipy);
                        if (Imprime == 1)
                        {
                            LigneS1 += 1;
                            LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
                            LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(1);
                            LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
                            LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
                            LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
                            LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
                        }

                        ipy = y1p + Hc1 + Hc * 2;
                        if (Ned / NbRd < 1d)
                        {
                            Qdo = Strings.Format(Ned / NbRd, "#0.00") + " < 1, sens Z= OK !";
                        }
                        else
                        {
                            Qdo = Strings.Format(Ned / NbRd, "#0.00") + " > 1, Z= PAS BON !";
                        }

                        graph.DrawString(Qdo, FontTab, EcriTab1, ipx, ipy);
                        if (Imprime == 1)
                        {
                            LigneS1 += 1;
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
                        // In macro mode the Z result is only stored in Q2do. Unlike XY, it is not
                        // drawn.
                        if (MacroFlambe == 1)
                        {
                            Q2do = "Flambement plan non vu  " + Conversions.ToString(Math.Round(Nflambe, 1)) + " kg/mm²";
                        }
                        else
                        {
                            Qdo = Strings.Format(Nflambe, "#0.00") + " Kg/mm2 sens Z";
                            graph.DrawString(Qdo, FontTab, EcriTab1, ipx, ipy);
                            if (Imprime == 1)
                            {
                                LigneS1 += 1;
                                LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
                                LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(1);
                                LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
                                LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
                                LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
                                LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
                            }
                        }
                    }
                }
            }
            else
            {
                // The combined axial plus bending result is drawn whatever MacroFlambe is. It uses
                // three rows: the formula, the worst row's terms, and the total.
                if (Typetableau == 8 & Qqk2 != 0d)
                {
                    graph.DrawString("Cm66: Nc * K1 + Nf * Kf", FontTab, EcriTab2, ipx, ipy);
                    if (Imprime == 1)
                    {
                        LigneS1 += 1;
                        LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
                        LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(2);
                        LigneS[(int)Math.Round(LigneS1), 3] = "Cm66: Nc * K1 + Nf * Kf";
                        LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
                        LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
                        LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
                    }

                    // The terms show stress and factor pairs from the worst row. For example,
                    // "10.0*1.30 + 4.0*2.55" gives 23.20 on the next line.
                    Qdo = Strings.Format(Qqr3, "#0.0");
                    Qdo = Qdo + "*" + Strings.Format(Qqk1, "#0.00") + " + " + Strings.Format(Qqr2, "#0.0") + "*" + Strings.Format(Qqk2, "#0.00");
                    ipy = y1p + Hc1 + Hc * 1;
                    graph.DrawString(Qdo, FontTab, EcriTab2, ipx, ipy);
                    if (Imprime == 1)
                    {
                        LigneS1 += 1;
                        LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
                        LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(2);
                        LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
                        LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
                        LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
                        LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
                    }

                    // Nflambe already equals Qqr3·Qqk1 + Qqr2·Qqk2 for the kept row.
                    ipy = y1p + Hc1 + Hc * 2;
                    Qdo = Strings.Format(Nflambe, "#0.00") + " Kg/mm2 sens XY";
                    graph.DrawString(Qdo, FontTab, EcriTab1, ipx, ipy);
                    if (Imprime == 1)
                    {
                        LigneS1 += 1;
                        LigneS[(int)Math.Round(LigneS1), 1] = Conversions.ToString(14);
                        LigneS[(int)Math.Round(LigneS1), 2] = Conversions.ToString(1);
                        LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
                        LigneS[(int)Math.Round(LigneS1), 4] = Conversions.ToString(0);
                        LigneS[(int)Math.Round(LigneS1), 5] = Conversions.ToString(ipx);
                        LigneS[(int)Math.Round(LigneS1), 6] = Conversions.ToString(ipy);
                    }
                }
            }
        }
    }
}
