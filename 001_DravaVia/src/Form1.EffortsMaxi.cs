/*
 * Finds the extreme values for one group of rows in the result arrays Mef and Mdp and writes them
 * as text rows of a table on graph. When Imprime is 1, it also logs each drawn string or line as a
 * record in LigneS. EffortsMaxi finds the C2i consecutive Mef rows whose first two columns match
 * NbTab and NTab. It reports the largest-magnitude value of columns 7, 4 and 6, each with the two
 * other columns of the same row, plus the largest positive and negative value of each column.
 * NXYpartiels draws the grid and labels, takes Nfi from the same Mef group and the largest X and Y
 * from the Mdp group for NTab. Both methods move the shared ipx/ipy cursor and advance the shared
 * LigneS1 counter.
 */
using System;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using Microsoft.VisualBasic;

namespace DravaVia
{
    public partial class Form1 : Form
    {

        /// <summary>
        /// Holds the larger of q and CoMed in NXYpartiels; q already holds the larger of CoVed and
        /// CoNed, so qq is the largest of the three.
        /// </summary>
        double qq;

        /// <summary>
        /// Records of drawn items, filled only when Imprime is 1 and indexed by the rounded LigneS1
        /// from 1 up to 1024. Text records hold 14 in column 1, 1 or 2 in column 2 matching the
        /// EcriTab1 or EcriTab2 brush, the string in 3, 0 in 4 and x,y in 5–6. Line records hold 13
        /// and 76 in columns 1–2 and both endpoints in 5–8.
        /// </summary>
        string[,] LigneS = new string[1024 + 1, 12 + 1];

        int N;
        /// <summary>
        /// Mef row that set the current Nfi; updated only for rows flagged 1 in column 10.
        /// </summary>
        int Mef1;
        /// <summary>
        /// Rows 1..66; NXYpartiels reads column 1 as the NTab key, column 2 as the identifier kept
        /// with each extreme, and columns 3 and 4 as the X and Y values.
        /// </summary>
        double[,] Mdp = new double[66 + 1, 4 + 1];
        /// <summary>
        /// Matched against Mef column 2 and Mdp column 1, and shown in the header text.
        /// </summary>
        int NTab;
        /// <summary>
        /// Nfi is the largest ratio found in the Mef group; Cbnfi is Mef column 3 of the row that
        /// gave it.
        /// </summary>
        double Nfi, Cbnfi;
        /// <summary>
        /// Most negative and most positive X and Y in the Mdp group; each starts at 0, so it stays
        /// 0 when no value of that sign occurs.
        /// </summary>
        double Xmi, Xma, Ymi, Yma;
        /// <summary>
        /// Mdp column 2 of the rows that set Xmi, Xma, Ymi and Yma.
        /// </summary>
        double Cxmi, Cxma, Cymi, Cyma;
        /// <summary>
        /// The signed extreme of larger magnitude for X and for Y, with its identifier.
        /// </summary>
        double Xmax, Cbx, Ymax, Cby;

        /// <summary>
        /// Highest column-7 value above 0 (else 0) and lowest below 0 (else 0).
        /// </summary>
        double Mboul1, Mboul2;
        double Tboul1, Tboul2;
        double Nboul1, Nboul2;

        /// <summary>
        /// Mef columns 11, 13 and 15 of a row flagged 1 in column 10.
        /// </summary>
        double CoVed, CoNed, CoMed;


