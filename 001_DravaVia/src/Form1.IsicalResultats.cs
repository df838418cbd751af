/*
 * B37c turns per-node triples in Cfi, per-bar rows in Q37 and per-bar triples in Cci into the row
 * tables Mdn, Mdp, Men, Mdc and Mef, each filled from index 1 with its counter reset first. The
 * passes run in order: node rows, then CB1-weighted node sums into Mdp, then a per-bar pass that
 * builds both end triples, writes Men, appends them to w and accumulates them into t for flagged
 * nodes, then Mdc from t, and finally CB1-weighted sums of w into Mef with B37cEC3 called for
 * every row. The shared fields i1–i4, x, y, z, j, J2 and Biz serve as loop counters and scratch
 * across all passes, so any call that changes them between steps alters the results.
 */
using System;

namespace DravaVia
{
    public partial class Form1 : System.Windows.Forms.Form
    {
        /// <summary>
        /// Shared counters and bounds; B37c overwrites i2, i3, i4 and ii freely, and C3i is the
        /// number of CR1 rows scanned when matching bars to their TB1 value.
        /// </summary>
        private int i2, i3, i4, ii, C3i, J1;
        /// <summary>
        /// Cursor into the local w array; each bar advances it by 3·2·C1i, and it is reset to 1 so
        /// the Mef pass reads w back in the order it was written.
        /// </summary>
        private int J2;
        /// <summary>
        /// Biz is the read cursor into Cfi; Mdn1, Mdp1, Men1 and Mdc1 count rows written to Mdn,
        /// Mdp, Men and Mdc, each reset to 0 before its table is filled, so afterwards they hold
        /// the row counts.
        /// </summary>
        private int Biz, Mdn1, Mdp1, Men1, Mdc1;
        private double y, z;
        private double Wpl, Wel, NoBa;
        /// <summary>
        /// Q37 needs at least 37 columns per bar: columns 1 and 3 give the node numbers of the two
        /// ends, column 10 the angle fed to Math.Cos and Math.Sin, and columns 11–37 fill the 9×3
        /// matrix c row by row.
        /// </summary>
        private double[,] Q37, Mdn;
        /// <summary>
        /// Cfi is node-major with three values per case: node k, case i starts at 1 + (k−1)·3·C1i +
        /// 3·(i−1). Cci is case-major with six values per bar: 1 + (i−1)·6·B1i + (bar−1)·6.
        /// </summary>
        private double[] Cci, Cfi;

