/*
 * Splits, trims and notches records stored as rows of the shared Tol table. In each row, columns
 * 10–21 hold four corners as x, y, z triples: corner 1 in 10–12, corner 2 in 13–15, corner 3 in
 * 16–18 and corner 4 in 19–21. Columns 22–39 hold six outline points used for cuts. jointapres and
 * incruste split a row into overlapping rows appended after TOL1, using projincruste to place
 * points on edges corner 1–2 and corner 4–3, and travouv splits a row around an opening read from
 * O3d. decoupetoles and crenetoles intersect the line Cr1–Cr2 with a row's edges and move points
 * to those intersections, while racctoles2 sets one end of a row directly. Everything passes
 * through form fields rather than parameters: callers set Nepu, Nq or Nqto1 and the inputs first,
 * and the geometry helpers return results in Xx, Yy, Zz and Trouve.
 */
#pragma warning disable 1591
#pragma warning disable 419

namespace DravaVia
{
    using System;
    using System.Windows.Forms;
    using Microsoft.VisualBasic;

    public partial class Form1 : Form
    {
        /// <summary>
        /// Whole-number coordinate that racctoles2 writes into one end of row Nqto1; being an int,
        /// it can only place that end on whole units.
        /// </summary>
        private int Rtole;
        /// <summary>
        /// A value of 1 makes racctoles2 move corners 1 and 4; any other value moves corners 2 and
        /// 3.
        /// </summary>
        private int Rtolesens;
        /// <summary>
        /// In crenetoles, 1 or 2 act on the z of type 1 rows and 3 or 4 on the x or y of type 2
        /// rows; any other value leaves the row unchanged.
        /// </summary>
        private int SensCrene;
        /// <summary>
        /// Values 1 to 4 pick which pair of outline points decoupetoles replaces; any other value
        /// writes nothing.
        /// </summary>
        private int SensDec;
        /// <summary>
        /// Intersection of the cut line with the outline line from point 4 (columns 31–33) to point
        /// 6 (columns 37–39).
        /// </summary>
        private double T39x;
        private double T39y;
        private double T39z;
        /// <summary>
        /// Margin that crenetoles adds beyond the higher intersection, or subtracts below the lower
        /// one.
        /// </summary>
        private double Lcrene;
        /// <summary>
        /// Cr1 and Cr2 are the two points of the cut line used by decoupetoles and crenetoles.
        /// </summary>
        private double Cr1x;
        private double Cr1y;
        private double Cr1z;
        private double Cr2x;
        private double Cr2y;
        private double Cr2z;
        /// <summary>
        /// The coordinate where travouv makes the original row end (OuG) and the copied row start
        /// (OuD), read from O3d row Nqouv.
        /// </summary>
        private double OuG;
        private double OuD;
        /// <summary>
        /// Xt1 is projected by jointapres and incruste; Xt2 only by incruste.
        /// </summary>
        private double Xt1;
        private double Yt1;
        private double Zt1;
        private double Xt2;
        private double Yt2;
        private double Zt2;
        /// <summary>
        /// DepH is how far a piece extends past a split point; Recou is the total overlap, so the
        /// following piece starts Recou − DepH before that point.
        /// </summary>
        private double DepH;
        private double Recou;
        /// <summary>
        /// Xt11 and Xt22 are the projections of Xt1 and Xt2 onto edge corner 1–2; Xt14 and Xt23 are
        /// their projections onto edge corner 4–3.
        /// </summary>
        private double Xt11;
        private double Yt11;
        private double Zt11;
        private double Xt22;
        private double Yt22;
        private double Zt22;
        private double Xt14;
        private double Yt14;
        private double Zt14;
        private double Xt23;
        private double Yt23;
        private double Zt23;
        /// <summary>
        /// Dh and Db are DepH and Recou − DepH laid along the unit direction from corner 1 to
        /// corner 2, and are applied to both edges.
        /// </summary>
        private double Dhx;
        private double Dhy;
        private double Dhz;
        private double Dbx;
        private double Dby;
        private double Dbz;