        /// <summary>
        /// Fills six rows: for each of columns 7, 4 and 6, first the largest-magnitude value with
        /// its companions, then the positive and negative extremes. Each pass overwrites the shared
        /// Mboul/Tboul/Nboul trio, so the companion values shown always come from the row chosen by
        /// that pass.
        /// </summary>
        void EffortsMaxi()
        {
            // Stops at the first row whose columns 1 and 2 equal NbTab and NTab, leaving j there.
            // The scans below read rows j..j+C2i-1, so a group's rows must be stored together.
            for (j = 1; j <= (B1i * 2) * C2i; j++)
            {
                if ((Mef[j, 1] == NbTab) && (Mef[j, 2] == NTab)) break;
            }

            Mboul = 0;
            Mboul1 = 0;
            Mboul2 = 0;
            for (jj = 1; jj <= C2i; jj++)
            {
                // Strict < keeps the first row on equal magnitudes; for moments 3, -5, 2 it picks
                // -5 with that row's columns 6 and 4. If every value is 0, Tboul and Nboul are not
                // assigned here and keep earlier values.
                if (Math.Abs(Mboul) < Math.Abs(Mef[j - 1 + jj, 7]))
                {
                    Mboul = Mef[j - 1 + jj, 7];
                    Tboul = Mef[j - 1 + jj, 6];
                    Nboul = Mef[j - 1 + jj, 4];
                }
            }
            for (jj = 1; jj <= C2i; jj++)
            {
                // Because Mboul1 starts at 0, only positive values move it: 3, -5, 2 gives 3, and
                // the next loop gives -5 for Mboul2.
                if (Mef[j - 1 + jj, 7] > Mboul1) Mboul1 = Mef[j - 1 + jj, 7];
            }
            for (jj = 1; jj <= C2i; jj++)
            {
                if (Mef[j - 1 + jj, 7] < Mboul2) Mboul2 = Mef[j - 1 + jj, 7];
            }

            // When the maximum rounds to 0, the T and N parts are left out. Math.Round rounds
            // halves to even, so 0.5 becomes 0 and takes this branch.
            if (Math.Round(Mboul) == 0)
                Qdo = "Mmax=" + Math.Round(Mboul) + " mkg ";
            else
                Qdo = "Mmax=" + Math.Round(Mboul) + " mkg --> T=" + Math.Round(Tboul) + " N=" + Math.Round(Nboul);
                // ipx is set only here and reused by every later row of this method.
                ipx = x1p + Lc;
                // Row 0 of the block; each later row adds one more Hc.
                ipy = y1p + Hc1;
                graph.DrawString(Qdo, FontTab, EcriTab1, ipx, ipy);

                // LigneS1 is incremented before writing, so each record goes in the next free
                // index.
                if (Imprime == 1)
                {
                    LigneS1 = LigneS1 + 1;
                    LigneS[(int)Math.Round(LigneS1), 1] = Convert.ToString(14);
                    LigneS[(int)Math.Round(LigneS1), 2] = Convert.ToString(1);
                    LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
                    LigneS[(int)Math.Round(LigneS1), 4] = Convert.ToString(0);
                    LigneS[(int)Math.Round(LigneS1), 5] = Convert.ToString(ipx);
                    LigneS[(int)Math.Round(LigneS1), 6] = Convert.ToString(ipy);
                }
            // -----------------------------------------
                Qdo = "    Mmax>0 =" + Math.Round(Mboul1) + "  Mmax<0 =" + Math.Round(Mboul2);
                // Row 1, drawn with the second brush, so column 2 of its record is 2.
                ipy = y1p + (Hc * 1) + Hc1;
                graph.DrawString(Qdo, FontTab, EcriTab2, ipx, ipy);

                if (Imprime == 1)
                {
                    LigneS1 = LigneS1 + 1;
                    LigneS[(int)Math.Round(LigneS1), 1] = Convert.ToString(14);
                    LigneS[(int)Math.Round(LigneS1), 2] = Convert.ToString(2);
                    LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
                    LigneS[(int)Math.Round(LigneS1), 4] = Convert.ToString(0);
                    LigneS[(int)Math.Round(LigneS1), 5] = Convert.ToString(ipx);
                    LigneS[(int)Math.Round(LigneS1), 6] = Convert.ToString(ipy);
                }

            // ---------------------------------------------
            for (j = 1; j <= ((B1i * 2) * C2i); j++)
            {
                // Same search with the same keys, so j lands on the same row as before.
                if ((Mef[j, 1] == NbTab) && (Mef[j, 2] == NTab)) break;
            }
            // Only the N trackers are reset; Mboul and Tboul keep the moment-pass values until a
            // row with nonzero N replaces them.
            Nboul = 0;
            Nboul1 = 0;
            Nboul2 = 0;
            for (jj = 1; jj <= C2i; jj++)
            {
                // Overwrites Mboul and Tboul with the values from the row of largest |N|, so the
                // Nmax line shows that row's companions, not the moment maxima.
                if (Math.Abs(Nboul) < Math.Abs(Mef[j - 1 + jj, 4]))
                {
                    Mboul = Mef[j - 1 + jj, 7];
                    Tboul = Mef[j - 1 + jj, 6];
                    Nboul = Mef[j - 1 + jj, 4];
                }
            }
            for (jj = 1; jj <= C2i; jj++)
            {
                if (Mef[j - 1 + jj, 4] > Nboul1) Nboul1 = Mef[j - 1 + jj, 4];
            }
            for (jj = 1; jj <= C2i; jj++)
            {
                if (Mef[j - 1 + jj, 4] < Nboul2) Nboul2 = Mef[j - 1 + jj, 4];
            }


                ipy = y1p + (Hc * 2) + Hc1;
                // Unlike the Mmax row, there is no zero case, so M and T are always shown.
                Qdo = "Nmax=" + Math.Round(Nboul) + " kg --> M=" + Math.Round(Mboul) + " T=" + Math.Round(Tboul);
                graph.DrawString(Qdo, FontTab, EcriTab1, ipx, ipy);

                if (Imprime == 1)
                {
                    LigneS1 = LigneS1 + 1;
                    LigneS[(int)Math.Round(LigneS1), 1] = Convert.ToString(14);
                    LigneS[(int)Math.Round(LigneS1), 2] = Convert.ToString(1);
                    LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
                    LigneS[(int)Math.Round(LigneS1), 4] = Convert.ToString(0);
                    LigneS[(int)Math.Round(LigneS1), 5] = Convert.ToString(ipx);
                    LigneS[(int)Math.Round(LigneS1), 6] = Convert.ToString(ipy);
                }

                // -----------------------------------------
                ipy = y1p + (Hc * 3) + Hc1;
                Qdo = "    Nmax>0 =" + Math.Round(Nboul1) + "  Nmax<0 =" + Math.Round(Nboul2);
                graph.DrawString(Qdo, FontTab, EcriTab2, ipx, ipy);
                if (Imprime == 1)
                {
                    LigneS1 = LigneS1 + 1;
                    LigneS[(int)Math.Round(LigneS1), 1] = Convert.ToString(14);
                    LigneS[(int)Math.Round(LigneS1), 2] = Convert.ToString(2);
                    LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
                    LigneS[(int)Math.Round(LigneS1), 4] = Convert.ToString(0);
                    LigneS[(int)Math.Round(LigneS1), 5] = Convert.ToString(ipx);
                    LigneS[(int)Math.Round(LigneS1), 6] = Convert.ToString(ipy);
                }
            // ---------------------------------------------
            for (j = 1; j <= (B1i * 2) * C2i; j++)
            {
                if ((Mef[j, 1] == NbTab) && (Mef[j, 2] == NTab)) break;
            }
            // Same pattern for column 6: the row of largest |T| supplies the M and N shown with
            // it.
            Tboul = 0;
            Tboul1 = 0;
            Tboul2 = 0;
            for (jj = 1; jj <= C2i; jj++)
            {
                if (Math.Abs(Tboul) < Math.Abs(Mef[j - 1 + jj, 6])) {
                    Mboul = Mef[j - 1 + jj, 7];
                    Tboul = Mef[j - 1 + jj, 6];
                    Nboul = Mef[j - 1 + jj, 4];
                }
            }
            for (jj = 1; jj <= C2i; jj++)
            {
                if (Mef[j - 1 + jj, 6] > Tboul1) Tboul1 = Mef[j - 1 + jj, 6];
            }
            for (jj = 1; jj <= C2i; jj++)
            {
                if (Mef[j - 1 + jj, 6] < Tboul2) Tboul2 = Mef[j - 1 + jj, 6];
            }

            // Row 4; row 5 follows with the signed extremes.
            ipy = y1p + (Hc * 4) + Hc1;
            Qdo = "Tmax=" + Math.Round(Tboul) + " kg --> M=" + Math.Round(Mboul) + " N=" + Math.Round(Nboul);
            graph.DrawString(Qdo, FontTab, EcriTab1, ipx, ipy);

                if (Imprime == 1)
                {
                    LigneS1 = LigneS1 + 1;
                    LigneS[(int)Math.Round(LigneS1), 1] = Convert.ToString(14);
                    LigneS[(int)Math.Round(LigneS1), 2] = Convert.ToString(1);
                    LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
                    LigneS[(int)Math.Round(LigneS1), 4] = Convert.ToString(0);
                    LigneS[(int)Math.Round(LigneS1), 5] = Convert.ToString(ipx);
                    LigneS[(int)Math.Round(LigneS1), 6] = Convert.ToString(ipy);
                }

                // -----------------------------------------
                ipy = y1p + (Hc * 5) + Hc1;
                Qdo = "    Tmax>0 =" + Math.Round(Tboul1) + "  Tmax<0 =" + Math.Round(Tboul2);
                graph.DrawString(Qdo, FontTab, EcriTab2, ipx, ipy);
                if (Imprime == 1)
                {
                    LigneS1 = LigneS1 + 1;
                    LigneS[(int)Math.Round(LigneS1), 1] = Convert.ToString(14);
                    LigneS[(int)Math.Round(LigneS1), 2] = Convert.ToString(2);
                    LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
                    LigneS[(int)Math.Round(LigneS1), 4] = Convert.ToString(0);
                    LigneS[(int)Math.Round(LigneS1), 5] = Convert.ToString(ipx);
                    LigneS[(int)Math.Round(LigneS1), 6] = Convert.ToString(ipy);
                }
        }

