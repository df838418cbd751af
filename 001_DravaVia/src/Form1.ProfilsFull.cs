/*
 * Derives extra 3D points for profile shapes and handles several menu and panel commands of the
 * form. The two point builders read corner points from rows 1 to 12 of the shared table f. For
 * each new point they set Qsl from a measured length and the fields Lgpex, Htpex, Aipex or Ampex,
 * load a segment into x1..z2, call SurLigne and copy Ex1, Ey1, Ez1 into a higher row of f. Points
 * built from those rows therefore depend on the order of the steps. The handlers start external
 * programs, clear the calepinage after two confirmations, and open and close Panel22, with
 * MenuPanel22, CopieTOL and TOL1sos carrying state from opening to closing.
 */
using System;
using System.Diagnostics;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
    public partial class Form1 : Form
    {





        /// <summary>
        /// Mode of Panel22: Button158_Click sets it to 1, Button163_Click runs an extra step for 2,
        /// 3 or 4 and then resets it to 0.
        /// </summary>
        private int MenuPanel22;
        /// <summary>
        /// Copy of TOL1 that Button163_Click writes back into TOL1 when CopieTOL is 1.
        /// </summary>
        private int TOL1sos;
        /// <summary>
        /// Flag that is 1 when TOL1sos holds a value to restore; Button163_Click clears it to 0
        /// after restoring.
        /// </summary>
        private int CopieTOL;
        /// <summary>
        /// Reset to 0.0 together with the other calepinage counters when MenuItem39_Click clears
        /// everything.
        /// </summary>
        private double Biac1;


        /// <summary>
        /// Fills derived points in f from the corner rows, with one layout when Q1do is "UB" (rows
        /// 13 to 40) and another for every other value (rows 13 to 28). Each point comes from one
        /// SurLigne call on a segment, made with the Qsl value set just before it. In both layouts
        /// the first half works from corners among 1, 4, 5, 8, 9, 12 and the second half repeats
        /// the steps on the matching corners among 2, 3, 6, 7, 10, 11.
        /// </summary>
        private void FullIetUetTGetZ()
        {
            // The comparison is an exact string match, so any other value of Q1do, null included,
            // takes the default layout.
            switch (Q1do)
            {
                case "UB":
                    // L is the straight distance from corner 5 to corner 8, and Qsl scales it: L =
                    // 200 and Lgpex = 100 give 25 * 200 / 200 = 25. A Lgpex of 0 makes this a
                    // floating division by zero, giving infinity or NaN rather than an exception.
                    L = Math.Sqrt(Math.Pow(f[8, 1] - f[5, 1], 2.0) + Math.Pow(f[8, 2] - f[5, 2], 2.0) + Math.Pow(f[8, 3] - f[5, 3], 2.0));
                    Qsl = 25.0 * L / (Lgpex * 2.0);
                    x1 = f[1, 1];
                    y1 = f[1, 2];
                    z1 = f[1, 3];
                    x2 = f[5, 1];
                    y2 = f[5, 2];
                    z2 = f[5, 3];
                    // Qsl was set above and the endpoints are now in x1..z2. The point SurLigne
                    // produces is read back from Ex1, Ey1, Ez1, which the next call overwrites, so
                    // it is copied into f straight away.
                    SurLigne();

                    f[15, 1] = Ex1;
                    f[15, 2] = Ey1;
                    f[15, 3] = Ez1;

                    // Same Qsl and same start corner 1, but towards corner 8 this time; rows 15 to
                    // 18 all come from this one Qsl value.
                    x1 = f[1, 1];
                    y1 = f[1, 2];
                    z1 = f[1, 3];
                    x2 = f[8, 1];
                    y2 = f[8, 2];
                    z2 = f[8, 3];
                    SurLigne();

                    f[16, 1] = Ex1;
                    f[16, 2] = Ey1;
                    f[16, 3] = Ez1;

                    x1 = f[4, 1];
                    y1 = f[4, 2];
                    z1 = f[4, 3];
                    x2 = f[9, 1];
                    y2 = f[9, 2];
                    z2 = f[9, 3];
                    SurLigne();

                    f[17, 1] = Ex1;
                    f[17, 2] = Ey1;
                    f[17, 3] = Ez1;

                    x1 = f[4, 1];
                    y1 = f[4, 2];
                    z1 = f[4, 3];
                    x2 = f[12, 1];
                    y2 = f[12, 2];
                    z2 = f[12, 3];
                    SurLigne();

                    f[18, 1] = Ex1;
                    f[18, 2] = Ey1;
                    f[18, 3] = Ez1;
                    // Qsl now uses the distance from corner 5 to corner 9 and Htpex: L = 300 and
                    // Htpex = 150 give 40 * 300 / 150 = 80. It serves the pair of calls on the
                    // segment between corners 1 and 4.
                    L = Math.Sqrt(Math.Pow(f[9, 1] - f[5, 1], 2.0) + Math.Pow(f[9, 2] - f[5, 2], 2.0) + Math.Pow(f[9, 3] - f[5, 3], 2.0));
                    Qsl = 40.0 * L / Htpex;

                    x1 = f[1, 1];
                    y1 = f[1, 2];
                    z1 = f[1, 3];
                    x2 = f[4, 1];
                    y2 = f[4, 2];
                    z2 = f[4, 3];
                    SurLigne();

                    f[13, 1] = Ex1;
                    f[13, 2] = Ey1;
                    f[13, 3] = Ez1;

                    // Same segment with its ends swapped, giving SurLigne the other direction;
                    // rows 13 and 14 hold the two results.
                    x1 = f[4, 1];
                    y1 = f[4, 2];
                    z1 = f[4, 3];
                    x2 = f[1, 1];
                    y2 = f[1, 2];
                    z2 = f[1, 3];
                    SurLigne();

                    f[14, 1] = Ex1;
                    f[14, 2] = Ey1;
                    f[14, 3] = Ez1;

                    // Same length as before but a factor of 65, so L = 300 and Htpex = 150 give
                    // 130. These calls run on rows 15 to 18 made above, so those rows must be
                    // filled first.
                    L = Math.Sqrt(Math.Pow(f[9, 1] - f[5, 1], 2.0) + Math.Pow(f[9, 2] - f[5, 2], 2.0) + Math.Pow(f[9, 3] - f[5, 3], 2.0));
                    Qsl = 65.0 * L / Htpex;

                    // Segment from row 15 to row 17, both results of the 25-factor step; rows 19
                    // to 22 are two swapped pairs on the segments 15–17 and 16–18.
                    x1 = f[15, 1];
                    y1 = f[15, 2];
                    z1 = f[15, 3];
                    x2 = f[17, 1];
                    y2 = f[17, 2];
                    z2 = f[17, 3];
                    SurLigne();

                    f[19, 1] = Ex1;
                    f[19, 2] = Ey1;
                    f[19, 3] = Ez1;

                    x1 = f[17, 1];
                    y1 = f[17, 2];
                    z1 = f[17, 3];
                    x2 = f[15, 1];
                    y2 = f[15, 2];
                    z2 = f[15, 3];
                    SurLigne();

                    f[20, 1] = Ex1;
                    f[20, 2] = Ey1;
                    f[20, 3] = Ez1;

                    x1 = f[16, 1];
                    y1 = f[16, 2];
                    z1 = f[16, 3];
                    x2 = f[18, 1];
                    y2 = f[18, 2];
                    z2 = f[18, 3];
                    SurLigne();

                    f[21, 1] = Ex1;
                    f[21, 2] = Ey1;
                    f[21, 3] = Ez1;

                    x1 = f[18, 1];
                    y1 = f[18, 2];
                    z1 = f[18, 3];
                    x2 = f[16, 1];
                    y2 = f[16, 2];
                    z2 = f[16, 3];
                    SurLigne();

                    f[22, 1] = Ex1;
                    f[22, 2] = Ey1;
                    f[22, 3] = Ez1;
                    // Factor 20 on the same length, so 300 and 150 give 40. It is used on the
                    // segments between corners 5 and 9 and between corners 8 and 12, each in both
                    // directions, for rows 23 to 26.
                    L = Math.Sqrt(Math.Pow(f[9, 1] - f[5, 1], 2.0) + Math.Pow(f[9, 2] - f[5, 2], 2.0) + Math.Pow(f[9, 3] - f[5, 3], 2.0));
                    Qsl = 20.0 * L / Htpex;

                    x1 = f[5, 1];
                    y1 = f[5, 2];
                    z1 = f[5, 3];
                    x2 = f[9, 1];
                    y2 = f[9, 2];
                    z2 = f[9, 3];
                    SurLigne();

                    f[23, 1] = Ex1;
                    f[23, 2] = Ey1;
                    f[23, 3] = Ez1;

                    x1 = f[9, 1];
                    y1 = f[9, 2];
                    z1 = f[9, 3];
                    x2 = f[5, 1];
                    y2 = f[5, 2];
                    z2 = f[5, 3];
                    SurLigne();

                    f[24, 1] = Ex1;
                    f[24, 2] = Ey1;
                    f[24, 3] = Ez1;

                    x1 = f[8, 1];
                    y1 = f[8, 2];
                    z1 = f[8, 3];
                    x2 = f[12, 1];
                    y2 = f[12, 2];
                    z2 = f[12, 3];
                    SurLigne();

                    f[25, 1] = Ex1;
                    f[25, 2] = Ey1;
                    f[25, 3] = Ez1;

                    x1 = f[12, 1];
                    y1 = f[12, 2];
                    z1 = f[12, 3];
                    x2 = f[8, 1];
                    y2 = f[8, 2];
                    z2 = f[8, 3];
                    SurLigne();

                    f[26, 1] = Ex1;
                    f[26, 2] = Ey1;
                    f[26, 3] = Ez1;
                    // Second half of the layout: the 25-factor length is now from corner 6 to
                    // corner 7. The calls from corners 2 and 3 fill rows 29 to 32, as rows 15 to
                    // 18 were filled from corners 1 and 4.
                    L = Math.Sqrt(Math.Pow(f[7, 1] - f[6, 1], 2.0) + Math.Pow(f[7, 2] - f[6, 2], 2.0) + Math.Pow(f[7, 3] - f[6, 3], 2.0));
                    Qsl = 25.0 * L / (Lgpex * 2.0);

                    x1 = f[2, 1];
                    y1 = f[2, 2];
                    z1 = f[2, 3];
                    x2 = f[6, 1];
                    y2 = f[6, 2];
                    z2 = f[6, 3];
                    SurLigne();

                    f[29, 1] = Ex1;
                    f[29, 2] = Ey1;
                    f[29, 3] = Ez1;

                    x1 = f[2, 1];
                    y1 = f[2, 2];
                    z1 = f[2, 3];
                    x2 = f[7, 1];
                    y2 = f[7, 2];
                    z2 = f[7, 3];
                    SurLigne();

                    f[30, 1] = Ex1;
                    f[30, 2] = Ey1;
                    f[30, 3] = Ez1;

                    x1 = f[3, 1];
                    y1 = f[3, 2];
                    z1 = f[3, 3];
                    x2 = f[10, 1];
                    y2 = f[10, 2];
                    z2 = f[10, 3];
                    SurLigne();

                    f[31, 1] = Ex1;
                    f[31, 2] = Ey1;
                    f[31, 3] = Ez1;

                    x1 = f[3, 1];
                    y1 = f[3, 2];
                    z1 = f[3, 3];
                    x2 = f[11, 1];
                    y2 = f[11, 2];
                    z2 = f[11, 3];
                    SurLigne();

                    f[32, 1] = Ex1;
                    f[32, 2] = Ey1;
                    f[32, 3] = Ez1;

                    // Length from corner 6 to corner 10 with factor 40, for the swapped pair on
                    // the segment between corners 2 and 3 in rows 27 and 28.
                    L = Math.Sqrt(Math.Pow(f[10, 1] - f[6, 1], 2.0) + Math.Pow(f[10, 2] - f[6, 2], 2.0) + Math.Pow(f[10, 3] - f[6, 3], 2.0));
                    Qsl = 40.0 * L / Htpex;

                    x1 = f[2, 1];
                    y1 = f[2, 2];
                    z1 = f[2, 3];
                    x2 = f[3, 1];
                    y2 = f[3, 2];
                    z2 = f[3, 3];
                    SurLigne();

                    f[27, 1] = Ex1;
                    f[27, 2] = Ey1;
                    f[27, 3] = Ez1;

                    x1 = f[3, 1];
                    y1 = f[3, 2];
                    z1 = f[3, 3];
                    x2 = f[2, 1];
                    y2 = f[2, 2];
                    z2 = f[2, 3];
                    SurLigne();

                    f[28, 1] = Ex1;
                    f[28, 2] = Ey1;
                    f[28, 3] = Ez1;

                    L = Math.Sqrt(Math.Pow(f[10, 1] - f[6, 1], 2.0) + Math.Pow(f[10, 2] - f[6, 2], 2.0) + Math.Pow(f[10, 3] - f[6, 3], 2.0));
                    // Factor 65 again, applied to rows 29 to 32, which gives rows 33 to 36 the
                    // same way rows 19 to 22 came from rows 15 to 18.
                    Qsl = 65.0 * L / Htpex;

                    x1 = f[29, 1];
                    y1 = f[29, 2];
                    z1 = f[29, 3];
                    x2 = f[31, 1];
                    y2 = f[31, 2];
                    z2 = f[31, 3];
                    SurLigne();

                    f[33, 1] = Ex1;
                    f[33, 2] = Ey1;
                    f[33, 3] = Ez1;

                    x1 = f[31, 1];
                    y1 = f[31, 2];
                    z1 = f[31, 3];
                    x2 = f[29, 1];
                    y2 = f[29, 2];
                    z2 = f[29, 3];
                    SurLigne();

                    f[34, 1] = Ex1;
                    f[34, 2] = Ey1;
                    f[34, 3] = Ez1;

                    x1 = f[30, 1];
                    y1 = f[30, 2];
                    z1 = f[30, 3];
                    x2 = f[32, 1];
                    y2 = f[32, 2];
                    z2 = f[32, 3];
                    SurLigne();

                    f[35, 1] = Ex1;
                    f[35, 2] = Ey1;
                    f[35, 3] = Ez1;

                    x1 = f[32, 1];
                    y1 = f[32, 2];
                    z1 = f[32, 3];
                    x2 = f[30, 1];
                    y2 = f[30, 2];
                    z2 = f[30, 3];
                    SurLigne();

                    f[36, 1] = Ex1;
                    f[36, 2] = Ey1;
                    f[36, 3] = Ez1;

                    L = Math.Sqrt(Math.Pow(f[10, 1] - f[6, 1], 2.0) + Math.Pow(f[10, 2] - f[6, 2], 2.0) + Math.Pow(f[10, 3] - f[6, 3], 2.0));
                    // Factor 20 for the segments between corners 6 and 10 and between corners 7
                    // and 11, each in both directions, ending the layout at row 40.
                    Qsl = 20.0 * L / Htpex;

                    x1 = f[6, 1];
                    y1 = f[6, 2];
                    z1 = f[6, 3];
                    x2 = f[10, 1];
                    y2 = f[10, 2];
                    z2 = f[10, 3];
                    SurLigne();

                    f[37, 1] = Ex1;
                    f[37, 2] = Ey1;
                    f[37, 3] = Ez1;

                    x1 = f[10, 1];
                    y1 = f[10, 2];
                    z1 = f[10, 3];
                    x2 = f[6, 1];
                    y2 = f[6, 2];
                    z2 = f[6, 3];
                    SurLigne();

                    f[38, 1] = Ex1;
                    f[38, 2] = Ey1;
                    f[38, 3] = Ez1;

                    x1 = f[7, 1];
                    y1 = f[7, 2];
                    z1 = f[7, 3];
                    x2 = f[11, 1];
                    y2 = f[11, 2];
                    z2 = f[11, 3];
                    SurLigne();

                    f[39, 1] = Ex1;
                    f[39, 2] = Ey1;
                    f[39, 3] = Ez1;

                    x1 = f[11, 1];
                    y1 = f[11, 2];
                    z1 = f[11, 3];
                    x2 = f[7, 1];
                    y2 = f[7, 2];
                    z2 = f[7, 3];
                    SurLigne();

                    f[40, 1] = Ex1;
                    f[40, 2] = Ey1;
                    f[40, 3] = Ez1;
                    break;

                // Layout for every Q1do other than "UB". Each side first gets swapped pairs on two
                // segments between its corners (rows 13 to 16, then 21 to 24). It then gets
                // swapped pairs between those new points (rows 17 to 20, then 25 to 28).
                default:
                    {
                        L = Math.Sqrt(Math.Pow(f[9, 1] - f[5, 1], 2.0) + Math.Pow(f[9, 2] - f[5, 2], 2.0) + Math.Pow(f[9, 3] - f[5, 3], 2.0));
                        // Aipex replaces a fixed factor: with L = 300, Aipex = 12 and Htpex = 150,
                        // Qsl = 12 * 300 / 150 = 24.
                        Qsl = Aipex * L / Htpex;

                        x1 = f[5, 1];
                        y1 = f[5, 2];
                        z1 = f[5, 3];
                        x2 = f[9, 1];
                        y2 = f[9, 2];
                        z2 = f[9, 3];
                        SurLigne();

                        f[13, 1] = Ex1;
                        f[13, 2] = Ey1;
                        f[13, 3] = Ez1;

                        x1 = f[9, 1];
                        y1 = f[9, 2];
                        z1 = f[9, 3];
                        x2 = f[5, 1];
                        y2 = f[5, 2];
                        z2 = f[5, 3];
                        SurLigne();

                        f[14, 1] = Ex1;
                        f[14, 2] = Ey1;
                        f[14, 3] = Ez1;

                        x1 = f[8, 1];
                        y1 = f[8, 2];
                        z1 = f[8, 3];
                        x2 = f[12, 1];
                        y2 = f[12, 2];
                        z2 = f[12, 3];
                        SurLigne();

                        f[15, 1] = Ex1;
                        f[15, 2] = Ey1;
                        f[15, 3] = Ez1;

                        x1 = f[12, 1];
                        y1 = f[12, 2];
                        z1 = f[12, 3];
                        x2 = f[8, 1];
                        y2 = f[8, 2];
                        z2 = f[8, 3];
                        SurLigne();

                        f[16, 1] = Ex1;
                        f[16, 2] = Ey1;
                        f[16, 3] = Ez1;

                        // The length is now taken between the points just stored in rows 13 and
                        // 15, so rows 13 to 16 must be filled before this line.
                        L = Math.Sqrt(Math.Pow(f[15, 1] - f[13, 1], 2.0) + Math.Pow(f[15, 2] - f[13, 2], 2.0) + Math.Pow(f[15, 3] - f[13, 3], 2.0));
                        // Qsl depends on the type code in column 3 of row Npex of Pex. With Lgpex
                        // = 100, Ampex = 10 and L = 100, codes 1, 7 and 8 give 10 * 100 / 100 =
                        // 10. Code 2 gives 90 / 2 * 100 / 100 = 45, and codes 3 and 4 give 90 *
                        // 100 / 200 = 45. For any other code none of the tests holds, and Qsl
                        // keeps the Aipex value set above.
                        if (Pex[Npex, 3] == 1.0 | Pex[Npex, 3] == 7.0 | Pex[Npex, 3] == 8.0)
                            Qsl = Ampex * L / Lgpex;

                        if (Pex[Npex, 3] == 2.0)
                            Qsl = (Lgpex - Ampex) / 2.0 * L / Lgpex;

                        if (Pex[Npex, 3] == 3.0 | Pex[Npex, 3] == 4.0)
                            Qsl = (Lgpex - Ampex) * L / (Lgpex * 2.0);

                        // Swapped pairs on the segments 13–15 and 14–16 fill rows 17 to 20.
                        x1 = f[13, 1];
                        y1 = f[13, 2];
                        z1 = f[13, 3];
                        x2 = f[15, 1];
                        y2 = f[15, 2];
                        z2 = f[15, 3];
                        SurLigne();

                        f[17, 1] = Ex1;
                        f[17, 2] = Ey1;
                        f[17, 3] = Ez1;

                        x1 = f[15, 1];
                        y1 = f[15, 2];
                        z1 = f[15, 3];
                        x2 = f[13, 1];
                        y2 = f[13, 2];
                        z2 = f[13, 3];
                        SurLigne();

                        f[18, 1] = Ex1;
                        f[18, 2] = Ey1;
                        f[18, 3] = Ez1;

                        x1 = f[14, 1];
                        y1 = f[14, 2];
                        z1 = f[14, 3];
                        x2 = f[16, 1];
                        y2 = f[16, 2];
                        z2 = f[16, 3];
                        SurLigne();

                        f[19, 1] = Ex1;
                        f[19, 2] = Ey1;
                        f[19, 3] = Ez1;

                        x1 = f[16, 1];
                        y1 = f[16, 2];
                        z1 = f[16, 3];
                        x2 = f[14, 1];
                        y2 = f[14, 2];
                        z2 = f[14, 3];
                        SurLigne();

                        f[20, 1] = Ex1;
                        f[20, 2] = Ey1;
                        f[20, 3] = Ez1;

                        // Second side: the same steps on corners 6, 10, 7 and 11 fill rows 21 to
                        // 24.
                        L = Math.Sqrt(Math.Pow(f[10, 1] - f[6, 1], 2.0) + Math.Pow(f[10, 2] - f[6, 2], 2.0) + Math.Pow(f[10, 3] - f[6, 3], 2.0));
                        Qsl = Aipex * L / Htpex;

                        x1 = f[6, 1];
                        y1 = f[6, 2];
                        z1 = f[6, 3];
                        x2 = f[10, 1];
                        y2 = f[10, 2];
                        z2 = f[10, 3];
                        SurLigne();

                        f[21, 1] = Ex1;
                        f[21, 2] = Ey1;
                        f[21, 3] = Ez1;

                        x1 = f[10, 1];
                        y1 = f[10, 2];
                        z1 = f[10, 3];
                        x2 = f[6, 1];
                        y2 = f[6, 2];
                        z2 = f[6, 3];
                        SurLigne();

                        f[22, 1] = Ex1;
                        f[22, 2] = Ey1;
                        f[22, 3] = Ez1;

                        x1 = f[7, 1];
                        y1 = f[7, 2];
                        z1 = f[7, 3];
                        x2 = f[11, 1];
                        y2 = f[11, 2];
                        z2 = f[11, 3];
                        SurLigne();

                        f[23, 1] = Ex1;
                        f[23, 2] = Ey1;
                        f[23, 3] = Ez1;

                        x1 = f[11, 1];
                        y1 = f[11, 2];
                        z1 = f[11, 3];
                        x2 = f[7, 1];
                        y2 = f[7, 2];
                        z2 = f[7, 3];
                        SurLigne();

                        f[24, 1] = Ex1;
                        f[24, 2] = Ey1;
                        f[24, 3] = Ez1;

                        // Here the length is measured between corners 6 and 7, not between the new
                        // rows 21 and 23. The same type rule then sets Qsl and, for codes outside
                        // 1, 2, 3, 4, 7 and 8, leaves the Aipex value from above.
                        L = Math.Sqrt(Math.Pow(f[7, 1] - f[6, 1], 2.0) + Math.Pow(f[7, 2] - f[6, 2], 2.0) + Math.Pow(f[7, 3] - f[6, 3], 2.0));
                        if (Pex[Npex, 3] == 1.0 | Pex[Npex, 3] == 7.0 | Pex[Npex, 3] == 8.0)
                            Qsl = Ampex * L / Lgpex;

                        if (Pex[Npex, 3] == 2.0)
                            Qsl = (Lgpex - Ampex) / 2.0 * L / Lgpex;

                        if (Pex[Npex, 3] == 3.0 | Pex[Npex, 3] == 4.0)
                            Qsl = (Lgpex - Ampex) * L / (Lgpex * 2.0);

                        // Swapped pairs on the segments 21–23 and 22–24 fill rows 25 to 28, the
                        // last rows this layout writes.
                        x1 = f[21, 1];
                        y1 = f[21, 2];
                        z1 = f[21, 3];
                        x2 = f[23, 1];
                        y2 = f[23, 2];
                        z2 = f[23, 3];
                        SurLigne();

                        f[25, 1] = Ex1;
                        f[25, 2] = Ey1;
                        f[25, 3] = Ez1;

                        x1 = f[23, 1];
                        y1 = f[23, 2];
                        z1 = f[23, 3];
                        x2 = f[21, 1];
                        y2 = f[21, 2];
                        z2 = f[21, 3];
                        SurLigne();

                        f[26, 1] = Ex1;
                        f[26, 2] = Ey1;
                        f[26, 3] = Ez1;

                        x1 = f[22, 1];
                        y1 = f[22, 2];
                        z1 = f[22, 3];
                        x2 = f[24, 1];
                        y2 = f[24, 2];
                        z2 = f[24, 3];
                        SurLigne();

                        f[27, 1] = Ex1;
                        f[27, 2] = Ey1;
                        f[27, 3] = Ez1;

                        x1 = f[24, 1];
                        y1 = f[24, 2];
                        z1 = f[24, 3];
                        x2 = f[22, 1];
                        y2 = f[22, 2];
                        z2 = f[22, 3];
                        SurLigne();

                        f[28, 1] = Ex1;
                        f[28, 2] = Ey1;
                        f[28, 3] = Ez1;
                        break;
                    }
            }
        }
        /// <summary>
        /// Builds a smaller set of derived points in f from the same corner rows. Rows 13 to 18
        /// come from corners 4, 5, 8, 9 and 12, and rows 21 to 26 from corners 3, 6, 7, 10 and 11;
        /// rows 19 and 20 are left as they were. The segments into corners 9, 12, 10 and 11 are
        /// each used in one direction only, and the extra points start from corners 4 and 3.
        /// </summary>
        private void FullCorniere()
        {
            // Qsl = Aipex * L / Htpex on the distance from corner 5 to corner 9, used for one call
            // each on the segments from corner 5 to 9 and from 8 to 12.
            L = Math.Sqrt(Math.Pow(f[9, 1] - f[5, 1], 2.0) + Math.Pow(f[9, 2] - f[5, 2], 2.0) + Math.Pow(f[9, 3] - f[5, 3], 2.0));
            Qsl = Aipex * L / Htpex;

            x1 = f[5, 1];
            y1 = f[5, 2];
            z1 = f[5, 3];
            x2 = f[9, 1];
            y2 = f[9, 2];
            z2 = f[9, 3];
            SurLigne();

            f[13, 1] = Ex1;
            f[13, 2] = Ey1;
            f[13, 3] = Ez1;

            x1 = f[8, 1];
            y1 = f[8, 2];
            z1 = f[8, 3];
            x2 = f[12, 1];
            y2 = f[12, 2];
            z2 = f[12, 3];
            SurLigne();

            f[15, 1] = Ex1;
            f[15, 2] = Ey1;
            f[15, 3] = Ez1;

            // L is now the distance from corner 9 to corner 12. With L = 100, Aipex = 10 and Lgpex
            // = 100, Qsl = 10 * 100 / 200 = 5, used for the segments from corner 4 to corners 9
            // and 12.
            L = Math.Sqrt(Math.Pow(f[12, 1] - f[9, 1], 2.0) + Math.Pow(f[12, 2] - f[9, 2], 2.0) + Math.Pow(f[12, 3] - f[9, 3], 2.0));
            Qsl = Aipex * L / (Lgpex * 2.0);

            x1 = f[4, 1];
            y1 = f[4, 2];
            z1 = f[4, 3];
            x2 = f[9, 1];
            y2 = f[9, 2];
            z2 = f[9, 3];
            SurLigne();

            f[14, 1] = Ex1;
            f[14, 2] = Ey1;
            f[14, 3] = Ez1;

            x1 = f[4, 1];
            y1 = f[4, 2];
            z1 = f[4, 3];
            x2 = f[12, 1];
            y2 = f[12, 2];
            z2 = f[12, 3];
            SurLigne();

            f[16, 1] = Ex1;
            f[16, 2] = Ey1;
            f[16, 3] = Ez1;

            // Same length again, now with the complement Lgpex - Aipex: the same numbers give 90 *
            // 100 / 200 = 45. The two Qsl values of this side therefore add up to L / 2 (5 + 45 =
            // 50). This pair runs on rows 13 and 15, stored above.
            L = Math.Sqrt(Math.Pow(f[12, 1] - f[9, 1], 2.0) + Math.Pow(f[12, 2] - f[9, 2], 2.0) + Math.Pow(f[12, 3] - f[9, 3], 2.0));
            Qsl = (Lgpex - Aipex) * L / (Lgpex * 2.0);

            x1 = f[13, 1];
            y1 = f[13, 2];
            z1 = f[13, 3];
            x2 = f[15, 1];
            y2 = f[15, 2];
            z2 = f[15, 3];
            SurLigne();

            f[17, 1] = Ex1;
            f[17, 2] = Ey1;
            f[17, 3] = Ez1;

            x1 = f[15, 1];
            y1 = f[15, 2];
            z1 = f[15, 3];
            x2 = f[13, 1];
            y2 = f[13, 2];
            z2 = f[13, 3];
            SurLigne();

            f[18, 1] = Ex1;
            f[18, 2] = Ey1;
            f[18, 3] = Ez1;

            // Second side, repeating the same three steps on corners 6, 10, 7, 11 and 3, with its
            // lengths taken from corner 6 to 10 and from corner 10 to 11.
            L = Math.Sqrt(Math.Pow(f[10, 1] - f[6, 1], 2.0) + Math.Pow(f[10, 2] - f[6, 2], 2.0) + Math.Pow(f[10, 3] - f[6, 3], 2.0));
            Qsl = Aipex * L / Htpex;

            x1 = f[6, 1];
            y1 = f[6, 2];
            z1 = f[6, 3];
            x2 = f[10, 1];
            y2 = f[10, 2];
            z2 = f[10, 3];
            SurLigne();

            f[21, 1] = Ex1;
            f[21, 2] = Ey1;
            f[21, 3] = Ez1;

            x1 = f[7, 1];
            y1 = f[7, 2];
            z1 = f[7, 3];
            x2 = f[11, 1];
            y2 = f[11, 2];
            z2 = f[11, 3];
            SurLigne();

            f[23, 1] = Ex1;
            f[23, 2] = Ey1;
            f[23, 3] = Ez1;

            L = Math.Sqrt(Math.Pow(f[11, 1] - f[10, 1], 2.0) + Math.Pow(f[11, 2] - f[10, 2], 2.0) + Math.Pow(f[11, 3] - f[10, 3], 2.0));
            Qsl = Aipex * L / (Lgpex * 2.0);

            x1 = f[3, 1];
            y1 = f[3, 2];
            z1 = f[3, 3];
            x2 = f[10, 1];
            y2 = f[10, 2];
            z2 = f[10, 3];
            SurLigne();

            f[22, 1] = Ex1;
            f[22, 2] = Ey1;
            f[22, 3] = Ez1;

            x1 = f[3, 1];
            y1 = f[3, 2];
            z1 = f[3, 3];
            x2 = f[11, 1];
            y2 = f[11, 2];
            z2 = f[11, 3];
            SurLigne();

            f[24, 1] = Ex1;
            f[24, 2] = Ey1;
            f[24, 3] = Ez1;

            // Complement Qsl for the second side; the swapped pair on rows 21 and 23 needs both
            // rows filled above.
            L = Math.Sqrt(Math.Pow(f[11, 1] - f[10, 1], 2.0) + Math.Pow(f[11, 2] - f[10, 2], 2.0) + Math.Pow(f[11, 3] - f[10, 3], 2.0));
            Qsl = (Lgpex - Aipex) * L / (Lgpex * 2.0);

            x1 = f[21, 1];
            y1 = f[21, 2];
            z1 = f[21, 3];
            x2 = f[23, 1];
            y2 = f[23, 2];
            z2 = f[23, 3];
            SurLigne();

            f[25, 1] = Ex1;
            f[25, 2] = Ey1;
            f[25, 3] = Ez1;

            x1 = f[23, 1];
            y1 = f[23, 2];
            z1 = f[23, 3];
            x2 = f[21, 1];
            y2 = f[21, 2];
            z2 = f[21, 3];
            SurLigne();

            f[26, 1] = Ex1;
            f[26, 2] = Ey1;
            f[26, 3] = Ez1;
        }
        /// <summary>
        /// Starts a helper program from the folder in Module1.dossinstal. No check or try block
        /// surrounds the call, so if the program cannot be started, the exception from
        /// Process.Start leaves this handler.
        /// </summary>
        private void MenuItem24_Click_1(object sender, EventArgs e)
        {
            Process.Start(Module1.dossinstal + "\\Modicata1000.exe");
        }

        /// <summary>
        /// Starts another helper from the same folder, after every backslash in the full path is
        /// turned into a forward slash.
        /// </summary>
        private void MenuItem38_Click(object sender, EventArgs e)
        {
            Process.Start((Module1.dossinstal + "\\Verifobjet.exe").Replace("\\", "/"));
        }

        /// <summary>
        /// Checks for the program file first and shows an information box instead of starting it
        /// when the file is absent.
        /// </summary>
        private void MenuItem76_Click(object sender, EventArgs e)
        {
            if (System.IO.File.Exists(Module1.dossinstal + "\\Devis.exe"))
            {
                Process.Start(Module1.dossinstal + "\\Devis.exe");
            }
            else
            {
                Interaction.MsgBox(("Le 'Quantitatif acier' n'est pas installé !"), MsgBoxStyle.Information, "Atomcad");
            }
        }

        /// <summary>
        /// Starts the Windows calculator by bare name, leaving Windows to find it on its search
        /// path; any exception is caught and reported in a message box.
        /// </summary>
        private void MenuItem16_Click(object sender, EventArgs e)
        {
            try
            {
                Process.Start("Calc.exe");
            }
            catch (Exception)
            {
                Interaction.MsgBox(("La calculette Windows n'est pas accessible !"), MsgBoxStyle.Information, "Atomcad");
            }
        }

        /// <summary>
        /// Clears the whole calepinage, but only while AffiB3d is 0 and after two Yes answers;
        /// otherwise nothing is reset.
        /// </summary>
        private void MenuItem39_Click(object sender, EventArgs e)
        {
            if (AffiB3d == 0)
            {
                Reponse = Interaction.MsgBox(("CONFIRMER cette opération :"), MsgBoxStyle.YesNo, " EFFACE ENTIEREMENT le CALEPINAGE :");
                // A No at the first question ends the handler without any message, unlike the
                // other cancel paths.
                if (Reponse == MsgBoxResult.Yes)
                {
                    // The second answer is stored in Qdo as the text of its numeric value and then
                    // tested against 6.0, the value of MsgBoxResult.Yes, so only Yes goes on.
                    Qdo = Conversions.ToString((int)Interaction.MsgBox(("CONFIRMER UNE NOUVELLE FOI cette opération :"), MsgBoxStyle.YesNo, " EFFACE ENTIEREMENT le CALEPINAGE :"));
                    if (Conversions.ToDouble(Qdo) == 6.0)
                    {
                        // Zeroes Ncalepi, TOL1, Bito1 and Biac1 before regenere runs, so it sees
                        // the cleared values.
                        Ncalepi = 0;
                        TOL1 = 0;
                        Bito1 = 0;
                        Biac1 = 0.0;
                        regenere();
                    }
                    else
                    {
                        Interaction.MsgBox(("Opération abandonnée !"), MsgBoxStyle.OkOnly, " EFFACE ENTIEREMENT le CALEPINAGE :");
                    }
                }
            }
            else
            {
                // Reached when AffiB3d is nonzero; Button163_Click is one place that sets it back
                // to 0.
                Interaction.MsgBox(("Opération abandonnée !"), MsgBoxStyle.OkOnly, " EFFACE ENTIEREMENT le CALEPINAGE :");
            }
        }

        /// <summary>
        /// Opens Panel22 in mode 1. It resets the measuring, editing and input modes, sets the
        /// display flags and redraws, disables GroupBox42 until Button163_Click enables it again,
        /// and labels the buttons from Ncalepi.
        /// </summary>
        private void Button158_Click(object sender, EventArgs e)
        {

            RichTextBox2.Visible = false;
            IlyaDesModifs = 1;
            TypMesure = 0;
            TypModif = "";
            TypSaisie = "";
            StatusBarPanel1.Text = "";
            StatusBarPanel2.Text = "";
            Edge1 = 1;
            Edge2 = 1;
            PexFilaire = 1;
            regenere();
            GroupBox42.Enabled = false;
            Button163.Text = ("QUITTER");
            // checked makes Ncalepi + 1 throw OverflowException instead of wrapping at the type's
            // maximum; with Ncalepi = 3 the caption offers plan 4.
            Button162.Text = "Saisir nouveau plan N° " + Conversions.ToString(checked(Ncalepi + 1));
            Button162.Visible = true;
            Button160.Text = "Afficher plan N° 1 à " + Conversions.ToString(Ncalepi);
            // The button that shows plans 1 to Ncalepi is visible only when Ncalepi is not 0.
            if (Ncalepi != 0)
            {
                Button160.Visible = true;
            }
            else
            {
                Button160.Visible = false;
            }
            Button161.Visible = false;
            Button159.Visible = false;
            Button164.Visible = false;
            Label58.Text = "";
            Panel22.Visible = true;
            PanneauDevant(Panel22, EventArgs.Empty);
            // Set last so that Button163_Click knows which mode the panel was opened in; mode 1
            // has no extra closing step.
            MenuPanel22 = 1;

        }

        /// <summary>
        /// Closes Panel22 and runs the closing step for the mode in MenuPanel22. It then resets
        /// every mode, flag and status text and redraws before enabling GroupBox42 again.
        /// </summary>
        private void Button163_Click(object sender, EventArgs e)
        {
            Panel22.Visible = false;
            // Modes 2 and 3 put back the TOL1 copied into TOL1sos, but only when CopieTOL says a
            // copy exists; clearing CopieTOL stops a later close from restoring it twice.
            if (MenuPanel22 == 2)
            {
                if (CopieTOL == 1)
                {
                    TOL1 = TOL1sos;
                    CopieTOL = 0;
                }
            }

            if (MenuPanel22 == 3)
            {
                // Mode 3 also zeroes column 11 of row NOcalepi of Bd before restoring TOL1.
                Bd[NOcalepi, 11] = 0.0;
                if (CopieTOL == 1)
                {
                    TOL1 = TOL1sos;
                    CopieTOL = 0;
                }
            }

            if (MenuPanel22 == 4)
            {
                // Mode 4 calls enregistrePlanCalepi while MenuPanel22 still holds 4, before the
                // reset below.
                enregistrePlanCalepi();
            }

            // Reset to 0 so that no mode step runs again on a later close; AffiB3d returning to 0
            // also lets MenuItem39_Click clear the calepinage.
            MenuPanel22 = 0;
            AffiB3d = 0;
            CacheTole = 0.0;
            PasEnCoul = 0.0;
            // rafraichiparam and regenere run after the flags and modes are cleared, so they work
            // from the reset values.
            rafraichiparam();
            StatusBarPanel1.Text = "";
            StatusBarPanel2.Text = "";
            TypMesure = 0;
            TypModif = "";
            TypSaisie = "";
            Qec1 = 0;
            regenere();
            GroupBox42.Enabled = true;
        }
    }
}
