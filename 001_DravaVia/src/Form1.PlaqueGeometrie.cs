/*
 * Geometry helpers and plate building for the drawing form; the routines pass data through shared
 * fields, not parameters. A caller loads fields such as x1..z3, Rx1..Rz1, Nseg or R, calls a
 * routine, then reads results from Xx/Yy/Zz, Ex1..Ez1, x4..y5 or the C3d point array. plaque turns
 * two Plq-point outlines into 3·Plq segment rows in epu and redraws them. The user can keep the
 * rows, rebuild them with Sensplq flipped, or drop them. The view buttons switch typdess and
 * redraw, and in 3D the rotation buttons step Rot1 through six Ra1/Ra2/Ra3 presets. Arcs are
 * filled into C3d by bisection and emitted chord by chord, and circles by walking equal chords.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Drawing;
using System.IO;
using System.Windows.Forms;

namespace DravaVia
{
    public partial class Form1 : System.Windows.Forms.Form
    {
        /// <summary>
        /// Rotation preset index; once in the range 2..7 the rotation buttons keep it there, and
        /// Param_rotation maps it to one Ra1/Ra2/Ra3 row.
        /// </summary>
        private int Rot1;
        /// <summary>
        /// Distances and heights of the triangle handled by Ht_triangle; meaningful only right
        /// after that call.
        /// </summary>
        private double Ac, Bc, Ab, Ah, Bh;
        /// <summary>
        /// Result of SurLigne: the point Qsl units from (x1,y1,z1) toward (x2,y2,z2).
        /// </summary>
        private double Ex1, Ey1, Ez1, Qsl;
        /// <summary>
        /// Op is the arc radius that f2265 uses to push bisected midpoints back onto the arc; S1 is
        /// a ±1 sign restoring the half-plane that Math.Atan loses.
        /// </summary>
        private double Op, S1;
        /// <summary>
        /// Search flag where 0 means nothing was found; plaque aborts when f66622 leaves it at 0,
        /// and Surbaissement reads it after Ligne_plan.
        /// </summary>
        private double Trouve;
        /// <summary>
        /// Xx3/Yy3 keep the circle centre that Ilc moves to the origin, so its results can be
        /// shifted back.
        /// </summary>
        private double Xx3, Yy3, Lgplq;
        /// <summary>
        /// Two outlines of Plq points each, 1-based rows with columns 1..3 holding x, y, z; row ii
        /// of one outline is paired with row ii of the other.
        /// </summary>
        private double[,] Plq1;
        private double[,] Plq2;
        private int Plq;
        /// <summary>
        /// Either 1 or -1; plaque starts it at 1 and negates it each time the user asks for the
        /// other orientation.
        /// </summary>
        private int Sensplq;
        private double G2;
        /// <summary>
        /// Trace_cercle state: the central angle per chord, its half, the running chord direction
        /// and the untilted chord components.
        /// </summary>
        private double Agbase, Agbase1, Agreel, Xxr, Yyr;
        private double Sx, Sy, Sz, Sxx, Syy, Szz, Cx1, Cy1, Cz1;
        /// <summary>
        /// Nd and Na bracket a gap of C3d indices during bisection and Nr is the index being
        /// filled, possibly fractional and rounded on use; Ilc1 is 1 when Ilc found its two points.
        /// </summary>
        private double Na, Nd, Nr, Ilc1;
        /// <summary>
        /// Coefficients and discriminant of the quadratic solved in Ilc.
        /// </summary>
        private double Az, Bz, Cz, Dta;
        private int PanelQQ;
        private double Qpla;

        /// <summary>
        /// Each pass first checks all Plq point pairs through f66622 and aborts if any leaves
        /// Trouve at 0. It then appends exactly 3·Plq rows to epu: Plq links Plq1[ii]→Plq2[ii], the
        /// closed loop of Plq1 (Plq−1 edges plus the closing edge), then the closed loop of Plq2.
        /// For Plq = 4 that is 4 + 4 + 4 = 12 rows, the count the rollbacks subtract.
        /// </summary>
        private void plaque()
        {
            Lgplq = Qpla;
            Sensplq = 1;
            while (true)
            {
                j = 1;
                while (j <= Plq)
                {
                    f66622();
                    if (Trouve == 0d)
                    {
                        Interaction.MsgBox(" PAS PU FAIRE LA PLAQUE ... il ne faut pas de points alignés ", MsgBoxStyle.OkOnly, "Dorvivel");
                        TypSaisie = "";
                        StatusBarPanel1.Text = "";
                        return;
                    }
                    j = checked(j + 1);
                }
                AnnuReta();
                for (ii = 1; ii <= Plq; ii = checked(ii + 1))
                {
                    epu1 = checked(epu1 + 1);
                    // Each row is cleared over all 13 columns first, so columns 10..13 stay 0 and
                    // nothing from an earlier row survives.
                    for (j = 1; j <= 13; j = checked(j + 1))
                        epu[epu1, j] = 0d;
                    // Columns 1..3 hold the start point and 4..6 the end point; columns 7..9 stamp
                    // the current line type, pen and thickness.
                    epu[epu1, 1] = Plq1[ii, 1];
                    epu[epu1, 2] = Plq1[ii, 2];
                    epu[epu1, 3] = Plq1[ii, 3];
                    epu[epu1, 4] = Plq2[ii, 1];
                    epu[epu1, 5] = Plq2[ii, 2];
                    epu[epu1, 6] = Plq2[ii, 3];
                    epu[epu1, 7] = LigneEnCours;
                    epu[epu1, 8] = PlumeEnCours;
                    epu[epu1, 9] = EpEnCours;
                }
                // Edges between consecutive points of the first outline; the edge that closes it
                // follows separately.
                for (ii = 1; ii <= checked(Plq - 1); ii = checked(ii + 1))
                {
                    epu1 = checked(epu1 + 1);
                    for (j = 1; j <= 13; j = checked(j + 1))
                        epu[epu1, j] = 0d;
                    epu[epu1, 1] = Plq1[ii, 1];
                    epu[epu1, 2] = Plq1[ii, 2];
                    epu[epu1, 3] = Plq1[ii, 3];
                    epu[epu1, 4] = Plq1[checked(ii + 1), 1];
                    epu[epu1, 5] = Plq1[checked(ii + 1), 2];
                    epu[epu1, 6] = Plq1[checked(ii + 1), 3];
                    epu[epu1, 7] = LigneEnCours;
                    epu[epu1, 8] = PlumeEnCours;
                    epu[epu1, 9] = EpEnCours;
                }
                epu1 = checked(epu1 + 1);
                for (j = 1; j <= 13; j = checked(j + 1))
                    epu[epu1, j] = 0d;
                // Closing edge from the last point of Plq1 back to its first.
                epu[epu1, 1] = Plq1[Plq, 1];
                epu[epu1, 2] = Plq1[Plq, 2];
                epu[epu1, 3] = Plq1[Plq, 3];
                epu[epu1, 4] = Plq1[1, 1];
                epu[epu1, 5] = Plq1[1, 2];
                epu[epu1, 6] = Plq1[1, 3];
                epu[epu1, 7] = LigneEnCours;
                epu[epu1, 8] = PlumeEnCours;
                epu[epu1, 9] = EpEnCours;
                // Same closed loop for the second outline.
                for (ii = 1; ii <= checked(Plq - 1); ii = checked(ii + 1))
                {
                    epu1 = checked(epu1 + 1);
                    for (j = 1; j <= 13; j = checked(j + 1))
                        epu[epu1, j] = 0d;
                    epu[epu1, 1] = Plq2[ii, 1];
                    epu[epu1, 2] = Plq2[ii, 2];
                    epu[epu1, 3] = Plq2[ii, 3];
                    epu[epu1, 4] = Plq2[checked(ii + 1), 1];
                    epu[epu1, 5] = Plq2[checked(ii + 1), 2];
                    epu[epu1, 6] = Plq2[checked(ii + 1), 3];
                    epu[epu1, 7] = LigneEnCours;
                    epu[epu1, 8] = PlumeEnCours;
                    epu[epu1, 9] = EpEnCours;
                }
                epu1 = checked(epu1 + 1);
                for (j = 1; j <= 13; j = checked(j + 1))
                    epu[epu1, j] = 0d;
                epu[epu1, 1] = Plq2[Plq, 1];
                epu[epu1, 2] = Plq2[Plq, 2];
                epu[epu1, 3] = Plq2[Plq, 3];
                epu[epu1, 4] = Plq2[1, 1];
                epu[epu1, 5] = Plq2[1, 2];
                epu[epu1, 6] = Plq2[1, 3];
                epu[epu1, 7] = LigneEnCours;
                epu[epu1, 8] = PlumeEnCours;
                epu[epu1, 9] = EpEnCours;
                // Redraw so the candidate plate is visible while the user chooses.
                regenere();
                StatusBarPanel1.Text = "";
                Module1.MsStyle = Conversions.ToString(0);
                Module1.MsQuest = "\n  Résultat PLAQUE : ";
                Module1.MsNBt = 3;
                // Button 1 keeps the plate, 2 rebuilds it with the orientation flipped, and 3
                // cancels; MsBtResu is cleared first so an earlier dialog's answer cannot be read
                // here.
                Module1.MsBtLab[1] = "BON SENS";
                Module1.MsBtLab[2] = "AUTRE SENS";
                Module1.MsBtLab[3] = "Annuler";
                Module1.MsBtFocus = 1;
                Module1.MsBtResu = 0;
                DravaVia.My.MyProject.Forms.MyMsgBox.Size = new System.Drawing.Size(408, 160);
                DravaVia.My.MyProject.Forms.MyMsgBox.ShowDialog();
                DravaVia.My.MyProject.Forms.MyMsgBox.Size = new System.Drawing.Size(600, 160);
                // Accept: the rows stay in epu and the input mode ends.
                if (Module1.MsBtResu == 1)
                {
                    TypSaisie = "";
                    StatusBarPanel1.Text = "";
                    return;
                }
                // Any answer other than 2 leaves the loop; 3 is handled after it.
                if (Module1.MsBtResu != 2)
                    break;
                // Remove the 3·Plq rows just added, redraw without them, and negate Sensplq before
                // the next pass rebuilds the plate.
                epu1 = checked(epu1 - Plq * 3);
                regenere();
                Sensplq = checked(0 - Sensplq);
            }
            // Cancel: the same rollback, then the input mode ends.
            if (Module1.MsBtResu == 3)
            {
                epu1 = checked(epu1 - Plq * 3);
                regenere();
                TypSaisie = "";
                StatusBarPanel1.Text = "";
            }
        }

        /// <summary>
        /// Switches to plan view: closes the zoom view if shown, hides Panel9, disables the
        /// rotation buttons, clears the measure, input and modify modes, then redraws and calls
        /// Ntranche_sub.
        /// </summary>
        private void Button4_Click(object sender, System.EventArgs e)
        {
            if (zoomF8 != 0d) EffaceZoomF();
            Panel9.Visible = false;
            PanelQQ = 0;
            Button59.Enabled = false;
            Button60.Enabled = false;
            EffaceBoutons();
            StatusBarPanel1.Text = "";
            TypMesure = 0;
            TypSaisie = "";
            TypModif = "";
            typdess = "PLAN";
            regenere();
            Ntranche_sub();
        }

        /// <summary>
        /// Same reset as Button4_Click, with typdess set to "LONG".
        /// </summary>
        private void Button5_Click(object sender, System.EventArgs e)
        {
            if (zoomF8 != 0d) EffaceZoomF();
            Panel9.Visible = false;
            PanelQQ = 0;
            Button59.Enabled = false;
            Button60.Enabled = false;
            EffaceBoutons();
            StatusBarPanel1.Text = "";
            TypMesure = 0;
            TypSaisie = "";
            TypModif = "";
            typdess = "LONG";
            regenere();
            Ntranche_sub();
        }

        /// <summary>
        /// Same reset as Button4_Click, with typdess set to "TRANS".
        /// </summary>
        private void Button6_Click(object sender, System.EventArgs e)
        {
            if (zoomF8 != 0d) EffaceZoomF();
            Panel9.Visible = false;
            PanelQQ = 0;
            Button59.Enabled = false;
            Button60.Enabled = false;
            EffaceBoutons();
            StatusBarPanel1.Text = "";
            TypMesure = 0;
            TypSaisie = "";
            TypModif = "";
            typdess = "TRANS";
            regenere();
            Ntranche_sub();
        }

        /// <summary>
        /// Same reset, and the only view button here that enables Button59 and Button60.
        /// </summary>
        private void Button7_Click(object sender, System.EventArgs e)
        {
            if (zoomF8 != 0d) EffaceZoomF();
            Panel9.Visible = false;
            PanelQQ = 0;
            Button59.Enabled = true;
            Button60.Enabled = true;
            EffaceBoutons();
            StatusBarPanel1.Text = "";
            TypMesure = 0;
            TypSaisie = "";
            TypModif = "";
            typdess = "3D";
            regenere();
            Ntranche_sub();
        }

        /// <summary>
        /// Steps the preset down, stopping at 2; Param_rotation redraws even when the value did not
        /// change.
        /// </summary>
        private void Button59_Click(object sender, System.EventArgs e)
        {
            if (Rot1 > 2) Rot1 = checked(Rot1 - 1);
            Param_rotation();
        }

        /// <summary>
        /// Steps the preset up, stopping at 7; from a Rot1 of 0 a click gives 1, which matches no
        /// case in Param_rotation, so the Ra values stay as they were.
        /// </summary>
        private void Button60_Click(object sender, System.EventArgs e)
        {
            if (Rot1 < 7) Rot1 = checked(Rot1 + 1);
            Param_rotation();
        }

        /// <summary>
        /// Rot1 2..7 selects one of six presets that mirror in pairs (2↔7, 3↔6, 4↔5) by swapping
        /// Ra1 and Ra2 and keeping Ra3. Example: Rot1 = 4 gives Ra2 = 40, Ra1 = 43, Ra3 = 0.65, and
        /// Rot1 = 5 swaps these to 43 and 40. Values outside 2..7 match no case and only redraw.
        /// </summary>
        private void Param_rotation()
        {
            switch (checked(Rot1 - 2))
            {
                case 0:
                    Ra2 = 10d;
                    Ra1 = 40d;
                    Ra3 = 1.05d;
                    break;
                case 1:
                    Ra2 = 20d;
                    Ra1 = 35d;
                    Ra3 = 1d;
                    break;
                case 2:
                    Ra2 = 40d;
                    Ra1 = 43d;
                    Ra3 = 0.65d;
                    break;
                case 3:
                    Ra2 = 43d;
                    Ra1 = 40d;
                    Ra3 = 0.65d;
                    break;
                case 4:
                    Ra2 = 35d;
                    Ra1 = 20d;
                    Ra3 = 1d;
                    break;
                case 5:
                    Ra2 = 40d;
                    Ra1 = 10d;
                    Ra3 = 1.05d;
                    break;
            }
            regenere();
        }

        /// <summary>
        /// Intersects the line through (x1,y1),(x2,y2) with the circle of radius R centred at
        /// (x3,y3) and returns the points in (x4,y4) and (x5,y5). The work is done with the centre
        /// moved to the origin, and x1..y2 stay translated and x3,y3 stay 0 afterwards, so callers
        /// have to reload them.
        /// </summary>
        private void Ilc()
        {
            // Ilc1 stays 0 when there is no crossing, and also for a tangent sloped line, because
            // only a positive discriminant is accepted there.
            Ilc1 = 0d;
            Xx3 = x3;
            Yy3 = y3;
            x1 -= x3;
            y1 -= y3;
            x2 -= x3;
            y2 -= y3;
            x3 = 0d;
            y3 = 0d;
            // A vertical line has no form y = A·x + B, so it is solved directly with y = ±√(R² −
            // x²); |x| > R misses, and |x| = R gives two equal points.
            if (x1 == x2)
            {
                if (Math.Abs(x1) > R) return;
                x4 = x1 + Xx3;
                x5 = x4;
                Yy = Math.Sqrt(Math.Pow(R, 2d) - Math.Pow(x1, 2d));
                y4 = Yy + Yy3;
                y5 = -Yy + Yy3;
                Ilc1 = 1d;
            }
            else
            {
                A = (y2 - y1) / (x2 - x1);
                B = y1 - (y2 - y1) / (x2 - x1) * x1;
                y = A * x + B;
                // Substituting y = A·x + B into x² + y² = R² gives (A²+1)x² + 2AB·x + B² − R² = 0;
                // the y3 terms vanish since y3 was just set to 0. Example: R = 5 and the line y =
                // 3 give Az = 1, Bz = 0, Cz = −16, Dta = 64, so x = ±4 and the points (4,3) and
                // (−4,3) before shifting back.
                Az = Math.Pow(A, 2d) + 1d;
                Bz = 2d * A * B - 2d * y3 * A - 2d * y3;
                Cz = Math.Pow(B, 2d) + Math.Pow(y3, 2d) - 2d * y3 * B + Math.Pow(y3, 2d) - Math.Pow(R, 2d);
                Dta = Math.Pow(Bz, 2d) - 4d * Az * Cz;
                if (Dta > 0d)
                {
                    if (Az == 0d) return;
                    x4 = (-Bz + Math.Sqrt(Dta)) / (2d * Az);
                    y4 = A * x4 + B;
                    x4 = x4 + Xx3;
                    y4 = y4 + Yy3;
                    x5 = (-Bz - Math.Sqrt(Dta)) / (2d * Az);
                    y5 = A * x5 + B;
                    x5 = x5 + Xx3;
                    y5 = y5 + Yy3;
                    Ilc1 = 1d;
                }
            }
        }

        /// <summary>
        /// Fills the inner points of an arc anchored at C3d[1] and C3d[Nseg] and centred on
        /// (Rx1,Ry1,Rz1) by repeated bisection: each new index gets the midpoint of two filled
        /// points pushed out to radius Op. Fait marks the filled indices.
        /// </summary>
        private void Trace_arc()
        {
            int nbSeg = checked((int)Math.Round(Nseg));
            i = 1;
            while (i <= nbSeg)
            {
                Fait[i] = 0d;
                i = checked(i + 1);
            }
            Fait[1] = 1d;
            Fait[checked((int)Math.Round(Nseg))] = 1d;
            Op = Math.Sqrt(Math.Pow(C3d[1, 1] - Rx1, 2d) + Math.Pow(C3d[1, 2] - Ry1, 2d) + Math.Pow(C3d[1, 3] - Rz1, 2d));
            Nd = 1d;
            Na = Nseg;
            bool reprendre = true;
            // Example with Nseg = 9: the first descent fills 5, 3, 2; the scan then finds the gap
            // 3..5 and fills 4, then 5..9 and fills 7 and 6, then 7..9 and fills 8, after which no
            // unfilled index remains.
            while (reprendre)
            {
                Nr = (Nd + Na) / 2d;
                f2265();
                // Keep halving toward Nd until the new index sits next to it; Na always becomes
                // the point just filled.
                while (true)
                {
                    if (Nr - Nd <= 1d) break;
                    Na = Nr;
                    Nr = (Nd + Na) / 2d;
                    f2265();
                }
                reprendre = false;
                // Find the first unfilled index from Nd on; its left neighbour becomes Nd and the
                // next filled index becomes Na, and bisection restarts on that gap. When no gap is
                // found, reprendre stays false and the loop ends.
                int debut = checked((int)Math.Round(Nd));
                i = debut;
                while (i <= nbSeg)
                {
                    if (Fait[i] == 0d)
                    {
                        Nd = checked(i - 1);
                        j = i;
                        while (j <= nbSeg)
                        {
                            if (Fait[j] == 1d)
                            {
                                Na = j;
                                reprendre = true;
                                break;
                            }
                            j = checked(j + 1);
                        }
                        if (reprendre) break;
                    }
                    i = checked(i + 1);
                }
            }
        }

        /// <summary>
        /// Sets point Nr from the midpoint of C3d[Nd] and C3d[Na], placed at distance Op from the
        /// centre in that midpoint's direction.
        /// </summary>
        private void f2265()
        {
            Rx2 = (C3d[checked((int)Math.Round(Nd)), 1] + C3d[checked((int)Math.Round(Na)), 1]) / 2d;
            Ry2 = (C3d[checked((int)Math.Round(Nd)), 2] + C3d[checked((int)Math.Round(Na)), 2]) / 2d;
            Rz2 = (C3d[checked((int)Math.Round(Nd)), 3] + C3d[checked((int)Math.Round(Na)), 3]) / 2d;
            // Nudging Rx2 by one unit keeps the divisions below finite when the midpoint shares
            // the centre's x; the direction is then only approximate.
            if (Rx2 == Rx1) Rx2++;
            // Agx is the plan angle and Agd the elevation, using (Rx2 − Rx1)/cos Agx as the signed
            // plan distance; Math.Atan covers only −90°..90°, so S1 reapplies the sign of the x
            // difference to the whole offset.
            Agx = Math.Atan((Ry2 - Ry1) / (Rx2 - Rx1));
            Agz = Math.Atan((Rz2 - Rz1) / (Rx2 - Rx1));
            Agd = Math.Atan((Rz2 - Rz1) / ((Rx2 - Rx1) / Math.Cos(Agx)));
            if (Rx2 > Rx1) S1 = 1d; else S1 = -1d;
            C3d[checked((int)Math.Round(Nr)), 1] = Rx1 + Op * Math.Cos(Agd) * Math.Cos(Agx) * S1;
            C3d[checked((int)Math.Round(Nr)), 2] = Ry1 + Op * Math.Cos(Agd) * Math.Sin(Agx) * S1;
            C3d[checked((int)Math.Round(Nr)), 3] = Rz1 + Op * Math.Sin(Agd) * S1;
            Fait[checked((int)Math.Round(Nr))] = 1d;
        }

        /// <summary>
        /// Builds the arc with Trace_arc, then emits its Nseg − 1 chords through ligne() when Opgl
        /// is 0, or otherwise as text records to poutxt; AxyCe is 1 only while chords are emitted.
        /// </summary>
        private void f127400()
        {
            Trace_arc();
            AxyCe = 1d;
            int nbSeg = checked((int)Math.Round(Nseg - 1d));
            i = 1;
            while (i <= nbSeg)
            {
                Rx1 = C3d[i, 1];
                Ry1 = C3d[i, 2];
                Rz1 = C3d[i, 3];
                Rx2 = C3d[checked(i + 1), 1];
                Ry2 = C3d[checked(i + 1), 2];
                Rz2 = C3d[checked(i + 1), 3];
                if (Opgl == 0)
                    ligne();
                else
                {
                    // For text output the points are shifted by the opx/opy/opz origin and written
                    // as −x, z, y; the shift stays in Rx1..Rz2 for this iteration, including the
                    // axym record below.
                    Rx1 -= opx;
                    Ry1 -= opy;
                    Rz1 -= opz;
                    Rx2 -= opx;
                    Ry2 -= opy;
                    Rz2 -= opz;
                    poutxt.WriteLine("5");
                    poutxt.WriteLine(rb1);
                    poutxt.WriteLine(rb2);
                    poutxt.WriteLine(rb3);
                    poutxt.WriteLine("1");
                    poutxt.WriteLine(EpLigne);
                    poutxt.WriteLine(-Rx1);
                    poutxt.WriteLine(Rz1);
                    poutxt.WriteLine(Ry1);
                    poutxt.WriteLine(-Rx2);
                    poutxt.WriteLine(Rz2);
                    poutxt.WriteLine(Ry2);
                }
                // Only the chord from point 8 to 9 records an axym entry, so arcs with fewer than
                // 9 points record none; it stores the x1p/x2p and y1p/y2p averages, the chord
                // midpoint and i1.
                if (i == 8)
                {
                    axy1m = checked(axy1m + 1);
                    axym[axy1m, 1] = checked(x1p + x2p) / 2d;
                    axym[axy1m, 2] = checked(y1p + y2p) / 2d;
                    axym[axy1m, 3] = (Rx1 + Rx2) / 2d;
                    axym[axy1m, 4] = (Ry1 + Ry2) / 2d;
                    axym[axy1m, 5] = (Rz1 + Rz2) / 2d;
                    axym[axy1m, 6] = i1;
                }
                i = checked(i + 1);
            }
            AxyCe = 0d;
        }

        /// <summary>
        /// Fills C3d[1..Nseg] with a full circle of radius Rayon around (Rx1,Ry1,Rz1) by walking
        /// Nseg equal chords from the point at angle Agc1 in the x–z plane. Chord k points at (k −
        /// ½)·360/Nseg in a local plane before the Agc1 and Agc2 tilt.
        /// </summary>
        private void Trace_cercle()
        {
            Agc1 = Math.Round(Agc1, 3);
            Agc2 = Math.Round(Agc2, 3);
            Cx1 = Rx1;
            Cy1 = Ry1;
            Cz1 = Rz1;
            Sxx = Cx1 + Rayon * Math.Cos(Agc1 * Math.PI / 180d);
            Syy = Cy1;
            Szz = Cz1 + Rayon * Math.Sin(Agc1 * Math.PI / 180d);
            int nbSeg = checked((int)Math.Round(Nseg));
            i = 1;
            while (i <= nbSeg)
            {
                if (i == 1)
                {
                    // A chord spanning Agbase degrees is 2·Rayon·sin(Agbase/2) long. Example: Nseg
                    // = 4, Rayon = 1 and no tilt give Corde ≈ 1.414; the start (Cx+1, Cy, Cz)
                    // moves at 45° to (Cx, Cy+1, Cz), then at 135° to (Cx−1, Cy, Cz).
                    Agbase = 360d / Nseg;
                    Agbase1 = Agbase / 2d;
                    Corde = 2d * Rayon * Math.Sin(Agbase1 * Math.PI / 180d);
                    Ag = 0d;
                }
                Ag = Ag + Agbase;
                Agreel = Ag - Agbase1;
                Xxr = Corde * Math.Sin(Agreel * Math.PI / 180d);
                Yyr = Corde * Math.Cos(Agreel * Math.PI / 180d);
                Xx = Xxr * Math.Cos(Agc1 * Math.PI / 180d);
                Yy = Yyr * Math.Cos(Agc2 * Math.PI / 180d);
                Zz = Xxr * Math.Sin(Agc1 * Math.PI / 180d) - Yyr * Math.Sin(Agc2 * Math.PI / 180d);
                // Each point is the previous one plus the tilted chord, so C3d[1] is one chord
                // past the start, and because the tilt is linear C3d[Nseg] closes back on the
                // start.
                Sx = Sxx - Xx;
                Sy = Syy + Yy;
                Sz = Szz - Zz;
                Sxx = Sx;
                Syy = Sy;
                Szz = Sz;
                C3d[i, 1] = Sx;
                C3d[i, 2] = Sy;
                C3d[i, 3] = Sz;
                i = checked(i + 1);
            }
        }

        /// <summary>
        /// Finds the plan direction G, in degrees, of the vector from point 2 to point 1, adds the
        /// turn G1, and puts (Xx,Yy) D1 away from point 2 in direction G2. Coincident points give G
        /// = 0. Example: point 1 = (10,0), point 2 = (0,0), G1 = 90, D1 = 5 give (0,5).
        /// </summary>
        private void Angle_plan()
        {
            G = 0d;
            if (x1 > x2 && y1 > y2) G = Math.Atan((y1 - y2) / (x1 - x2)) * 180d / Math.PI;
            if (x1 < x2 && y1 > y2) G = 180d - Math.Atan((y1 - y2) / (x2 - x1)) * 180d / Math.PI;
            if (x1 < x2 && y1 < y2) G = 180d + Math.Atan((y2 - y1) / (x2 - x1)) * 180d / Math.PI;
            if (x1 > x2 && y1 < y2) G = 360d - Math.Atan((y2 - y1) / (x1 - x2)) * 180d / Math.PI;
            if (x1 == x2 && y1 > y2) G = 90d;
            if (x1 == x2 && y1 < y2) G = 270d;
            if (y1 == y2 && x1 > x2) G = 0d;
            if (y1 == y2 && x1 < x2) G = 180d;
            G2 = G + G1;
            if (G2 > 360d) G2 -= 360d;
            // The tests overlap, so for any G2 up to 360 the last block runs; every block is the
            // same polar offset written per quadrant, giving Xx = x2 + D1·cos G2 and Yy = y2 +
            // D1·sin G2. A G2 still above 360 after the single wrap leaves Xx and Yy unchanged.
            if (G2 <= 90d)
            {
                Xx = x2 + D1 * Math.Cos(G2 * Math.PI / 180d);
                Yy = y2 + D1 * Math.Sin(G2 * Math.PI / 180d);
            }
            if (G2 <= 180d)
            {
                Xx = x2 - D1 * Math.Cos((180d - G2) * Math.PI / 180d);
                Yy = y2 + D1 * Math.Sin((180d - G2) * Math.PI / 180d);
            }
            if (G2 <= 270d)
            {
                Xx = x2 - D1 * Math.Cos((G2 - 180d) * Math.PI / 180d);
                Yy = y2 - D1 * Math.Sin((G2 - 180d) * Math.PI / 180d);
            }
            if (G2 <= 360d)
            {
                Xx = x2 + D1 * Math.Cos((360d - G2) * Math.PI / 180d);
                Yy = y2 - D1 * Math.Sin((360d - G2) * Math.PI / 180d);
            }
        }

        /// <summary>
        /// Point 3 is point 1 moved to point 2's height, and A is the line's slope signed by which
        /// end is higher. Zz is z3 offset by D1·sin(G1 ∓ A), and (Xx,Yy) lies on the plan segment
        /// from point 3 to point 2, Lg2 = D1·cos(G1 ∓ A) short of point 2.
        /// </summary>
        private void Angle_vertic()
        {
            x3 = x1;
            y3 = y1;
            z3 = z2;
            if (Math.Round(z1, 3) == Math.Round(z2, 3))
                A = 0d;
            else
            {
                // The angle at point 2 between the line to point 1 and the horizontal to point 3
                // is the line's slope.
                Triangle_3d();
                if (z1 < z2) A = -A;
            }
            // When point 2 shares point 3's x, y decides the side instead, and the side flips the
            // sign used with A.
            if (Math.Round(x3, 3) == Math.Round(x2, 3))
            {
                if (y2 > y3)
                {
                    Zz = z3 - D1 * Math.Sin((G1 - A) * Math.PI / 180d);
                    Lg2 = D1 * Math.Cos((G1 - A) * Math.PI / 180d);
                }
                else
                {
                    Zz = z3 + D1 * Math.Sin((G1 + A) * Math.PI / 180d);
                    Lg2 = D1 * Math.Cos((G1 + A) * Math.PI / 180d);
                }
            }
            else
            {
                if (x2 > x3)
                {
                    Zz = z3 - D1 * Math.Sin((G1 - A) * Math.PI / 180d);
                    Lg2 = D1 * Math.Cos((G1 - A) * Math.PI / 180d);
                }
                else
                {
                    Zz = z3 + D1 * Math.Sin((G1 + A) * Math.PI / 180d);
                    Lg2 = D1 * Math.Cos((G1 + A) * Math.PI / 180d);
                }
            }
            // Lg1 is the plan distance from point 3 to point 2 and divides the interpolation, so
            // points 1 and 2 have to differ in plan.
            Lg1 = Math.Sqrt(Math.Pow(x2 - x3, 2d) + Math.Pow(y2 - y3, 2d));
            Xx = x3 + (x2 - x3) * (Lg1 - Lg2) / Lg1;
            Yy = y3 + (y2 - y3) * (Lg1 - Lg2) / Lg1;
        }

        /// <summary>
        /// Law of cosines for the angle at point 2 in degrees, L1 and L2 meeting there and L3
        /// opposite. Example: point 2 at the origin, point 1 at (1,0,0) and point 3 at (0,1,0) give
        /// (2 − 1 − 1)/(−2) = 0, so A = 90. A caught exception sets A to 0.
        /// </summary>
        private void Triangle_3d()
        {
            L1 = Math.Sqrt(Math.Pow(x2 - x1, 2d) + Math.Pow(y2 - y1, 2d) + Math.Pow(z2 - z1, 2d));
            L2 = Math.Sqrt(Math.Pow(x3 - x2, 2d) + Math.Pow(y3 - y2, 2d) + Math.Pow(z3 - z2, 2d));
            L3 = Math.Sqrt(Math.Pow(x3 - x1, 2d) + Math.Pow(y3 - y1, 2d) + Math.Pow(z3 - z1, 2d));
            try
            {
                A = Math.Acos((Math.Pow(L3, 2d) - Math.Pow(L1, 2d) - Math.Pow(L2, 2d)) / (-2d * L1 * L2));
                A = A * 180d / Math.PI;
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                A = 0d;
                ProjectData.ClearProjectError();
            }
        }

        /// <summary>
        /// Finds the foot (Xx,Yy,Zz) of the perpendicular from point 3 onto the line through points
        /// 1 and 2. Example: (0,0,0), (10,0,0) and (4,3,0) give C ≈ 36.87°, Ah = 3, Bh = 6, K =
        /// 10/6 and the foot (4,0,0).
        /// </summary>
        private void Ht_triangle()
        {
            try
            {
                Ac = Math.Sqrt(Math.Pow(x1 - x3, 2d) + Math.Pow(y1 - y3, 2d) + Math.Pow(z1 - z3, 2d));
                Bc = Math.Sqrt(Math.Pow(x1 - x2, 2d) + Math.Pow(y1 - y2, 2d) + Math.Pow(z1 - z2, 2d));
                Ab = Math.Sqrt(Math.Pow(x2 - x3, 2d) + Math.Pow(y2 - y3, 2d) + Math.Pow(z2 - z3, 2d));
                // If point 3's two distances add up to only the line length, it lies on the
                // segment and is its own foot.
                if (Ac + Ab > Bc)
                {
                    // C is the angle at point 1, so Ah = Ac·sin C is point 3's distance from the
                    // line.
                    C = Math.Acos((Math.Pow(Ab, 2d) - Math.Pow(Bc, 2d) - Math.Pow(Ac, 2d)) / (-2d * Bc * Ac));
                    C = C * 180d / Math.PI;
                    if (C < 180d) Ah = Ac * Math.Sin(C * Math.PI / 180d); else Ah = -Ac * Math.Sin(C * Math.PI / 180d);
                    // Rounding to 8 decimals lets Ah and Ab compare equal when point 2 is itself
                    // the foot, so Ah/Ab does not drift above 1, where Math.Acos returns NaN.
                    Ah = Math.Round(Ah, 8);
                    Ab = Math.Round(Ab, 8);
                    // Bh is the distance along the line from point 2 to the foot, negated when the
                    // angle at point 2 is obtuse, since the foot then lies past point 2 away from
                    // point 1.
                    A1 = Math.Acos(Ah / Ab);
                    Bh = Ab * Math.Sin(A1);
                    if (Math.Pow(Ac, 2d) > Math.Pow(Bc, 2d) + Math.Pow(Ab, 2d)) Bh = -Bh;
                    // K is the ratio of the line length to the signed distance from point 2 to the
                    // foot, so the foot lies 1/K of the way from point 2 toward point 1, or past
                    // point 2 when K is negative.
                    K = Bc / Bh;
                    Xx = (x1 - x2) / K + x2;
                    Yy = (y1 - y2) / K + y2;
                    Zz = (z1 - z2) / K + z2;
                }
                else
                {
                    Xx = x3;
                    Yy = y3;
                    Zz = z3;
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                ProjectData.ClearProjectError();
            }
        }

        /// <summary>
        /// Steps Qsl from point 1 toward point 2. Coordinates are compared at one decimal, so a
        /// line that close to an axis steps along that axis alone; otherwise plan angle and
        /// elevation split the step as in f2265. Example: (0,0,0) to (3,4,0) with Qsl = 5 gives Agx
        /// ≈ 53.13°, Agd = 0 and the point (3,4,0).
        /// </summary>
        private void SurLigne()
        {
            // Same x and y means a vertical line, stepped in z only; coincident points also land
            // here and step upward.
            if (Math.Round(x1, 1) == Math.Round(x2, 1) && Math.Round(y1, 1) == Math.Round(y2, 1))
            {
                Ex1 = x1;
                Ey1 = y1;
                if (z1 > z2) Ez1 = z1 - Qsl; else Ez1 = z1 + Qsl;
            }
            else if (Math.Round(x1, 1) == Math.Round(x2, 1) && Math.Round(z1, 1) == Math.Round(z2, 1))
            {
                Ex1 = x1;
                Ez1 = z1;
                if (y1 > y2) Ey1 = y1 - Qsl; else Ey1 = y1 + Qsl;
            }
            else if (Math.Round(y1, 1) == Math.Round(y2, 1) && Math.Round(z1, 1) == Math.Round(z2, 1))
            {
                Ey1 = y1;
                Ez1 = z1;
                if (x1 > x2) Ex1 = x1 - Qsl; else Ex1 = x1 + Qsl;
            }
            else
            {
                if (Math.Round(x1, 1) != Math.Round(x2, 1))
                {
                    Agx = Math.Atan((y2 - y1) / (x2 - x1));
                    Agz = Math.Atan((z2 - z1) / (x2 - x1));
                    Agd = Math.Atan((z2 - z1) / ((x2 - x1) / Math.Cos(Agx)));
                    if (x2 > x1) S1 = 1d; else S1 = -1d;
                }
                else
                {
                    Agz = Math.Atan((z2 - z1) / (y2 - y1));
                    if (y2 > y1) S1 = 1d; else S1 = -1d;
                }
                if (Math.Round(x1, 1) != Math.Round(x2, 1))
                {
                    Ex1 = x1 + Qsl * Math.Cos(Agd) * Math.Cos(Agx) * S1;
                    Ey1 = y1 + Qsl * Math.Cos(Agd) * Math.Sin(Agx) * S1;
                    Ez1 = z1 + Qsl * Math.Sin(Agd) * S1;
                }
                else
                {
                    Ex1 = x1;
                    Ey1 = y1 + Qsl * Math.Cos(Agz) * S1;
                    Ez1 = z1 + Qsl * Math.Sin(Agz) * S1;
                }
            }
        }

        /// <summary>
        /// Moves point 1 sideways by Lga, square to the plan direction toward point 2, then sets
        /// point 2 1000 above it and calls Ligne_plan. Surbaisse is |z1 − Zz|, or 0 when Trouve
        /// stays 0. Points 1 and 2 are overwritten.
        /// </summary>
        private void Surbaissement()
        {
            if (x1 == x2)
            {
                // A line along y gets its offset in x.
                x1 += Lga;
            }
            else
            {
                // (sin Agx, −cos Agx) is square to (cos Agx, sin Agx); Math.Atan drops the sign of
                // the x difference, so the side depends only on the slope, and a line along x
                // always moves y1 down by Lga.
                Agx = Math.Atan((y2 - y1) / (x2 - x1));
                x1 += Lga * Math.Sin(Agx);
                y1 -= Lga * Math.Cos(Agx);
            }
            x2 = x1;
            y2 = y1;
            z2 = z1 + 1000d;
            Trouve = 0d;
            Ligne_plan();
            if (Trouve == 0d) Surbaisse = 0d; else Surbaisse = Math.Abs(z1 - Zz);
        }
    }
}
