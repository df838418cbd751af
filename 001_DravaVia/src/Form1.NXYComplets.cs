/*
 * Draws the results table for the pair NbTab/NTab onto the shared Graphics `graph`, inside the box
 * x1p..x2p by y1p..y2p, laid out in columns Lc wide and rows Hc high, with Hc1 as the text offset
 * inside a row. It draws the grid and the fixed row labels first. It then fills in values read
 * from the Mef, Mdp, Mdn and Men tables, finding each block by a linear search for the first
 * matching row and then reading C2i or C1i rows in a row. When Imprime is 1, every line and string
 * drawn is also added as a row of LigneS at the incremented counter LigneS1. The work variables
 * (j, jj, ipx, ipy, q, qq, Qdo and others) are Form1 fields, so this method overwrites them and
 * reads back values that its own earlier steps set. When TypCal is 2 and four or fewer columns are
 * shown, it returns before drawing the text built from CR1 in the bottom row.
 */
using System;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
    public partial class Form1 : System.Windows.Forms.Form
    {
        /// <summary>
        /// Needs graph, LineTab, FontTab, EcriTab1, EcriTab2 and the layout fields x1p, x2p, y1p,
        /// y2p, Lc, Hc and Hc1 to be set before the call. All the arrays it reads are indexed from
        /// 1, so row and column 0 are never touched.
        /// </summary>
        private void NXYcomplets()
        {
            // Only the last string, the CR1 text in the bottom-right corner, uses this format.
            // Every other DrawString call uses the default layout.
            StringFormat textFormat = new StringFormat();
            textFormat.FormatFlags = StringFormatFlags.DirectionRightToLeft;
            // ipy starts at the top edge and moves down by Hc before each draw, so the nine lines
            // fall at y1p + Hc through y1p + 9·Hc. For example, with y1p = 0 and Hc = 20 they fall
            // at 20, 40, …, 180. No line is drawn at y1p itself.
            ipy = y1p;
            for (j = 1; j <= 9; j++)
            {
                ipy += Hc;
                graph.DrawLine(LineTab, x1p, ipy, x2p, ipy);
                // A line record puts 13 and 76 in columns 1 and 2 and the two end points in
                // columns 5 to 8. Columns 3 and 4 are not written for lines.
                if (Imprime == 1)
                {
                    LigneS1 = LigneS1 + 1;
                    // LigneS1 is rounded to an int to index LigneS. LigneS must already have room
                    // for every record this call adds.
                    LigneS[(int)System.Math.Round(LigneS1), 1] = Conversions.ToString(13);
                    LigneS[(int)System.Math.Round(LigneS1), 2] = Conversions.ToString(76);
                    LigneS[(int)System.Math.Round(LigneS1), 5] = x1p.ToString();
                    LigneS[(int)System.Math.Round(LigneS1), 6] = ipy.ToString();
                    LigneS[(int)System.Math.Round(LigneS1), 7] = x2p.ToString();
                    LigneS[(int)System.Math.Round(LigneS1), 8] = ipy.ToString();
                }
            }
            // A short vertical divider at 7·Lc that runs from the sixth grid line to the ninth. It
            // sets the Xmax, Ymax and Nmax labels apart from their values, which are drawn at
            // 7.5·Lc.
            ipx = x1p + 7 * Lc;
            ipy = y1p + Hc * 6;
            graph.DrawLine(LineTab, ipx, ipy, ipx, ipy + Hc * 3);
            if (Imprime == 1)
            {
                LigneS1 = LigneS1 + 1;
                LigneS[(int)System.Math.Round(LigneS1), 1] = Conversions.ToString(13);
                LigneS[(int)System.Math.Round(LigneS1), 2] = Conversions.ToString(76);
                LigneS[(int)System.Math.Round(LigneS1), 5] = ipx.ToString();
                LigneS[(int)System.Math.Round(LigneS1), 6] = ipy.ToString();
                LigneS[(int)System.Math.Round(LigneS1), 7] = ipx.ToString();
                LigneS[(int)System.Math.Round(LigneS1), 8] = (ipy + Hc * 3).ToString();
            }
            // ipx starts at 6·Lc and grows by 8·Lc before each draw, so the first column border is
            // at x1p + 14·Lc. For example, with Lc = 10 the borders fall at 140, 220, 300. A
            // skipped column does not advance ipx, so the shown columns stay packed together.
            ipx = x1p + 6 * Lc;
            ipy = y2p - Hc;
            for (j = 1; j <= C1i; j++)
            {
                // When NXYracc is 1, only the columns whose CcRacc entry is non-zero are drawn.
                // The operator `&` evaluates both sides, so CcRacc[j] is read for every j up to
                // C1i even when NXYracc is 0.
                if (NXYracc == 1 & CcRacc[j] == 0)
                    continue;
                ipx += 8 * Lc;
                // Each border runs from the top edge down to y2p − Hc, so it stops one row above
                // the bottom of the box.
                graph.DrawLine(LineTab, ipx, y1p, ipx, ipy);
                if (Imprime == 1)
                {
                    LigneS1 = LigneS1 + 1;
                    LigneS[(int)System.Math.Round(LigneS1), 1] = Conversions.ToString(13);
                    LigneS[(int)System.Math.Round(LigneS1), 2] = Conversions.ToString(76);
                    LigneS[(int)System.Math.Round(LigneS1), 5] = ipx.ToString();
                    LigneS[(int)System.Math.Round(LigneS1), 6] = y1p.ToString();
                    LigneS[(int)System.Math.Round(LigneS1), 7] = ipx.ToString();
                    LigneS[(int)System.Math.Round(LigneS1), 8] = ipy.ToString();
                }
            }
            // Column titles use the same 8·Lc step, offset half a column to the right of the
            // borders. With x1p = 0 and Lc = 10, the first shown title is at 65 + 80 = 145, just
            // inside the border at 140.
            ipx = (int)System.Math.Round(x1p + Lc / 2.0d + 6 * Lc);
            ipy = y1p + Hc1;
            for (j = 1; j <= C1i; j++)
            {
                if (NXYracc == 1 & CcRacc[j] == 0)
                    continue;
                ipx += 8 * Lc;
                // A non-empty Ccdo[j] is used as the title. Otherwise the title is "Cc " followed
                // by the column's own index j, not its shown position, so column 3 reads "Cc 3"
                // even if column 2 was skipped.
                if (Ccdo[j] != "")
                    Qdo = Ccdo[j];
                else
                {
                    Qdo = "Cc " + Conversions.ToString(j);
                }
                graph.DrawString(Qdo, FontTab, EcriTab1, (float)ipx, (float)ipy);
                if (Imprime == 1)
                {
                    LigneS1 = LigneS1 + 1;
                    // A text record holds 14 in column 1, then 1 or 2 matching whether EcriTab1 or
                    // EcriTab2 drew it, then the text, 0 in column 4, and the x and y of the
                    // string.
                    LigneS[(int)System.Math.Round(LigneS1), 1] = Conversions.ToString(14);
                    LigneS[(int)System.Math.Round(LigneS1), 2] = Conversions.ToString(1);
                    LigneS[(int)System.Math.Round(LigneS1), 3] = Qdo;
                    LigneS[(int)System.Math.Round(LigneS1), 4] = Conversions.ToString(0);
                    LigneS[(int)System.Math.Round(LigneS1), 5] = ipx.ToString();
                    LigneS[(int)System.Math.Round(LigneS1), 6] = ipy.ToString();
                }
            }


            // The top-left cell shows the two keys that every later search in this method matches
            // on, for example "B 4 - N 2".
            ipx = (int)System.Math.Round(x1p + Lc / 2.0d);
            ipy = y1p + Hc1;
            Qdo = "B " + Conversions.ToString(NbTab) + " - N " + Conversions.ToString(NTab);
            graph.DrawString(Qdo, FontTab, EcriTab2, (float)ipx, (float)ipy);
            if (Imprime == 1)
            {
                LigneS1 = LigneS1 + 1;
                LigneS[(int)System.Math.Round(LigneS1), 1] = Conversions.ToString(14);
                LigneS[(int)System.Math.Round(LigneS1), 2] = Conversions.ToString(2);
                LigneS[(int)System.Math.Round(LigneS1), 3] = Qdo;
                LigneS[(int)System.Math.Round(LigneS1), 4] = Conversions.ToString(0);
                LigneS[(int)System.Math.Round(LigneS1), 5] = ipx.ToString();
                LigneS[(int)System.Math.Round(LigneS1), 6] = ipy.ToString();
            }

            // Row labels sit at x1p + Lc (or 4·Lc for the mm rows) in rows counted from the top
            // line: X mm 1, Y mm 2, TRANCHANT 3, NORMAL 4, MOMENT 5, Xmax 6, Ymax 7, Nmax or
            // Ec3max 8. The values for each row are drawn under the column titles at the same y.
            ipx = x1p + 1 * Lc;
            ipy = y1p + 6 * Hc + Hc1;
            graph.DrawString("Xmax", FontTab, EcriTab1, (float)ipx, (float)ipy);
            if (Imprime == 1)
            {
                LigneS1 = LigneS1 + 1;
                LigneS[(int)System.Math.Round(LigneS1), 1] = Conversions.ToString(14);
                LigneS[(int)System.Math.Round(LigneS1), 2] = Conversions.ToString(1);
                LigneS[(int)System.Math.Round(LigneS1), 3] = "Xmax";
                LigneS[(int)System.Math.Round(LigneS1), 4] = Conversions.ToString(0);
                LigneS[(int)System.Math.Round(LigneS1), 5] = ipx.ToString();
                LigneS[(int)System.Math.Round(LigneS1), 6] = ipy.ToString();
            }
            // ipx is still x1p + Lc, so Ymax lines up under Xmax one row lower.
            ipy = y1p + 7 * Hc + Hc1;
            graph.DrawString("Ymax", FontTab, EcriTab1, (float)ipx, (float)ipy);
            if (Imprime == 1)
            {
                LigneS1 = LigneS1 + 1;
                LigneS[(int)System.Math.Round(LigneS1), 1] = Conversions.ToString(14);
                LigneS[(int)System.Math.Round(LigneS1), 2] = Conversions.ToString(1);
                LigneS[(int)System.Math.Round(LigneS1), 3] = "Ymax";
                LigneS[(int)System.Math.Round(LigneS1), 4] = Conversions.ToString(0);
                LigneS[(int)System.Math.Round(LigneS1), 5] = ipx.ToString();
                LigneS[(int)System.Math.Round(LigneS1), 6] = ipy.ToString();
            }

            ipx = x1p + 4 * Lc;
            ipy = y1p + Hc + Hc1;
            graph.DrawString("X mm", FontTab, EcriTab1, (float)ipx, (float)ipy);
            if (Imprime == 1)
            {
                LigneS1 = LigneS1 + 1;
                LigneS[(int)System.Math.Round(LigneS1), 1] = Conversions.ToString(14);
                LigneS[(int)System.Math.Round(LigneS1), 2] = Conversions.ToString(1);
                LigneS[(int)System.Math.Round(LigneS1), 3] = "X mm";
                LigneS[(int)System.Math.Round(LigneS1), 4] = Conversions.ToString(0);
                LigneS[(int)System.Math.Round(LigneS1), 5] = ipx.ToString();
                LigneS[(int)System.Math.Round(LigneS1), 6] = ipy.ToString();
            }
            // ipy is moved on from the X mm row, so Y mm lands in row 2 at the same x.
            ipy = ipy + Hc;
            graph.DrawString("Y mm", FontTab, EcriTab1, (float)ipx, (float)ipy);
            if (Imprime == 1)
            {
                LigneS1 = LigneS1 + 1;
                LigneS[(int)System.Math.Round(LigneS1), 1] = Conversions.ToString(14);
                LigneS[(int)System.Math.Round(LigneS1), 2] = Conversions.ToString(1);
                LigneS[(int)System.Math.Round(LigneS1), 3] = "Y mm";
                LigneS[(int)System.Math.Round(LigneS1), 4] = Conversions.ToString(0);
                LigneS[(int)System.Math.Round(LigneS1), 5] = ipx.ToString();
                LigneS[(int)System.Math.Round(LigneS1), 6] = ipy.ToString();
            }

            // The three force labels fill rows 3, 4 and 5. Men columns 6, 4 and 7 are written to
            // those rows further down.
            ipx = x1p + 1 * Lc;
            ipy = y1p + 3 * Hc + Hc1;
            graph.DrawString("TRANCHANT kg", FontTab, EcriTab1, (float)(ipx), (float)ipy);
            if (Imprime == 1)
            {
                LigneS1 = LigneS1 + 1;
                LigneS[(int)System.Math.Round(LigneS1), 1] = Conversions.ToString(14);
                LigneS[(int)System.Math.Round(LigneS1), 2] = Conversions.ToString(1);
                LigneS[(int)System.Math.Round(LigneS1), 3] = "TRANCHANT kg";
                LigneS[(int)System.Math.Round(LigneS1), 4] = Conversions.ToString(0);
                LigneS[(int)System.Math.Round(LigneS1), 5] = ipx.ToString();
                LigneS[(int)System.Math.Round(LigneS1), 6] = ipy.ToString();
            }
            // Moves down one row from TRANCHANT to NORMAL.
            ipy = ipy + Hc;
            graph.DrawString("NORMAL kg", FontTab, EcriTab1, (float)(ipx), (float)ipy);
            if (Imprime == 1)
            {
                LigneS1 = LigneS1 + 1;
                LigneS[(int)System.Math.Round(LigneS1), 1] = Conversions.ToString(14);
                LigneS[(int)System.Math.Round(LigneS1), 2] = Conversions.ToString(1);
                LigneS[(int)System.Math.Round(LigneS1), 3] = "NORMAL kg";
                LigneS[(int)System.Math.Round(LigneS1), 4] = Conversions.ToString(0);
                LigneS[(int)System.Math.Round(LigneS1), 5] = ipx.ToString();
                LigneS[(int)System.Math.Round(LigneS1), 6] = ipy.ToString();
            }
            // Moves down one row from NORMAL to MOMENT.
            ipy = ipy + Hc;
            graph.DrawString("MOMENT mkg", FontTab, EcriTab1, (float)(ipx), (float)ipy);
            if (Imprime == 1)
            {
                LigneS1 = LigneS1 + 1;
                LigneS[(int)System.Math.Round(LigneS1), 1] = Conversions.ToString(14);
                LigneS[(int)System.Math.Round(LigneS1), 2] = Conversions.ToString(1);
                LigneS[(int)System.Math.Round(LigneS1), 3] = "MOMENT mkg";
                LigneS[(int)System.Math.Round(LigneS1), 4] = Conversions.ToString(0);
                LigneS[(int)System.Math.Round(LigneS1), 5] = ipx.ToString();
                LigneS[(int)System.Math.Round(LigneS1), 6] = ipy.ToString();
            }

            // Finds the first Mef row whose columns 1 and 2 equal NbTab and NTab, and leaves j
            // there. The next C2i rows starting at j are taken as this pair's block. If nothing
            // matches, j ends one past the search limit.
            for (j = 1; j <= (B1i * 2) * C2i; j++)
            {
                if (Mef[j, 1] == NbTab & Mef[j, 2] == NTab)
                    break;
            }
            // Nfi starts at 0, so only a strictly positive value from the block can replace it.
            // Cbnfi and Mef1 change only when that happens.
            Nfi = 0;
            for (jj = 1; jj <= C2i; jj++)
            {
                // Column 10 equal to 1 picks the Ec3 path, where the row's value is the largest of
                // three coefficients. Any other value uses column 9 directly.
                if (Mef[j - 1 + jj, 10] == 1)
                {
                    // Ec3 is set again on every row, so after the loop it holds the value from the
                    // last row of the block. That value, not the row that set Nfi, decides the
                    // formatting and labels below.
                    Ec3 = 1;
                    CoVed = Mef[j - 1 + jj, 11];
                    Ved2 = Mef[j - 1 + jj, 12];
                    CoNed = Mef[j - 1 + jj, 13];
                    Ned2 = Mef[j - 1 + jj, 14];
                    CoMed = Mef[j - 1 + jj, 15];
                    // qq is the largest of CoVed, CoNed and CoMed. For example, 0.42, 0.15 and
                    // 0.63 give qq = 0.63, which replaces Nfi if it is larger.
                    q = System.Math.Max(CoVed, CoNed);
                    qq = System.Math.Max(q, CoMed);
                    if (Nfi < qq)
                    {
                        Nfi = qq;
                        Cbnfi = Mef[j - 1 + jj, 3];
                        // The row that set the current maximum is kept so its coefficients can be
                        // read again later. CoVed and the others are overwritten by every Ec3 row
                        // that follows.
                        Mef1 = j - 1 + jj;
                    }
                }
                else
                {
                    Ec3 = 0;
                    if (Nfi < Mef[j - 1 + jj, 9])
                    {
                        Nfi = Mef[j - 1 + jj, 9];
                        Cbnfi = Mef[j - 1 + jj, 3];
                    }
                }
            }
            // The Nmax value goes in row 8, just right of the divider at 7·Lc.
            ipx = (int)System.Math.Round(x1p + 7 * Lc + Lc / 2.0d);
            ipy = y1p + 8 * Hc + Hc1;
            // An Ec3 result is shown with two decimals and moved one more column right, for
            // example 0.634 as "0.63". Otherwise it is shown with one decimal at 7.5·Lc, for
            // example 12.46 as "12.5".
            if (Ec3 == 1)
                graph.DrawString(Strings.Format(Nfi, "#0.00"), FontTab, EcriTab2, (float)(ipx + Lc), (float)ipy);
            else
            {
                graph.DrawString(Strings.Format(Nfi, "#0.0"), FontTab, EcriTab2, (float)ipx, (float)ipy);
            }
            if (Imprime == 1)
            {
                LigneS1 = LigneS1 + 1;
                LigneS[(int)System.Math.Round(LigneS1), 1] = Conversions.ToString(14);
                LigneS[(int)System.Math.Round(LigneS1), 2] = Conversions.ToString(2);
                if (Ec3 == 1)
                {
                    LigneS[(int)System.Math.Round(LigneS1), 3] = Strings.Format(Nfi, "#0.00");
                    // The stored x matches the shifted position used on screen for the Ec3 case.
                    LigneS[(int)System.Math.Round(LigneS1), 5] = (ipx + Lc).ToString();
                }
                else
                {
                    LigneS[(int)System.Math.Round(LigneS1), 3] = Strings.Format(Nfi, "#0.0");
                    LigneS[(int)System.Math.Round(LigneS1), 5] = ipx.ToString();
                }
                LigneS[(int)System.Math.Round(LigneS1), 4] = Conversions.ToString(0);
                LigneS[(int)System.Math.Round(LigneS1), 6] = ipy.ToString();
            }
            // Every CB1 row whose key in column 1 equals Cbnfi writes its value in row 8, under
            // the column given by CB1[j, 2].
            for (j = 1; j <= C5i; j++)
            {
                if (CB1[j, 1] == Cbnfi)
                {
                    // With NXYracc 0, the column index is used directly. For example, CB1[j, 2] =
                    // 2 and Lc = 10 give ipx = x1p + 65 + 160 = x1p + 225. With NXYracc set,
                    // CcRacc2 maps the index to its shown slot first.
                    if (NXYracc == 0)
                        ipx = (int)System.Math.Round(x1p + 6 * Lc + Lc / 2.0d + CB1[j, 2] * 8 * Lc);
                    else
                    {
                        ipx = (int)System.Math.Round(x1p + 6 * Lc + Lc / 2.0d + CcRacc2[(int)System.Math.Round(CB1[j, 2])] * 8 * Lc);
                    }

                    // If TypCal is not 2, the value is always shown with two decimals. If TypCal
                    // is 2, CbE[j] = −1 shows the same. Any other CbE[j] gives the value followed
                    // by "x" and CbE[j].
                    if (TypCal != 2)
                    {
                        graph.DrawString(Strings.Format(CB1[j, 3], "#0.00"), FontTab, EcriTab2, (float)ipx, (float)ipy);
                        if (Imprime == 1)
                        {
                            LigneS1 = LigneS1 + 1;
                            LigneS[(int)System.Math.Round(LigneS1), 1] = Conversions.ToString(14);
                            LigneS[(int)System.Math.Round(LigneS1), 2] = Conversions.ToString(2);
                            LigneS[(int)System.Math.Round(LigneS1), 3] = Strings.Format(CB1[j, 3], "");
                            LigneS[(int)System.Math.Round(LigneS1), 4] = Conversions.ToString(0);
                            LigneS[(int)System.Math.Round(LigneS1), 5] = ipx.ToString();
                            LigneS[(int)System.Math.Round(LigneS1), 6] = ipy.ToString();
                        }
                    }
                    else if (CbE[j] == -1)
                    {
                        graph.DrawString(Strings.Format(CB1[j, 3], "#0.00"), FontTab, EcriTab2, (float)ipx, (float)ipy);
                        if (Imprime == 1)
                        {
                            LigneS1 = LigneS1 + 1;
                            LigneS[(int)System.Math.Round(LigneS1), 1] = Conversions.ToString(14);
                            LigneS[(int)System.Math.Round(LigneS1), 2] = Conversions.ToString(2);
                            LigneS[(int)System.Math.Round(LigneS1), 3] = Strings.Format(CB1[j, 3], "");
                            LigneS[(int)System.Math.Round(LigneS1), 4] = Conversions.ToString(0);
                            LigneS[(int)System.Math.Round(LigneS1), 5] = ipx.ToString();
                            LigneS[(int)System.Math.Round(LigneS1), 6] = ipy.ToString();
                        }
                    }
                    else
                    {
                        // For example, CB1[j, 3] = 1.35 and CbE[j] = 2 are drawn as "1.35x2",
                        // without the "#0.00" formatting.
                        graph.DrawString(Conversions.ToString(CB1[j, 3]) + "x" + Conversions.ToString(CbE[j]), FontTab, EcriTab2, (float)ipx, (float)ipy);
                        if (Imprime == 1)
                        {
                            LigneS1 = LigneS1 + 1;
                            LigneS[(int)System.Math.Round(LigneS1), 1] = Conversions.ToString(14);
                            LigneS[(int)System.Math.Round(LigneS1), 2] = Conversions.ToString(2);
                            LigneS[(int)System.Math.Round(LigneS1), 3] = Strings.Format(CB1[j, 3], "") + "x" + Conversions.ToString(CbE[j]);
                            LigneS[(int)System.Math.Round(LigneS1), 4] = Conversions.ToString(0);
                            LigneS[(int)System.Math.Round(LigneS1), 5] = ipx.ToString();
                            LigneS[(int)System.Math.Round(LigneS1), 6] = ipy.ToString();
                        }
                    }
                }
            }
            // When the last row of the block took the Ec3 path, a description of the governing row
            // is added below the grid, in the bottom row at the left edge.
            if (Ec3 == 1)
            {
                ipx = (int)System.Math.Round(x1p + Lc / 2.0d);
                ipy = y1p + 9 * Hc + Hc1;
                // The values are read again from Mef1, the row that gave the maximum. The copies
                // left over from the loop belong to the last Ec3 row scanned.
                CoVed = Mef[Mef1, 11];
                Ved2 = Mef[Mef1, 12];
                CoNed = Mef[Mef1, 13];
                Ned2 = Mef[Mef1, 14];
                CoMed = Mef[Mef1, 15];
                Qdo = "CL" + Conversions.ToString(Mef[Mef1, 16]);
                // For example, column 16 = 3, CoVed 0.4, CoNed 0.1, CoMed 0.7, with Ved2 non-zero
                // and Ned2 zero, build "CL3  T 0.4  N 0.1  M+T 0.7".
                Qdo = Qdo + "  T " + Conversions.ToString(CoVed) + "  N " + Conversions.ToString(CoNed) + "  M";
                if (Ved2 != 0)
                    Qdo = Qdo + "+T";
                if (Ned2 != 0)
                    Qdo = Qdo + "+N";
                Qdo = Qdo + " " + Conversions.ToString(CoMed);
                // With two or more columns, the column-9 value, rounded to one decimal, is added
                // in brackets on the same line. With fewer, it goes on its own line below.
                if (C1i >= 2)
                    Qdo = Qdo + " (cm66 " + Conversions.ToString(System.Math.Round(Mef[Mef1, 9], 1)) + ")";
                graph.DrawString(Qdo, FontTab, EcriTab1, (float)ipx, (float)ipy);
                if (Imprime == 1)
                {
                    LigneS1 = LigneS1 + 1;
                    LigneS[(int)System.Math.Round(LigneS1), 1] = Conversions.ToString(14);
                    LigneS[(int)System.Math.Round(LigneS1), 2] = Conversions.ToString(1);
                    LigneS[(int)System.Math.Round(LigneS1), 3] = Qdo;
                    LigneS[(int)System.Math.Round(LigneS1), 4] = Conversions.ToString(0);
                    LigneS[(int)System.Math.Round(LigneS1), 5] = ipx.ToString();
                    LigneS[(int)System.Math.Round(LigneS1), 6] = ipy.ToString();
                }
                if (C1i < 2)
                {
                    // The extra line goes 1.5 rows lower, below the row used for the description.
                    ipy = (int)System.Math.Round(ipy + Hc * 1.5D);
                    Qdo = "(cm66 " + Conversions.ToString(System.Math.Round(Mef[Mef1, 9], 1)) + ")";
                    graph.DrawString(Qdo, FontTab, EcriTab1, (float)ipx, (float)ipy);
                    if (Imprime == 1)
                    {
                        LigneS1 = LigneS1 + 1;
                        LigneS[(int)System.Math.Round(LigneS1), 1] = Conversions.ToString(14);
                        LigneS[(int)System.Math.Round(LigneS1), 2] = Conversions.ToString(1);
                        LigneS[(int)System.Math.Round(LigneS1), 3] = Qdo;
                        LigneS[(int)System.Math.Round(LigneS1), 4] = Conversions.ToString(0);
                        LigneS[(int)System.Math.Round(LigneS1), 5] = ipx.ToString();
                        LigneS[(int)System.Math.Round(LigneS1), 6] = ipy.ToString();
                    }
                }
            }


            ipx = x1p + 1 * Lc;
            ipy = y1p + 8 * Hc + Hc1;
            // The row-8 label reads Ec3max only when TypCal is 2 and the last row was on the Ec3
            // path. Ec3max is drawn half a column further left than Nmax.
            if (TypCal == 2 & Ec3 == 1)
                graph.DrawString("Ec3max", FontTab, EcriTab1, (float)(ipx - Lc / 2.0d), (float)ipy);
            else
            {
                graph.DrawString("Nmax", FontTab, EcriTab1, (float)(ipx), (float)ipy);
            }
            if (Imprime == 1)
            {
                LigneS1 = LigneS1 + 1;
                LigneS[(int)System.Math.Round(LigneS1), 1] = Conversions.ToString(14);
                LigneS[(int)System.Math.Round(LigneS1), 2] = Conversions.ToString(1);
                if (TypCal == 2 & Ec3 == 1)
                {
                    LigneS[(int)System.Math.Round(LigneS1), 3] = "Ec3max";
                    // This x is stored as a double converted to text, so it can carry a fraction
                    // such as ".5" when Lc is odd. The other records store whole numbers.
                    LigneS[(int)System.Math.Round(LigneS1), 5] = Conversions.ToString(ipx - Lc / 2.0d);
                }
                else
                {
                    LigneS[(int)System.Math.Round(LigneS1), 3] = "Nmax";
                    LigneS[(int)System.Math.Round(LigneS1), 5] = ipx.ToString();
                }
                LigneS[(int)System.Math.Round(LigneS1), 6] = ipy.ToString();
                LigneS[(int)System.Math.Round(LigneS1), 4] = Conversions.ToString(0);
            }

            // Finds the first Mdp row whose column 1 equals NTab. The next C2i rows are read as
            // this key's block, with X in column 3, Y in column 4 and the case key in column 2.
            for (j = 1; j <= N1i * C2i; j++)
            {
                if ((Mdp[j, 1] == NTab))
                    break;
            }

            // Starting at 0 means Xmi and Ymi only pick up negative values and Xma and Yma only
            // positive ones. If every value is 0, Xmax and Ymax stay 0 and the case keys keep
            // their earlier values.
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

            // The value with the larger magnitude is kept with its sign, and a tie goes to the
            // positive side. For example, Xmi = −0.4 and Xma = 0.3 give Xmax = −0.4 and Cbx =
            // Cxmi.
            if (System.Math.Abs(Xmi) > System.Math.Abs(Xma))
            {
                Xmax = Xmi;
                Cbx = Cxmi;
            }
            else
            {
                Xmax = Xma;
                Cbx = Cxma;
            }
            if (System.Math.Abs(Ymi) > System.Math.Abs(Yma))
            {
                Ymax = Ymi;
                Cby = Cymi;
            }
            else
            {
                Ymax = Yma;
                Cby = Cyma;
            }
            ipx = (int)System.Math.Round(x1p + 7 * Lc + Lc / 2.0d);
            ipy = y1p + 6 * Hc + Hc1;
            // The value is multiplied by 10 and shown with one decimal, so −0.4 prints as "−4.0".
            graph.DrawString(Strings.Format(Xmax * 10, "#0.0"), FontTab, EcriTab2, (float)ipx, (float)ipy);
            if (Imprime == 1)
            {
                LigneS1 = LigneS1 + 1;
                LigneS[(int)System.Math.Round(LigneS1), 1] = Conversions.ToString(14);
                LigneS[(int)System.Math.Round(LigneS1), 2] = Conversions.ToString(2);
                LigneS[(int)System.Math.Round(LigneS1), 3] = Strings.Format(Xmax * 10, "#0.0");
                LigneS[(int)System.Math.Round(LigneS1), 4] = Conversions.ToString(0);
                LigneS[(int)System.Math.Round(LigneS1), 5] = ipx.ToString();
                LigneS[(int)System.Math.Round(LigneS1), 6] = ipy.ToString();
            }
            // Each CB1 row for case Cbx puts a factor in the Xmax row under its column, placed the
            // same way as the Nmax values above.
            for (j = 1; j <= C5i; j++)
            {
                if (CB1[j, 1] == Cbx)
                {
                    if (NXYracc == 0)
                        ipx = (int)System.Math.Round(x1p + 6 * Lc + Lc / 2.0d + CB1[j, 2] * 8 * Lc);
                    else
                    {
                        ipx = (int)System.Math.Round(x1p + 6 * Lc + Lc / 2.0d + CcRacc2[(int)System.Math.Round(CB1[j, 2])] * 8 * Lc);
                    }

                    if (TypCal != 2)
                    {
                        // For TypCal other than 2, a row in column 2 whose CB1[j, 3] is below 1
                        // shows "0.5", and every other row shows "1". The test uses the raw CB1[j,
                        // 2], even when CcRacc2 remaps the position.
                        if ((CB1[j, 2] == 2) & CB1[j, 3] < 1)
                        {
                            graph.DrawString("0.5", FontTab, EcriTab2, (float)ipx, (float)ipy);
                            if (Imprime == 1)
                            {
                                LigneS1 = LigneS1 + 1;
                                LigneS[(int)System.Math.Round(LigneS1), 1] = Conversions.ToString(14);
                                LigneS[(int)System.Math.Round(LigneS1), 2] = Conversions.ToString(2);
                                LigneS[(int)System.Math.Round(LigneS1), 3] = "0.5";
                                LigneS[(int)System.Math.Round(LigneS1), 4] = Conversions.ToString(0);
                                LigneS[(int)System.Math.Round(LigneS1), 5] = ipx.ToString();
                                LigneS[(int)System.Math.Round(LigneS1), 6] = ipy.ToString();
                            }
                        }
                        else
                        {
                            graph.DrawString("1", FontTab, EcriTab2, (float)ipx, (float)ipy);
                            if (Imprime == 1)
                            {
                                LigneS1 = LigneS1 + 1;
                                LigneS[(int)System.Math.Round(LigneS1), 1] = Conversions.ToString(14);
                                LigneS[(int)System.Math.Round(LigneS1), 2] = Conversions.ToString(2);
                                LigneS[(int)System.Math.Round(LigneS1), 3] = "1";
                                LigneS[(int)System.Math.Round(LigneS1), 4] = Conversions.ToString(0);
                                LigneS[(int)System.Math.Round(LigneS1), 5] = ipx.ToString();
                                LigneS[(int)System.Math.Round(LigneS1), 6] = ipy.ToString();
                            }
                        }
                    }
                    else if (CbE[j] == -1)
                    {
                        graph.DrawString("1", FontTab, EcriTab2, (float)ipx, (float)ipy);
                        if (Imprime == 1)
                        {
                            LigneS1 = LigneS1 + 1;
                            LigneS[(int)System.Math.Round(LigneS1), 1] = Conversions.ToString(14);
                            LigneS[(int)System.Math.Round(LigneS1), 2] = Conversions.ToString(2);
                            LigneS[(int)System.Math.Round(LigneS1), 3] = "1";
                            LigneS[(int)System.Math.Round(LigneS1), 4] = Conversions.ToString(0);
                            LigneS[(int)System.Math.Round(LigneS1), 5] = ipx.ToString();
                            LigneS[(int)System.Math.Round(LigneS1), 6] = ipy.ToString();
                        }
                    }
                    else
                    {
                        graph.DrawString("1x" + Conversions.ToString(CbE[j]), FontTab, EcriTab2, (float)ipx, (float)ipy);
                        if (Imprime == 1)
                        {
                            LigneS1 = LigneS1 + 1;
                            LigneS[(int)System.Math.Round(LigneS1), 1] = Conversions.ToString(14);
                            LigneS[(int)System.Math.Round(LigneS1), 2] = Conversions.ToString(2);
                            LigneS[(int)System.Math.Round(LigneS1), 3] = "1x" + Conversions.ToString(CbE[j]);
                            LigneS[(int)System.Math.Round(LigneS1), 4] = Conversions.ToString(0);
                            LigneS[(int)System.Math.Round(LigneS1), 5] = ipx.ToString();
                            LigneS[(int)System.Math.Round(LigneS1), 6] = ipy.ToString();
                        }
                    }
                }
            }
            // Same as the Xmax row, one row lower, using Ymax and case Cby.
            ipx = (int)System.Math.Round(x1p + 7 * Lc + Lc / 2.0d);
            ipy = y1p + 7 * Hc + Hc1;
            graph.DrawString(Strings.Format(Ymax * 10, "#0.0"), FontTab, EcriTab2, (float)ipx, (float)ipy);
            if (Imprime == 1)
            {
                LigneS1 = LigneS1 + 1;
                LigneS[(int)System.Math.Round(LigneS1), 1] = Conversions.ToString(14);
                LigneS[(int)System.Math.Round(LigneS1), 2] = Conversions.ToString(2);
                LigneS[(int)System.Math.Round(LigneS1), 3] = Strings.Format(Ymax * 10, "#0.0");
                LigneS[(int)System.Math.Round(LigneS1), 4] = Conversions.ToString(0);
                LigneS[(int)System.Math.Round(LigneS1), 5] = ipx.ToString();
                LigneS[(int)System.Math.Round(LigneS1), 6] = ipy.ToString();
            }
            for (j = 1; j <= C5i; j++)
            {
                if (CB1[j, 1] == Cby)
                {
                    if (NXYracc == 0)
                        ipx = (int)System.Math.Round(x1p + 6 * Lc + Lc / 2.0d + CB1[j, 2] * 8 * Lc);
                    else
                    {
                        ipx = (int)System.Math.Round(x1p + 6 * Lc + Lc / 2.0d + CcRacc2[(int)System.Math.Round(CB1[j, 2])] * 8 * Lc);
                    }

                    if (TypCal != 2)
                    {
                        if ((CB1[j, 2] == 2) & CB1[j, 3] < 1)
                        {
                            graph.DrawString("0.5", FontTab, EcriTab2, (float)ipx, (float)ipy);
                            if (Imprime == 1)
                            {
                                LigneS1 = LigneS1 + 1;
                                LigneS[(int)System.Math.Round(LigneS1), 1] = Conversions.ToString(14);
                                LigneS[(int)System.Math.Round(LigneS1), 2] = Conversions.ToString(2);
                                LigneS[(int)System.Math.Round(LigneS1), 3] = "0.5";
                                LigneS[(int)System.Math.Round(LigneS1), 4] = Conversions.ToString(0);
                                LigneS[(int)System.Math.Round(LigneS1), 5] = ipx.ToString();
                                LigneS[(int)System.Math.Round(LigneS1), 6] = ipy.ToString();
                            }
                        }
                        else
                        {
                            graph.DrawString("1", FontTab, EcriTab2, (float)ipx, (float)ipy);
                            if (Imprime == 1)
                            {
                                LigneS1 = LigneS1 + 1;
                                LigneS[(int)System.Math.Round(LigneS1), 1] = Conversions.ToString(14);
                                LigneS[(int)System.Math.Round(LigneS1), 2] = Conversions.ToString(2);
                                LigneS[(int)System.Math.Round(LigneS1), 3] = "1";
                                LigneS[(int)System.Math.Round(LigneS1), 4] = Conversions.ToString(0);
                                LigneS[(int)System.Math.Round(LigneS1), 5] = ipx.ToString();
                                LigneS[(int)System.Math.Round(LigneS1), 6] = ipy.ToString();
                            }
                        }
                    }
                    else if (CbE[j] == -1)
                    {
                        graph.DrawString("1", FontTab, EcriTab2, (float)ipx, (float)ipy);
                        if (Imprime == 1)
                        {
                            LigneS1 = LigneS1 + 1;
                            LigneS[(int)System.Math.Round(LigneS1), 1] = Conversions.ToString(14);
                            LigneS[(int)System.Math.Round(LigneS1), 2] = Conversions.ToString(2);
                            LigneS[(int)System.Math.Round(LigneS1), 3] = "1";
                            LigneS[(int)System.Math.Round(LigneS1), 4] = Conversions.ToString(0);
                            LigneS[(int)System.Math.Round(LigneS1), 5] = ipx.ToString();
                            LigneS[(int)System.Math.Round(LigneS1), 6] = ipy.ToString();
                        }
                    }
                    else
                    {
                        graph.DrawString("1x" + Conversions.ToString(CbE[j]), FontTab, EcriTab2, (float)ipx, (float)ipy);
                        if (Imprime == 1)
                        {
                            LigneS1 = LigneS1 + 1;
                            LigneS[(int)System.Math.Round(LigneS1), 1] = Conversions.ToString(14);
                            LigneS[(int)System.Math.Round(LigneS1), 2] = Conversions.ToString(2);
                            LigneS[(int)System.Math.Round(LigneS1), 3] = "1x" + Conversions.ToString(CbE[j]);
                            LigneS[(int)System.Math.Round(LigneS1), 4] = Conversions.ToString(0);
                            LigneS[(int)System.Math.Round(LigneS1), 5] = ipx.ToString();
                            LigneS[(int)System.Math.Round(LigneS1), 6] = ipy.ToString();
                        }
                    }
                }
            }

            // Finds the first Mdn row whose column 1 equals NTab. The next C1i rows hold one entry
            // per column, in column order.
            for (j = 1; j <= N1i * C1i; j++)
            {
                if ((Mdn[j, 1] == NTab))
                    break;
            }
            for (jj = 1; jj <= C1i; jj++)
            {
                // With NXYracc 0, column jj goes to slot jj. Otherwise, only columns with non-zero
                // CcRacc are written, at slot CcRacc2[jj], which matches the borders and titles
                // drawn above.
                if (NXYracc == 0)
                    ipx = (int)System.Math.Round(x1p + 6 * Lc + Lc / 2.0d + 8 * Lc * jj);
                else if (CcRacc[jj] != 0)
                    ipx = (int)System.Math.Round(x1p + 6 * Lc + Lc / 2.0d + CcRacc2[jj] * 8 * Lc);
                else
                    continue;

                ipy = y1p + Hc + Hc1;
                // Columns 3 and 4 of the Mdn row are multiplied by 10 and shown with one decimal
                // in rows 1 and 2, under the X mm and Y mm labels.
                graph.DrawString(Strings.Format(Mdn[j - 1 + jj, 3] * 10, "#0.0"), FontTab, EcriTab2, (float)ipx, (float)ipy);
                if (Imprime == 1)
                {
                    LigneS1 = LigneS1 + 1;
                    LigneS[(int)System.Math.Round(LigneS1), 1] = Conversions.ToString(14);
                    LigneS[(int)System.Math.Round(LigneS1), 2] = Conversions.ToString(2);
                    LigneS[(int)System.Math.Round(LigneS1), 3] = Strings.Format(Mdn[j - 1 + jj, 3] * 10, "#0.0");
                    LigneS[(int)System.Math.Round(LigneS1), 4] = Conversions.ToString(0);
                    LigneS[(int)System.Math.Round(LigneS1), 5] = ipx.ToString();
                    LigneS[(int)System.Math.Round(LigneS1), 6] = ipy.ToString();
                }
                ipy = y1p + Hc * 2 + Hc1;
                graph.DrawString(Strings.Format(Mdn[j - 1 + jj, 4] * 10, "#0.0"), FontTab, EcriTab2, (float)ipx, (float)ipy);
                if (Imprime == 1)
                {
                    LigneS1 = LigneS1 + 1;
                    LigneS[(int)System.Math.Round(LigneS1), 1] = Conversions.ToString(14);
                    LigneS[(int)System.Math.Round(LigneS1), 2] = Conversions.ToString(2);
                    LigneS[(int)System.Math.Round(LigneS1), 3] = Strings.Format(Mdn[j - 1 + jj, 4] * 10, "#0.0");
                    LigneS[(int)System.Math.Round(LigneS1), 4] = Conversions.ToString(0);
                    LigneS[(int)System.Math.Round(LigneS1), 5] = ipx.ToString();
                    LigneS[(int)System.Math.Round(LigneS1), 6] = ipy.ToString();
                }
            }

            // Finds the first Men row whose column 2 equals NTab and column 1 equals NbTab. Its
            // C1i rows feed the three force rows.
            for (j = 1; j <= (B1i * 2) * C1i; j++)
            {
                if ((Men[j, 2] == NTab & Men[j, 1] == NbTab))
                    break;
            }

            for (jj = 1; jj <= C1i; jj++)
            {
                if (NXYracc == 0)
                    ipx = (int)System.Math.Round(x1p + 6 * Lc + Lc / 2.0d + 8 * Lc * jj);
                else if (CcRacc[jj] != 0)
                    ipx = (int)System.Math.Round(x1p + 6 * Lc + Lc / 2.0d + CcRacc2[jj] * 8 * Lc);
                else
                    continue;

                // Men columns 6, 4 and 7 go to the TRANCHANT, NORMAL and MOMENT rows as whole
                // numbers. Math.Round rounds a tie to the even number, so 2.5 shows "2" and 3.5
                // shows "4".
                ipy = y1p + Hc * 3 + Hc1;
                graph.DrawString(Conversions.ToString(System.Math.Round(Men[j - 1 + jj, 6])), FontTab, EcriTab2, (float)ipx, (float)ipy);
                if (Imprime == 1)
                {
                    LigneS1 = LigneS1 + 1;
                    LigneS[(int)System.Math.Round(LigneS1), 1] = Conversions.ToString(14);
                    LigneS[(int)System.Math.Round(LigneS1), 2] = Conversions.ToString(2);
                    LigneS[(int)System.Math.Round(LigneS1), 3] = Conversions.ToString(System.Math.Round(Men[j - 1 + jj, 6]));
                    LigneS[(int)System.Math.Round(LigneS1), 4] = Conversions.ToString(0);
                    LigneS[(int)System.Math.Round(LigneS1), 5] = ipx.ToString();
                    LigneS[(int)System.Math.Round(LigneS1), 6] = ipy.ToString();
                }
                ipy = y1p + Hc * 4 + Hc1;
                graph.DrawString(Conversions.ToString(System.Math.Round(Men[j - 1 + jj, 4])), FontTab, EcriTab2, (float)ipx, (float)ipy);
                if (Imprime == 1)
                {
                    LigneS1 = LigneS1 + 1;
                    LigneS[(int)System.Math.Round(LigneS1), 1] = Conversions.ToString(14);
                    LigneS[(int)System.Math.Round(LigneS1), 2] = Conversions.ToString(2);
                    LigneS[(int)System.Math.Round(LigneS1), 3] = Conversions.ToString(System.Math.Round(Men[j - 1 + jj, 4]));
                    LigneS[(int)System.Math.Round(LigneS1), 4] = Conversions.ToString(0);
                    LigneS[(int)System.Math.Round(LigneS1), 5] = ipx.ToString();
                    LigneS[(int)System.Math.Round(LigneS1), 6] = ipy.ToString();
                }

                ipy = y1p + Hc * 5 + Hc1;
                graph.DrawString(Conversions.ToString(System.Math.Round(Men[j - 1 + jj, 7])), FontTab, EcriTab2, (float)ipx, (float)ipy);
                if (Imprime == 1)
                {
                    LigneS1 = LigneS1 + 1;
                    LigneS[(int)System.Math.Round(LigneS1), 1] = Conversions.ToString(14);
                    LigneS[(int)System.Math.Round(LigneS1), 2] = Conversions.ToString(2);
                    LigneS[(int)System.Math.Round(LigneS1), 3] = Conversions.ToString(System.Math.Round(Men[j - 1 + jj, 7]));
                    LigneS[(int)System.Math.Round(LigneS1), 4] = Conversions.ToString(0);
                    LigneS[(int)System.Math.Round(LigneS1), 5] = ipx.ToString();
                    LigneS[(int)System.Math.Round(LigneS1), 6] = ipy.ToString();
                }
            }
            // With TypCal 2, the CR1 text is left out when four or fewer columns are shown. That
            // count is C1iRacc when NXYracc is 1, and C1i for any other NXYracc.
            if (TypCal == 2)
            {
                if (NXYracc == 1)
                {
                    if (C1iRacc <= 4)
                        return;
                }
                else if (C1i <= 4)
                    return;
            }
            // TB1[NbTab] gives the CR1 row, rounded to an int. Column 7 of that row picks one of
            // four text forms, and any other value leaves both parts empty.
            q = TB1[NbTab];
            Q1do = "";
            Q2do = "";
            if (CR1[(int)System.Math.Round(q), 7] == 0)
            {
                // Kind 0 shows "Manuel" followed by the CR1 row number itself.
                Q1do = "Manuel";
                Q2do = Conversions.ToString(q);
            }
            if (CR1[(int)System.Math.Round(q), 7] == 1)
            {
                // Kind 1 takes the name from Module1.TableauDeStruct at the index in CR1 column 5.
                // It adds "/Y" when column 13 is 1, then puts "2 " in front when column 8 is 2,
                // giving "2 <nom>/Y". Column 6 being non-zero adds "Renf. " and column 14.
                Q1do = Module1.TableauDeStruct[(int)System.Math.Round(CR1[(int)System.Math.Round(q), 5])].nom;
                if (CR1[(int)System.Math.Round(q), 13] == 1)
                    Q1do = Q1do + "/Y";
                if (CR1[(int)System.Math.Round(q), 8] == 2)
                    Q1do = "2 " + Q1do;
                if (CR1[(int)System.Math.Round(q), 6] != 0)
                    Q2do = "Renf. " + Conversions.ToString(CR1[(int)System.Math.Round(q), 14]);
            }
            if (CR1[(int)System.Math.Round(q), 7] == 2)
            {
                // Kind 2 joins columns 16 and 19, then 17 and 18. For example, 300, 10, 150 and 12
                // give "PRS 300x10" and "150x12".
                Q1do = "PRS " + Conversions.ToString(CR1[(int)System.Math.Round(q), 16]) + "x" + Conversions.ToString(CR1[(int)System.Math.Round(q), 19]);
                Q2do = Conversions.ToString(CR1[(int)System.Math.Round(q), 17]) + "x" + Conversions.ToString(CR1[(int)System.Math.Round(q), 18]);
            }
            if (CR1[(int)System.Math.Round(q), 7] == 3)
            {
                Q1do = "Bois";
                // Kind 3 divides columns 16 and 17 by 10. For example, 120 and 220 show as "Bois"
                // and "12x22", and an odd value such as 125 keeps its fraction as 12.5.
                Q2do = Conversions.ToString(CR1[(int)System.Math.Round(q), 16] / 10) + "x" + Conversions.ToString(CR1[(int)System.Math.Round(q), 17] / 10);
            }

            // The text is placed at one column in from the right edge, in the bottom row. The
            // right-to-left format makes GDI+ lay the string out leftward from that point.
            ipx = x2p - 1 * Lc;
            ipy = y1p + 9 * Hc + Hc1;
            graph.DrawString(Q1do + " " + Q2do, FontTab, EcriTab2, (float)ipx, (float)ipy, textFormat);
            if (Imprime == 1)
            {
                LigneS1 = LigneS1 + 1;
                LigneS[(int)System.Math.Round(LigneS1), 1] = Conversions.ToString(14);
                LigneS[(int)System.Math.Round(LigneS1), 2] = Conversions.ToString(2);
                LigneS[(int)System.Math.Round(LigneS1), 3] = Q1do + " " + Q2do;
                // Column 4 is 2 only in this record, which marks the one string drawn with the
                // right-to-left format. Every other text record stores 0 there.
                LigneS[(int)System.Math.Round(LigneS1), 4] = Conversions.ToString(2);
                LigneS[(int)System.Math.Round(LigneS1), 5] = ipx.ToString();
                LigneS[(int)System.Math.Round(LigneS1), 6] = ipy.ToString();
            }
        }
    }
}
