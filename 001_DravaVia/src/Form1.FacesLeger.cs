/*
 * Computes a rounded length for one element of Pex into PexList, and sends groups of four rows of
 * f to SRfaces, choosing the groups by the element's type code. Both routines work only through
 * Form1 fields shared with the rest of the class: Npex selects the element, q is the column
 * offset, x1..z3 hold the points, Xx, Yy, Zz and A are outputs of Ht_triangle and Triangle_3d, and
 * coul plus Pg3d are the inputs SRfaces reads. The checkbox handlers clear a dependent box
 * whenever its partner is unchecked.
 */
using System;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
    public partial class Form1 : Form
    {
        /// <summary>
        /// Total length used for the column offsets listed in RecupPexList2: the stored length
        /// there is this value minus a measured distance.
        /// </summary>
        private double LgList;

        /// <summary>
        /// Checkboxes 30 to 39 are declared here; 34 to 39 are cleared by the handlers below when
        /// boxes 28 to 33 are unchecked.
        /// </summary>
        internal virtual CheckBox CheckBox30 { get; set; }
        internal virtual CheckBox CheckBox31 { get; set; }
        internal virtual CheckBox CheckBox32 { get; set; }
        internal virtual CheckBox CheckBox33 { get; set; }
        internal virtual CheckBox CheckBox34 { get; set; }
        internal virtual CheckBox CheckBox35 { get; set; }
        internal virtual CheckBox CheckBox36 { get; set; }
        internal virtual CheckBox CheckBox37 { get; set; }
        internal virtual CheckBox CheckBox38 { get; set; }
        internal virtual CheckBox CheckBox39 { get; set; }

        /// <summary>
        /// Reads a third point from Pex at column offset q, then searches with Ht_triangle and
        /// Triangle_3d until the angle A rounds to 90. It measures a distance from the resulting
        /// Xx, Yy, Zz and stores it in PexList at the same offset. It needs Npex, q, PexList1 and
        /// both endpoints x1..z2 set before the call; the endpoints are restored on exit.
        /// </summary>
        private void RecupPexList2()
        {
            // The loop overwrites x1..z2, so the caller's endpoints are kept here and written back
            // after the loop.
            double ex1 = x1, ey1 = y1, ez1 = z1, ex2 = x2, ey2 = y2, ez2 = z2;
            while (true)
            {
                // q is a double offset; the three consecutive columns q, q+1 and q+2 are read, so
                // q+2 must be a valid column of Pex.
                x3 = this.Pex[Npex, (int)Math.Round(q)];
                y3 = this.Pex[Npex, (int)Math.Round(q + 1.0d)];
                z3 = this.Pex[Npex, (int)Math.Round(q + 2.0d)];
                // Ht_triangle works on the current x1..z3 and leaves its result in Xx, Yy, Zz,
                // which the following lines read.
                Ht_triangle();
                // Keep both endpoints from before this pass, because x1..z2 are replaced just
                // below and are needed again for x3 and for the swap at the end of the pass.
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
                // The non-short-circuit & needs all three coordinates to differ. With saved first
                // point (1,2,3) and Xx..Zz = (1,5,6), x matches, so the saved second point becomes
                // x3 instead.
                if ((x1sos != Xx) & (y1sos != Yy) & (z1sos != Zz))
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

                // Triangle_3d measures A from the triangle just set up: the Pex point, Xx..Zz and
                // the chosen saved endpoint.
                Triangle_3d();
                A = Math.Abs(A);
                // A is made positive first, so -90 also ends the loop; with rounding to one
                // decimal, 89.96 gives 90.0 and stops, while 89.94 gives 89.9 and runs another
                // pass.
                if (Math.Round(A, 1) == 90.0d)
                    break;
                // For the next pass the saved endpoints are swapped, and the loop top rereads the
                // same third point from Pex before Ht_triangle runs again.
                x1 = x2sos;
                y1 = y2sos;
                z1 = z2sos;
                x2 = x1sos;
                y2 = y1sos;
                z2 = z1sos;
            }

            // Only x1..z2 are restored; x3..z3, the sos fields, A and Xx..Zz keep the values from
            // the last pass.
            x1 = ex1;
            y1 = ey1;
            z1 = ez1;
            x2 = ex2;
            y2 = ey2;
            z2 = ez2;

            // For these column offsets the stored length is LgList minus the distance from the
            // second endpoint to Xx..Zz. With LgList = 8, endpoint (0,0,0) and Xx..Zz = (3,4,0),
            // L1 = 5 and L = 3.
            if ((q == 24.0d) | (q == 27.0d) | (q == 36.0d) | (q == 39.0d) | (q == 48.0d) | (q == 55.0d) | (q == 61.0d) |
                (q == 67.0d) | (q == 73.0d))
            {
                L1 = Math.Sqrt(Math.Pow(x2 - Xx, 2.0d) + Math.Pow(y2 - Yy, 2.0d) + Math.Pow(z2 - Zz, 2.0d));
                L = Math.Round(LgList - L1, 3);
            }
            else
            {
                // Every other offset stores the plain distance from the first endpoint to Xx..Zz,
                // rounded to three decimals; with (0,0,0) and (3,4,0) that is 5.
                L1 = Math.Sqrt(Math.Pow(Xx - x1, 2.0d) + Math.Pow(Yy - y1, 2.0d) + Math.Pow(Zz - z1, 2.0d));
                L = Math.Round(L1, 3);
            }

            // Running extremes over all stored lengths; they are not reset in this method, so a
            // new series has to set them first.
            if (L > Lglistmax)
                Lglistmax = L;
            if (L < Lglistmin)
                Lglistmin = L;

            // Memo des long. en min
            this.PexList[PexList1, (int)Math.Round(q)] = L;
            // Only slot q keeps the length; the two following slots, which held coordinates in
            // Pex, are zeroed in PexList.
            this.PexList[PexList1, (int)Math.Round(q + 1.0d)] = 0d;
            this.PexList[PexList1, (int)Math.Round(q + 2.0d)] = 0d;
        }

        /// <summary>
        /// Unchecking 28 clears 34, and each following handler pairs box n with box n+6 in the same
        /// way. Checking a box never checks its partner, so the link runs one way only.
        /// </summary>
        private void CheckBox28_CheckedChanged(object sender, EventArgs e)
        {
            if (!CheckBox28.Checked)
                CheckBox34.Checked = false;
        }

        private void CheckBox29_CheckedChanged(object sender, EventArgs e)
        {
            if (!CheckBox29.Checked)
                CheckBox35.Checked = false;
        }

        private void CheckBox30_CheckedChanged(object sender, EventArgs e)
        {
            if (!CheckBox30.Checked)
                CheckBox36.Checked = false;
        }

        private void CheckBox31_CheckedChanged(object sender, EventArgs e)
        {
            if (!CheckBox31.Checked)
                CheckBox37.Checked = false;
        }

        private void CheckBox32_CheckedChanged(object sender, EventArgs e)
        {
            if (!CheckBox32.Checked)
                CheckBox38.Checked = false;
        }

        /// <summary>
        /// Last pair of the series: unchecking 33 clears 39.
        /// </summary>
        private void CheckBox33_CheckedChanged(object sender, EventArgs e)
        {
            if (!CheckBox33.Checked)
                CheckBox39.Checked = false;
        }

        /// <summary>
        /// Draws the faces of element Npex. Its type code in Pex[Npex, 3] picks which rows of f
        /// form each face. Each face copies columns 1 to 3 of four f rows into Pg3d rows 1 to 4 and
        /// calls SRfaces, after coul is set from column 8 or 9 of Pex. The blocks are independent
        /// ifs, not else-if, so one code can run several of them. Order matters because coul and
        /// Pg3d are overwritten before each SRfaces call.
        /// </summary>
        private void SRfacesLeger()
        {
            // Codes 2 to 8 draw the face f1, f2, f3, f4 here in the column 8 colour before their
            // own block runs; a code of 2.5 would match only this block, and codes below 1 or
            // above 9 draw nothing.
            if ((Pex[Npex, 3] > 1) & (Pex[Npex, 3] < 9))
            {
                coul = (int)Math.Round(Pex[Npex, 8]);
                Pg3d[1, 1] = f[1, 1];
                Pg3d[1, 2] = f[1, 2];
                Pg3d[1, 3] = f[1, 3];
                Pg3d[2, 1] = f[2, 1];
                Pg3d[2, 2] = f[2, 2];
                Pg3d[2, 3] = f[2, 3];
                Pg3d[3, 1] = f[3, 1];
                Pg3d[3, 2] = f[3, 2];
                Pg3d[3, 3] = f[3, 3];
                Pg3d[4, 1] = f[4, 1];
                Pg3d[4, 2] = f[4, 2];
                Pg3d[4, 3] = f[4, 3];
                SRfaces();
            }

            // Code 1 draws two faces in the column 8 colour here, then two more in the next block,
            // four in all.
            if (Pex[Npex, 3] == 1)
            {
                coul = (int)Math.Round(Pex[Npex, 8]);
                Pg3d[1, 1] = f[8, 1];
                Pg3d[1, 2] = f[8, 2];
                Pg3d[1, 3] = f[8, 3];
                Pg3d[2, 1] = f[7, 1];
                Pg3d[2, 2] = f[7, 2];
                Pg3d[2, 3] = f[7, 3];
                Pg3d[3, 1] = f[11, 1];
                Pg3d[3, 2] = f[11, 2];
                Pg3d[3, 3] = f[11, 3];
                Pg3d[4, 1] = f[12, 1];
                Pg3d[4, 2] = f[12, 2];
                Pg3d[4, 3] = f[12, 3];
                SRfaces();

                Pg3d[1, 1] = f[5, 1];
                Pg3d[1, 2] = f[5, 2];
                Pg3d[1, 3] = f[5, 3];
                Pg3d[2, 1] = f[6, 1];
                Pg3d[2, 2] = f[6, 2];
                Pg3d[2, 3] = f[6, 3];
                Pg3d[3, 1] = f[10, 1];
                Pg3d[3, 2] = f[10, 2];
                Pg3d[3, 3] = f[10, 3];
                Pg3d[4, 1] = f[9, 1];
                Pg3d[4, 2] = f[9, 2];
                Pg3d[4, 3] = f[9, 3];
                SRfaces();
            }

            // Shared by codes 1 and 2 in the column 9 colour, so code 2 ends with three faces:
            // this pair plus f1..f4 from the first block.
            if ((Pex[Npex, 3] == 1) | (Pex[Npex, 3] == 2))
            {
                coul = (int)Math.Round(Pex[Npex, 9]);
                Pg3d[1, 1] = f[9, 1];
                Pg3d[1, 2] = f[9, 2];
                Pg3d[1, 3] = f[9, 3];
                Pg3d[2, 1] = f[10, 1];
                Pg3d[2, 2] = f[10, 2];
                Pg3d[2, 3] = f[10, 3];
                Pg3d[3, 1] = f[11, 1];
                Pg3d[3, 2] = f[11, 2];
                Pg3d[3, 3] = f[11, 3];
                Pg3d[4, 1] = f[12, 1];
                Pg3d[4, 2] = f[12, 2];
                Pg3d[4, 3] = f[12, 3];
                SRfaces();

                Pg3d[1, 1] = f[5, 1];
                Pg3d[1, 2] = f[5, 2];
                Pg3d[1, 3] = f[5, 3];
                Pg3d[2, 1] = f[6, 1];
                Pg3d[2, 2] = f[6, 2];
                Pg3d[2, 3] = f[6, 3];
                Pg3d[3, 1] = f[7, 1];
                Pg3d[3, 2] = f[7, 2];
                Pg3d[3, 3] = f[7, 3];
                Pg3d[4, 1] = f[8, 1];
                Pg3d[4, 2] = f[8, 2];
                Pg3d[4, 3] = f[8, 3];
                SRfaces();
            }

            // Code 3 draws the pair (f4, f3, f11, f12) and (f1, f2, f7, f8) in the column 9
            // colour, after f1..f4 from the first block.
            if (Pex[Npex, 3] == 3)
            {
                coul = (int)Math.Round(Pex[Npex, 9]);
                Pg3d[1, 1] = f[4, 1];
                Pg3d[1, 2] = f[4, 2];
                Pg3d[1, 3] = f[4, 3];
                Pg3d[2, 1] = f[3, 1];
                Pg3d[2, 2] = f[3, 2];
                Pg3d[2, 3] = f[3, 3];
                Pg3d[3, 1] = f[11, 1];
                Pg3d[3, 2] = f[11, 2];
                Pg3d[3, 3] = f[11, 3];
                Pg3d[4, 1] = f[12, 1];
                Pg3d[4, 2] = f[12, 2];
                Pg3d[4, 3] = f[12, 3];
                SRfaces();

                Pg3d[1, 1] = f[1, 1];
                Pg3d[1, 2] = f[1, 2];
                Pg3d[1, 3] = f[1, 3];
                Pg3d[2, 1] = f[2, 1];
                Pg3d[2, 2] = f[2, 2];
                Pg3d[2, 3] = f[2, 3];
                Pg3d[3, 1] = f[7, 1];
                Pg3d[3, 2] = f[7, 2];
                Pg3d[3, 3] = f[7, 3];
                Pg3d[4, 1] = f[8, 1];
                Pg3d[4, 2] = f[8, 2];
                Pg3d[4, 3] = f[8, 3];
                SRfaces();
            }

            // Code 4 draws (f9, f10, f3, f4) and (f5, f6, f2, f1).
            if (Pex[Npex, 3] == 4)
            {
                coul = (int)Math.Round(Pex[Npex, 9]);
                Pg3d[1, 1] = f[9, 1];
                Pg3d[1, 2] = f[9, 2];
                Pg3d[1, 3] = f[9, 3];
                Pg3d[2, 1] = f[10, 1];
                Pg3d[2, 2] = f[10, 2];
                Pg3d[2, 3] = f[10, 3];
                Pg3d[3, 1] = f[3, 1];
                Pg3d[3, 2] = f[3, 2];
                Pg3d[3, 3] = f[3, 3];
                Pg3d[4, 1] = f[4, 1];
                Pg3d[4, 2] = f[4, 2];
                Pg3d[4, 3] = f[4, 3];
                SRfaces();

                Pg3d[1, 1] = f[5, 1];
                Pg3d[1, 2] = f[5, 2];
                Pg3d[1, 3] = f[5, 3];
                Pg3d[2, 1] = f[6, 1];
                Pg3d[2, 2] = f[6, 2];
                Pg3d[2, 3] = f[6, 3];
                Pg3d[3, 1] = f[2, 1];
                Pg3d[3, 2] = f[2, 2];
                Pg3d[3, 3] = f[2, 3];
                Pg3d[4, 1] = f[1, 1];
                Pg3d[4, 2] = f[1, 2];
                Pg3d[4, 3] = f[1, 3];
                SRfaces();
            }

            // Code 5 draws only the face f1, f2, f7, f8 here, the second of code 3's pair.
            if (Pex[Npex, 3] == 5)
            {
                coul = (int)Math.Round(Pex[Npex, 9]);
                Pg3d[1, 1] = f[1, 1];
                Pg3d[1, 2] = f[1, 2];
                Pg3d[1, 3] = f[1, 3];
                Pg3d[2, 1] = f[2, 1];
                Pg3d[2, 2] = f[2, 2];
                Pg3d[2, 3] = f[2, 3];
                Pg3d[3, 1] = f[7, 1];
                Pg3d[3, 2] = f[7, 2];
                Pg3d[3, 3] = f[7, 3];
                Pg3d[4, 1] = f[8, 1];
                Pg3d[4, 2] = f[8, 2];
                Pg3d[4, 3] = f[8, 3];
                SRfaces();
            }

            // Code 6 draws only f5, f6, f2, f1, the second face of code 4.
            if (Pex[Npex, 3] == 6)
            {
                coul = (int)Math.Round(Pex[Npex, 9]);
                Pg3d[1, 1] = f[5, 1];
                Pg3d[1, 2] = f[5, 2];
                Pg3d[1, 3] = f[5, 3];
                Pg3d[2, 1] = f[6, 1];
                Pg3d[2, 2] = f[6, 2];
                Pg3d[2, 3] = f[6, 3];
                Pg3d[3, 1] = f[2, 1];
                Pg3d[3, 2] = f[2, 2];
                Pg3d[3, 3] = f[2, 3];
                Pg3d[4, 1] = f[1, 1];
                Pg3d[4, 2] = f[1, 2];
                Pg3d[4, 3] = f[1, 3];
                SRfaces();
            }

            // Code 7 combines the first face of code 3 with the face of code 6.
            if (Pex[Npex, 3] == 7)
            {
                coul = (int)Math.Round(Pex[Npex, 9]);
                Pg3d[1, 1] = f[4, 1];
                Pg3d[1, 2] = f[4, 2];
                Pg3d[1, 3] = f[4, 3];
                Pg3d[2, 1] = f[3, 1];
                Pg3d[2, 2] = f[3, 2];
                Pg3d[2, 3] = f[3, 3];
                Pg3d[3, 1] = f[11, 1];
                Pg3d[3, 2] = f[11, 2];
                Pg3d[3, 3] = f[11, 3];
                Pg3d[4, 1] = f[12, 1];
                Pg3d[4, 2] = f[12, 2];
                Pg3d[4, 3] = f[12, 3];
                SRfaces();

                Pg3d[1, 1] = f[5, 1];
                Pg3d[1, 2] = f[5, 2];
                Pg3d[1, 3] = f[5, 3];
                Pg3d[2, 1] = f[6, 1];
                Pg3d[2, 2] = f[6, 2];
                Pg3d[2, 3] = f[6, 3];
                Pg3d[3, 1] = f[2, 1];
                Pg3d[3, 2] = f[2, 2];
                Pg3d[3, 3] = f[2, 3];
                Pg3d[4, 1] = f[1, 1];
                Pg3d[4, 2] = f[1, 2];
                Pg3d[4, 3] = f[1, 3];
                SRfaces();
            }

            // Code 8 combines the first face of code 4 with the face of code 5.
            if (Pex[Npex, 3] == 8)
            {
                coul = (int)Math.Round(Pex[Npex, 9]);
                Pg3d[1, 1] = f[9, 1];
                Pg3d[1, 2] = f[9, 2];
                Pg3d[1, 3] = f[9, 3];
                Pg3d[2, 1] = f[10, 1];
                Pg3d[2, 2] = f[10, 2];
                Pg3d[2, 3] = f[10, 3];
                Pg3d[3, 1] = f[3, 1];
                Pg3d[3, 2] = f[3, 2];
                Pg3d[3, 3] = f[3, 3];
                Pg3d[4, 1] = f[4, 1];
                Pg3d[4, 2] = f[4, 2];
                Pg3d[4, 3] = f[4, 3];
                SRfaces();

                Pg3d[1, 1] = f[1, 1];
                Pg3d[1, 2] = f[1, 2];
                Pg3d[1, 3] = f[1, 3];
                Pg3d[2, 1] = f[2, 1];
                Pg3d[2, 2] = f[2, 2];
                Pg3d[2, 3] = f[2, 3];
                Pg3d[3, 1] = f[7, 1];
                Pg3d[3, 2] = f[7, 2];
                Pg3d[3, 3] = f[7, 3];
                Pg3d[4, 1] = f[8, 1];
                Pg3d[4, 2] = f[8, 2];
                Pg3d[4, 3] = f[8, 3];
                SRfaces();
            }

            // Code 9 skips the first block because of its strict < 9 test and draws eight faces.
            // The first four use the column 8 colour and rows f7..f12 with f17..f20; each face
            // starts from the two rows the previous one ended on, in reverse order.
            if (Pex[Npex, 3] == 9)
            {
                coul = (int)Math.Round(Pex[Npex, 8]);
                Pg3d[1, 1] = f[12, 1];
                Pg3d[1, 2] = f[12, 2];
                Pg3d[1, 3] = f[12, 3];
                Pg3d[2, 1] = f[11, 1];
                Pg3d[2, 2] = f[11, 2];
                Pg3d[2, 3] = f[11, 3];
                Pg3d[3, 1] = f[20, 1];
                Pg3d[3, 2] = f[20, 2];
                Pg3d[3, 3] = f[20, 3];
                Pg3d[4, 1] = f[19, 1];
                Pg3d[4, 2] = f[19, 2];
                Pg3d[4, 3] = f[19, 3];
                SRfaces();
                Pg3d[1, 1] = f[19, 1];
                Pg3d[1, 2] = f[19, 2];
                Pg3d[1, 3] = f[19, 3];
                Pg3d[2, 1] = f[20, 1];
                Pg3d[2, 2] = f[20, 2];
                Pg3d[2, 3] = f[20, 3];
                Pg3d[3, 1] = f[7, 1];
                Pg3d[3, 2] = f[7, 2];
                Pg3d[3, 3] = f[7, 3];
                Pg3d[4, 1] = f[8, 1];
                Pg3d[4, 2] = f[8, 2];
                Pg3d[4, 3] = f[8, 3];
                SRfaces();
                Pg3d[1, 1] = f[8, 1];
                Pg3d[1, 2] = f[8, 2];
                Pg3d[1, 3] = f[8, 3];
                Pg3d[2, 1] = f[7, 1];
                Pg3d[2, 2] = f[7, 2];
                Pg3d[2, 3] = f[7, 3];
                Pg3d[3, 1] = f[18, 1];
                Pg3d[3, 2] = f[18, 2];
                Pg3d[3, 3] = f[18, 3];
                Pg3d[4, 1] = f[17, 1];
                Pg3d[4, 2] = f[17, 2];
                Pg3d[4, 3] = f[17, 3];
                SRfaces();
                Pg3d[1, 1] = f[17, 1];
                Pg3d[1, 2] = f[17, 2];
                Pg3d[1, 3] = f[17, 3];
                Pg3d[2, 1] = f[18, 1];
                Pg3d[2, 2] = f[18, 2];
                Pg3d[2, 3] = f[18, 3];
                Pg3d[3, 1] = f[10, 1];
                Pg3d[3, 2] = f[10, 2];
                Pg3d[3, 3] = f[10, 3];
                Pg3d[4, 1] = f[9, 1];
                Pg3d[4, 2] = f[9, 2];
                Pg3d[4, 3] = f[9, 3];
                SRfaces();
                // The colour switches to column 9 for the remaining four faces, which use rows f5,
                // f6, f9..f16.
                coul = (int)Math.Round(Pex[Npex, 9]);
                Pg3d[1, 1] = f[15, 1];
                Pg3d[1, 2] = f[15, 2];
                Pg3d[1, 3] = f[15, 3];
                Pg3d[2, 1] = f[16, 1];
                Pg3d[2, 2] = f[16, 2];
                Pg3d[2, 3] = f[16, 3];
                Pg3d[3, 1] = f[11, 1];
                Pg3d[3, 2] = f[11, 2];
                Pg3d[3, 3] = f[11, 3];
                Pg3d[4, 1] = f[12, 1];
                Pg3d[4, 2] = f[12, 2];
                Pg3d[4, 3] = f[12, 3];
                SRfaces();
                Pg3d[1, 1] = f[5, 1];
                Pg3d[1, 2] = f[5, 2];
                Pg3d[1, 3] = f[5, 3];
                Pg3d[2, 1] = f[6, 1];
                Pg3d[2, 2] = f[6, 2];
                Pg3d[2, 3] = f[6, 3];
                Pg3d[3, 1] = f[16, 1];
                Pg3d[3, 2] = f[16, 2];
                Pg3d[3, 3] = f[16, 3];
                Pg3d[4, 1] = f[15, 1];
                Pg3d[4, 2] = f[15, 2];
                Pg3d[4, 3] = f[15, 3];
                SRfaces();
                Pg3d[1, 1] = f[5, 1];
                Pg3d[1, 2] = f[5, 2];
                Pg3d[1, 3] = f[5, 3];
                Pg3d[2, 1] = f[6, 1];
                Pg3d[2, 2] = f[6, 2];
                Pg3d[2, 3] = f[6, 3];
                Pg3d[3, 1] = f[14, 1];
                Pg3d[3, 2] = f[14, 2];
                Pg3d[3, 3] = f[14, 3];
                Pg3d[4, 1] = f[13, 1];
                Pg3d[4, 2] = f[13, 2];
                Pg3d[4, 3] = f[13, 3];
                SRfaces();
                Pg3d[1, 1] = f[13, 1];
                Pg3d[1, 2] = f[13, 2];
                Pg3d[1, 3] = f[13, 3];
                Pg3d[2, 1] = f[14, 1];
                Pg3d[2, 2] = f[14, 2];
                Pg3d[2, 3] = f[14, 3];
                Pg3d[3, 1] = f[10, 1];
                Pg3d[3, 2] = f[10, 2];
                Pg3d[3, 3] = f[10, 3];
                Pg3d[4, 1] = f[9, 1];
                Pg3d[4, 2] = f[9, 2];
                Pg3d[4, 3] = f[9, 3];
                SRfaces();
            }
        }
    }
}
