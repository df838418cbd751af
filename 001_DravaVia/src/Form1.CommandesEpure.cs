/*
 * Handlers for the form's drawing-command buttons, plus the routines that append segment and point
 * rows to the epu table. Most handlers only hide or show the entry panels, call Question or
 * AnnuReta, store a mode code in TypSaisie or TypModif and write a prompt to StatusBarPanel1. The
 * axis and XYZ buttons and Button141 read that mode back to decide what to do next. GenppSR1 turns
 * a box or rectangle into edges and hands each one to GenppSR2 through the shared GX1..GZ2 fields.
 * GenppSR2 and Button141 both append rows at epu1 and share the form-level loop index j.
 */
using DravaVia.My;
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
        /// Passed to the dialog as MsDeci when Button40 asks for the plate thickness.
        /// </summary>
        private int Ndecimale;
        /// <summary>
        /// Reset to 0 each time the POSEPOINT mode is started by Button114.
        /// </summary>
        private int PosiPointFait;
        /// <summary>
        /// Holds Qsl while Button141 reuses Qsl as a running distance; restored once the SL1
        /// repetition ends.
        /// </summary>
        private double Qslsos;
        /// <summary>
        /// Qx, Qy, Qz prefill the three boxes when Button13 opens the create-point entry.
        /// </summary>
        private double Qx;
        private double Qy;
        private double Qz;
        /// <summary>
        /// Values shown in NumericUpDown6 when the X, Y or Z distance mode is switched without
        /// picking a new reference point.
        /// </summary>
        private double Qdx;
        private double Qdy;
        private double Qdz;
        /// <summary>
        /// Shown in NumericUpDown6 when Button18 switches to LX from LY or LZ.
        /// </summary>
        private double Qlx;
        /// <summary>
        /// Qdx1, Qdy1, Qdz1 prefill the three boxes when Button14 switches from LXYZ to XYZ.
        /// </summary>
        private double Qdx1;
        private double Qdy1;
        private double Qdz1;
        /// <summary>
        /// Qlx1, Qly1, Qlz1 prefill the three boxes when Button21 switches from XYZ to LXYZ.
        /// </summary>
        private double Qlx1;
        private double Qly1;
        private double Qlz1;
        /// <summary>
        /// Step counts for the repetition in Button141: entries 1..count of the matching array are
        /// read, so a count of 0 adds no points.
        /// </summary>
        private int Rp1x;
        private int Rp1y;
        private int Rp1z;
        private int Rp1sl;
        /// <summary>
        /// Step increments for Button141, read from index 1 and summed, so each point lies at the
        /// running total from the reference.
        /// </summary>
        private double[] Rpx;
        private double[] Rpy;
        private double[] Rpz;
        private double[] Rpsl;
        /// <summary>
        /// Length or distance offered by both Button38 and Button41, so both tools start from the
        /// same value.
        /// </summary>
        private double Qper;
        /// <summary>
        /// Spacing offered by the parallel-line tool in Button39.
        /// </summary>
        private double Qecar;
        /// <summary>
        /// GX1..GZ2 are the two endpoints of the next segment; GenppSR1 sets them and GenppSR2
        /// copies them into epu.
        /// </summary>
        private double GX1;
        private double GY1;
        private double GZ1;
        private double GX2;
        private double GY2;
        private double GZ2;

        /// <summary>
        /// GroupBox6 with NumericUpDown3 to 5 and Label2 to 4 form the three-value entry used by
        /// Button13, Button14 and Button21; GroupBox7 and Label5 title the one-value entry in
        /// NumericUpDown6.
        /// </summary>
        internal virtual GroupBox GroupBox6 { get; set; }

        internal virtual NumericUpDown NumericUpDown3 { get; set; }

        internal virtual Label Label2 { get; set; }

        internal virtual Label Label3 { get; set; }

        internal virtual NumericUpDown NumericUpDown4 { get; set; }

        internal virtual Label Label4 { get; set; }

        internal virtual NumericUpDown NumericUpDown5 { get; set; }

        internal virtual GroupBox GroupBox7 { get; set; }

        internal virtual Label Label5 { get; set; }




        internal virtual Panel Panel2 { get; set; }

        internal virtual Panel Panel3 { get; set; }

        internal virtual Panel Panel10 { get; set; }

        /// <summary>
        /// Appends the edges of an axis-aligned box with corner (GXd, GYd, GZd) and extents GX0,
        /// GY0, GZ0, one GenppSR2 call per edge. With all three extents nonzero it writes 12
        /// segments: four for the bottom rectangle, four for the top one and four verticals. A zero
        /// extent instead gives a flat rectangle of four segments in the plane of the other two
        /// axes. Example: corner (0,0,0) with extents (10,20,5) gives bottom edges at z 0, top
        /// edges at z 5, and verticals from z 0 to 5.
        /// </summary>
        private void GenppSR1()
        {
            if ((GX0 != 0d) & (GY0 != 0d) & (GZ0 != 0d))
            {
                // Bottom rectangle at z = GZd, walked corner to corner. Each call keeps one
                // endpoint from the previous segment and moves only the other, so the order of
                // these assignments is what closes the rectangle.
                GX1 = GXd;
                GY1 = GYd;
                GZ1 = GZd;
                GX2 = GXd;
                GY2 = GYd + GY0;
                GZ2 = GZd;
                GenppSR2();
                GX1 = GXd + GX0;
                GY1 = GYd + GY0;
                GZ1 = GZd;
                GenppSR2();
                GX2 = GXd + GX0;
                GY2 = GYd;
                GZ2 = GZd;
                GenppSR2();
                GX1 = GXd;
                GY1 = GYd;
                GZ1 = GZd;
                GenppSR2();

                // GZ1 and GZ2 both hold GZd at this point, so adding GZ0 lifts both ends to the
                // top face; the x/y walk below repeats the bottom one.
                GZ1 += GZ0;
                GZ2 += GZ0;
                GX1 = GXd;
                GY1 = GYd;
                GX2 = GXd;
                GY2 = GYd + GY0;
                GenppSR2();
                GX1 = GXd + GX0;
                GY1 = GYd + GY0;
                GenppSR2();
                GX2 = GXd + GX0;
                GY2 = GYd;
                GenppSR2();
                GX1 = GXd;
                GY1 = GYd;
                GenppSR2();

                // Vertical edges: same x and y at both ends, z from GZd to GZd + GZ0, one for each
                // corner (0,0), (0,Y0), (X0,Y0), (X0,0).
                GX1 = GXd;
                GY1 = GYd;
                GZ1 = GZd;
                GX2 = GXd;
                GY2 = GYd;
                GZ2 = GZd + GZ0;
                GenppSR2();
                GX1 = GXd;
                GY1 = GYd + GY0;
                GX2 = GXd;
                GY2 = GYd + GY0;
                GenppSR2();
                GX1 = GXd + GX0;
                GY1 = GYd + GY0;
                GX2 = GXd + GX0;
                GY2 = GYd + GY0;
                GenppSR2();
                GX1 = GXd + GX0;
                GY1 = GYd;
                GX2 = GXd + GX0;
                GY2 = GYd;
                GenppSR2();
            }

            // Rectangle in the plane x = GXd: four sides through the (y, z) offsets (0,0), (Y0,0),
            // (Y0,Z0), (0,Z0). The zero-extent tests are independent, so with two zero extents two
            // of these blocks run.
            if ((GX0 == 0d))
            {
                GX1 = GXd;
                GX2 = GXd;
                GY1 = GYd;
                GZ1 = GZd;
                GY2 = GYd + GY0;
                GZ2 = GZd;
                GenppSR2();
                GY1 = GYd + GY0;
                GZ1 = GZd + GZ0;
                GenppSR2();
                GY2 = GYd;
                GZ2 = GZd + GZ0;
                GenppSR2();
                GY1 = GYd;
                GZ1 = GZd;
                GenppSR2();
            }

            // Same four-sided walk in the plane y = GYd, over x and z offsets.
            if ((GY0 == 0d))
            {
                GY1 = GYd;
                GY2 = GYd;
                GX1 = GXd;
                GZ1 = GZd;
                GX2 = GXd;
                GZ2 = GZd + GZ0;
                GenppSR2();
                GX1 = GXd + GX0;
                GZ1 = GZd + GZ0;
                GenppSR2();
                GX2 = GXd + GX0;
                GZ2 = GZd;
                GenppSR2();
                GX1 = GXd;
                GZ1 = GZd;
                GenppSR2();
            }

            // Same walk in the plane z = GZd, over x and y offsets, matching the bottom rectangle
            // of the full box.
            if ((GZ0 == 0d))
            {
                GZ1 = GZd;
                GZ2 = GZd;
                GX1 = GXd;
                GY1 = GYd;
                GX2 = GXd;
                GY2 = GYd + GY0;
                GenppSR2();
                GX1 = GXd + GX0;
                GY1 = GYd + GY0;
                GenppSR2();
                GX2 = GXd + GX0;
                GY2 = GYd;
                GenppSR2();
                GX1 = GXd;
                GY1 = GYd;
                GenppSR2();
            }
        }

        /// <summary>
        /// Appends one segment row to epu. epu1 advances first, so it always indexes the row just
        /// written. Columns 1..13 are zeroed so nothing from an earlier row at that index survives
        /// in columns 10..13. Columns 1-6 take the endpoints GX1..GZ2, and 7-9 take LigneEnCours,
        /// PlumeEnCours and EpEnCours. The checked increments throw OverflowException rather than
        /// wrapping.
        /// </summary>
        private void GenppSR2()
        {
            epu1 = checked(epu1 + 1);
            var loopTo = 13;
            // j is a form field, not a local, so after this call it holds 14.
            for (j = 1; j <= loopTo; j++)
                epu[epu1, j] = 0d;
            epu[epu1, 1] = GX1;
            epu[epu1, 2] = GY1;
            epu[epu1, 3] = GZ1;
            epu[epu1, 4] = GX2;
            epu[epu1, 5] = GY2;
            epu[epu1, 6] = GZ2;
            epu[epu1, 7] = LigneEnCours;
            epu[epu1, 8] = PlumeEnCours;
            epu[epu1, 9] = EpEnCours;
            Genpp = checked(Genpp + 1);
            // When Gends is 1 the same row is also copied to EpuGen at Epu1Gen, and the status bar
            // shows that count out of 200.
            if ((Gends == 1))
            {
                Epu1Gen = checked(Epu1Gen + 1);
                var loop1 = 13;
                for (j = 1; j <= loop1; j++)
                    EpuGen[Epu1Gen, j] = epu[epu1, j];
                StatusBarPanel2.Text = " Séquence  en cours de mémorisation : " + Conversions.ToString(Epu1Gen) + "/200 ";
            }
        }

        /// <summary>
        /// Opens the create-point entry (mode QXYZ): Panel3 is shown and brought forward, Panel2 is
        /// hidden, and the boxes show the last Qx, Qy, Qz. new decimal(double) throws
        /// OverflowException outside the decimal range, and setting NumericUpDown.Value outside
        /// Minimum..Maximum throws ArgumentOutOfRangeException.
        /// </summary>
        private void Button13_Click(object sender, EventArgs e)
        {
            decimales();
            TypSaisie = "QXYZ";
            Panel3.Visible = true;
            PanneauDevant(Panel3, EventArgs.Empty);
            GroupBox6.Text = " Crée Point ";
            Panel2.Visible = false;
            Label2.Text = "X ";
            NumericUpDown3.Value = new decimal(Qx);
            Label3.Text = "Y ";
            NumericUpDown4.Value = new decimal(Qy);
            Label4.Text = "Z ";
            NumericUpDown5.Value = new decimal(Qz);
            // Focus and then Select(0, 10) highlight the text of the X box, so typing replaces the
            // shown value.
            NumericUpDown3.Focus();
            NumericUpDown3.Select(0, 10);
        }

        /// <summary>
        /// Starts the POSEPOINT mode after hiding the three-value panel; PosiPointFait starts again
        /// at 0.
        /// </summary>
        private void Button114_Click(object sender, System.EventArgs e)
        {
            Panel3.Visible = false;
            Question();
            TypSaisie = "POSEPOINT";
            PosiPointFait = 0;
            StatusBarPanel1.Text = " Cliquer sur 1 EXTREMITE de LIGNE pour y créer un POINT d'épure... ";
        }

        /// <summary>
        /// Applies the repetition steps for the current mode and appends one point row to epu per
        /// step. Steps accumulate: with Rpx[1] = 100 and Rpx[2] = 50 from a reference x of 0,
        /// points go to x = 100, then x = 150. Point rows set only columns 1-3; column 7, which
        /// GenppSR2 fills with LigneEnCours, is 0 here.
        /// </summary>
        private void Button141_Click(object sender, EventArgs e)
        {
            int a, b, c, d;
            Panel2.Visible = false;
            // Operators.CompareString with false does a binary, case-sensitive comparison and
            // returns 0 when the strings are equal.
            if ((Operators.CompareString(TypSaisie, "SL1", false) == 0))
            {
                AnnuReta();
                // Qsl is borrowed as the running distance for SurLigne, so its value is parked in
                // Qslsos and restored at the end of this branch.
                Qslsos = Qsl;
                Qsl = 0d;
                ii = 1;
                a = Rp1sl;
                while ((ii <= a))
                {
                    Qsl += Rpsl[ii];
                    // SurLigne runs with the accumulated Qsl; its result is then read from Ex1,
                    // Ey1, Ez1 into the new row.
                    SurLigne();
                    epu1 = checked(epu1 + 1);
                    var loopTo = 13;
                    for (j = 1; j <= loopTo; j++)
                        epu[epu1, j] = 0d;

                    epu[epu1, 1] = Ex1;
                    epu[epu1, 2] = Ey1;
                    epu[epu1, 3] = Ez1;
                    epu[epu1, 7] = 0d;
                    ii = checked(ii + 1);
                }

                // Only the SL1 branch ends the mode: TypSaisie and the prompt are cleared after
                // the redraw.
                regenere();
                TypSaisie = "";
                StatusBarPanel1.Text = "";
                Qsl = Qslsos;
            }
            else
            {
                if ((Operators.CompareString(TypSaisie, "X", false) == 0))
                {
                    AnnuReta();
                    qq = 0d;
                    ii = 1;
                    b = Rp1x;
                    while ((ii <= b))
                    {
                        qq += Rpx[ii];
                        epu1 = checked(epu1 + 1);
                        var loopTo1 = 13;
                        for (j = 1; j <= loopTo1; j++)
                            epu[epu1, j] = 0d;
                        // Offsets move along X only; y and z are copied unchanged from the
                        // reference point.
                        epu[epu1, 1] = x + qq;
                        epu[epu1, 2] = y;
                        epu[epu1, 3] = z;
                        epu[epu1, 7] = 0d;
                        ii = checked(ii + 1);
                    }

                    // The mode becomes RPTX, so a second press matches none of the X/Y/Z tests and
                    // adds no points. Only the redraw and prompt below run.
                    TypSaisie = "RPTX";
                }
                else if ((Operators.CompareString(TypSaisie, "Y", false) == 0))
                {
                    qq = 0d;
                    ii = 1;
                    c = Rp1y;
                    while ((ii <= c))
                    {
                        qq += Rpy[ii];
                        epu1 = checked(epu1 + 1);
                        var loopTo2 = 13;
                        for (j = 1; j <= loopTo2; j++)
                            epu[epu1, j] = 0d;
                        epu[epu1, 1] = x;
                        // Same accumulation along Y; x and z stay at the reference point.
                        epu[epu1, 2] = y + qq;
                        epu[epu1, 3] = z;
                        epu[epu1, 7] = 0d;
                        ii = checked(ii + 1);
                    }

                    TypSaisie = "RPTY";
                }
                else if ((Operators.CompareString(TypSaisie, "Z", false) == 0))
                {
                    qq = 0d;
                    ii = 1;
                    d = Rp1z;
                    while ((ii <= d))
                    {
                        qq += Rpz[ii];
                        epu1 = checked(epu1 + 1);
                        var loopTo3 = 13;
                        for (j = 1; j <= loopTo3; j++)
                            epu[epu1, j] = 0d;
                        epu[epu1, 1] = x;
                        epu[epu1, 2] = y;
                        // Same accumulation along Z; x and y stay at the reference point.
                        epu[epu1, 3] = z + qq;
                        epu[epu1, 7] = 0d;
                        ii = checked(ii + 1);
                    }

                    TypSaisie = "RPTZ";
                }

                // Runs for every mode other than SL1, including one that none of the tests
                // matched: the view is redrawn and another repetition point is requested.
                regenere();
                Question();
                StatusBarPanel1.Text = " Cliquer sur AUTRE POINT de REPETITION ... ";
            }
        }

        /// <summary>
        /// Switches to the X-distance mode. Coming from Y or Z keeps the current reference point,
        /// changes only the axis and shows Qdx in NumericUpDown6. Otherwise, including when X is
        /// already active, Question runs and a new reference point is requested.
        /// </summary>
        private void Button17_Click(object sender, EventArgs e)
        {
            decimales();
            Panel3.Visible = false;
            if ((Operators.CompareString(TypSaisie, "Y", false) == 0) | (Operators.CompareString(TypSaisie, "Z", false) == 0))
            {
                TypSaisie = "X";
                Label5.Text = "Dist. X";
                NumericUpDown6.Value = new decimal(Qdx);
                NumericUpDown6.Focus();
                NumericUpDown6.Select(0, 10);
            }
            else
            {
                Question();
                TypSaisie = "X";
                StatusBarPanel1.Text = " Cliquer sur POINT de REFERENCE ... ";
            }
        }

        /// <summary>
        /// Y counterpart of Button17: keeps the reference point when coming from X or Z and shows
        /// Qdy; otherwise it asks for a new reference point.
        /// </summary>
        private void Button16_Click(object sender, EventArgs e)
        {
            decimales();
            Panel3.Visible = false;
            if ((Operators.CompareString(TypSaisie, "X", false) == 0) | (Operators.CompareString(TypSaisie, "Z", false) == 0))
            {
                TypSaisie = "Y";
                Label5.Text = "Dist. Y";
                NumericUpDown6.Value = new decimal(Qdy);
                NumericUpDown6.Focus();
                NumericUpDown6.Select(0, 10);
            }
            else
            {
                Question();
                TypSaisie = "Y";
                StatusBarPanel1.Text = " Cliquer sur POINT de REFERENCE ... ";
            }
        }

        /// <summary>
        /// Z counterpart of Button17: keeps the reference point when coming from X or Y and shows
        /// Qdz; otherwise it asks for a new reference point.
        /// </summary>
        private void Button15_Click(object sender, EventArgs e)
        {
            decimales();
            Panel3.Visible = false;
            if ((Operators.CompareString(TypSaisie, "X", false) == 0) | (Operators.CompareString(TypSaisie, "Y", false) == 0))
            {
                TypSaisie = "Z";
                Label5.Text = "Dist. Z";
                NumericUpDown6.Value = new decimal(Qdz);
                NumericUpDown6.Focus();
                NumericUpDown6.Select(0, 10);
            }
            else
            {
                Question();
                TypSaisie = "Z";
                StatusBarPanel1.Text = " Cliquer sur POINT de REFERENCE ... ";
            }
        }

        /// <summary>
        /// Same switch for the L-prefixed distance modes: from LY or LZ it keeps the reference
        /// point and shows Qlx; otherwise it asks for a new reference point.
        /// </summary>
        private void Button18_Click(object sender, EventArgs e)
        {
            decimales();
            Panel3.Visible = false;
            if ((Operators.CompareString(TypSaisie, "LY", false) == 0) | (Operators.CompareString(TypSaisie, "LZ", false) == 0))
            {
                TypSaisie = "LX";
                Label5.Text = "Dist. X";
                NumericUpDown6.Value = new decimal(Qlx);
                NumericUpDown6.Focus();
                NumericUpDown6.Select(0, 10);
            }
            else
            {
                Question();
                TypSaisie = "LX";
                StatusBarPanel1.Text = " Cliquer sur POINT de REFERENCE ... ";
            }
        }

        /// <summary>
        /// LY counterpart of Button18: it switches directly from LX or LZ, and from any other mode
        /// it asks for a reference point.
        /// </summary>
        private void Button19_Click(object sender, EventArgs e)
        {
            decimales();
            Panel3.Visible = false;
            if ((Operators.CompareString(TypSaisie, "LX", false) == 0) | (Operators.CompareString(TypSaisie, "LZ", false) == 0))
            {
                TypSaisie = "LY";
                Label5.Text = "Dist. Y";
                NumericUpDown6.Value = new decimal(Qdx);
                NumericUpDown6.Focus();
                NumericUpDown6.Select(0, 10);
            }
            else
            {
                Question();
                TypSaisie = "LY";
                StatusBarPanel1.Text = " Cliquer sur POINT de REFERENCE ... ";
            }
        }

        /// <summary>
        /// LZ counterpart of Button18: it switches directly from LX or LY, and from any other mode
        /// it asks for a reference point.
        /// </summary>
        private void Button20_Click(object sender, EventArgs e)
        {
            decimales();
            Panel3.Visible = false;
            if ((Operators.CompareString(TypSaisie, "LX", false) == 0) | (Operators.CompareString(TypSaisie, "LY", false) == 0))
            {
                TypSaisie = "LZ";
                Label5.Text = "Dist. Z";
                NumericUpDown6.Value = new decimal(Qdz);
                NumericUpDown6.Focus();
                NumericUpDown6.Select(0, 10);
            }
            else
            {
                Question();
                TypSaisie = "LZ";
                StatusBarPanel1.Text = " Cliquer sur POINT de REFERENCE ... ";
            }
        }

        /// <summary>
        /// From LXYZ it switches to XYZ, keeps the reference point and shows the Qdx1, Qdy1, Qdz1
        /// triple. From any other mode, XYZ included, a new reference point is asked for.
        /// </summary>
        private void Button14_Click(object sender, EventArgs e)
        {
            decimales();
            Panel2.Visible = false;
            if ((Operators.CompareString(TypSaisie, "LXYZ", false) == 0))
            {
                TypSaisie = "XYZ";
                Label2.Text = "Dist. X ";
                NumericUpDown3.Value = new decimal(Qdx1);
                Label3.Text = "Dist. Y ";
                NumericUpDown4.Value = new decimal(Qdy1);
                Label4.Text = "Dist. Z ";
                NumericUpDown5.Value = new decimal(Qdz1);
                NumericUpDown3.Focus();
                NumericUpDown3.Select(0, 10);
            }
            else
            {
                Question();
                TypSaisie = "XYZ";
                StatusBarPanel1.Text = " Cliquer sur POINT de REFERENCE ... ";
            }
        }

        /// <summary>
        /// Mirror of Button14: from XYZ it switches to LXYZ and shows Qlx1, Qly1, Qlz1; otherwise
        /// it asks for a reference point.
        /// </summary>
        private void Button21_Click(object sender, EventArgs e)
        {
            decimales();
            Panel2.Visible = false;
            if ((Operators.CompareString(TypSaisie, "XYZ", false) == 0))
            {
                TypSaisie = "LXYZ";
                Label2.Text = "Dist. X ";
                NumericUpDown3.Value = new decimal(Qlx1);
                Label3.Text = "Dist. Y ";
                NumericUpDown4.Value = new decimal(Qly1);
                Label4.Text = "Dist. Z ";
                NumericUpDown5.Value = new decimal(Qlz1);
                NumericUpDown3.Focus();
                NumericUpDown3.Select(0, 10);
            }
            else
            {
                Question();
                TypSaisie = "LXYZ";
                StatusBarPanel1.Text = " Cliquer sur POINT de REFERENCE ... ";
            }
        }

        /// <summary>
        /// Starts the TRL mode. Unlike the other mode buttons here, it also resets Module1.MouseMo
        /// to 0 before prompting for the line origin.
        /// </summary>
        private void Button23_Click(object sender, EventArgs e)
        {
            Panel3.Visible = false;
            Panel2.Visible = false;
            Module1.MouseMo = 0;
            Question();
            TypSaisie = "TRL";
            StatusBarPanel1.Text = " Cliquer sur ORIGINE de la LIGNE ... ";
        }

        /// <summary>
        /// This and the following click-driven tools share one pattern: hide both entry panels,
        /// call Question, store the mode code in TypSaisie and prompt for the first click. Only the
        /// code and the prompt differ.
        /// </summary>
        private void Button24_Click(object sender, EventArgs e)
        {
            Panel3.Visible = false;
            Panel2.Visible = false;
            Question();
            TypSaisie = "DIV";
            StatusBarPanel1.Text = " Cliquer sur ORIGINE de la LIGNE à diviser ... ";
        }

        private void Button25_Click(object sender, EventArgs e)
        {
            Panel3.Visible = false;
            Panel2.Visible = false;
            Question();
            TypSaisie = "SL";
            StatusBarPanel1.Text = " Cliquer sur ORIGINE de la LIGNE ... ";
        }

        private void Button26_Click(object sender, EventArgs e)
        {
            Panel3.Visible = false;
            Panel2.Visible = false;
            Question();
            TypSaisie = "CIB";
            StatusBarPanel1.Text = " Cliquer sur ORIGINE LIGNE à projeter ... ";
        }

        private void Button27_Click(object sender, EventArgs e)
        {
            Panel3.Visible = false;
            Panel2.Visible = false;
            Question();
            TypSaisie = "PSP";
            StatusBarPanel1.Text = " Cliquer sur 1er point du PLAN CIBLE ... ";
        }

        private void Button28_Click(object sender, EventArgs e)
        {
            Panel3.Visible = false;
            Panel2.Visible = false;
            Question();
            TypSaisie = "PSL";
            StatusBarPanel1.Text = " Cliquer sur ORIGINE de la LIGNE CIBLE ... ";
        }

        private void Button29_Click(object sender, EventArgs e)
        {
            Panel3.Visible = false;
            Panel2.Visible = false;
            Question();
            TypSaisie = "PHL";
            StatusBarPanel1.Text = " Cliquer sur ORIGINE de la LIGNE CIBLE ... ";
        }

        private void Button30_Click(object sender, EventArgs e)
        {
            Panel3.Visible = false;
            Panel2.Visible = false;
            Question();
            TypSaisie = "PVL";
            StatusBarPanel1.Text = " Cliquer sur ORIGINE de la LIGNE CIBLE ... ";
        }

        private void Button31_Click(object sender, EventArgs e)
        {
            Panel3.Visible = false;
            Panel2.Visible = false;
            Question();
            TypSaisie = "IL";
            StatusBarPanel1.Text = " Cliquer sur ORIGINE 1ère LIGNE ... ";
        }

        private void Button32_Click(object sender, EventArgs e)
        {
            Panel3.Visible = false;
            Panel2.Visible = false;
            Question();
            TypSaisie = "PGP";
            StatusBarPanel1.Text = " Cliquer sur SOMMET ... ";
        }

        /// <summary>
        /// Line-edit tools run selectionligne and set TypModif rather than TypSaisie. This one
        /// (TRAIT) leaves IlyaDesModifs unchanged, while the colour, size, erase and DECLI tools
        /// set it to 1.
        /// </summary>
        private void Button33_Click(object sender, EventArgs e)
        {
            Panel10.Visible = false;
            Panel3.Visible = false;
            Panel2.Visible = false;
            selectionligne();
            Question();
            TypModif = "TRAIT";
            StatusBarPanel1.Text = " Cliquer sur la LIGNE pour modifier TYPE TRAIT ... ";
        }

        /// <summary>
        /// Colour edit: calls AnnuReta before selectionligne and, unlike Button33, does not call
        /// Question.
        /// </summary>
        private void Button34_Click(object sender, EventArgs e)
        {
            IlyaDesModifs = 1;
            Panel10.Visible = false;
            Panel3.Visible = false;
            Panel2.Visible = false;
            AnnuReta();
            selectionligne();
            TypModif = "COUL";
            StatusBarPanel1.Text = " Cliquer sur la LIGNE pour modifier COULEUR ... ";
        }

        /// <summary>
        /// COUTRASIZE mode: same steps as Button34, except that Panel10 is left as it is.
        /// </summary>
        private void Button108_Click(object sender, EventArgs e)
        {
            IlyaDesModifs = 1;
            Panel3.Visible = false;
            Panel2.Visible = false;
            AnnuReta();
            selectionligne();
            TypModif = "COUTRASIZE";
            StatusBarPanel1.Text = " Cliquer sur l'\u00e9l\u00e9ment \u00e0 modifier ... ";
        }

        /// <summary>
        /// Move-point mode MPT: it hides Panel10 and Panel2 and refreshes decimales before
        /// prompting.
        /// </summary>
        private void Button35_Click(object sender, EventArgs e)
        {
            IlyaDesModifs = 1;
            Panel10.Visible = false;
            decimales();
            Panel2.Visible = false;
            TypSaisie = "MPT";
            AnnuReta();
            Question();
            StatusBarPanel1.Text = " Cliquer sur POINT à DEPLACER ... ";
        }

        /// <summary>
        /// MPTBIS variant of the move-point mode: it skips decimales and leaves Panel2 and Panel3
        /// as they are.
        /// </summary>
        private void Button225_Click(object sender, EventArgs e)
        {
            IlyaDesModifs = 1;
            Panel10.Visible = false;
            TypSaisie = "MPTBIS";
            AnnuReta();
            Question();
            StatusBarPanel1.Text = " Cliquer sur POINT à DEPLACER ... ";
        }

        /// <summary>
        /// EFPT mode for erasing a single point; IlyaDesModifs is set to 1 before the click.
        /// </summary>
        private void Button36_Click(object sender, EventArgs e)
        {
            IlyaDesModifs = 1;
            Panel3.Visible = false;
            Panel2.Visible = false;
            AnnuReta();
            TypSaisie = "EFPT";
            Question();
            StatusBarPanel1.Text = " Cliquer sur POINT EPURE à EFFACER ... ";
        }

        /// <summary>
        /// EFLG mode for erasing a line, dimension or polygon through selectionligne and TypModif.
        /// </summary>
        private void Button37_Click(object sender, EventArgs e)
        {
            IlyaDesModifs = 1;
            Panel3.Visible = false;
            Panel2.Visible = false;
            AnnuReta();
            selectionligne();
            TypModif = "EFLG";
            Question();
            StatusBarPanel1.Text = " Cliquer sur LIGNE, COTE ou POLYGONE à EFFACER ... ";
        }

        /// <summary>
        /// Perpendicular tool (PL): shows the one-value panel titled for it and asks for the
        /// length, starting from Qper.
        /// </summary>
        private void Button38_Click(object sender, EventArgs e)
        {
            decimales();
            Panel3.Visible = false;
            Panel2.Visible = true;
            GroupBox7.Text = "Perpendiculaire à 1 ligne";
            Question();
            TypSaisie = "PL";
            Label5.Text = "Longueur";
            NumericUpDown6.Value = new decimal(Qper);
            NumericUpDown6.Focus();
            NumericUpDown6.Select(0, 10);
        }

        /// <summary>
        /// Parallel tool (PLLH): shows the one-value panel and asks for the spacing, starting from
        /// Qecar.
        /// </summary>
        private void Button39_Click(object sender, EventArgs e)
        {
            decimales();
            Panel3.Visible = false;
            Panel2.Visible = true;
            GroupBox7.Text = "Parallèle à 1 ligne";
            Question();
            TypSaisie = "PLLH";
            Label5.Text = "Ecartement";
            NumericUpDown6.Value = new decimal(Qecar);
            NumericUpDown6.Focus();
            NumericUpDown6.Select(0, 10);
        }

        /// <summary>
        /// Asks for the plate thickness through the shared MyMsgBox form. Values pass through
        /// Module1 fields: MsInput carries the default in and the answer out, and MsBtResu holds
        /// the button pressed.
        /// </summary>
        private void Button40_Click(object sender, EventArgs e)
        {
            decimales();
            Module1.MsTitre = " Plaque quelconque ";
            MyProject.Forms.MyMsgBox.Text = Module1.MsTitre;
            MyProject.Forms.MyMsgBox.Size = new Size(408, 160);
            Module1.MsDeci = Ndecimale;
            Module1.MsStyle = Conversions.ToString(1);
            Module1.MsQuest = "\n" + " EPAISSEUR en mm ?";
            // Repeats until the dialog returns button code 9, which leaves without entering the
            // tool, or until it gets a nonzero thickness. A zero answer shows the dialog again
            // with 0 as the default.
            do
            {
                // MsBtResu is cleared before each show, so a code left by an earlier dialog cannot
                // be taken as the exit code.
                Module1.MsBtResu = 0;
                Module1.MsInput = Qpla;
                MyProject.Forms.MyMsgBox.ShowDialog();
                if (Module1.MsBtResu == 9)
                    break;
                Qpla = Module1.MsInput;
                if ((Qpla == 0d))
                    continue;
                // The dialog is left 600 wide with 0 decimals for the prompts that follow in PLA
                // mode, and Plq starts at 0 for the base polygon.
                MyProject.Forms.MyMsgBox.Size = new Size(600, 160);
                Module1.MsDeci = 0;
                TypSaisie = "PLA";
                Question();
                StatusBarPanel1.Text = " Cliquer sur POLYGONE BASE point N° 1 ... ";
                Plq = 0;
                break;
            }
            while (true);
        }

        /// <summary>
        /// Point perpendicular to a plane (PAP): asks for the distance, starting from the same Qper
        /// used by Button38.
        /// </summary>
        private void Button41_Click(object sender, EventArgs e)
        {
            decimales();
            Panel3.Visible = false;
            Panel2.Visible = true;
            GroupBox7.Text = "Point perpendiculaire/plan";
            Question();
            TypSaisie = "PAP";
            Label5.Text = "Distance";
            NumericUpDown6.Value = new decimal(Qper);
            NumericUpDown6.Focus();
            NumericUpDown6.Select(0, 10);
        }

        /// <summary>
        /// L7 mode for duplicating a line, chosen through selectionligne and TypModif.
        /// </summary>
        private void Button42_Click(object sender, EventArgs e)
        {
            Panel3.Visible = false;
            Panel2.Visible = false;
            selectionligne();
            Question();
            TypModif = "L7";
            StatusBarPanel1.Text = " Cliquer sur LIGNE à DUPLIQUER ... ";
        }

        /// <summary>
        /// P14 mode; its first click must be a known point other than the centre. Button44 does the
        /// same for P23.
        /// </summary>
        private void Button43_Click(object sender, EventArgs e)
        {
            Panel3.Visible = false;
            Panel2.Visible = false;
            Question();
            TypSaisie = "P14";
            StatusBarPanel1.Text = "Cliquer 1er POINT CONNU (PAS LE CENTRE)...";
        }

        private void Button44_Click(object sender, EventArgs e)
        {
            Panel3.Visible = false;
            Panel2.Visible = false;
            Question();
            TypSaisie = "P23";
            StatusBarPanel1.Text = "Cliquer 1er POINT CONNU (PAS LE CENTRE)...";
        }

        /// <summary>
        /// The circle and arc tools CE4 to CE12 also clear the buttons with EffaceBoutons and
        /// refresh decimales first. CE5 to CE8 start from the circle centre, CE9 to CE12 from the
        /// arc origin, and CE4 from the arc centre.
        /// </summary>
        private void Button50_Click(object sender, EventArgs e)
        {
            EffaceBoutons();
            decimales();
            Panel3.Visible = false;
            Question();
            TypSaisie = "CE6";
            StatusBarPanel1.Text = " Cliquer sur CENTRE du CERCLE ... ";
        }

        private void Button51_Click(object sender, EventArgs e)
        {
            EffaceBoutons();
            decimales();
            Panel3.Visible = false;
            Question();
            TypSaisie = "CE7";
            StatusBarPanel1.Text = " Cliquer sur CENTRE du CERCLE ... ";
        }

        private void Button52_Click(object sender, EventArgs e)
        {
            EffaceBoutons();
            decimales();
            Panel3.Visible = false;
            Question();
            TypSaisie = "CE8";
            StatusBarPanel1.Text = " Cliquer sur CENTRE du CERCLE ... ";
        }

        private void Button58_Click(object sender, EventArgs e)
        {
            EffaceBoutons();
            decimales();
            Panel3.Visible = false;
            Question();
            TypSaisie = "CE5";
            StatusBarPanel1.Text = " Cliquer sur CENTRE du CERCLE ... ";
        }

        private void Button53_Click(object sender, EventArgs e)
        {
            EffaceBoutons();
            decimales();
            Panel3.Visible = false;
            Question();
            TypSaisie = "CE9";
            StatusBarPanel1.Text = " Cliquer sur ORIGINE ARC ... ";
        }

        private void Button54_Click(object sender, EventArgs e)
        {
            EffaceBoutons();
            decimales();
            Panel3.Visible = false;
            Question();
            TypSaisie = "CE10";
            StatusBarPanel1.Text = " Cliquer sur ORIGINE ARC ... ";
        }

        private void Button55_Click(object sender, EventArgs e)
        {
            EffaceBoutons();
            decimales();
            Panel3.Visible = false;
            Question();
            TypSaisie = "CE11";
            StatusBarPanel1.Text = " Cliquer sur ORIGINE ARC ... ";
        }

        private void Button56_Click(object sender, EventArgs e)
        {
            EffaceBoutons();
            decimales();
            Panel3.Visible = false;
            Question();
            TypSaisie = "CE12";
            StatusBarPanel1.Text = " Cliquer sur ORIGINE ARC ... ";
        }

        private void Button57_Click(object sender, EventArgs e)
        {
            EffaceBoutons();
            decimales();
            Panel3.Visible = false;
            Question();
            TypSaisie = "CE4";
            StatusBarPanel1.Text = " Cliquer sur CENTRE ARC ... ";
        }

        /// <summary>
        /// The IN17, IN18 and IN22 tools follow the same steps and differ in their first prompt:
        /// line origin, first circle centre, or tangent start point.
        /// </summary>
        private void Button45_Click(object sender, EventArgs e)
        {
            decimales();
            Panel3.Visible = false;
            Question();
            TypSaisie = "IN17";
            StatusBarPanel1.Text = " Cliquer sur ORIGINE de la LIGNE ... ";
        }

        private void Button46_Click(object sender, EventArgs e)
        {
            decimales();
            Panel3.Visible = false;
            Question();
            TypSaisie = "IN18";
            StatusBarPanel1.Text = " Cliquer sur CENTRE 1er CERCLE ... ";
        }

        private void Button47_Click(object sender, EventArgs e)
        {
            decimales();
            Panel3.Visible = false;
            Question();
            TypSaisie = "IN22";
            StatusBarPanel1.Text = " Cliquer sur POINT DEPART TANGENTE ... ";
        }

        /// <summary>
        /// Flat-wall tool (MURPLA): resets NMur1 to 0 and shows the wall thickness Qepmur.
        /// Button141 is hidden, so the repetition apply button is not offered in this panel.
        /// </summary>
        private void Button86_Click(object sender, System.EventArgs e)
        {
            EffaceBoutons();
            AnnuReta();
            decimales();
            Panel3.Visible = false;
            Panel2.Visible = true;
            GroupBox7.Text = "Murs à plat";
            TypSaisie = "MURPLA";
            NMur1 = 0;
            Label5.Text = "Epaiss. mur";
            Button141.Visible = false;
            NumericUpDown6.Value = new decimal(Qepmur);
            NumericUpDown6.Focus();
            NumericUpDown6.Select(0, 10);
        }

        /// <summary>
        /// Wall-opening tool (BAIE): it uses the same thickness panel and also hides Button141, but
        /// it calls Question first.
        /// </summary>
        private void Button87_Click(object sender, System.EventArgs e)
        {
            EffaceBoutons();
            decimales();
            Panel3.Visible = false;
            Panel2.Visible = true;
            GroupBox7.Text = "Baie dans mur";
            Question();
            TypSaisie = "BAIE";
            Label5.Text = "Epaiss. mur";
            Button141.Visible = false;
            NumericUpDown6.Value = new decimal(Qepmur);
            NumericUpDown6.Focus();
            NumericUpDown6.Select(0, 10);
        }

        private void Button88_Click(object sender, System.EventArgs e)
        {
            EffaceBoutons();
            Panel3.Visible = false;
            Panel2.Visible = false;
            Question();
            TypSaisie = "PIG";
            StatusBarPanel1.Text = " Cliquer sur 1er point du TOIT CIBLE ... ";
        }

        /// <summary>
        /// ARASE mode: it sets IlyaDesModifs and hides Panel10 before asking for the point to trim.
        /// </summary>
        private void Button89_Click(object sender, EventArgs e)
        {
            IlyaDesModifs = 1;
            Panel10.Visible = false;
            TypSaisie = "ARASE";
            AnnuReta();
            Question();
            StatusBarPanel1.Text = " Cliquer sur POINT à ARASER ... ";
        }

        private void Button104_Click(object sender, System.EventArgs e)
        {
            Panel3.Visible = false;
            Panel2.Visible = false;
            Question();
            TypSaisie = "PVPQ";
            StatusBarPanel1.Text = " Cliquer sur 1er point du PLAN CIBLE ... ";
        }

        private void Button107_Click(object sender, EventArgs e)
        {
            IlyaDesModifs = 1;
            Panel3.Visible = false;
            Panel2.Visible = false;
            Question();
            TypSaisie = "CO3D";
            StatusBarPanel1.Text = " Cliquer sur 1er POINT ... ";
        }

        /// <summary>
        /// DECLI mode: the chosen line is cut again at a line or a point.
        /// </summary>
        private void Button224_Click(object sender, System.EventArgs e)
        {
            IlyaDesModifs = 1;
            Panel3.Visible = false;
            Panel2.Visible = false;
            AnnuReta();
            selectionligne();
            TypModif = "DECLI";
            Question();
            StatusBarPanel1.Text = " Cliquer sur LIGNE à redécouper selon ligne ou point ... ";
        }

        /// <summary>
        /// Shows Panel10 and brings it to the front. Several handlers above hide Panel10 again when
        /// their tool starts.
        /// </summary>
        private void Button62_Click(object sender, EventArgs e)
        {
            IlyaDesModifs = 1;

            EffaceBoutons();
            Panel3.Visible = false;
            Panel2.Visible = false;
            Panel10.Visible = true;
            PanneauDevant(Panel10, EventArgs.Empty);
        }

    }
}