        /// <summary>
        /// Splits row Nepu at Xt1 into two overlapping rows. The original row ends DepH past the
        /// projections of Xt1, and a new row added at TOL1 starts Recou − DepH before them while
        /// keeping the original corners 2 and 3. Assumes corners 1 and 2 differ, since their
        /// distance L is a divisor.
        /// </summary>
        private void jointapres()
        {
            x1 = Tol[Nepu, 10];
            y1 = Tol[Nepu, 11];
            z1 = Tol[Nepu, 12];
            x2 = Tol[Nepu, 13];
            y2 = Tol[Nepu, 14];
            z2 = Tol[Nepu, 15];
            x = Xt1;
            y = Yt1;
            z = Zt1;
            projincruste();
            Xt11 = Xx;
            Yt11 = Yy;
            Zt11 = Zz;
            x1 = Tol[Nepu, 19];
            y1 = Tol[Nepu, 20];
            z1 = Tol[Nepu, 21];
            x2 = Tol[Nepu, 16];
            y2 = Tol[Nepu, 17];
            z2 = Tol[Nepu, 18];
            x = Xt1;
            y = Yt1;
            z = Zt1;
            projincruste();
            Xt14 = Xx;
            Yt14 = Yy;
            Zt14 = Zz;
            // Dividing by L turns edge 1→2 into a unit direction: an edge from (0,0,0) to
            // (1000,0,0) with DepH 20 and Recou 50 gives Dh (20,0,0) and Db (30,0,0), so the two
            // pieces overlap by 50.
            L = Math.Sqrt(Math.Pow(Tol[Nepu, 13] - Tol[Nepu, 10], 2.0) + Math.Pow(Tol[Nepu, 14] - Tol[Nepu, 11], 2.0) + Math.Pow(Tol[Nepu, 15] - Tol[Nepu, 12], 2.0));
            Dhx = ((Tol[Nepu, 13] - Tol[Nepu, 10]) * DepH) / L;
            Dhy = ((Tol[Nepu, 14] - Tol[Nepu, 11]) * DepH) / L;
            Dhz = ((Tol[Nepu, 15] - Tol[Nepu, 12]) * DepH) / L;
            Dbx = ((Tol[Nepu, 13] - Tol[Nepu, 10]) * (Recou - DepH)) / L;
            Dby = ((Tol[Nepu, 14] - Tol[Nepu, 11]) * (Recou - DepH)) / L;
            Dbz = ((Tol[Nepu, 15] - Tol[Nepu, 12]) * (Recou - DepH)) / L;
            // Columns 7, 8 and 22–39 are cleared before the copy, so both rows carry 0 in column
            // 7, and decoupetoles will call initialisedecoupes again for either of them.
            Tol[Nepu, 7] = 0.0;
            Tol[Nepu, 8] = 0.0;
            i = 22;
            do
            {
                Tol[Nepu, i] = 0.0;
                i = checked(i + 1);
            } while (i <= 0x27);
            // TOL1 is advanced to the next free row, and then columns 1–70 of Nepu are copied into
            // it.
            TOL1 = checked(TOL1 + 1);
            i = 1;
            do
            {
                Tol[TOL1, i] = Tol[Nepu, i];
                i = checked(i + 1);
            } while (i <= 70);
            // The new row starts Db before the projections on both edges, while its corners 2 and
            // 3 stay those copied from the original.
            Tol[TOL1, 10] = Xt11 - Dbx;
            Tol[TOL1, 11] = Yt11 - Dby;
            Tol[TOL1, 12] = Zt11 - Dbz;
            Tol[TOL1, 13] = Tol[Nepu, 13];
            Tol[TOL1, 14] = Tol[Nepu, 14];
            Tol[TOL1, 15] = Tol[Nepu, 15];
            Tol[TOL1, 0x10] = Tol[Nepu, 0x10];
            Tol[TOL1, 0x11] = Tol[Nepu, 0x11];
            Tol[TOL1, 0x12] = Tol[Nepu, 0x12];
            Tol[TOL1, 0x13] = Xt14 - Dbx;
            Tol[TOL1, 20] = Yt14 - Dby;
            Tol[TOL1, 0x15] = Zt14 - Dbz;
            // The original is shortened only after the copy; doing it earlier would give the new
            // row the shortened end instead of the original far end.
            Tol[Nepu, 13] = Xt11 + Dhx;
            Tol[Nepu, 14] = Yt11 + Dhy;
            Tol[Nepu, 15] = Zt11 + Dhz;
            Tol[Nepu, 0x10] = Xt14 + Dhx;
            Tol[Nepu, 0x11] = Yt14 + Dhy;
            Tol[Nepu, 0x12] = Zt14 + Dhz;
        }