        private void B37c()
        {
            double[] m = new double[3];
            double[,] c;
            // Rows 1..C1i of l and n belong to the start end and rows C1i+1..2·C1i to the far end,
            // so with 41 rows C1i cannot exceed 20.
            double[,] l = new double[41, 4];
            double[,] n = new double[41, 4];
            // e is used twice: first as the per-bar end accumulator, later as the group-by-case
            // factor table, which needs C2i ≤ 1500.
            double[,] e = new double[1501, 27];
            double[] a = new double[4];
            double[] o;
            double[] p;
            double[] r;
            double[] t;
            double[] u = new double[79];
            double[] w;
            // aa flags, per node, whether bar results are summed into t and reported in Mdc.
            double[] aa = new double[(N1i) + 1];
            c = new double[10, 4];
            // o and p hold each bar's CR1 columns 3 and 4; a bar whose TB1 value matches no CR1
            // index up to C3i keeps 0 in both.
            o = new double[(B1i) + 1];
            p = new double[(B1i) + 1];
            r = new double[(B1i) + 1];
            // t uses the Cfi layout and holds, per flagged node and case, the running sum over
            // bars; w stores every bar's 2·C1i end triples in the order computed.
            t = new double[(N1i * C1i * 3) + 1];
            w = new double[(B1i * C1i * 6) + 1];

            double g;
            double ab, d;

            J1 = 1;
            J2 = 1;
            Mdn1 = 0;

            for (i1 = 1; i1 <= N1i; i1++)
            {
                // Start of node i1's block in Cfi, e.g. with C1i = 2, node 3 starts at 1 + 2·2·3 =
                // 13.
                Biz = (1 + (i1 - 1) * C1i * 3);

                for (i2 = 1; i2 <= C1i; i2++)
                {
                    x = Cfi[Biz];
                    Biz += 1;
                    y = Cfi[Biz];
                    Biz += 1;
                    z = Cfi[Biz];
                    Biz += 1;
                    Mdn1 += 1;
                    Mdn[Mdn1, 1] = i1;
                    Mdn[Mdn1, 2] = i2;
                    Mdn[Mdn1, 3] = x;
                    Mdn[Mdn1, 4] = y;
                }
            }

            // The group pass runs only when groups exist; Mdp1 is not touched otherwise.
            if (C2i != 0)
            {
                Mdp1 = 0;

                for (i1 = 1; i1 <= N1i; i1++)
                {
                    Biz = (1 + (i1 - 1) * C1i * 3);

                    for (i2 = 1; i2 <= C1i; i2++)
                    {
                        u[1 + (i2 - 1) * 3] = Cfi[Biz];
                        Biz += 1;
                        u[2 + (i2 - 1) * 3] = Cfi[Biz];
                        Biz += 1;
                        u[3 + (i2 - 1) * 3] = Cfi[Biz];
                        Biz += 1;
                    }

                    // For group i4, sum the node's case triples over every CB1 entry whose column
                    // 1 is i4 and column 2 is that case; an entry listed twice counts twice.
                    for (i4 = 1; i4 <= C2i; i4++)
                    {
                        x = 0d;
                        y = 0d;
                        z = 0d;

                        for (i2 = 1; i2 <= C1i; i2++)
                        {
                            for (i3 = 1; i3 <= C5i; i3++)
                            {
                                if (CB1[i3, 1] != i4 || CB1[i3, 2] != i2)
                                {
                                    continue;
                                }

                                // Outside TypCal 2, an entry for case 2 with column 3 below 1 is
                                // weighted 0.5 and any other by 1; with TypCal 2 the weight is
                                // CbE, with -1 meaning 1.
                                if (TypCal != 2)
                                {
                                    if (CB1[i3, 2] == 2d & CB1[i3, 3] < 1d)
                                        g = 0.5;
                                    else
                                        g = 1d;
                                }
                                else
                                {
                                    if (CbE[i3] == -1d)
                                        g = 1d;
                                    else
                                        g = ((1d) * CbE[i3]);
                                }

                                x = x + u[1 + (i2 - 1) * 3] * g;
                                y = y + u[2 + (i2 - 1) * 3] * g;
                                z = z + u[3 + (i2 - 1) * 3] * g;
                            }
                        }

                        // Only the first two weighted sums are stored: one Mdp row per node and
                        // group.
                        Mdp1 = Mdp1 + 1;
                        Mdp[Mdp1, 1] = i1;
                        Mdp[Mdp1, 2] = i4;
                        Mdp[Mdp1, 3] = x;
                        Mdp[Mdp1, 4] = y;
                    }
                }
            }

            for (i1 = 1; i1 <= N1i; i1++)
            {
                aa[i1] = 0d;
                // A node is flagged when its two DN1 values do not sum to 2000; NS1 then flags
                // more nodes by number, and a number above N1i throws.
                if (DN1[i1, 1] + DN1[i1, 2] != 2000d) aa[i1] = 1d;
            }

            for (i1 = 1; i1 <= S1i; i1++)
            {
                aa[System.Convert.ToInt32(Math.Round(NS1[i1]))] = 1d;
            }

            for (i1 = 1; i1 <= B1i; i1++)
            {
                r[i1] = TB1[i1];
            }

            // Each bar takes columns 3 and 4 of the CR1 row whose index equals its TB1 value.
            for (i1 = 1; i1 <= C3i; i1++)
            {
                for (i2 = 1; i2 <= B1i; i2++)
                {
                    if (r[i2] != i1) continue;
                    o[i2] = CR1[i1, 3];
                    p[i2] = CR1[i1, 4];
                }
            }

            for (i1 = 1; i1 <= (N1i * C1i * 3); i1++)
            {
                // t starts at zero, so the first bar at a node adds to nothing.
                t[i1] = 0d;
            }

            Men1 = 0;

            for (i1 = 1; i1 <= B1i; i1++)
            {
                m[1] = Q37[i1, 1];
                m[2] = Q37[i1, 3];
                ab = Q37[i1, 10];
                ii = 11;

                for (i2 = 1; i2 <= 9; i2++)
                {
                    for (i3 = 1; i3 <= 3; i3++)
                    {
                        c[i2, i3] = Q37[i1, ii];
                        ii = ii + 1;
                    }
                }

                // Load the running totals of flagged end nodes into e so this bar adds onto them;
                // rows for unflagged ends keep older values but are neither added to nor written
                // back.
                for (i2 = 1; i2 <= 2; i2++)
                {
                    if (aa[Convert.ToInt32(Math.Round(m[i2]))] == 0d) continue;
                    j = Convert.ToInt32(Math.Round(1 + (m[i2] - 1) * 3d * C1i));

                    for (i3 = 1 + (i2 - 1) * C1i; i3 <= i2 * C1i; i3++)
                    {
                        e[i3, 1] = t[j];
                        e[i3, 2] = t[j + 1];
                        e[i3, 3] = t[j + 2];
                        j = j + 3;
                    }
                }

                for (i2 = 1; i2 <= 2; i2++)
                {
                    ii = Convert.ToInt32(Math.Round(1 + (m[i2] - 1) * 3d * C1i));

                    for (i3 = 1 + (i2 - 1) * C1i; i3 <= i2 * C1i; i3++)
                    {
                        l[i3, 1] = Cfi[ii];
                        l[i3, 2] = Cfi[ii + 1];
                        l[i3, 3] = Cfi[ii + 2];
                        ii = ii + 3;
                    }
                }

                for (i2 = 1; i2 <= C1i; i2++)
                {
                    // Six Cci values per case: the first three go to the start-end row i2, the
                    // last three to the far-end row j = i2 + C1i.
                    ii = 1 + (i2 - 1) * B1i * 6 + (i1 - 1) * 6;
                    j = i2 + C1i;
                    n[i2, 1] = Cci[ii];
                    n[i2, 2] = Cci[ii + 1];
                    n[i2, 3] = Cci[ii + 2];
                    n[j, 1] = Cci[ii + 3];
                    n[j, 2] = Cci[ii + 4];
                    n[j, 3] = Cci[ii + 5];
                    ii = ii + 6;
                    a[1] = 0d;
                    a[2] = 0d;
                    a[3] = 0d;

                    // a = rows 1–3 of c times the start triple plus rows 4–6 times the far triple.
                    for (i3 = 1; i3 <= 3; i3++)
                    {
                        x = i3 + 3;

                        for (i4 = 1; i4 <= 3; i4++)
                        {
                            a[i3] = a[i3] + c[i3, i4] * l[i2, i4] + c[Convert.ToInt32(Math.Round(x)), i4] * l[j, i4];
                        }
                    }

                    // Start end: negated Cci triple minus a, with a's first two components rotated
                    // by ab; the third is not rotated.
                    n[i2, 1] = -n[i2, 1] - a[1] * Math.Cos(ab) - a[2] * Math.Sin(ab);
                    n[i2, 2] = -n[i2, 2] - a[1] * Math.Sin(ab) + a[2] * Math.Cos(ab);
                    n[i2, 3] = -n[i2, 3] - a[3];
                    a[1] = 0d;
                    a[2] = 0d;
                    a[3] = 0d;

                    // The far end applies rows 4–6 transposed (c[y, x]) to the start triple plus
                    // rows 7–9 to the far triple, so c acts as the blocks [C1 C2; C2ᵀ C3] of a 6×6
                    // matrix.
                    for (i3 = 7; i3 <= 9; i3++)
                    {
                        x = i3 - 6;

                        for (i4 = 1; i4 <= 3; i4++)
                        {
                            y = i4 + 3;
                            a[Convert.ToInt32(Math.Round(x))] = a[Convert.ToInt32(Math.Round(x))] + c[Convert.ToInt32(Math.Round(y)), Convert.ToInt32(Math.Round(x))] * l[i2, i4] + c[i3, i4] * l[j, i4];
                        }
                    }

                    // The a terms enter with the opposite sign to the start end in every
                    // component.
                    n[j, 1] = -n[j, 1] + a[1] * Math.Cos(ab) + a[2] * Math.Sin(ab);
                    n[j, 2] = -n[j, 2] + a[1] * Math.Sin(ab) - a[2] * Math.Cos(ab);
                    n[j, 3] = -n[j, 3] + a[3];
                    // Rotate the start triple by ab and add it to the node total; the far end adds
                    // the negated rotation, so a node receiving the same triple as start and far
                    // end gets zero net.
                    if (aa[Convert.ToInt32(Math.Round(m[1]))] != 0d)
                    {
                        a[1] = n[i2, 1] * Math.Cos(ab) + n[i2, 2] * Math.Sin(ab);
                        a[2] = n[i2, 1] * Math.Sin(ab) - n[i2, 2] * Math.Cos(ab);
                        e[i2, 1] = e[i2, 1] + a[1];
                        e[i2, 2] = e[i2, 2] + a[2];
                        e[i2, 3] = e[i2, 3] + n[i2, 3];
                    }
                    // An unflagged far node skips only the far-end update.
                    if (aa[Convert.ToInt32(Math.Round(m[2]))] == 0d) continue;
                    a[1] = -(n[j, 1] * Math.Cos(ab)) - n[j, 2] * Math.Sin(ab);
                    a[2] = -(n[j, 1] * Math.Sin(ab)) + n[j, 2] * Math.Cos(ab);
                    e[j, 1] = e[j, 1] + a[1];
                    e[j, 2] = e[j, 2] + a[2];
                    e[j, 3] = e[j, 3] - n[j, 3];
                }

                // i3 recovers the case and i4 the end, e.g. C1i = 3, i2 = 5 gives case 2 at end 2.
                for (i2 = 1; i2 <= C1i * 2; i2++)
                {
                    i3 = i2 - C1i;
                    i4 = 2;

                    if (i3 <= 0)
                    {
                        i3 = i2;
                        i4 = 1;
                    }

                    // Components 1 and 3 are divided by 100·o and 100·p and z is their absolute
                    // sum; a zero o or p gives infinity or NaN, not an exception.
                    x = n[i2, 1] / (o[i1] * 100d);

                    if (x < 0d)
                        x1 = -x;
                    else
                        x1 = x;

                    y = n[i2, 3] / (p[i1] * 100d);

                    if (y < 0d)
                        y1 = -y;
                    else
                        y1 = y;

                    z = x1 + y1;
                    // One Men row per bar, end and case; column 7 is component 3 divided by 100.
                    Men1 = Men1 + 1;
                    Men[Men1, 1] = i1;
                    Men[Men1, 2] = m[i4];
                    Men[Men1, 3] = i3;
                    Men[Men1, 4] = n[i2, 1];
                    Men[Men1, 5] = x;
                    Men[Men1, 6] = n[i2, 2];
                    Men[Men1, 7] = n[i2, 3] / 100d;
                    Men[Men1, 8] = y;
                    Men[Men1, 9] = z;
                    // With C1i = 2 each bar writes 12 values, so bar 3 starts at J2 = 25.
                    w[J2] = n[i2, 1];
                    w[J2 + 1] = n[i2, 2];
                    w[J2 + 2] = n[i2, 3];
                    J2 = J2 + 3;
                }

                // This read-add-write per bar is what sums every bar meeting at a flagged node.
                for (i2 = 1; i2 <= 2; i2++)
                {
                    if (aa[Convert.ToInt32(Math.Round(m[i2]))] == 0d) continue;
                    j = Convert.ToInt32(Math.Round(1 + (m[i2] - 1) * 3d * C1i));

                    for (i3 = 1 + (i2 - 1) * C1i; i3 <= i2 * C1i; i3++)
                    {
                        t[j] = e[i3, 1];
                        t[j + 1] = e[i3, 2];
                        t[j + 2] = e[i3, 3];
                        j = j + 3;
                    }
                }
            }

            Mdc1 = 0;

            for (i1 = 1; i1 <= N1i; i1++)
            {
                // Only flagged nodes appear in Mdc, one row per case, third component divided by
                // 100.
                if (aa[i1] == 0d) continue;
                j = 1 + (i1 - 1) * 3 * C1i;

                for (i2 = 1; i2 <= C1i; i2++)
                {
                    x = t[j];
                    y = t[j + 1];
                    z = t[j + 2];
                    j = j + 3;
                    Mdc1 = Mdc1 + 1;
                    Mdc[Mdc1, 1] = i1;
                    Mdc[Mdc1, 2] = i2;
                    Mdc[Mdc1, 3] = x;
                    Mdc[Mdc1, 4] = y;
                    Mdc[Mdc1, 5] = z / 100d;
                }
            }

            Mef1 = 0;
            j = 1;
            J2 = 1;

            // Clear the group × case range of e before it becomes the factor table.
            for (i1 = 1; i1 <= C2i; i1++)
            {
                for (i2 = 1; i2 <= C1i; i2++)
                {
                    e[i1, i2] = 0d;
                }
            }

            // Each CB1 entry adds column 3 (times CbE when TypCal is 2 and CbE is not -1) to cell
            // [group, case]; repeated entries add up.
            for (int s = 1; s <= C5i; s++)
            {
                x = CB1[s, 1];
                y = CB1[s, 2];
                z = CB1[s, 3];

                if (TypCal != 2)
                    e[Convert.ToInt32(Math.Round(x)), Convert.ToInt32(Math.Round(y))] = e[Convert.ToInt32(Math.Round(x)), Convert.ToInt32(Math.Round(y))] + z;
                else
                {
                    if (CbE[s] == -1d)
                        e[Convert.ToInt32(Math.Round(x)), Convert.ToInt32(Math.Round(y))] = e[Convert.ToInt32(Math.Round(x)), Convert.ToInt32(Math.Round(y))] + z;
                    else
                        e[Convert.ToInt32(Math.Round(x)), Convert.ToInt32(Math.Round(y))] = e[Convert.ToInt32(Math.Round(x)), Convert.ToInt32(Math.Round(y))] + z * CbE[s];
                }
            }

            for (i1 = 1; i1 <= B1i; i1++)
            {
                for (i2 = 1; i2 <= C1i * 2; i2++)
                {
                    // Reload this bar's end triples from w, in write order.
                    l[i2, 1] = w[J2];
                    l[i2, 2] = w[J2 + 1];
                    l[i2, 3] = w[J2 + 2];
                    J2 = J2 + 3;
                }

                for (i2 = 1; i2 <= 2; i2++)
                {
                    // d moves the case rows to the far-end half when i2 is 2.
                    d = (i2 - 1) * C1i;

                    for (i3 = 1; i3 <= C2i; i3++)
                    {
                        x = 0d;
                        y = 0d;
                        z = 0d;

                        for (i4 = 1; i4 <= C1i; i4++)
                        {
                            // Zero factors add nothing, so they are skipped.
                            if (e[i3, i4] == 0d) continue;
                            x = x + e[i3, i4] * l[Convert.ToInt32(Math.Round(i4 + d)), 1];
                            y = y + e[i3, i4] * l[Convert.ToInt32(Math.Round(i4 + d)), 2];
                            z = z + e[i3, i4] * l[Convert.ToInt32(Math.Round(i4 + d)), 3];
                        }

                        // B37cEC3 is called after x, y, z and NoBa are set for this bar, end and
                        // group, and before Ec3 through Wel are copied into the row.
                        NoBa = TB1[i1];
                        B37cEC3();
                        // Same ratios as for Men, now from the group sum.
                        x1 = x / (o[i1] * 100d);

                        if (x1 < 0d)
                            x2 = -x1;
                        else
                            x2 = x1;

                        y1 = z / (p[i1] * 100d);

                        if (y1 < 0d)
                            y2 = -y1;
                        else
                            y2 = y1;

                        z1 = x2 + y2;
                        Mef1 = Mef1 + 1;
                        Mef[Mef1, 1] = i1;
                        // Column 2 takes BB1 for this bar and end, where Men used the Q37 node
                        // number.
                        Mef[Mef1, 2] = BB1[i1, i2];
                        Mef[Mef1, 3] = i3;
                        Mef[Mef1, 4] = x;
                        Mef[Mef1, 5] = x1;
                        Mef[Mef1, 6] = y;
                        Mef[Mef1, 7] = z / 100d;
                        Mef[Mef1, 8] = y1;
                        Mef[Mef1, 9] = z1;
                        Mef[Mef1, 10] = Ec3;
                        Mef[Mef1, 11] = CoVed;
                        Mef[Mef1, 12] = Ved2;
                        Mef[Mef1, 13] = CoNed;
                        Mef[Mef1, 14] = Ned2;
                        Mef[Mef1, 15] = CoMed;
                        Mef[Mef1, 16] = ClasseEc3;
                        Mef[Mef1, 17] = Med;
                        Mef[Mef1, 18] = Wpl;
                        Mef[Mef1, 19] = Ned;
                        Mef[Mef1, 20] = Wel;
                    }
                }
            }
        }
    }
}
