/*
 * Appends load combinations to the table CB1. Each combination takes the next number from C2i and
 * writes several rows, each holding the combination number in column 1, a load case number in
 * column 2 and a factor in column 3. C2i and C5i, the row cursor, carry on from their values on
 * entry, so the caller seeds them and later code reads them to learn how far the table was filled.
 * Case numbers come from fixed values, from Casneige, or from Cs[3..5, i] for indices up to
 * Ns30[3..5] rounded; NeigeAccu == 3 and nonzero Cs[2, 3] and Cs[2, 4] add extra copies of most
 * blocks. Nsi above 3, then above 4, opens the blocks that use rows 4 and 5 of Cs, and otherwise
 * the method returns early. Combinations are numbered in the order the blocks run, so moving,
 * adding or removing a block renumbers every combination after it.
 */
using System;
using System.Windows.Forms;

namespace DravaVia
{
    public partial class Form1 : Form
    {
        /// <summary>
        /// Combinaisson en auto
        /// </summary>
        private void Combi_auto2()
        {
            // Généralisation du coefficient de cas de charge NS [trames 2 à Ns-Ns30(3)]
            int loopTo = C1i;
            // Runs for i1 = 2 through C1i, so a C1i of 1 or less adds nothing here. Unlike every
            // later block, the case number in column 2 is i1 itself, not an entry of Cs. i1 is a
            // shared member rather than a local, so this loop leaves it at C1i + 1. Example: C1i =
            // 3 with C2i = 0 and C5i = 0 on entry gives combinations 1 and 2 and rows 1 to 4: (1,
            // 1, 1.33), (1, 2, 1.5), (2, 1, 1.33), (2, 3, 1.5).
            for (i1 = 2; i1 <= loopTo; i1++)
            {
                // neige uniforme en plac du vent
                C2i = C2i + 1;
                // Every row pre-increments C5i before writing, so C5i always names the last filled
                // row and the next write lands one past it. C2i, by contrast, moves once per
                // combination, which is why all rows of one combination share the same column 1
                // value. CB1 needs a row for each index C5i reaches in this method. Otherwise the
                // write fails partway and leaves the rows already written in place.
                C5i = C5i + 1;
                CB1[C5i, 1] = C2i;
                CB1[C5i, 2] = 1;
                CB1[C5i, 3] = 1.33;
                C5i = C5i + 1;
                CB1[C5i, 1] = C2i;
                CB1[C5i, 2] = i1;
                CB1[C5i, 3] = 1.5;
            }

            // neige drifée en 2 en plac du vent
            int loopTo1 = (int)System.Math.Round(Ns30[3]);
            // Math.Round defaults to round-half-to-even, so an Ns30[3] of 2.5 gives 2 passes, 3.5
            // gives 4, and anything up to 0.5 gives none, which skips the block. Each pass builds
            // a two-row combination: case 1 at factor 1.0 and the case number stored in Cs[3, i1]
            // at 1.75. Example: Ns30[3] = 2 gives 2 combinations and 4 rows.
            for (i1 = 1; i1 <= loopTo1; i1++)
            {
                C2i = C2i + 1;
                C5i = C5i + 1;
                CB1[C5i, 1] = C2i;
                CB1[C5i, 2] = 1;
                // A float literal assigned to a table that also takes 1.33 and 1.5, so it is
                // widened to the double 1.0 exactly. The same holds for every 1f in the later
                // blocks.
                CB1[C5i, 3] = 1f;
                C5i = C5i + 1;
                CB1[C5i, 1] = C2i;
                CB1[C5i, 2] = Cs[3, i1];
                CB1[C5i, 3] = 1.75;
            }

            // neige drifée en 1 en plac du vent
            int loopTo2 = (int)System.Math.Round(Ns30[3]);
            // Three rows per combination: case 1 at 1.0, Casneige at half of Cext, and Cs[3, i1]
            // at 1.75. Example: Cext = 1.2 puts 0.6 on the Casneige row, and Ns30[3] = 2 makes
            // this block add 2 combinations and 6 rows.
            for (i1 = 1; i1 <= loopTo2; i1++)
            {
                C2i = C2i + 1;
                C5i = C5i + 1;
                CB1[C5i, 1] = C2i;
                CB1[C5i, 2] = 1;
                CB1[C5i, 3] = 1f;
                C5i = C5i + 1;
                CB1[C5i, 1] = C2i;
                CB1[C5i, 2] = Casneige;
                // The factor is computed from Cext as it stands when this line runs. A change to
                // Cext must therefore happen before the method is called to reach the table.
                CB1[C5i, 3] = 0.5 * Cext;
                C5i = C5i + 1;
                CB1[C5i, 1] = C2i;
                CB1[C5i, 2] = Cs[3, i1];
                CB1[C5i, 3] = 1.75;
            }

            // vent venant du sol en plac du vent
            if (NeigeAccu == 3)
            {
                // Reached only when NeigeAccu equals 3 exactly. It repeats the previous three-row
                // pattern with factors 1.0, 0.5 * Cext and 1.75, but puts the fixed case number 3
                // where Casneige stood.
                int loopTo3 = (int)System.Math.Round(Ns30[3]);
                for (i1 = 1; i1 <= loopTo3; i1++)
                {
                    C2i = C2i + 1;
                    C5i = C5i + 1;
                    CB1[C5i, 1] = C2i;
                    CB1[C5i, 2] = 1;
                    CB1[C5i, 3] = 1f;
                    C5i = C5i + 1;
                    CB1[C5i, 1] = C2i;
                    CB1[C5i, 2] = 3;
                    CB1[C5i, 3] = 0.5 * Cext;
                    C5i = C5i + 1;
                    CB1[C5i, 1] = C2i;
                    CB1[C5i, 2] = Cs[3, i1];
                    CB1[C5i, 3] = 1.75;
                }

                // The case 4 copy is added only when Cs[2, 3] is nonzero. The test is an exact
                // comparison, so even a tiny nonzero value turns it on. Example: NeigeAccu = 3,
                // Cs[2, 3] = 1, Cs[2, 4] = 0 and Ns30[3] = 2 give 2 combinations with case 3 and 2
                // with case 4 in this branch, 12 rows in all.
                if (Cs[2, 3] != 0d)
                {
                    int loopTo4 = (int)System.Math.Round(Ns30[3]);
                    for (i1 = 1; i1 <= loopTo4; i1++)
                    {
                        C2i = C2i + 1;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = 1;
                        CB1[C5i, 3] = 1f;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = 4;
                        CB1[C5i, 3] = 0.5 * Cext;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = Cs[3, i1];
                        CB1[C5i, 3] = 1.75;
                    }

                    // Nested inside the Cs[2, 3] test, so case 5 is written only when both Cs[2,
                    // 3] and Cs[2, 4] are nonzero. A nonzero Cs[2, 4] alone adds nothing. Rows
                    // mirror the case 3 and 4 copies with case number 5.
                    if (Cs[2, 4] != 0d)
                    {
                        int loopTo5 = (int)System.Math.Round(Ns30[3]);
                        for (i1 = 1; i1 <= loopTo5; i1++)
                        {
                            C2i = C2i + 1;
                            C5i = C5i + 1;
                            CB1[C5i, 1] = C2i;
                            CB1[C5i, 2] = 1;
                            CB1[C5i, 3] = 1f;
                            C5i = C5i + 1;
                            CB1[C5i, 1] = C2i;
                            CB1[C5i, 2] = 5;
                            CB1[C5i, 3] = 0.5 * Cext;
                            C5i = C5i + 1;
                            CB1[C5i, 1] = C2i;
                            CB1[C5i, 2] = Cs[3, i1];
                            CB1[C5i, 3] = 1.75;
                        }
                    }
                }
            }

            // neige uniforme en trois en plac du vent
            int loopTo6 = (int)System.Math.Round(Ns30[3]);
            // Same indices as the block before, but with a different factor set: case 1 at 1.33,
            // Casneige at 0.71, Cs[3, i1] at 1.42. Example: Ns30[3] = 3 with C5i = 40 on entry
            // fills rows 41 to 49, three per combination, and leaves C5i at 49.
            for (i1 = 1; i1 <= loopTo6; i1++)
            {
                C2i = C2i + 1;
                C5i = C5i + 1;
                CB1[C5i, 1] = C2i;
                CB1[C5i, 2] = 1;
                CB1[C5i, 3] = 1.33;
                C5i = C5i + 1;
                CB1[C5i, 1] = C2i;
                CB1[C5i, 2] = Casneige;
                CB1[C5i, 3] = 0.71;
                C5i = C5i + 1;
                CB1[C5i, 1] = C2i;
                CB1[C5i, 2] = Cs[3, i1];
                CB1[C5i, 3] = 1.42;
            }

            // vent venant du sol en plac du vent
            if (NeigeAccu == 3)
            {
                // Same NeigeAccu gate as the earlier case 3, 4, 5 branch. Here the copies use this
                // block's factors 1.33, 0.71 and 1.42, with case 3 in place of Casneige.
                int loopTo7 = (int)System.Math.Round(Ns30[3]);
                for (i1 = 1; i1 <= loopTo7; i1++)
                {
                    C2i = C2i + 1;
                    C5i = C5i + 1;
                    CB1[C5i, 1] = C2i;
                    CB1[C5i, 2] = 1;
                    CB1[C5i, 3] = 1.33;
                    C5i = C5i + 1;
                    CB1[C5i, 1] = C2i;
                    CB1[C5i, 2] = 3;
                    CB1[C5i, 3] = 0.71;
                    C5i = C5i + 1;
                    CB1[C5i, 1] = C2i;
                    CB1[C5i, 2] = Cs[3, i1];
                    CB1[C5i, 3] = 1.42;
                }

                // Case 4 copy with factors 1.33, 0.71 and 1.42, written only when Cs[2, 3] is
                // nonzero.
                if (Cs[2, 3] != 0d)
                {
                    int loopTo8 = (int)System.Math.Round(Ns30[3]);
                    for (i1 = 1; i1 <= loopTo8; i1++)
                    {
                        C2i = C2i + 1;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = 1;
                        CB1[C5i, 3] = 1.33;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = 4;
                        CB1[C5i, 3] = 0.71;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = Cs[3, i1];
                        CB1[C5i, 3] = 1.42;
                    }

                    // Case 5 copy. It needs Cs[2, 4] nonzero and also the enclosing Cs[2, 3] test
                    // to have passed.
                    if (Cs[2, 4] != 0d)
                    {
                        int loopTo9 = (int)System.Math.Round(Ns30[3]);
                        for (i1 = 1; i1 <= loopTo9; i1++)
                        {
                            C2i = C2i + 1;
                            C5i = C5i + 1;
                            CB1[C5i, 1] = C2i;
                            CB1[C5i, 2] = 1;
                            CB1[C5i, 3] = 1.33;
                            C5i = C5i + 1;
                            CB1[C5i, 1] = C2i;
                            CB1[C5i, 2] = 5;
                            CB1[C5i, 3] = 0.71;
                            C5i = C5i + 1;
                            CB1[C5i, 1] = C2i;
                            CB1[C5i, 2] = Cs[3, i1];
                            CB1[C5i, 3] = 1.42;
                        }
                    }
                }
            }

            // The negated comparison makes Nsi of 3 or less stop the method here. A NaN Nsi stops
            // it too, because every comparison with NaN is false. Everything below reads Ns30[4]
            // and row 4 of Cs. Example: Nsi = 3.0 returns with only the row 3 combinations
            // written; Nsi = 3.5 goes on.
            if (!(Nsi > 3d))
            {
                return;
            }

            // Généralisation du coefficient de cas de charge NS [trames 1 à Ns30(4)]
            int loopTo10 = (int)System.Math.Round(Ns30[4]);
            // First block using row 4 of Cs: one three-row combination per index up to Ns30[4]
            // rounded. The rows are case 1 at 1.33, Casneige at 1.42 and Cs[4, i1] at 1.42. i1 now
            // indexes row 4 of Cs, not row 3.
            for (i1 = 1; i1 <= loopTo10; i1++)
            {
                C2i = C2i + 1;
                C5i = C5i + 1;
                CB1[C5i, 1] = C2i;
                CB1[C5i, 2] = 1;
                CB1[C5i, 3] = 1.33;
                C5i = C5i + 1;
                CB1[C5i, 1] = C2i;
                CB1[C5i, 2] = Casneige;
                CB1[C5i, 3] = 1.42;
                C5i = C5i + 1;
                CB1[C5i, 1] = C2i;
                CB1[C5i, 2] = Cs[4, i1];
                CB1[C5i, 3] = 1.42;
            }

            // vent venant du sol en trois
            if (NeigeAccu == 3)
            {
                // Case 3 replaces Casneige. Factors stay at 1.33, 1.42 and 1.42, and the loop runs
                // once per index up to Ns30[4] rounded.
                int loopTo11 = (int)System.Math.Round(Ns30[4]);
                for (i1 = 1; i1 <= loopTo11; i1++)
                {
                    C2i = C2i + 1;
                    C5i = C5i + 1;
                    CB1[C5i, 1] = C2i;
                    CB1[C5i, 2] = 1;
                    CB1[C5i, 3] = 1.33;
                    C5i = C5i + 1;
                    CB1[C5i, 1] = C2i;
                    CB1[C5i, 2] = 3;
                    CB1[C5i, 3] = 1.42;
                    C5i = C5i + 1;
                    CB1[C5i, 1] = C2i;
                    CB1[C5i, 2] = Cs[4, i1];
                    CB1[C5i, 3] = 1.42;
                }

                // Case 4 copy for row 4 of Cs, written when Cs[2, 3] is nonzero. It uses the same
                // factor set as the two blocks above.
                if (Cs[2, 3] != 0d)
                {
                    int loopTo12 = (int)System.Math.Round(Ns30[4]);
                    for (i1 = 1; i1 <= loopTo12; i1++)
                    {
                        C2i = C2i + 1;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = 1;
                        CB1[C5i, 3] = 1.33;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = 4;
                        CB1[C5i, 3] = 1.42;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = Cs[4, i1];
                        CB1[C5i, 3] = 1.42;
                    }

                    // Case 5 copy for row 4 of Cs. It needs both Cs[2, 3] and Cs[2, 4] nonzero.
                    if (Cs[2, 4] != 0d)
                    {
                        int loopTo13 = (int)System.Math.Round(Ns30[4]);
                        for (i1 = 1; i1 <= loopTo13; i1++)
                        {
                            C2i = C2i + 1;
                            C5i = C5i + 1;
                            CB1[C5i, 1] = C2i;
                            CB1[C5i, 2] = 1;
                            CB1[C5i, 3] = 1.33;
                            C5i = C5i + 1;
                            CB1[C5i, 1] = C2i;
                            CB1[C5i, 2] = 5;
                            CB1[C5i, 3] = 1.42;
                            C5i = C5i + 1;
                            CB1[C5i, 1] = C2i;
                            CB1[C5i, 2] = Cs[4, i1];
                            CB1[C5i, 3] = 1.42;
                        }
                    }
                }
            }

            // généralisation du coefficient de cas de charge NS [trames 1 à Ns30(3)]
            int loopTo14 = (int)System.Math.Round(Ns30[3]);
            // Cross product of rows 3 and 4 of Cs. The outer i1 picks Cs[3, i1] and the inner i2
            // picks Cs[4, i2], so the Casneige loop alone adds (rounded) Ns30[3] × Ns30[4]
            // combinations; e.g. 2 × 3 gives 6 combinations and 24 rows. The NeigeAccu copies sit
            // inside the outer loop, so numbering interleaves. For i1 = 1 the Casneige
            // combinations come first, then those with case 3, 4 and 5, and only then does i1 = 2
            // start.
            for (i1 = 1; i1 <= loopTo14; i1++)
            {
                // Généralisation du coefficient de cas de charge deux [trames 1 à Ns30(4)]
                int loopTo15 = (int)System.Math.Round(Ns30[4]);
                // i2 is a shared member like i1. Each inner loop restarts it at 1, so every copy
                // below covers the full row 4 range for the current i1.
                for (i2 = 1; i2 <= loopTo15; i2++)
                {
                    // neige uniforme en 2
                    C2i = C2i + 1;
                    // Four rows: case 1 at 1.33, Casneige at 0.67, and both Cs picks at 1.33.
                    C5i = C5i + 1;
                    CB1[C5i, 1] = C2i;
                    CB1[C5i, 2] = 1;
                    CB1[C5i, 3] = 1.33;
                    C5i = C5i + 1;
                    CB1[C5i, 1] = C2i;
                    CB1[C5i, 2] = Casneige;
                    CB1[C5i, 3] = 0.67;
                    C5i = C5i + 1;
                    CB1[C5i, 1] = C2i;
                    CB1[C5i, 2] = Cs[3, i1];
                    CB1[C5i, 3] = 1.33;
                    C5i = C5i + 1;
                    CB1[C5i, 1] = C2i;
                    CB1[C5i, 2] = Cs[4, i2];
                    CB1[C5i, 3] = 1.33;
                }

                // vent venant du sol en 2
                if (NeigeAccu == 3)
                {
                    int loopTo16 = (int)System.Math.Round(Ns30[4]);
                    // Case 3 version for the current i1. It keeps factor 0.67 on the fixed case
                    // and 1.33 on case 1 and on both Cs picks.
                    for (i2 = 1; i2 <= loopTo16; i2++)
                    {
                        C2i = C2i + 1;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = 1;
                        CB1[C5i, 3] = 1.33;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = 3;
                        CB1[C5i, 3] = 0.67;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = Cs[3, i1];
                        CB1[C5i, 3] = 1.33;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = Cs[4, i2];
                        CB1[C5i, 3] = 1.33;
                    }

                    // Case 4 copy for the current i1, written when Cs[2, 3] is nonzero. Its
                    // factors match the case 3 copy.
                    if (Cs[2, 3] != 0d)
                    {
                        int loopTo17 = (int)System.Math.Round(Ns30[4]);
                        for (i2 = 1; i2 <= loopTo17; i2++)
                        {
                            C2i = C2i + 1;
                            C5i = C5i + 1;
                            CB1[C5i, 1] = C2i;
                            CB1[C5i, 2] = 1;
                            CB1[C5i, 3] = 1.33;
                            C5i = C5i + 1;
                            CB1[C5i, 1] = C2i;
                            CB1[C5i, 2] = 4;
                            CB1[C5i, 3] = 0.67;
                            C5i = C5i + 1;
                            CB1[C5i, 1] = C2i;
                            CB1[C5i, 2] = Cs[3, i1];
                            CB1[C5i, 3] = 1.33;
                            C5i = C5i + 1;
                            CB1[C5i, 1] = C2i;
                            CB1[C5i, 2] = Cs[4, i2];
                            CB1[C5i, 3] = 1.33;
                        }

                        // Case 5 copy for the current i1, written when Cs[2, 4] is also nonzero.
                        // It still walks every index of row 4 through i2.
                        if (Cs[2, 4] != 0d)
                        {
                            int loopTo18 = (int)System.Math.Round(Ns30[4]);
                            for (i2 = 1; i2 <= loopTo18; i2++)
                            {
                                C2i = C2i + 1;
                                C5i = C5i + 1;
                                CB1[C5i, 1] = C2i;
                                CB1[C5i, 2] = 1;
                                CB1[C5i, 3] = 1.33;
                                C5i = C5i + 1;
                                CB1[C5i, 1] = C2i;
                                CB1[C5i, 2] = 5;
                                CB1[C5i, 3] = 0.67;
                                C5i = C5i + 1;
                                CB1[C5i, 1] = C2i;
                                CB1[C5i, 2] = Cs[3, i1];
                                CB1[C5i, 3] = 1.33;
                                C5i = C5i + 1;
                                CB1[C5i, 1] = C2i;
                                CB1[C5i, 2] = Cs[4, i2];
                                CB1[C5i, 3] = 1.33;
                            }
                        }
                    }
                }
            }

            // neige en 1 et en 2 sans neige accumulée
            int loopTo19 = (int)System.Math.Round(Ns30[3]);
            // No Casneige row here: three rows per combination, case 1 at 1.33 and the two Cs
            // picks at 1.42 each. There is no NeigeAccu branch. Example: Ns30[3] = 2 and Ns30[4] =
            // 2 give 4 combinations and 12 rows.
            for (i1 = 1; i1 <= loopTo19; i1++)
            {
                int loopTo20 = (int)System.Math.Round(Ns30[4]);
                for (i2 = 1; i2 <= loopTo20; i2++)
                {
                    C2i = C2i + 1;
                    C5i = C5i + 1;
                    CB1[C5i, 1] = C2i;
                    CB1[C5i, 2] = 1;
                    CB1[C5i, 3] = 1.33;
                    C5i = C5i + 1;
                    CB1[C5i, 1] = C2i;
                    CB1[C5i, 2] = Cs[3, i1];
                    CB1[C5i, 3] = 1.42;
                    C5i = C5i + 1;
                    CB1[C5i, 1] = C2i;
                    CB1[C5i, 2] = Cs[4, i2];
                    CB1[C5i, 3] = 1.42;
                }
            }

            // Généralisation du coefficient de cas de charge NS [trames 1 à Ns30(3)]
            int loopTo21 = (int)System.Math.Round(Ns30[3]);
            // Same row 3 × row 4 pairs, but with factors 1.0 on case 1, 0.5 * Cext on Casneige,
            // 1.75 on Cs[3, i1] and 1.0 on Cs[4, i2]. Only the row 3 pick carries 1.75. Example:
            // Cext = 2 gives 1.0 on the Casneige row.
            for (i1 = 1; i1 <= loopTo21; i1++)
            {
                // Généralisation du coefficient de cas de charge deux [trames 1 à Ns30(4)]
                int loopTo22 = (int)System.Math.Round(Ns30[4]);
                for (i2 = 1; i2 <= loopTo22; i2++)
                {
                    // neige drifée en 1 et uniforme en 2
                    C2i = C2i + 1;
                    C5i = C5i + 1;
                    CB1[C5i, 1] = C2i;
                    CB1[C5i, 2] = 1;
                    CB1[C5i, 3] = 1f;
                    C5i = C5i + 1;
                    CB1[C5i, 1] = C2i;
                    CB1[C5i, 2] = Casneige;
                    CB1[C5i, 3] = 0.5 * Cext;
                    C5i = C5i + 1;
                    CB1[C5i, 1] = C2i;
                    CB1[C5i, 2] = Cs[3, i1];
                    CB1[C5i, 3] = 1.75;
                    C5i = C5i + 1;
                    CB1[C5i, 1] = C2i;
                    CB1[C5i, 2] = Cs[4, i2];
                    CB1[C5i, 3] = 1d;
                }

                // vent venant du sol en 1 et neige uniforme en 2
                if (NeigeAccu == 3)
                {
                    int loopTo23 = (int)System.Math.Round(Ns30[4]);
                    // Case 3 takes the place of Casneige at 0.5 * Cext, and the two Cs picks keep
                    // 1.75 and 1.0. The branch runs once per i1, inside the outer loop.
                    for (i2 = 1; i2 <= loopTo23; i2++)
                    {
                        C2i = C2i + 1;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = 1;
                        CB1[C5i, 3] = 1f;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = 3;
                        CB1[C5i, 3] = 0.5 * Cext;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = Cs[3, i1];
                        CB1[C5i, 3] = 1.75;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = Cs[4, i2];
                        CB1[C5i, 3] = 1d;
                    }

                    // Case 4 copy of the pattern above, written when Cs[2, 3] is nonzero.
                    if (Cs[2, 3] != 0d)
                    {
                        int loopTo24 = (int)System.Math.Round(Ns30[4]);
                        for (i2 = 1; i2 <= loopTo24; i2++)
                        {
                            C2i = C2i + 1;
                            C5i = C5i + 1;
                            CB1[C5i, 1] = C2i;
                            CB1[C5i, 2] = 1;
                            CB1[C5i, 3] = 1f;
                            C5i = C5i + 1;
                            CB1[C5i, 1] = C2i;
                            CB1[C5i, 2] = 4;
                            CB1[C5i, 3] = 0.5 * Cext;
                            C5i = C5i + 1;
                            CB1[C5i, 1] = C2i;
                            CB1[C5i, 2] = Cs[3, i1];
                            CB1[C5i, 3] = 1.75;
                            C5i = C5i + 1;
                            CB1[C5i, 1] = C2i;
                            CB1[C5i, 2] = Cs[4, i2];
                            CB1[C5i, 3] = 1d;
                        }

                        // Case 5 copy, written only when Cs[2, 4] is nonzero as well as Cs[2, 3].
                        if (Cs[2, 4] != 0d)
                        {
                            int loopTo25 = (int)System.Math.Round(Ns30[4]);
                            for (i2 = 1; i2 <= loopTo25; i2++)
                            {
                                C2i = C2i + 1;
                                C5i = C5i + 1;
                                CB1[C5i, 1] = C2i;
                                CB1[C5i, 2] = 1;
                                CB1[C5i, 3] = 1f;
                                C5i = C5i + 1;
                                CB1[C5i, 1] = C2i;
                                CB1[C5i, 2] = 5;
                                CB1[C5i, 3] = 0.5 * Cext;
                                C5i = C5i + 1;
                                CB1[C5i, 1] = C2i;
                                CB1[C5i, 2] = Cs[3, i1];
                                CB1[C5i, 3] = 1.75;
                                C5i = C5i + 1;
                                CB1[C5i, 1] = C2i;
                                CB1[C5i, 2] = Cs[4, i2];
                                CB1[C5i, 3] = 1d;
                            }
                        }
                    }
                }
            }

            // Same guard style one step up: Nsi must exceed 4 for any block that reads Ns30[5] or
            // row 5 of Cs. Nsi = 4, or NaN, returns here with all row 3 and row 4 combinations
            // already in CB1.
            if (!(Nsi > 4d))
            {
                return;
            }

            // Généralisation du coefficient de cas de charge NS [trames 1 à Ns30(5)]
            int loopTo26 = (int)System.Math.Round(Ns30[5]);
            // Row 5 counterpart of the first row 4 block: case 1 at 1.33, Casneige at 1.42, Cs[5,
            // i1] at 1.42, one combination per index up to Ns30[5] rounded.
            for (i1 = 1; i1 <= loopTo26; i1++)
            {
                C2i = C2i + 1;
                C5i = C5i + 1;
                CB1[C5i, 1] = C2i;
                CB1[C5i, 2] = 1;
                CB1[C5i, 3] = 1.33;
                C5i = C5i + 1;
                CB1[C5i, 1] = C2i;
                CB1[C5i, 2] = Casneige;
                CB1[C5i, 3] = 1.42;
                C5i = C5i + 1;
                CB1[C5i, 1] = C2i;
                CB1[C5i, 2] = Cs[5, i1];
                CB1[C5i, 3] = 1.42;
            }

            // vent venant du sol en trois
            if (NeigeAccu == 3)
            {
                int loopTo27 = (int)System.Math.Round(Ns30[5]);
                // Case 3 replaces Casneige, with the same 1.33, 1.42 and 1.42 factors over row 5
                // of Cs.
                for (i1 = 1; i1 <= loopTo27; i1++)
                {
                    C2i = C2i + 1;
                    C5i = C5i + 1;
                    CB1[C5i, 1] = C2i;
                    CB1[C5i, 2] = 1;
                    CB1[C5i, 3] = 1.33;
                    C5i = C5i + 1;
                    CB1[C5i, 1] = C2i;
                    CB1[C5i, 2] = 3;
                    CB1[C5i, 3] = 1.42;
                    C5i = C5i + 1;
                    CB1[C5i, 1] = C2i;
                    CB1[C5i, 2] = Cs[5, i1];
                    CB1[C5i, 3] = 1.42;
                }

                // Case 4 copy over row 5, written when Cs[2, 3] is nonzero.
                if (Cs[2, 3] != 0d)
                {
                    int loopTo28 = (int)System.Math.Round(Ns30[5]);
                    for (i1 = 1; i1 <= loopTo28; i1++)
                    {
                        C2i = C2i + 1;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = 1;
                        CB1[C5i, 3] = 1.33;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = 4;
                        CB1[C5i, 3] = 1.42;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = Cs[5, i1];
                        CB1[C5i, 3] = 1.42;
                    }

                    // Case 5 copy over row 5, written when both Cs[2, 3] and Cs[2, 4] are nonzero.
                    if (Cs[2, 4] != 0d)
                    {
                        int loopTo29 = (int)System.Math.Round(Ns30[5]);
                        for (i1 = 1; i1 <= loopTo29; i1++)
                        {
                            C2i = C2i + 1;
                            C5i = C5i + 1;
                            CB1[C5i, 1] = C2i;
                            CB1[C5i, 2] = 1;
                            CB1[C5i, 3] = 1.33;
                            C5i = C5i + 1;
                            CB1[C5i, 1] = C2i;
                            CB1[C5i, 2] = 5;
                            CB1[C5i, 3] = 1.42;
                            C5i = C5i + 1;
                            CB1[C5i, 1] = C2i;
                            CB1[C5i, 2] = Cs[5, i1];
                            CB1[C5i, 3] = 1.42;
                        }
                    }
                }
            }

            // Généralisation du coefficient de cas de charge NS [trames 1 à Ns30(3)]
            int loopTo30 = (int)System.Math.Round(Ns30[3]);
            // Pairs row 3 with row 5 of Cs, using the same four-row layout and factors as the row
            // 3 × row 4 block with Casneige at 0.67. Row 4 of Cs is not read anywhere in this
            // pairing.
            for (i1 = 1; i1 <= loopTo30; i1++)
            {
                // Généralisation du coefficient de cas de charge deux [trames 1 à Ns30(5)]
                int loopTo31 = (int)System.Math.Round(Ns30[5]);
                for (i2 = 1; i2 <= loopTo31; i2++)
                {
                    // neige uniforme en 2
                    C2i = C2i + 1;
                    // Rows: case 1 at 1.33, Casneige at 0.67, Cs[3, i1] at 1.33 and Cs[5, i2] at
                    // 1.33.
                    C5i = C5i + 1;
                    CB1[C5i, 1] = C2i;
                    CB1[C5i, 2] = 1;
                    CB1[C5i, 3] = 1.33;
                    C5i = C5i + 1;
                    CB1[C5i, 1] = C2i;
                    CB1[C5i, 2] = Casneige;
                    CB1[C5i, 3] = 0.67;
                    C5i = C5i + 1;
                    CB1[C5i, 1] = C2i;
                    CB1[C5i, 2] = Cs[3, i1];
                    CB1[C5i, 3] = 1.33;
                    C5i = C5i + 1;
                    CB1[C5i, 1] = C2i;
                    CB1[C5i, 2] = Cs[5, i2];
                    CB1[C5i, 3] = 1.33;
                }

                // vent venant du sol en 1 et neige uniforme en 2
                if (NeigeAccu == 3)
                {
                    int loopTo32 = (int)System.Math.Round(Ns30[5]);
                    // Case 3 version for the current i1, over every index of row 5. The factors
                    // match the block above.
                    for (i2 = 1; i2 <= loopTo32; i2++)
                    {
                        C2i = C2i + 1;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = 1;
                        CB1[C5i, 3] = 1.33;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = 3;
                        CB1[C5i, 3] = 0.67;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = Cs[3, i1];
                        CB1[C5i, 3] = 1.33;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = Cs[5, i2];
                        CB1[C5i, 3] = 1.33;
                    }

                    // Case 4 copy, written when Cs[2, 3] is nonzero. It keeps 0.67 on the fixed
                    // case.
                    if (Cs[2, 3] != 0d)
                    {
                        int loopTo33 = (int)System.Math.Round(Ns30[5]);
                        for (i2 = 1; i2 <= loopTo33; i2++)
                        {
                            C2i = C2i + 1;
                            C5i = C5i + 1;
                            CB1[C5i, 1] = C2i;
                            CB1[C5i, 2] = 1;
                            CB1[C5i, 3] = 1.33;
                            C5i = C5i + 1;
                            CB1[C5i, 1] = C2i;
                            CB1[C5i, 2] = 4;
                            CB1[C5i, 3] = 0.67;
                            C5i = C5i + 1;
                            CB1[C5i, 1] = C2i;
                            CB1[C5i, 2] = Cs[3, i1];
                            CB1[C5i, 3] = 1.33;
                            C5i = C5i + 1;
                            CB1[C5i, 1] = C2i;
                            CB1[C5i, 2] = Cs[5, i2];
                            CB1[C5i, 3] = 1.33;
                        }

                        // Case 5 copy, written only when Cs[2, 4] is nonzero too.
                        if (Cs[2, 4] != 0d)
                        {
                            int loopTo34 = (int)System.Math.Round(Ns30[5]);
                            for (i2 = 1; i2 <= loopTo34; i2++)
                            {
                                C2i = C2i + 1;
                                C5i = C5i + 1;
                                CB1[C5i, 1] = C2i;
                                CB1[C5i, 2] = 1;
                                CB1[C5i, 3] = 1.33;
                                C5i = C5i + 1;
                                CB1[C5i, 1] = C2i;
                                CB1[C5i, 2] = 5;
                                CB1[C5i, 3] = 0.67;
                                C5i = C5i + 1;
                                CB1[C5i, 1] = C2i;
                                CB1[C5i, 2] = Cs[3, i1];
                                CB1[C5i, 3] = 1.33;
                                C5i = C5i + 1;
                                CB1[C5i, 1] = C2i;
                                CB1[C5i, 2] = Cs[5, i2];
                                CB1[C5i, 3] = 1.33;
                            }
                        }
                    }
                }
            }

            // neige en 1 et en 3 sans neige accumulée
            int loopTo35 = (int)System.Math.Round(Ns30[3]);
            // Row 3 × row 5 with no Casneige row and no NeigeAccu branch: case 1 at 1.33 and both
            // Cs picks at 1.42. Example: Ns30[3] = 1 and Ns30[5] = 3 add 3 combinations and 9
            // rows.
            for (i1 = 1; i1 <= loopTo35; i1++)
            {
                int loopTo36 = (int)System.Math.Round(Ns30[5]);
                for (i2 = 1; i2 <= loopTo36; i2++)
                {
                    C2i = C2i + 1;
                    C5i = C5i + 1;
                    CB1[C5i, 1] = C2i;
                    CB1[C5i, 2] = 1;
                    CB1[C5i, 3] = 1.33;
                    C5i = C5i + 1;
                    CB1[C5i, 1] = C2i;
                    CB1[C5i, 2] = Cs[3, i1];
                    CB1[C5i, 3] = 1.42;
                    C5i = C5i + 1;
                    CB1[C5i, 1] = C2i;
                    CB1[C5i, 2] = Cs[5, i2];
                    CB1[C5i, 3] = 1.42;
                }
            }

            // Généralisation du coefficient de cas de charge NS [trames 1 à Ns30(3)]
            int loopTo37 = (int)System.Math.Round(Ns30[3]);
            // Row 3 × row 5 with case 1 at 1.0, Casneige at 0.5 * Cext, Cs[3, i1] at 1.75 and
            // Cs[5, i2] at 1.0. As in the row 4 version, only the row 3 pick gets 1.75.
            for (i1 = 1; i1 <= loopTo37; i1++)
            {
                // Généralisation du coefficient de cas de charge deux [trames 1 à Ns30(5)]
                int loopTo38 = (int)System.Math.Round(Ns30[5]);
                for (i2 = 1; i2 <= loopTo38; i2++)
                {
                    // neige drifée en 1 et en 2
                    C2i = C2i + 1;
                    C5i = C5i + 1;
                    CB1[C5i, 1] = C2i;
                    CB1[C5i, 2] = 1;
                    CB1[C5i, 3] = 1f;
                    C5i = C5i + 1;
                    CB1[C5i, 1] = C2i;
                    CB1[C5i, 2] = Casneige;
                    CB1[C5i, 3] = 0.5 * Cext;
                    C5i = C5i + 1;
                    CB1[C5i, 1] = C2i;
                    CB1[C5i, 2] = Cs[3, i1];
                    CB1[C5i, 3] = 1.75;
                    C5i = C5i + 1;
                    CB1[C5i, 1] = C2i;
                    CB1[C5i, 2] = Cs[5, i2];
                    CB1[C5i, 3] = 1d;
                }

                // vent venant du sol en 1 et neige drifée en 2
                if (NeigeAccu == 3)
                {
                    int loopTo39 = (int)System.Math.Round(Ns30[5]);
                    // Case 3 takes the place of Casneige for the current i1. Factors are
                    // unchanged.
                    for (i2 = 1; i2 <= loopTo39; i2++)
                    {
                        C2i = C2i + 1;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = 1;
                        CB1[C5i, 3] = 1f;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = 3;
                        CB1[C5i, 3] = 0.5 * Cext;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = Cs[3, i1];
                        CB1[C5i, 3] = 1.75;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = Cs[5, i2];
                        CB1[C5i, 3] = 1d;
                    }

                    // Case 4 copy, written when Cs[2, 3] is nonzero.
                    if (Cs[2, 3] != 0d)
                    {
                        int loopTo40 = (int)System.Math.Round(Ns30[5]);
                        for (i2 = 1; i2 <= loopTo40; i2++)
                        {
                            C2i = C2i + 1;
                            C5i = C5i + 1;
                            CB1[C5i, 1] = C2i;
                            CB1[C5i, 2] = 1;
                            CB1[C5i, 3] = 1f;
                            C5i = C5i + 1;
                            CB1[C5i, 1] = C2i;
                            CB1[C5i, 2] = 4;
                            CB1[C5i, 3] = 0.5 * Cext;
                            C5i = C5i + 1;
                            CB1[C5i, 1] = C2i;
                            CB1[C5i, 2] = Cs[3, i1];
                            CB1[C5i, 3] = 1.75;
                            C5i = C5i + 1;
                            CB1[C5i, 1] = C2i;
                            CB1[C5i, 2] = Cs[5, i2];
                            CB1[C5i, 3] = 1d;
                        }

                        // Case 5 copy, written when Cs[2, 4] is nonzero in addition to Cs[2, 3].
                        if (Cs[2, 4] != 0d)
                        {
                            int loopTo41 = (int)System.Math.Round(Ns30[5]);
                            for (i2 = 1; i2 <= loopTo41; i2++)
                            {
                                C2i = C2i + 1;
                                C5i = C5i + 1;
                                CB1[C5i, 1] = C2i;
                                CB1[C5i, 2] = 1;
                                CB1[C5i, 3] = 1f;
                                C5i = C5i + 1;
                                CB1[C5i, 1] = C2i;
                                CB1[C5i, 2] = 5;
                                CB1[C5i, 3] = 0.5 * Cext;
                                C5i = C5i + 1;
                                CB1[C5i, 1] = C2i;
                                CB1[C5i, 2] = Cs[3, i1];
                                CB1[C5i, 3] = 1.75;
                                C5i = C5i + 1;
                                CB1[C5i, 1] = C2i;
                                CB1[C5i, 2] = Cs[5, i2];
                                CB1[C5i, 3] = 1d;
                            }
                        }
                    }
                }
            }

            // Généralisation du coefficient de cas de charge NS [trames 1 à Ns30(4)]
            int loopTo42 = (int)System.Math.Round(Ns30[4]);
            // Row 4 × row 5, with i1 now indexing row 4 of Cs, not row 3. All four rows, Casneige
            // included, carry 1.33. Example: Ns30[4] = 2 and Ns30[5] = 3 give 6 combinations and
            // 24 rows before any NeigeAccu copies.
            for (i1 = 1; i1 <= loopTo42; i1++)
            {
                // Généralisation du coefficient de cas de charge deux [trames 1 à Ns30(5)]
                int loopTo43 = (int)System.Math.Round(Ns30[5]);
                for (i2 = 1; i2 <= loopTo43; i2++)
                {
                    // neige uniforme en 2 et en 3
                    C2i = C2i + 1;
                    C5i = C5i + 1;
                    CB1[C5i, 1] = C2i;
                    CB1[C5i, 2] = 1;
                    CB1[C5i, 3] = 1.33;
                    C5i = C5i + 1;
                    CB1[C5i, 1] = C2i;
                    CB1[C5i, 2] = Casneige;
                    CB1[C5i, 3] = 1.33;
                    C5i = C5i + 1;
                    CB1[C5i, 1] = C2i;
                    CB1[C5i, 2] = Cs[4, i1];
                    CB1[C5i, 3] = 1.33;
                    C5i = C5i + 1;
                    CB1[C5i, 1] = C2i;
                    CB1[C5i, 2] = Cs[5, i2];
                    CB1[C5i, 3] = 1.33;
                }

                // vent venant du sol en 2 et en 3
                if (NeigeAccu == 3)
                {
                    int loopTo44 = (int)System.Math.Round(Ns30[5]);
                    // Case 3 version for the current row 4 index. Every row keeps factor 1.33.
                    for (i2 = 1; i2 <= loopTo44; i2++)
                    {
                        C2i = C2i + 1;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = 1;
                        CB1[C5i, 3] = 1.33;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = 3;
                        CB1[C5i, 3] = 1.33;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = Cs[4, i1];
                        CB1[C5i, 3] = 1.33;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = Cs[5, i2];
                        CB1[C5i, 3] = 1.33;
                    }

                    // Case 4 copy, written when Cs[2, 3] is nonzero.
                    if (Cs[2, 3] != 0d)
                    {
                        int loopTo45 = (int)System.Math.Round(Ns30[5]);
                        for (i2 = 1; i2 <= loopTo45; i2++)
                        {
                            C2i = C2i + 1;
                            C5i = C5i + 1;
                            CB1[C5i, 1] = C2i;
                            CB1[C5i, 2] = 1;
                            CB1[C5i, 3] = 1.33;
                            C5i = C5i + 1;
                            CB1[C5i, 1] = C2i;
                            CB1[C5i, 2] = 4;
                            CB1[C5i, 3] = 1.33;
                            C5i = C5i + 1;
                            CB1[C5i, 1] = C2i;
                            CB1[C5i, 2] = Cs[4, i1];
                            CB1[C5i, 3] = 1.33;
                            C5i = C5i + 1;
                            CB1[C5i, 1] = C2i;
                            CB1[C5i, 2] = Cs[5, i2];
                            CB1[C5i, 3] = 1.33;
                        }

                        // Case 5 copy, written when Cs[2, 4] is also nonzero.
                        if (Cs[2, 4] != 0d)
                        {
                            int loopTo46 = (int)System.Math.Round(Ns30[5]);
                            for (i2 = 1; i2 <= loopTo46; i2++)
                            {
                                C2i = C2i + 1;
                                C5i = C5i + 1;
                                CB1[C5i, 1] = C2i;
                                CB1[C5i, 2] = 1;
                                CB1[C5i, 3] = 1.33;
                                C5i = C5i + 1;
                                CB1[C5i, 1] = C2i;
                                CB1[C5i, 2] = 5;
                                CB1[C5i, 3] = 1.33;
                                C5i = C5i + 1;
                                CB1[C5i, 1] = C2i;
                                CB1[C5i, 2] = Cs[4, i1];
                                CB1[C5i, 3] = 1.33;
                                C5i = C5i + 1;
                                CB1[C5i, 1] = C2i;
                                CB1[C5i, 2] = Cs[5, i2];
                                CB1[C5i, 3] = 1.33;
                            }
                        }
                    }
                }
            }

            // généralisation du coefficient de cas de charge NS [trames 1 à Ns30(3)]
            int loopTo47 = (int)System.Math.Round(Ns30[3]);
            // Triple nesting over rows 3, 4 and 5. The plain loop adds Ns30[3] × Ns30[4] × Ns30[5]
            // combinations of five rows each; e.g. 2 × 3 × 2 gives 12 combinations and 60 rows.
            // The NeigeAccu copies sit inside the i2 loop, so each (i1, i2) pair gets its Casneige
            // run followed by its case 3, 4 and 5 runs.
            for (i1 = 1; i1 <= loopTo47; i1++)
            {
                // généralisation du coefficient de cas de charge deux [trames 1 à Ns30(4)]
                int loopTo48 = (int)System.Math.Round(Ns30[4]);
                for (i2 = 1; i2 <= loopTo48; i2++)
                {
                    // généralisation du coefficient de cas de charge trois [trames 1 à Ns30(5)]
                    int loopTo49 = (int)System.Math.Round(Ns30[5]);
                    for (i3 = 1; i3 <= loopTo49; i3++)
                    {
                        // neige uniforme en 3
                        C2i = C2i + 1;
                        // Five rows: case 1 at 1.33, Casneige at 0.67, and the three Cs picks at
                        // 1.33 each.
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = 1;
                        CB1[C5i, 3] = 1.33;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = Casneige;
                        CB1[C5i, 3] = 0.67;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = Cs[3, i1];
                        CB1[C5i, 3] = 1.33;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = Cs[4, i2];
                        CB1[C5i, 3] = 1.33;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = Cs[5, i3];
                        CB1[C5i, 3] = 1.33;
                    }

                    // vent venant du sol en 1 et en 2 et en 3
                    if (NeigeAccu == 3)
                    {
                        int loopTo50 = (int)System.Math.Round(Ns30[5]);
                        // Case 3 version for the current (i1, i2) pair, looping i3 over row 5. The
                        // factors match the plain run.
                        for (i3 = 1; i3 <= loopTo50; i3++)
                        {
                            C2i = C2i + 1;
                            C5i = C5i + 1;
                            CB1[C5i, 1] = C2i;
                            CB1[C5i, 2] = 1;
                            CB1[C5i, 3] = 1.33;
                            C5i = C5i + 1;
                            CB1[C5i, 1] = C2i;
                            CB1[C5i, 2] = 3;
                            CB1[C5i, 3] = 0.67;
                            C5i = C5i + 1;
                            CB1[C5i, 1] = C2i;
                            CB1[C5i, 2] = Cs[3, i1];
                            CB1[C5i, 3] = 1.33;
                            C5i = C5i + 1;
                            CB1[C5i, 1] = C2i;
                            CB1[C5i, 2] = Cs[4, i2];
                            CB1[C5i, 3] = 1.33;
                            C5i = C5i + 1;
                            CB1[C5i, 1] = C2i;
                            CB1[C5i, 2] = Cs[5, i3];
                            CB1[C5i, 3] = 1.33;
                        }

                        // Case 4 copy, gated on Cs[2, 3] being nonzero.
                        if (Cs[2, 3] != 0d)
                        {
                            int loopTo51 = (int)System.Math.Round(Ns30[5]);
                            for (i3 = 1; i3 <= loopTo51; i3++)
                            {
                                C2i = C2i + 1;
                                C5i = C5i + 1;
                                CB1[C5i, 1] = C2i;
                                CB1[C5i, 2] = 1;
                                CB1[C5i, 3] = 1.33;
                                C5i = C5i + 1;
                                CB1[C5i, 1] = C2i;
                                CB1[C5i, 2] = 4;
                                CB1[C5i, 3] = 0.67;
                                C5i = C5i + 1;
                                CB1[C5i, 1] = C2i;
                                CB1[C5i, 2] = Cs[3, i1];
                                CB1[C5i, 3] = 1.33;
                                C5i = C5i + 1;
                                CB1[C5i, 1] = C2i;
                                CB1[C5i, 2] = Cs[4, i2];
                                CB1[C5i, 3] = 1.33;
                                C5i = C5i + 1;
                                CB1[C5i, 1] = C2i;
                                CB1[C5i, 2] = Cs[5, i3];
                                CB1[C5i, 3] = 1.33;
                            }

                            // Case 5 copy, gated on Cs[2, 4] as well.
                            if (Cs[2, 4] != 0d)
                            {
                                int loopTo52 = (int)System.Math.Round(Ns30[5]);
                                for (i3 = 1; i3 <= loopTo52; i3++)
                                {
                                    C2i = C2i + 1;
                                    C5i = C5i + 1;
                                    CB1[C5i, 1] = C2i;
                                    CB1[C5i, 2] = 1;
                                    CB1[C5i, 3] = 1.33;
                                    C5i = C5i + 1;
                                    CB1[C5i, 1] = C2i;
                                    CB1[C5i, 2] = 5;
                                    CB1[C5i, 3] = 0.67;
                                    C5i = C5i + 1;
                                    CB1[C5i, 1] = C2i;
                                    CB1[C5i, 2] = Cs[3, i1];
                                    CB1[C5i, 3] = 1.33;
                                    C5i = C5i + 1;
                                    CB1[C5i, 1] = C2i;
                                    CB1[C5i, 2] = Cs[4, i2];
                                    CB1[C5i, 3] = 1.33;
                                    C5i = C5i + 1;
                                    CB1[C5i, 1] = C2i;
                                    CB1[C5i, 2] = Cs[5, i3];
                                    CB1[C5i, 3] = 1.33;
                                }
                            }
                        }
                    }
                }
            }

            // généralisation du coefficient de cas de charge NS [trames de 1 a Ns30(3)]
            int loopTo53 = (int)System.Math.Round(Ns30[3]);
            // Triple product with four rows and no Casneige row: case 1 at 1.0, Cs[3, i1] at 1.75,
            // Cs[4, i2] and Cs[5, i3] at 1.0. This block has no NeigeAccu branch. Example: 2 × 2 ×
            // 2 gives 8 combinations and 32 rows.
            for (i1 = 1; i1 <= loopTo53; i1++)
            {
                int loopTo54 = (int)System.Math.Round(Ns30[4]);
                for (i2 = 1; i2 <= loopTo54; i2++)
                {
                    int loopTo55 = (int)System.Math.Round(Ns30[5]);
                    for (i3 = 1; i3 <= loopTo55; i3++)
                    {
                        // neige drifée en 1 et neige uniforme en 2 et en 3
                        C2i = C2i + 1;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = 1;
                        CB1[C5i, 3] = 1f;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = Cs[3, i1];
                        CB1[C5i, 3] = 1.75;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = Cs[4, i2];
                        CB1[C5i, 3] = 1d;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = Cs[5, i3];
                        CB1[C5i, 3] = 1d;
                    }
                }
            }

            // généralisation du coefficient de cas de charge NS [trames 1 à Ns30(3)]
            int loopTo56 = (int)System.Math.Round(Ns30[3]);
            // Last block: the previous pattern plus a Casneige row at 0.5 * Cext, five rows per
            // combination. After it the method ends with C2i and C5i at their last used values.
            // i1, i2 and i3 stay as the last loops left them.
            for (i1 = 1; i1 <= loopTo56; i1++)
            {
                int loopTo57 = (int)System.Math.Round(Ns30[4]);
                for (i2 = 1; i2 <= loopTo57; i2++)
                {
                    int loopTo58 = (int)System.Math.Round(Ns30[5]);
                    for (i3 = 1; i3 <= loopTo58; i3++)
                    {
                        // neige drifée en 1 et en 2 et en 3
                        C2i = C2i + 1;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = 1;
                        CB1[C5i, 3] = 1f;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = Casneige;
                        CB1[C5i, 3] = 0.5 * Cext;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = Cs[3, i1];
                        CB1[C5i, 3] = 1.75;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = Cs[4, i2];
                        CB1[C5i, 3] = 1d;
                        C5i = C5i + 1;
                        CB1[C5i, 1] = C2i;
                        CB1[C5i, 2] = Cs[5, i3];
                        CB1[C5i, 3] = 1d;
                    }

                    // vent venant du sol en 1 et neige drifée en 2 et neige drifée en 3
                    if (NeigeAccu == 3)
                    {
                        // Case 3 takes the place of Casneige for the current (i1, i2) pair.
                        // Factors stay 1.0, 0.5 * Cext, 1.75, 1.0 and 1.0.
                        int loopTo59 = (int)System.Math.Round(Ns30[5]);
                        for (i3 = 1; i3 <= loopTo59; i3++)
                        {
                            C2i = C2i + 1;
                            C5i = C5i + 1;
                            CB1[C5i, 1] = C2i;
                            CB1[C5i, 2] = 1;
                            CB1[C5i, 3] = 1f;
                            C5i = C5i + 1;
                            CB1[C5i, 1] = C2i;
                            CB1[C5i, 2] = 3;
                            CB1[C5i, 3] = 0.5 * Cext;
                            C5i = C5i + 1;
                            CB1[C5i, 1] = C2i;
                            CB1[C5i, 2] = Cs[3, i1];
                            CB1[C5i, 3] = 1.75;
                            C5i = C5i + 1;
                            CB1[C5i, 1] = C2i;
                            CB1[C5i, 2] = Cs[4, i2];
                            CB1[C5i, 3] = 1d;
                            C5i = C5i + 1;
                            CB1[C5i, 1] = C2i;
                            CB1[C5i, 2] = Cs[5, i3];
                            CB1[C5i, 3] = 1d;
                        }

                        // Case 4 copy, written when Cs[2, 3] is nonzero.
                        if (Cs[2, 3] != 0d)
                        {
                            int loopTo60 = (int)System.Math.Round(Ns30[5]);
                            for (i3 = 1; i3 <= loopTo60; i3++)
                            {
                                C2i = C2i + 1;
                                C5i = C5i + 1;
                                CB1[C5i, 1] = C2i;
                                CB1[C5i, 2] = 1;
                                CB1[C5i, 3] = 1f;
                                C5i = C5i + 1;
                                CB1[C5i, 1] = C2i;
                                CB1[C5i, 2] = 4;
                                CB1[C5i, 3] = 0.5 * Cext;
                                C5i = C5i + 1;
                                CB1[C5i, 1] = C2i;
                                CB1[C5i, 2] = Cs[3, i1];
                                CB1[C5i, 3] = 1.75;
                                C5i = C5i + 1;
                                CB1[C5i, 1] = C2i;
                                CB1[C5i, 2] = Cs[4, i2];
                                CB1[C5i, 3] = 1d;
                                C5i = C5i + 1;
                                CB1[C5i, 1] = C2i;
                                CB1[C5i, 2] = Cs[5, i3];
                                CB1[C5i, 3] = 1d;
                            }

                            // Case 5 copy, written when Cs[2, 4] is nonzero as well. These are the
                            // last rows this method can add.
                            if (Cs[2, 4] != 0d)
                            {
                                int loopTo61 = (int)System.Math.Round(Ns30[5]);
                                for (i3 = 1; i3 <= loopTo61; i3++)
                                {
                                    C2i = C2i + 1;
                                    C5i = C5i + 1;
                                    CB1[C5i, 1] = C2i;
                                    CB1[C5i, 2] = 1;
                                    CB1[C5i, 3] = 1f;
                                    C5i = C5i + 1;
                                    CB1[C5i, 1] = C2i;
                                    CB1[C5i, 2] = 5;
                                    CB1[C5i, 3] = 0.5 * Cext;
                                    C5i = C5i + 1;
                                    CB1[C5i, 1] = C2i;
                                    CB1[C5i, 2] = Cs[3, i1];
                                    CB1[C5i, 3] = 1.75;
                                    C5i = C5i + 1;
                                    CB1[C5i, 1] = C2i;
                                    CB1[C5i, 2] = Cs[4, i2];
                                    CB1[C5i, 3] = 1d;
                                    C5i = C5i + 1;
                                    CB1[C5i, 1] = C2i;
                                    CB1[C5i, 2] = Cs[5, i3];
                                    CB1[C5i, 3] = 1d;
                                }
                            }
                        }
                    }
                }
            }
        }
    }
}