        /// <summary>
        /// Cuts row Nepu at Xt1 and Xt2 into three overlapping rows, but only when column 4 is 1 or
        /// 2. The original keeps its start and ends DepH past the Xt1 projections. A first new row
        /// runs from Recou − DepH before the Xt1 projections to DepH past the Xt2 projections. A
        /// second new row runs from Recou − DepH before the Xt2 projections to the original far
        /// end.
        /// </summary>
        private void incruste()
        {
            if ((Tol[Nepu, 4] == 1.0) | (Tol[Nepu, 4] == 2.0))
            {
                x1 = Tol[Nepu, 10];
                y1 = Tol[Nepu, 11];
                z1 = Tol[Nepu, 12];
                x2 = Tol[Nepu, 13];
                y2 = Tol[Nepu, 14];
                z2 = Tol[Nepu, 15];
                x = Xt1;
                y = Yt1;
                z = Zt1;
                projincruste();
                Xt11 = Xx;
                Yt11 = Yy;
                Zt11 = Zz;
                x1 = Tol[Nepu, 10];
                y1 = Tol[Nepu, 11];
                z1 = Tol[Nepu, 12];
                x2 = Tol[Nepu, 13];
                y2 = Tol[Nepu, 14];
                z2 = Tol[Nepu, 15];
                x = Xt2;
                y = Yt2;
                z = Zt2;
                projincruste();
                Xt22 = Xx;
                Yt22 = Yy;
                Zt22 = Zz;
                x1 = Tol[Nepu, 19];
                y1 = Tol[Nepu, 20];
                z1 = Tol[Nepu, 21];
                x2 = Tol[Nepu, 0x10];
                y2 = Tol[Nepu, 0x11];
                z2 = Tol[Nepu, 0x12];
                x = Xt1;
                y = Yt1;
                z = Zt1;
                projincruste();
                Xt14 = Xx;
                Yt14 = Yy;
                Zt14 = Zz;
                x1 = Tol[Nepu, 19];
                y1 = Tol[Nepu, 20];
                z1 = Tol[Nepu, 21];
                x2 = Tol[Nepu, 0x10];
                y2 = Tol[Nepu, 0x11];
                z2 = Tol[Nepu, 0x12];
                x = Xt2;
                y = Yt2;
                z = Zt2;
                projincruste();
                Xt23 = Xx;
                Yt23 = Yy;
                Zt23 = Zz;
                // Each seam overlaps by Recou: with DepH 20 and Recou 50, the original ends 20
                // past Xt11 and the middle row starts 30 before it.
                L = Math.Sqrt(Math.Pow(Tol[Nepu, 13] - Tol[Nepu, 10], 2.0) + Math.Pow(Tol[Nepu, 14] - Tol[Nepu, 11], 2.0) + Math.Pow(Tol[Nepu, 15] - Tol[Nepu, 12], 2.0));
                Dhx = ((Tol[Nepu, 13] - Tol[Nepu, 10]) * DepH) / L;
                Dhy = ((Tol[Nepu, 14] - Tol[Nepu, 11]) * DepH) / L;
                Dhz = ((Tol[Nepu, 15] - Tol[Nepu, 12]) * DepH) / L;
                Dbx = ((Tol[Nepu, 13] - Tol[Nepu, 10]) * (Recou - DepH)) / L;
                Dby = ((Tol[Nepu, 14] - Tol[Nepu, 11]) * (Recou - DepH)) / L;
                Dbz = ((Tol[Nepu, 15] - Tol[Nepu, 12]) * (Recou - DepH)) / L;
                Tol[Nepu, 7] = 0.0;
                Tol[Nepu, 8] = 0.0;
                i = 22;
                do
                {
                    Tol[Nepu, i] = 0.0;
                    i = checked(i + 1);
                } while (i <= 0x27);
                TOL1 = checked(TOL1 + 1);
                i = 1;
                do
                {
                    Tol[TOL1, i] = Tol[Nepu, i];
                    i = checked(i + 1);
                } while (i <= 70);
                // Only the middle row gets 131 in column 6; the other two keep the value copied
                // from Nepu.
                Tol[TOL1, 6] = 131.0;
                Tol[TOL1, 10] = Xt11 - Dbx;
                Tol[TOL1, 11] = Yt11 - Dby;
                Tol[TOL1, 12] = Zt11 - Dbz;
                Tol[TOL1, 13] = Xt22 + Dhx;
                Tol[TOL1, 14] = Yt22 + Dhy;
                Tol[TOL1, 15] = Zt22 + Dhz;
                Tol[TOL1, 0x10] = Xt23 + Dhx;
                Tol[TOL1, 0x11] = Yt23 + Dhy;
                Tol[TOL1, 0x12] = Zt23 + Dhz;
                Tol[TOL1, 0x13] = Xt14 - Dbx;
                Tol[TOL1, 20] = Yt14 - Dby;
                Tol[TOL1, 0x15] = Zt14 - Dbz;
                // The third row is copied while Nepu still holds its original corners 2 and 3,
                // which it keeps as its far end.
                TOL1 = checked(TOL1 + 1);
                i = 1;
                do
                {
                    Tol[TOL1, i] = Tol[Nepu, i];
                    i = checked(i + 1);
                } while (i <= 70);
                Tol[TOL1, 10] = Xt22 - Dbx;
                Tol[TOL1, 11] = Yt22 - Dby;
                Tol[TOL1, 12] = Zt22 - Dbz;
                Tol[TOL1, 13] = Tol[Nepu, 13];
                Tol[TOL1, 14] = Tol[Nepu, 14];
                Tol[TOL1, 15] = Tol[Nepu, 15];
                Tol[TOL1, 0x10] = Tol[Nepu, 0x10];
                Tol[TOL1, 0x11] = Tol[Nepu, 0x11];
                Tol[TOL1, 0x12] = Tol[Nepu, 0x12];
                Tol[TOL1, 0x13] = Xt23 - Dbx;
                Tol[TOL1, 20] = Yt23 - Dby;
                Tol[TOL1, 0x15] = Zt23 - Dbz;
                // As in jointapres, the original is shortened last so that both copies saw its
                // unchanged end.
                Tol[Nepu, 13] = Xt11 + Dhx;
                Tol[Nepu, 14] = Yt11 + Dhy;
                Tol[Nepu, 15] = Zt11 + Dhz;
                Tol[Nepu, 0x10] = Xt14 + Dhx;
                Tol[Nepu, 0x11] = Yt14 + Dhy;
                Tol[Nepu, 0x12] = Zt14 + Dhz;
            }
        }