        /// <summary>
        /// Draws the grid and labels of a four-row block, then fills its value column with Nfi and
        /// the scaled X and Y extremes. Rows sit at y1p + Hc1 + k*Hc, and values go at x1p + 7Lc +
        /// Lc/2, right of the vertical rule.
        /// </summary>
        void NXYpartiels()
        {
            ipy = y1p;

                // Three horizontal rules at y1p+Hc, +2Hc and +3Hc separate rows 0 to 3.
                for(j=1;j<=3;j++)
                {
                    ipy = ipy + Hc;
                    graph.DrawLine(LineTab, x1p, ipy, x2p, ipy);
                    if (Imprime == 1)
                    {
                        LigneS1 = LigneS1 + 1;
                        LigneS[(int)Math.Round(LigneS1), 1] = Convert.ToString(13);
                        LigneS[(int)Math.Round(LigneS1), 2] = Convert.ToString(76);
                        LigneS[(int)Math.Round(LigneS1), 5] = Convert.ToString(x1p);
                        LigneS[(int)Math.Round(LigneS1), 6] = Convert.ToString(ipy);
                        LigneS[(int)Math.Round(LigneS1), 7] = Convert.ToString(x2p);
                        LigneS[(int)Math.Round(LigneS1), 8] = Convert.ToString(ipy);
                    }
                }
                // The vertical rule runs from the bottom of the header row down to y2p, dividing
                // labels from values.
                ipx = x1p + (7 * Lc);
                graph.DrawLine(LineTab, ipx, y1p + Hc, ipx, y2p);
                if (Imprime == 1)
                {
                    LigneS1 = LigneS1 + 1;
                    LigneS[(int)Math.Round(LigneS1), 1] = Convert.ToString(13);
                    LigneS[(int)Math.Round(LigneS1), 2] = Convert.ToString(76);
                    LigneS[(int)Math.Round(LigneS1), 5] = Convert.ToString(ipx);
                    LigneS[(int)Math.Round(LigneS1), 6] = Convert.ToString(y1p + Hc);
                    LigneS[(int)Math.Round(LigneS1), 7] = Convert.ToString(ipx);
                    LigneS[(int)Math.Round(LigneS1), 8] = Convert.ToString(y2p);
                }
                // ---------------------------------- = XMax=
                ipx = x1p + Lc;
                // The Xmax and Ymax labels take rows 1 and 2; their values are drawn later in the
                // same rows.
                ipy = y1p + Hc1 + Hc;
                graph.DrawString("Xmax", FontTab, EcriTab1, ipx, ipy);
                if (Imprime == 1)
                {
                    LigneS1 = LigneS1 + 1;
                    LigneS[(int)Math.Round(LigneS1), 1] = Convert.ToString(14);
                    LigneS[(int)Math.Round(LigneS1), 2] = Convert.ToString(1);
                    LigneS[(int)Math.Round(LigneS1), 3] = "Xmax";
                    LigneS[(int)Math.Round(LigneS1), 4] = Convert.ToString(0);
                    LigneS[(int)Math.Round(LigneS1), 5] = Convert.ToString(ipx);
                    LigneS[(int)Math.Round(LigneS1), 6] = Convert.ToString(ipy);
                }
                // ---------------------------------- = YMax=
                ipx = x1p + Lc;
                ipy = y1p + Hc1 + (Hc * 2);
                graph.DrawString("Ymax", FontTab, EcriTab1, ipx, ipy);
                if (Imprime == 1)
                {
                    LigneS1 = LigneS1 + 1;
                    LigneS[(int)Math.Round(LigneS1), 1] = Convert.ToString(14);
                    LigneS[(int)Math.Round(LigneS1), 2] = Convert.ToString(1);
                    LigneS[(int)Math.Round(LigneS1), 3] = "Ymax";
                    LigneS[(int)Math.Round(LigneS1), 4] = Convert.ToString(0);
                    LigneS[(int)Math.Round(LigneS1), 5] = Convert.ToString(ipx);
                    LigneS[(int)Math.Round(LigneS1), 6] = Convert.ToString(ipy);
                }
                // ---------------------------------- = Tab
                ipx = (int)Math.Round(x1p + Lc / 2.0);
                ipy = y1p + Hc1;
                Qdo = "B " + Convert.ToString(NbTab) + " - N " + Convert.ToString(NTab);
                graph.DrawString(Qdo, FontTab, EcriTab2, ipx, ipy);
                if (Imprime == 1)
                {
                    LigneS1 = LigneS1 + 1;
                    LigneS[(int)Math.Round(LigneS1), 1] = Convert.ToString(14);
                    LigneS[(int)Math.Round(LigneS1), 2] = Convert.ToString(2);
                    LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
                    LigneS[(int)Math.Round(LigneS1), 4] = Convert.ToString(0);
                    LigneS[(int)Math.Round(LigneS1), 5] = Convert.ToString(ipx);
                    LigneS[(int)Math.Round(LigneS1), 6] = Convert.ToString(ipy);
                }

                // Same Mef group search as in EffortsMaxi.
                for (j = 1; j <= ((B1i * 2) * C2i); j++)
                {
                    if ((Mef[j, 1] == NbTab) && (Mef[j, 2] == NTab)) break;
                }

                // Nfi restarts at 0, so if no row exceeds 0, Cbnfi and Mef1 keep values from an
                // earlier call.
                Nfi = 0;
                for (jj = 1; jj <= C2i; jj++)
                {
                    // Rows flagged 1 in column 10 compete with the largest of columns 11, 13 and
                    // 15, and other rows with column 9, for one Nfi. For example, 0.4, 0.7 and
                    // 0.55 give qq = 0.7.
                    if (Mef[j - 1 + jj, 10] == 1)
                    {
                        // Ec3 is set on every row, so after the loop it holds the flag of the
                        // group's last row. That may not be the row that gave Nfi, and it decides
                        // both the format and the label below.
                        Ec3 = 1;
                        CoVed = Mef[j - 1 + jj, 11];
                        CoNed = Mef[j - 1 + jj, 13];
                        CoMed = Mef[j - 1 + jj, 15];
                        q = Math.Max(CoVed, CoNed);
                        qq = Math.Max(q, CoMed);
                        if (Nfi < qq) {
                            Nfi = qq;
                            Cbnfi = Mef[j - 1 + jj, 3];
                            Mef1 = j - 1 + jj;
                        }
                    } else {
                        Ec3 = 0;
                        if (Nfi < Mef[j - 1 + jj, 9])
                        {
                            Nfi = Mef[j - 1 + jj, 9];
                            Cbnfi = Mef[j - 1 + jj, 3];
                        }
                    }
                }

                ipx = (int)Math.Round(x1p + (7 * Lc) + (Lc / 2.0));
                ipy = y1p + Hc1 + (Hc * 3);
                // Flagged: two decimals shifted right by Lc, so 0.876 shows "0.88". Otherwise one
                // decimal, so 12.34 shows "12.3".
                if (Ec3 == 1) graph.DrawString(Strings.Format(Nfi, "#0.00"), FontTab, EcriTab2, ipx + Lc, ipy);
                else graph.DrawString(Strings.Format(Nfi, "#0.0"), FontTab, EcriTab2, ipx, ipy);

                if (Imprime == 1)
                {
                    LigneS1 = LigneS1 + 1;
                    LigneS[(int)Math.Round(LigneS1), 1] = Convert.ToString(14);
                    LigneS[(int)Math.Round(LigneS1), 2] = Convert.ToString(2);
                    if (Ec3 == 1)
                    {
                        LigneS[(int)Math.Round(LigneS1), 3] = Strings.Format(Nfi, "#0.00");
                        // The logged x matches the drawn x for each branch.
                        LigneS[(int)Math.Round(LigneS1), 5] = Convert.ToString(ipx + Lc);
                    }
                    else
                    {
                        LigneS[(int)Math.Round(LigneS1), 3] = Strings.Format(Nfi, "#0.0");
                        LigneS[(int)Math.Round(LigneS1), 5] = Convert.ToString(ipx);
                    }
                    LigneS[(int)Math.Round(LigneS1), 6] = Convert.ToString(ipy);
                    LigneS[(int)Math.Round(LigneS1), 4] = Convert.ToString(0);
                }
                ipx = x1p + Lc;
                ipy = y1p + Hc1 + (Hc * 3);
                // "Ec3max" only when TypCal is 2 and the flag is set, moved left by Lc/2; & on
                // bools evaluates both sides and gives the same result as &&.
                if (TypCal == 2 & Ec3 == 1) graph.DrawString("Ec3max", FontTab, EcriTab1, (float)(ipx - (Lc / 2.0)), ipy);
                else graph.DrawString("Nmax", FontTab, EcriTab1, ipx, ipy);
                if (Imprime == 1)
                {
                    LigneS1 = LigneS1 + 1;
                    LigneS[(int)Math.Round(LigneS1), 1] = Convert.ToString(14);
                    LigneS[(int)Math.Round(LigneS1), 2] = Convert.ToString(1);
                    if (TypCal == 2 & Ec3 == 1)
                    {
                        LigneS[(int)Math.Round(LigneS1), 3] = "Ec3max";
                        // Stored as the text of a double, so it may carry a fraction such as ".5".
                        LigneS[(int)Math.Round(LigneS1), 5] = Convert.ToString(ipx - (Lc / 2.0));
                    }
                    else
                    {
                        LigneS[(int)Math.Round(LigneS1), 3] = "Nmax";
                        LigneS[(int)Math.Round(LigneS1), 5] = Convert.ToString(ipx);
                    }
                    LigneS[(int)Math.Round(LigneS1), 6] = Convert.ToString(ipy);
                    LigneS[(int)Math.Round(LigneS1), 4] = Convert.ToString(0);
                }
                // ------------------------------------
                for (j = 1; j <= (N1i * C2i); j++)
                {
                    if (Mdp[j, 1] == NTab) break;
                }

                // Starting at 0, the minimum trackers take only negative values and the maximum
                // trackers only positive ones.
                Xmi = 0;
                Xma = 0;
                Ymi = 0;
                Yma = 0;
                for (jj = 1; jj <= C2i; jj++)
                {
                    if (Xmi > Mdp[j - 1 + jj, 3])
                    {
                        Xmi = Mdp[j - 1 + jj, 3];
                        Cxmi = Mdp[j - 1 + jj, 2];
                    }
                    if (Xma < Mdp[j - 1 + jj, 3])
                    {
                        Xma = Mdp[j - 1 + jj, 3];
                        Cxma = Mdp[j - 1 + jj, 2];
                    }
                    if (Ymi > Mdp[j - 1 + jj, 4])
                    {
                        Ymi = Mdp[j - 1 + jj, 4];
                        Cymi = Mdp[j - 1 + jj, 2];
                    }
                    if (Yma < Mdp[j - 1 + jj, 4])
                    {
                        Yma = Mdp[j - 1 + jj, 4];
                        Cyma = Mdp[j - 1 + jj, 2];
                    }
                }
                // Larger magnitude wins, and equal magnitudes pick the positive side. For X values
                // -0.4 and 0.3, Xmax is -0.4 and Cbx is that row's column 2.
                if (Math.Abs(Xmi) > Math.Abs(Xma))
                {
                    Xmax = Xmi;
                    Cbx = Cxmi;
                }
                else
                {
                    Xmax = Xma;
                    Cbx = Cxma;
                }
                if (Math.Abs(Ymi) > Math.Abs(Yma))
                {
                    Ymax = Ymi;
                    Cby = Cymi;
                }
                else
                {
                    Ymax = Yma;
                    Cby = Cyma;
                }

                ipx = (int)Math.Round(x1p + (7 * Lc) + (Lc / 2.0));
                ipy = y1p + (1 * Hc) + Hc1;
                // The shown value is ten times the stored one, so -0.4 prints as "-4.0".
                graph.DrawString(Strings.Format(Xmax * 10, "#0.0"), FontTab, EcriTab2, ipx, ipy);
                if (Imprime == 1)
                {
                    LigneS1 = LigneS1 + 1;
                    LigneS[(int)Math.Round(LigneS1), 1] = Convert.ToString(14);
                    LigneS[(int)Math.Round(LigneS1), 2] = Convert.ToString(2);
                    // The logged string is formatted the same way as the drawn one.
                    LigneS[(int)Math.Round(LigneS1), 3] = Strings.Format(Xmax * 10, "#0.0");
                    LigneS[(int)Math.Round(LigneS1), 4] = Convert.ToString(0);
                    LigneS[(int)Math.Round(LigneS1), 5] = Convert.ToString(ipx);
                    LigneS[(int)Math.Round(LigneS1), 6] = Convert.ToString(ipy);
                }
                ipx = (int)Math.Round(x1p + (7 * Lc) + (Lc / 2.0));
                ipy = y1p + (2 * Hc) + Hc1;
                // Ymax goes in row 2, beside its label.
                graph.DrawString(Strings.Format(Ymax * 10, "#0.0"), FontTab, EcriTab2, ipx, ipy);
                if (Imprime == 1)
                {
                    LigneS1 = LigneS1 + 1;
                    LigneS[(int)Math.Round(LigneS1), 1] = Convert.ToString(14);
                    LigneS[(int)Math.Round(LigneS1), 2] = Convert.ToString(2);
                    LigneS[(int)Math.Round(LigneS1), 3] = Strings.Format(Ymax * 10, "#0.0");
                    LigneS[(int)Math.Round(LigneS1), 4] = Convert.ToString(0);
                    LigneS[(int)Math.Round(LigneS1), 5] = Convert.ToString(ipx);
                    LigneS[(int)Math.Round(LigneS1), 6] = Convert.ToString(ipy);
                }
        }
    }
}