        /// <summary>
        /// Turns the point x, y, z into a point of the line x1–x2, which callers then read from Xx,
        /// Yy, Zz. Each pass calls Ht_triangle with the point as third vertex, then uses
        /// Triangle_3d to measure the angle A of the triangle formed by the point, that result and
        /// one endpoint of the line. When |A| rounds to 90.0 the loop ends; otherwise the endpoints
        /// are swapped and the pass repeats. The loop has no other exit, and x1 to z3 and the sos
        /// fields are overwritten.
        /// </summary>
        private void projincruste()
        {
            do
            {
                x3 = x;
                y3 = y;
                z3 = z;
                Ht_triangle();
                x1sos = x1;
                y1sos = y1;
                z1sos = z1;
                x2sos = x2;
                y2sos = y2;
                z2sos = z2;
                x1 = x3;
                y1 = y3;
                z1 = z3;
                x2 = Xx;
                y2 = Yy;
                z2 = Zz;
                // The first endpoint is the third vertex only if it differs from the result in all
                // three coordinates; if any coordinate matches, the second endpoint is used.
                if (!(x1sos == Xx) & !(y1sos == Yy) & !(z1sos == Zz))
                {
                    x3 = x1sos;
                    y3 = y1sos;
                    z3 = z1sos;
                }
                else
                {
                    x3 = x2sos;
                    y3 = y2sos;
                    z3 = z2sos;
                }
                Triangle_3d();
                A = Math.Abs(A);
                // Rounding to one decimal makes 89.96 count as a right angle, while 89.94 becomes
                // 89.9 and triggers another pass.
                if (Math.Round(A, 1) == 90.0)
                {
                    break;
                }
                // The endpoints are swapped so the next pass runs Ht_triangle on the reversed
                // line.
                x1 = x2sos;
                y1 = y2sos;
                z1 = z2sos;
                x2 = x1sos;
                y2 = y1sos;
                z2 = z1sos;
            }
            while (true);
        }

        /// <summary>
        /// Handles an opening that crosses row Nepu, branching on Bd[NOcalepi, 2]. Type 1 rows
        /// (column 4) go to travouv1. A type 2 row is split into the original and a copy at TOL1:
        /// the original ends at OuG and the copy starts at OuD, and only x (case 1) or y (case 2)
        /// of the moved corners changes. Case 3 proceeds only when Pgp1 and Pgp2 agree in x and y.
        /// Otherwise, and for type 2 rows in case 3, it only shows a message.
        /// </summary>
        private void travouv()
        {
            if (Bd[NOcalepi, 2] == 1.0)
            {
                if (Tol[Nepu, 4] == 1.0)
                {
                    travouv1();
                }
                if (Tol[Nepu, 4] == 2.0)
                {
                    // O3d columns 1 and 7 supply the x values where the original ends and the copy
                    // starts.
                    OuG = O3d[Nqouv, 1];
                    OuD = O3d[Nqouv, 7];
                    TOL1 = checked(TOL1 + 1);
                    i = 1;
                    do
                    {
                        Tol[TOL1, i] = Tol[Nepu, i];
                        i = checked(i + 1);
                    } while (i <= 70);
                    // The original keeps corners 1 and 4 and gets OuG as the x of corners 2 and 3.
                    // The copy keeps corners 2 and 3 and gets OuD as the x of corners 1 and 4.
                    // Column 7 is cleared on both.
                    Tol[Nepu, 7] = 0.0;
                    Tol[Nepu, 13] = OuG;
                    Tol[Nepu, 0x10] = OuG;
                    Tol[TOL1, 7] = 0.0;
                    Tol[TOL1, 10] = OuD;
                    Tol[TOL1, 0x13] = OuD;
                    // effacetoles works on row Nq, so Nq is pointed at each row in turn and is
                    // left equal to Nepu.
                    Nq = TOL1;
                    effacetoles();
                    Nq = Nepu;
                    effacetoles();
                }
            }
            if (Bd[NOcalepi, 2] == 2.0)
            {
                if (Tol[Nepu, 4] == 1.0)
                {
                    travouv1();
                }
                if (Tol[Nepu, 4] == 2.0)
                {
                    // Case 2 does the same in y, using O3d columns 2 and 8 and corner columns 14,
                    // 17, 11 and 20.
                    OuG = O3d[Nqouv, 2];
                    OuD = O3d[Nqouv, 8];
                    TOL1 = checked(TOL1 + 1);
                    i = 1;
                    do
                    {
                        Tol[TOL1, i] = Tol[Nepu, i];
                        i = checked(i + 1);
                    } while (i <= 70);
                    Tol[Nepu, 7] = 0.0;
                    Tol[Nepu, 14] = OuG;
                    Tol[Nepu, 0x11] = OuG;
                    Tol[TOL1, 7] = 0.0;
                    Tol[TOL1, 11] = OuD;
                    Tol[TOL1, 20] = OuD;
                    Nq = TOL1;
                    effacetoles();
                    Nq = Nepu;
                    effacetoles();
                }
            }
            if (Bd[NOcalepi, 2] == 3.0)
            {
                // The test compares to one decimal, so (10.04, 5) and (9.96, 5) both round to
                // (10.0, 5.0) and pass.
                if ((Math.Round(Pgp1x, 1) == Math.Round(Pgp2x, 1)) & (Math.Round(Pgp1y, 1) == Math.Round(Pgp2y, 1)))
                {
                    if (Tol[Nepu, 4] == 1.0)
                    {
                        travouv1();
                    }
                    if (Tol[Nepu, 4] == 2.0)
                    {
                        Interaction.MsgBox("Pas encore de traversée sur les plateaux des faces verticales biaises !", MsgBoxStyle.OkOnly, "Dorvivel");
                    }
                }
                else
                {
                    Interaction.MsgBox("Pas encore de traversée d'ouvertures sur les versants !", MsgBoxStyle.OkOnly, "Dorvivel");
                }
            }
        }

        /// <summary>
        /// Trims the outline of row Nq along the cut line Cr1–Cr2. Columns 22–39 are read as six
        /// points, P1 to P6, three columns each. The cut line is intersected with the lines P6–P1,
        /// P3–P4, P1–P3 and P4–P6, giving T36 to T39. Then two of P1, P3, P4 and P6 are replaced,
        /// depending on SensDec and the type in column 4. Setting column 7 to 1 makes later calls
        /// trim the already trimmed outline rather than calling initialisedecoupes.
        /// </summary>
        private void decoupetoles()
        {
            // A row whose column 7 is 0 first has its outline set up by initialisedecoupes, which
            // receives the row through Nqto.
            if (Tol[Nq, 7] == 0.0)
            {
                Nqto = Nq;
                initialisedecoupes();
            }
            // The cut line stays in x1 to z2 for all four intersections; only x3 to z4 change
            // between them.
            x1 = Cr1x;
            y1 = Cr1y;
            z1 = Cr1z;
            x1sos = x1;
            y1sos = y1;
            z1sos = z1;
            x2 = Cr2x;
            y2 = Cr2y;
            z2 = Cr2z;
            x3 = Tol[Nq, 0x25];
            y3 = Tol[Nq, 0x26];
            z3 = Tol[Nq, 0x27];
            x4 = Tol[Nq, 0x16];
            y4 = Tol[Nq, 0x17];
            z4 = Tol[Nq, 0x18];
            // Interlignes_3d sets Trouve and, when it finds an intersection, Xx, Yy, Zz. If it
            // fails, Ligne_plan is tried with a third point offset by 200 on each axis from x4. If
            // that also fails, the method shows a message and returns before writing any column.
            // All four intersections must succeed, even though only two are used.
            Interlignes_3d();
            if (Trouve == 0.0)
            {
                x5 = x4 + 200.0;
                y5 = y4 + 200.0;
                z5 = z4 + 200.0;
                Trouve = 0.0;
                Ligne_plan();
                if (Trouve == 0.0)
                {
                    Interaction.MsgBox(" PAS TROUVE d'INTERSECTIONS !", MsgBoxStyle.OkOnly, "Dorvivel");
                    return;
                }
            }
            // T36 lies on the line P6–P1.
            T36x = Xx;
            T36y = Yy;
            T36z = Zz;
            x3 = Tol[Nq, 0x1c];
            y3 = Tol[Nq, 0x1d];
            z3 = Tol[Nq, 30];
            x4 = Tol[Nq, 0x1f];
            y4 = Tol[Nq, 0x20];
            z4 = Tol[Nq, 0x21];
            Interlignes_3d();
            if (Trouve == 0.0)
            {
                x5 = x4 + 200.0;
                y5 = y4 + 200.0;
                z5 = z4 + 200.0;
                Trouve = 0.0;
                Ligne_plan();
                if (Trouve == 0.0)
                {
                    Interaction.MsgBox(" PAS TROUVE d'INTERSECTIONS !", MsgBoxStyle.OkOnly, "Dorvivel");
                    return;
                }
            }
            // T37 lies on the line P3–P4.
            T37x = Xx;
            T37y = Yy;
            T37z = Zz;
            x3 = Tol[Nq, 0x16];
            y3 = Tol[Nq, 0x17];
            z3 = Tol[Nq, 0x18];
            x4 = Tol[Nq, 0x1c];
            y4 = Tol[Nq, 0x1d];
            z4 = Tol[Nq, 30];
            Interlignes_3d();
            if (Trouve == 0.0)
            {
                x5 = x4 + 200.0;
                y5 = y4 + 200.0;
                z5 = z4 + 200.0;
                Trouve = 0.0;
                Ligne_plan();
                if (Trouve == 0.0)
                {
                    Interaction.MsgBox(" PAS TROUVE d'INTERSECTIONS !", MsgBoxStyle.OkOnly, "Dorvivel");
                    return;
                }
            }
            // T38 lies on the line P1–P3.
            T38x = Xx;
            T38y = Yy;
            T38z = Zz;
            x3 = Tol[Nq, 0x1f];
            y3 = Tol[Nq, 0x20];
            z3 = Tol[Nq, 0x21];
            x4 = Tol[Nq, 0x25];
            y4 = Tol[Nq, 0x26];
            z4 = Tol[Nq, 0x27];
            Interlignes_3d();
            if (Trouve == 0.0)
            {
                x5 = x4 + 200.0;
                y5 = y4 + 200.0;
                z5 = z4 + 200.0;
                Trouve = 0.0;
                Ligne_plan();
                if (Trouve == 0.0)
                {
                    Interaction.MsgBox(" PAS TROUVE d'INTERSECTIONS !", MsgBoxStyle.OkOnly, "Dorvivel");
                    return;
                }
            }
            // T39 lies on the line P4–P6.
            T39x = Xx;
            T39y = Yy;
            T39z = Zz;
            // For type 1 rows, SensDec 1 moves P1 to T36 and P3 to T37, 2 moves P6 to T36 and P4
            // to T37, 3 moves P1 to T38 and P6 to T39, and 4 moves P3 to T38 and P4 to T39.
            // Whenever P1 moves, P2 is reset to it, and whenever P4 moves, P5 is reset to it.
            if (Tol[Nq, 4] == 1.0)
            {
                if (SensDec == 1)
                {
                    Tol[Nq, 7] = 1.0;
                    Tol[Nq, 0x16] = T36x;
                    Tol[Nq, 0x17] = T36y;
                    Tol[Nq, 0x18] = T36z;
                    Tol[Nq, 0x1c] = T37x;
                    Tol[Nq, 0x1d] = T37y;
                    Tol[Nq, 30] = T37z;
                    Tol[Nq, 0x19] = Tol[Nq, 0x16];
                    Tol[Nq, 0x1a] = Tol[Nq, 0x17];
                    Tol[Nq, 0x1b] = Tol[Nq, 0x18];
                }
                if (SensDec == 2)
                {
                    Tol[Nq, 7] = 1.0;
                    Tol[Nq, 0x25] = T36x;
                    Tol[Nq, 0x26] = T36y;
                    Tol[Nq, 0x27] = T36z;
                    Tol[Nq, 0x1f] = T37x;
                    Tol[Nq, 0x20] = T37y;
                    Tol[Nq, 0x21] = T37z;
                    Tol[Nq, 0x22] = Tol[Nq, 0x1f];
                    Tol[Nq, 0x23] = Tol[Nq, 0x20];
                    Tol[Nq, 0x24] = Tol[Nq, 0x21];
                }
                if (SensDec == 3)
                {
                    Tol[Nq, 7] = 1.0;
                    Tol[Nq, 0x16] = T38x;
                    Tol[Nq, 0x17] = T38y;
                    Tol[Nq, 0x18] = T38z;
                    Tol[Nq, 0x25] = T39x;
                    Tol[Nq, 0x26] = T39y;
                    Tol[Nq, 0x27] = T39z;
                    Tol[Nq, 0x19] = Tol[Nq, 0x16];
                    Tol[Nq, 0x1a] = Tol[Nq, 0x17];
                    Tol[Nq, 0x1b] = Tol[Nq, 0x18];
                }
                if (SensDec == 4)
                {
                    Tol[Nq, 7] = 1.0;
                    Tol[Nq, 0x1c] = T38x;
                    Tol[Nq, 0x1d] = T38y;
                    Tol[Nq, 30] = T38z;
                    Tol[Nq, 0x1f] = T39x;
                    Tol[Nq, 0x20] = T39y;
                    Tol[Nq, 0x21] = T39z;
                    Tol[Nq, 0x22] = Tol[Nq, 0x1f];
                    Tol[Nq, 0x23] = Tol[Nq, 0x20];
                    Tol[Nq, 0x24] = Tol[Nq, 0x21];
                }
            }
            // Type 2 rows use the same four moves with SensDec reordered: 1 acts like type 1's 3,
            // 2 like 4, 3 like 2, and 4 like 1.
            if (Tol[Nq, 4] == 2.0)
            {
                if (SensDec == 1)
                {
                    Tol[Nq, 7] = 1.0;
                    Tol[Nq, 0x16] = T38x;
                    Tol[Nq, 0x17] = T38y;
                    Tol[Nq, 0x18] = T38z;
                    Tol[Nq, 0x25] = T39x;
                    Tol[Nq, 0x26] = T39y;
                    Tol[Nq, 0x27] = T39z;
                    Tol[Nq, 0x19] = Tol[Nq, 0x16];
                    Tol[Nq, 0x1a] = Tol[Nq, 0x17];
                    Tol[Nq, 0x1b] = Tol[Nq, 0x18];
                }
                if (SensDec == 2)
                {
                    Tol[Nq, 7] = 1.0;
                    Tol[Nq, 0x1c] = T38x;
                    Tol[Nq, 0x1d] = T38y;
                    Tol[Nq, 30] = T38z;
                    Tol[Nq, 0x1f] = T39x;
                    Tol[Nq, 0x20] = T39y;
                    Tol[Nq, 0x21] = T39z;
                    Tol[Nq, 0x22] = Tol[Nq, 0x1f];
                    Tol[Nq, 0x23] = Tol[Nq, 0x20];
                    Tol[Nq, 0x24] = Tol[Nq, 0x21];
                }
                if (SensDec == 3)
                {
                    Tol[Nq, 7] = 1.0;
                    Tol[Nq, 0x25] = T36x;
                    Tol[Nq, 0x26] = T36y;
                    Tol[Nq, 0x27] = T36z;
                    Tol[Nq, 0x1f] = T37x;
                    Tol[Nq, 0x20] = T37y;
                    Tol[Nq, 0x21] = T37z;
                    Tol[Nq, 0x22] = Tol[Nq, 0x1f];
                    Tol[Nq, 0x23] = Tol[Nq, 0x20];
                    Tol[Nq, 0x24] = Tol[Nq, 0x21];
                }
                if (SensDec == 4)
                {
                    Tol[Nq, 7] = 1.0;
                    Tol[Nq, 0x16] = T36x;
                    Tol[Nq, 0x17] = T36y;
                    Tol[Nq, 0x18] = T36z;
                    Tol[Nq, 0x1c] = T37x;
                    Tol[Nq, 0x1d] = T37y;
                    Tol[Nq, 30] = T37z;
                    Tol[Nq, 0x19] = Tol[Nq, 0x16];
                    Tol[Nq, 0x1a] = Tol[Nq, 0x17];
                    Tol[Nq, 0x1b] = Tol[Nq, 0x18];
                }
            }
        }

        /// <summary>
        /// Moves one end of row Nq to the cut line Cr1–Cr2, plus the margin Lcrene. The line is
        /// intersected with edge corner 1–2 (T36) and edge corner 3–4 (T37). One end's coordinate
        /// is then set to the more extreme of the two intersections, pushed outward by Lcrene.
        /// Which end and which axis are chosen depends on Bd[NOcalepi, 2], the type in column 4 and
        /// SensCrene.
        /// </summary>
        private void crenetoles()
        {
            x1 = Cr1x;
            y1 = Cr1y;
            z1 = Cr1z;
            x1sos = x1;
            y1sos = y1;
            z1sos = z1;
            x2 = Cr2x;
            y2 = Cr2y;
            z2 = Cr2z;
            x3 = Tol[Nq, 10];
            y3 = Tol[Nq, 11];
            z3 = Tol[Nq, 12];
            x4 = Tol[Nq, 13];
            y4 = Tol[Nq, 14];
            z4 = Tol[Nq, 15];
            Interlignes_3d();
            // When the edge and the cut line do not meet, a helper point is made 100 above the
            // centroid of the two corners and Cr1 on every axis. For example, corners (0,0,0) and
            // (300,0,0) with Cr1 (0,300,0) give (200,200,100). Its offset from the Xx, Yy, Zz left
            // by Perpendi_plan, added to the second corner, becomes the third point for
            // Ligne_plan, and x1 is reset to Cr1 before that call.
            if (Trouve == 0.0)
            {
                x5 = x1sos;
                y5 = y1sos;
                z5 = z1sos;
                x1 = (((x3 + x4) + x5) / 3.0) + 100.0;
                y1 = (((y3 + y4) + y5) / 3.0) + 100.0;
                z1 = (((z3 + z4) + z5) / 3.0) + 100.0;
                Perpendi_plan();
                Lx = x1 - Xx;
                Ly = y1 - Yy;
                Lz = z1 - Zz;
                x5 = x4 + Lx;
                y5 = y4 + Ly;
                z5 = z4 + Lz;
                x1 = x1sos;
                y1 = y1sos;
                z1 = z1sos;
                Trouve = 0.0;
                Ligne_plan();
                if (Trouve == 0.0)
                {
                    Interaction.MsgBox(" PAS TROUVE d'INTERSECTIONS !", MsgBoxStyle.OkOnly, "Dorvivel");
                    return;
                }
            }
            T36x = Xx;
            T36y = Yy;
            T36z = Zz;
            x3 = Tol[Nq, 0x10];
            y3 = Tol[Nq, 0x11];
            z3 = Tol[Nq, 0x12];
            x4 = Tol[Nq, 0x13];
            y4 = Tol[Nq, 20];
            z4 = Tol[Nq, 0x15];
            Interlignes_3d();
            if (Trouve == 0.0)
            {
                x5 = x1sos;
                y5 = y1sos;
                z5 = z1sos;
                x1 = (((x3 + x4) + x5) / 3.0) + 100.0;
                y1 = (((y3 + y4) + y5) / 3.0) + 100.0;
                z1 = (((z3 + z4) + z5) / 3.0) + 100.0;
                Perpendi_plan();
                Lx = x1 - Xx;
                Ly = y1 - Yy;
                Lz = z1 - Zz;
                x5 = x4 + Lx;
                y5 = y4 + Ly;
                z5 = z4 + Lz;
                x1 = x1sos;
                y1 = y1sos;
                z1 = z1sos;
                Trouve = 0.0;
                Ligne_plan();
                if (Trouve == 0.0)
                {
                    Interaction.MsgBox(" PAS TROUVE d'INTERSECTIONS !", MsgBoxStyle.OkOnly, "Dorvivel");
                    return;
                }
            }
            T37x = Xx;
            T37y = Yy;
            T37z = Zz;
            // For Bd values 1 and 2, type 1 rows change in z, and type 2 rows change in x (Bd 1)
            // or y (Bd 2).
            if ((Bd[NOcalepi, 2] == 1.0) | (Bd[NOcalepi, 2] == 2.0))
            {
                if (Tol[Nq, 4] == 1.0)
                {
                    // SensCrene 1 sets the z of corners 2 and 3 to the higher intersection plus
                    // Lcrene: T36z 120, T37z 150 and Lcrene 10 give 160 for both.
                    if (SensCrene == 1)
                    {
                        if (T37z > T36z)
                        {
                            Tol[Nq, 0x12] = T37z + Lcrene;
                            Tol[Nq, 15] = Tol[Nq, 0x12];
                        }
                        else
                        {
                            Tol[Nq, 15] = T36z + Lcrene;
                            Tol[Nq, 0x12] = Tol[Nq, 15];
                        }
                    }
                    // SensCrene 2 sets the z of corners 1 and 4 to the lower intersection minus
                    // Lcrene; with the same values, both become 110.
                    if (SensCrene == 2)
                    {
                        if (T37z > T36z)
                        {
                            Tol[Nq, 12] = T36z - Lcrene;
                            Tol[Nq, 0x15] = Tol[Nq, 12];
                        }
                        else
                        {
                            Tol[Nq, 0x15] = T37z - Lcrene;
                            Tol[Nq, 12] = Tol[Nq, 0x15];
                        }
                    }
                }
                if (Tol[Nq, 4] == 2.0)
                {
                    if (Bd[NOcalepi, 2] == 1.0)
                    {
                        // SensCrene 3 sets the x of corners 1 and 4 to the smaller intersection x
                        // minus Lcrene; SensCrene 4 sets the x of corners 2 and 3 to the larger
                        // one plus Lcrene.
                        if (SensCrene == 3)
                        {
                            if (T36x > T37x)
                            {
                                Tol[Nq, 0x13] = T37x - Lcrene;
                                Tol[Nq, 10] = Tol[Nq, 0x13];
                            }
                            else
                            {
                                Tol[Nq, 10] = T36x - Lcrene;
                                Tol[Nq, 0x13] = Tol[Nq, 10];
                            }
                        }
                        if (SensCrene == 4)
                        {
                            if (T36x > T37x)
                            {
                                Tol[Nq, 13] = T36x + Lcrene;
                                Tol[Nq, 0x10] = Tol[Nq, 13];
                            }
                            else
                            {
                                Tol[Nq, 0x10] = T37x + Lcrene;
                                Tol[Nq, 13] = Tol[Nq, 0x10];
                            }
                        }
                    }
                    if (Bd[NOcalepi, 2] == 2.0)
                    {
                        // Bd 2 applies the same rule to y, using columns 11 and 20, or 14 and 17.
                        if (SensCrene == 3)
                        {
                            if (T36y > T37y)
                            {
                                Tol[Nq, 20] = T37y - Lcrene;
                                Tol[Nq, 11] = Tol[Nq, 20];
                            }
                            else
                            {
                                Tol[Nq, 11] = T36y - Lcrene;
                                Tol[Nq, 20] = Tol[Nq, 11];
                            }
                        }
                        if (SensCrene == 4)
                        {
                            if (T36y > T37y)
                            {
                                Tol[Nq, 14] = T36y + Lcrene;
                                Tol[Nq, 0x11] = Tol[Nq, 14];
                            }
                            else
                            {
                                Tol[Nq, 0x11] = T37y + Lcrene;
                                Tol[Nq, 14] = Tol[Nq, 0x11];
                            }
                        }
                    }
                }
            }
            if (Bd[NOcalepi, 2] == 3.0)
            {
                // Bd 3 is handled only when Pgp1 and Pgp2 agree in x and y to one decimal, and
                // only for type 1 rows, using the z rules above. Type 2 rows and every other case
                // only get a message.
                if ((Math.Round(Pgp1x, 1) == Math.Round(Pgp2x, 1)) & (Math.Round(Pgp1y, 1) == Math.Round(Pgp2y, 1)))
                {
                    if (Tol[Nq, 4] == 1.0)
                    {
                        if (SensCrene == 1)
                        {
                            if (T37z > T36z)
                            {
                                Tol[Nq, 0x12] = T37z + Lcrene;
                                Tol[Nq, 15] = Tol[Nq, 0x12];
                            }
                            else
                            {
                                Tol[Nq, 15] = T36z + Lcrene;
                                Tol[Nq, 0x12] = Tol[Nq, 15];
                            }
                        }
                        if (SensCrene == 2)
                        {
                            if (T37z > T36z)
                            {
                                Tol[Nq, 12] = T36z - Lcrene;
                                Tol[Nq, 0x15] = Tol[Nq, 12];
                            }
                            else
                            {
                                Tol[Nq, 0x15] = T37z - Lcrene;
                                Tol[Nq, 12] = Tol[Nq, 0x15];
                            }
                        }
                    }
                    if (Tol[Nq, 4] == 2.0)
                    {
                        Interaction.MsgBox("Pas encore de crénelage sur plateaux des faces verticales biaises ! (utilisez RACCOURCISSEMENTS)", MsgBoxStyle.OkOnly, "Dorvivel");
                    }
                }
                else
                {
                    Interaction.MsgBox("Pas encore de crénelage sur les versants ! (utilisez RACCOURCISSEMENTS)", MsgBoxStyle.OkOnly, "Dorvivel");
                }
            }
        }

        /// <summary>
        /// Sets one end of row Nqto1 straight to Rtole, with no intersection. Rtolesens 1 moves
        /// corners 1 and 4, and any other value moves corners 2 and 3. A type 1 row changes in z.
        /// Any other type changes in x when Bd[NOcalepi, 2] is 1, in y when it is 2, and not at all
        /// for other Bd values.
        /// </summary>
        private void racctoles2()
        {
            if (Rtolesens == 1)
            {
                if (Tol[Nqto1, 4] == 1.0)
                {
                    Tol[Nqto1, 12] = Rtole;
                    Tol[Nqto1, 0x15] = Rtole;
                }
                else
                {
                    if (Bd[NOcalepi, 2] == 1.0)
                    {
                        Tol[Nqto1, 10] = Rtole;
                        Tol[Nqto1, 0x13] = Rtole;
                    }
                    if (Bd[NOcalepi, 2] == 2.0)
                    {
                        Tol[Nqto1, 11] = Rtole;
                        Tol[Nqto1, 20] = Rtole;
                    }
                }
            }
            else
            {
                if (Tol[Nqto1, 4] == 1.0)
                {
                    Tol[Nqto1, 15] = Rtole;
                    Tol[Nqto1, 0x12] = Rtole;
                }
                else
                {
                    if (Bd[NOcalepi, 2] == 1.0)
                    {
                        Tol[Nqto1, 13] = Rtole;
                        Tol[Nqto1, 0x10] = Rtole;
                    }
                    if (Bd[NOcalepi, 2] == 2.0)
                    {
                        Tol[Nqto1, 14] = Rtole;
                        Tol[Nqto1, 0x11] = Rtole;
                    }
                }
            }
        }
    }
}
