/*
 * Draws a lettered zoning of the walls and roof, plus a wireframe outline, for a rectangular box
 * whose plan spans x from 0 to MacroV[2] and y from 0 to MacroV[3], with heights MacroV[4],
 * MacroV[5] and optionally MacroV[10]. The routines share their inputs through form fields. They
 * set the endpoints x1..z2 and the style codes EpuN7, EpuN8 and EpuN9, then call SRepuresISICAL;
 * or they set x1V..z2V, plus LettreV for labels, then call LettreVent or CoteVent. Many calls
 * change only some endpoints and reuse the rest from the previous call, so the order of
 * assignments matters. VentToit2PLgpPig computes the slope angle Ag and the size MacroV[6], and
 * VentPignon2PLgp and VentLongpan2PPig depend on both values. DessMacroVBase can also append an
 * inset ground polygon to the Polyg buffer.
 */
using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
    public partial class Form1 : Form
    {
        /// <summary>
        /// Row index into epu. Right after the E and D labels are placed, column 8 of this row is
        /// overwritten with MacroV[47], so the row written depends on where epu1 stands when
        /// LettreVent returns.
        /// </summary>
        private int epu1;
        /// <summary>
        /// Style codes set before SRepuresISICAL calls: 1/30/2 for zone division lines, 1/12/2 for
        /// roof and wall edges, 1/32/1 for the ground outline and 2/32/1 for the vertical height
        /// lines.
        /// </summary>
        private int EpuN7;
        private int EpuN8;
        private int EpuN9;
        private double[,] epu;
        private double A;
        private double C;
        private double G;
        /// <summary>
        /// Number of polygons already stored in Polyg; DessMacroVBase uses it to find the next free
        /// 70-value block and then increments it.
        /// </summary>
        private int Polyg1;
        /// <summary>
        /// Write cursor into Polyg, recomputed from Polyg1 on each append.
        /// </summary>
        private int Nq;
        /// <summary>
        /// Point buffer indexed from 1 as [point, coordinate], with coordinates 1 to 3 holding x, y
        /// and z.
        /// </summary>
        private double[,] Pg3ds;
        /// <summary>
        /// Flat polygon store: each polygon has its own 70-value block starting at 1 + 70 * its
        /// position, with ten header values followed by x, y, z triples.
        /// </summary>
        private double[] Polyg;
        /// <summary>
        /// Label text read by LettreVent; it is reassigned before every label call.
        /// </summary>
        private string LettreV;
        /// <summary>
        /// When exactly 1, DessMacroVBase also stores the inset ground polygon.
        /// </summary>
        private double DalleVue;

        private void VentToit2PLgpPig()
        {
            // Slope angle for a ridge at mid-width: rise MacroV[5]-MacroV[4] over half of
            // MacroV[3]. For MacroV[3]=10000, MacroV[4]=6000 and MacroV[5]=7000, Ag =
            // atan(1000/5000) ≈ 0.197 rad, so tan(Ag) = 0.2.
            Ag = Math.Atan((MacroV[5] - MacroV[4]) / (MacroV[3] / 2d));
            // A VentLgpPig of 1 places lines parallel to the ridge along x; any other value places
            // lines at constant x running from the eaves up to the ridge.
            if (VentLgpPig == 1d)
            {
                // MacroV[6] is the smaller of the length and twice the ridge height. MacroV[7] is
                // a rounded tenth of it, and MacroV[8] is the height gained along the slope over
                // that run. With MacroV[2]=30000, MacroV[5]=7000 and tan(Ag)=0.2, the results are
                // 14000, 1400 and 280. Math.Round rounds halves to even.
                MacroV[6] = Math.Min(MacroV[2], MacroV[5] * 2d);
                MacroV[6] = Math.Round(MacroV[6], 0);
                MacroV[7] = Math.Round(MacroV[6] / 10d, 0);
                MacroV[8] = MacroV[7] * Math.Tan(Ag);
                EpuN7 = 1;
                EpuN8 = 30;
                EpuN9 = 2;
                // The first line runs the full length MacroV[7] from the ridge on the y=0 side: in
                // the example, y = 5000-1400 = 3600 and z = 7000-280 = 6720.
                x1 = 0d;
                x2 = MacroV[2];
                y1 = MacroV[3] / 2d - MacroV[7];
                z1 = MacroV[5] - MacroV[8];
                y2 = y1;
                z2 = z1;
                SRepuresISICAL();
                x1V = x1;
                y1V = y1;
                z1V = z1;
                x2V = MacroV[2];
                y2V = 0d;
                z2V = MacroV[4];
                LettreV = "I";
                LettreVent();
                x1V = x1;
                y1V = y1;
                z1V = z1;
                x2V = MacroV[2];
                y2V = MacroV[3] / 2d;
                z2V = MacroV[5];
                LettreV = "J";
                LettreVent();
                // The second line sits MacroV[7] in from the eave at y=MacroV[3], raised by
                // MacroV[8] (6280 in the example).
                y1 = MacroV[3] - MacroV[7];
                z1 = MacroV[4] + MacroV[8];
                y2 = y1;
                z2 = z1;
                SRepuresISICAL();
                x1V = x1;
                y1V = y1;
                z1V = z1;
                x2V = MacroV[2];
                y2V = MacroV[3] / 2d;
                z2V = MacroV[5];
                LettreV = "H";
                LettreVent();
                x1V = 0d;
                y1V = MacroV[3];
                z1V = MacroV[4];
                x2V = MacroV[2];
                y2V = MacroV[3] - MacroV[7];
                z2V = MacroV[4] + MacroV[8];
                LettreV = "G";
                LettreVent();
                // Short cross lines at MacroV[6]/4 from each end (3500 in the example) run from
                // the y=MacroV[3] eave up to the second line. Only x1, x2, y1 and z1 change,
                // because y2 and z2 still hold that line's position.
                x1 = MacroV[6] / 4d;
                x2 = x1;
                y1 = MacroV[3];
                z1 = MacroV[4];
                SRepuresISICAL();
                x1V = 0d;
                y1V = MacroV[3];
                z1V = MacroV[4];
                x2V = x2;
                y2V = MacroV[3] - MacroV[7];
                z2V = MacroV[4] + MacroV[8];
                LettreV = "F";
                LettreVent();
                // The mirrored cross line near x=MacroV[2] keeps every y and z endpoint from the
                // previous call.
                x1 = MacroV[2] - MacroV[6] / 4d;
                x2 = x1;
                SRepuresISICAL();
                x1V = x1;
                y1V = MacroV[3];
                z1V = MacroV[4];
                x2V = MacroV[2];
                y2V = MacroV[3] - MacroV[7];
                z2V = MacroV[4] + MacroV[8];
                LettreV = "F";
                LettreVent();
                x1V = 0d;
                y1V = 0d;
                z1V = 0d;
                x2V = MacroV[2];
                y2V = 0d;
                z2V = MacroV[4];
                LettreV = "E";
                LettreVent();
                // Once E, the y=0 wall label, is placed, column 8 of row epu1 takes MacroV[47];
                // the same follows D, the y=MacroV[3] wall label.
                epu[epu1, 8] = MacroV[47];
                x1V = 0d;
                y1V = MacroV[3];
                z1V = 0d;
                x2V = MacroV[2];
                y2V = MacroV[3];
                z2V = MacroV[4];
                LettreV = "D";
                LettreVent();
                epu[epu1, 8] = MacroV[47];
                // Dimensions follow for the eave strip (run MacroV[7], rise MacroV[8]), the strip
                // beside the ridge, and the MacroV[6]/4 offset of the first cross line.
                x1V = MacroV[2];
                y1V = MacroV[3];
                z1V = MacroV[4];
                x2V = MacroV[2];
                y2V = MacroV[3] - MacroV[7];
                z2V = MacroV[4] + MacroV[8];
                CoteVent();
                x1V = MacroV[2];
                y1V = MacroV[3] / 2d;
                z1V = MacroV[5];
                x2V = MacroV[2];
                y2V = MacroV[3] / 2d - MacroV[7];
                z2V = MacroV[5] - MacroV[8];
                CoteVent();
                x1V = 0d;
                y1V = MacroV[3];
                z1V = MacroV[4];
                x2V = MacroV[6] / 4d;
                y2V = MacroV[3];
                z2V = MacroV[4];
                CoteVent();
            }
            else
            {
                // This layout measures against the width. MacroV[6] = min(MacroV[3], 2*MacroV[5])
                // rounded, MacroV[7] is a tenth of it without rounding, and MacroV[8] is a
                // quarter. MacroV[3]=10000 and MacroV[5]=7000 give 10000, 1000 and 2500.
                MacroV[6] = Math.Min(MacroV[3], MacroV[5] * 2d);
                MacroV[6] = Math.Round(MacroV[6], 0);
                MacroV[7] = MacroV[6] / 10d;
                MacroV[8] = MacroV[6] / 4d;
                EpuN7 = 1;
                EpuN8 = 30;
                EpuN9 = 2;
                // Four lines run at x = MacroV[7] and x = MacroV[6]/2 (1000 and 5000 in the
                // example), first from the y=0 eave up to the ridge, then from the ridge down to
                // the y=MacroV[3] eave.
                x1 = MacroV[7];
                x2 = x1;
                y1 = 0d;
                y2 = MacroV[3] / 2d;
                z1 = MacroV[4];
                z2 = MacroV[5];
                SRepuresISICAL();
                x1 = MacroV[6] / 2d;
                x2 = x1;
                SRepuresISICAL();
                x1 = MacroV[7];
                x2 = x1;
                y1 = MacroV[3] / 2d;
                y2 = MacroV[3];
                z1 = MacroV[5];
                z2 = MacroV[4];
                SRepuresISICAL();
                x1 = MacroV[6] / 2d;
                x2 = x1;
                SRepuresISICAL();
                x1V = MacroV[6] / 2d;
                y1V = MacroV[3];
                z1V = MacroV[4];
                x2V = MacroV[2];
                y2V = MacroV[3] / 2d;
                z2V = MacroV[5];
                LettreV = "I";
                LettreVent();
                x1V = MacroV[6] / 2d;
                y1V = MacroV[3] / 2d;
                z1V = MacroV[5];
                x2V = MacroV[2];
                y2V = 0d;
                z2V = MacroV[4];
                LettreV = "I";
                LettreVent();
                x1V = MacroV[7];
                y1V = MacroV[3];
                z1V = MacroV[4];
                x2V = MacroV[6] / 2d;
                y2V = MacroV[3] / 2d;
                z2V = MacroV[5];
                LettreV = "H";
                LettreVent();
                x1V = MacroV[7];
                y1V = MacroV[3] / 2d;
                z1V = MacroV[5];
                x2V = MacroV[6] / 2d;
                y2V = 0d;
                z2V = MacroV[4];
                LettreV = "H";
                LettreVent();
                // Between x=0 and MacroV[7], short lines at MacroV[8] in from each eave split the
                // end strip. Their height is MacroV[4] + MacroV[8]*tan(Ag), which is 6000 +
                // 2500*0.2 = 6500 in the example.
                x1 = 0d;
                x2 = MacroV[7];
                y1 = MacroV[8];
                y2 = y1;
                z1 = MacroV[4] + MacroV[8] * Math.Tan(Ag);
                z2 = z1;
                SRepuresISICAL();
                y1 = MacroV[3] - MacroV[8];
                y2 = y1;
                SRepuresISICAL();
                // F takes the two pieces beside the eaves and G the two beside the ridge. Between
                // paired calls only the y and z corners change, while x stays from 0 to MacroV[7].
                x1V = 0d;
                y1V = MacroV[3];
                z1V = MacroV[4];
                x2V = MacroV[7];
                y2V = MacroV[3] - MacroV[8];
                z2V = MacroV[4] + MacroV[8] * Math.Tan(Ag);
                LettreV = "F";
                LettreVent();
                y1V = 0d + MacroV[8];
                z1V = MacroV[4] + MacroV[8] * Math.Tan(Ag);
                y2V = 0d;
                z2V = MacroV[4];
                LettreV = "F";
                LettreVent();
                y1V = MacroV[3] - MacroV[8];
                z1V = MacroV[4] + MacroV[8] * Math.Tan(Ag);
                y2V = MacroV[3] / 2d;
                z2V = MacroV[5];
                LettreV = "G";
                LettreVent();
                y1V = MacroV[3] / 2d;
                z1V = MacroV[5];
                y2V = MacroV[8];
                z2V = MacroV[4] + MacroV[8] * Math.Tan(Ag);
                LettreV = "G";
                LettreVent();
                // Here E and D label the end walls at x=MacroV[2] and x=0, each followed by the
                // same write of MacroV[47] into column 8 of row epu1.
                x1V = MacroV[2];
                y1V = MacroV[3];
                z1V = 0d;
                x2V = MacroV[2];
                y2V = 0d;
                z2V = MacroV[4];
                LettreV = "E";
                LettreVent();
                epu[epu1, 8] = MacroV[47];
                x1V = 0d;
                y1V = MacroV[3];
                z1V = 0d;
                x2V = 0d;
                y2V = 0d;
                z2V = MacroV[4];
                LettreV = "D";
                LettreVent();
                epu[epu1, 8] = MacroV[47];
                // Dimensions follow for the end strip width, the stretch from MacroV[7] to
                // MacroV[6]/2, and the slope run MacroV[8] at x=MacroV[7].
                x1V = 0d;
                y1V = MacroV[3];
                z1V = MacroV[4];
                x2V = MacroV[7];
                y2V = MacroV[3];
                z2V = MacroV[4];
                CoteVent();
                x1V = MacroV[7];
                y1V = MacroV[3];
                z1V = MacroV[4];
                x2V = MacroV[6] / 2d;
                y2V = MacroV[3];
                z2V = MacroV[4];
                CoteVent();
                x1V = MacroV[7];
                y1V = MacroV[3];
                z1V = MacroV[4];
                x2V = MacroV[7];
                y2V = MacroV[3] - MacroV[8];
                z2V = MacroV[4] + MacroV[8] * Math.Tan(Ag);
                CoteVent();
            }
            // Closing dimensions for both layouts: overall length on the y=0 edge (first layout)
            // or the y=MacroV[3] edge, overall width on the x=MacroV[2] or x=0 edge, then the eave
            // and ridge heights at x=MacroV[2].
            if (VentLgpPig == 1d)
            {
                y1V = 0d;
                y2V = 0d;
            }
            else
            {
                y1V = MacroV[3];
                y2V = MacroV[3];
            }
            x1V = 0d;
            z1V = 0d;
            x2V = MacroV[2];
            z2V = 0d;
            CoteVent();
            if (VentLgpPig == 1d)
            {
                x1V = MacroV[2];
                x2V = MacroV[2];
            }
            else
            {
                x1V = 0d;
                x2V = 0d;
            }
            y1V = MacroV[3];
            z1V = 0d;
            y2V = 0d;
            z2V = 0d;
            CoteVent();
            x1V = MacroV[2];
            y1V = 0d;
            z1V = 0d;
            x2V = MacroV[2];
            y2V = 0d;
            z2V = MacroV[4];
            CoteVent();
            x1V = MacroV[2];
            y1V = MacroV[3] / 2d;
            z1V = 0d;
            x2V = MacroV[2];
            y2V = MacroV[3] / 2d;
            z2V = MacroV[5];
            CoteVent();
            // A nonzero MacroV[10] adds a height dimension from MacroV[4] up to MacroV[10] at the
            // x=0, y=MacroV[3] corner.
            if (!(MacroV[10] == 0d))
            {
                x1V = 0d;
                x2V = 0d;
                y1V = MacroV[3];
                y2V = y1V;
                z1V = MacroV[4];
                z2V = MacroV[10];
                CoteVent();
            }
        }

        /// <summary>
        /// Splits the x=0 end wall into bands measured from y=MacroV[3] toward y=0. It uses
        /// MacroV[6] and Ag as last computed by VentToit2PLgpPig. If MacroV[9] reaches the width,
        /// the whole wall becomes a single A zone.
        /// </summary>
        private void VentPignon2PLgp()
        {
            // MacroV[9] is a fifth of MacroV[6]. With MacroV[6]=10000 and MacroV[3]=10000 it is
            // 2000, so A spans y from 10000 to 8000. Because MacroV[6] is not below the width, the
            // remainder is labelled B and no C band is drawn.
            MacroV[9] = MacroV[6] / 5d;
            if (MacroV[9] < MacroV[3])
            {
                EpuN7 = 1;
                EpuN8 = 30;
                EpuN9 = 2;
                x1 = 0d;
                x2 = 0d;
                y1 = MacroV[3] - MacroV[9];
                y2 = y1;
                z1 = 0d;
                // The top of the division line follows the roof at that y. For TERRASSE it stays
                // at MacroV[4]. For 2 VERSANTS it adds the run from the nearer eave times tan(Ag).
                // Any other value measures the run from y=0. Matching is exact and ordinal; with 2
                // VERSANTS, 2000 and 0.2, z2 = 6400.
                if (string.CompareOrdinal(TypeBatV, "TERRASSE") == 0)
                    z2 = MacroV[4];
                else if (string.CompareOrdinal(TypeBatV, "2 VERSANTS") == 0)
                {
                    if (MacroV[9] < MacroV[3] / 2d)
                        z2 = MacroV[4] + MacroV[9] * Math.Tan(Ag);
                    else
                        z2 = MacroV[4] + (MacroV[3] - MacroV[9]) * Math.Tan(Ag);
                }
                else
                    z2 = MacroV[4] + (MacroV[3] - MacroV[9]) * Math.Tan(Ag);
                SRepuresISICAL();
                // The A label spans from the ground corner at y=MacroV[3] to the line at eave
                // height, and a ground dimension gives its width.
                x1V = 0d;
                y1V = MacroV[3];
                z1V = 0d;
                x2V = 0d;
                y2V = MacroV[3] - MacroV[9];
                z2V = MacroV[4];
                LettreV = "A";
                LettreVent();
                x1V = 0d;
                y1V = MacroV[3];
                z1V = 0d;
                x2V = 0d;
                y2V = MacroV[3] - MacroV[9];
                z2V = 0d;
                CoteVent();
                // A second line at y=MacroV[3]-MacroV[6] is drawn only when MacroV[6] is below the
                // width; x1, x2 and z1 keep 0 from the first line.
                if (MacroV[6] < MacroV[3])
                {
                    y1 = MacroV[3] - MacroV[6];
                    y2 = y1;
                    if (string.CompareOrdinal(TypeBatV, "TERRASSE") == 0)
                        z2 = MacroV[4];
                    else if (string.CompareOrdinal(TypeBatV, "2 VERSANTS") == 0)
                    {
                        if (MacroV[6] < MacroV[3] / 2d)
                            z2 = MacroV[4] + MacroV[6] * Math.Tan(Ag);
                        else
                            z2 = MacroV[4] + (MacroV[3] - MacroV[6]) * Math.Tan(Ag);
                    }
                    else
                        z2 = MacroV[4] + (MacroV[3] - MacroV[6]) * Math.Tan(Ag);
                    SRepuresISICAL();
                    x1V = 0d;
                    y1V = MacroV[3] - MacroV[9];
                    z1V = 0d;
                    x2V = 0d;
                    y2V = MacroV[3] - MacroV[6];
                    z2V = MacroV[4];
                    // B lies between the two lines and C runs from the second line to y=0, each
                    // with a ground dimension.
                    LettreV = "B";
                    LettreVent();
                    x1V = 0d;
                    y1V = MacroV[3] - MacroV[6];
                    z1V = 0d;
                    x2V = 0d;
                    y2V = 0d;
                    z2V = MacroV[4];
                    LettreV = "C";
                    LettreVent();
                    x1V = 0d;
                    y1V = MacroV[3] - MacroV[9];
                    z1V = 0d;
                    x2V = 0d;
                    y2V = MacroV[3] - MacroV[6];
                    z2V = 0d;
                    CoteVent();
                    y1V = MacroV[3] - MacroV[6];
                    y2V = 0d;
                    CoteVent();
                }
                else
                {
                    // B starts at the A line, and its second corner is placed at
                    // (MacroV[3]-MacroV[9])/2; no further line or dimension is drawn.
                    x1V = 0d;
                    y1V = MacroV[3] - MacroV[9];
                    z1V = 0d;
                    x2V = 0d;
                    y2V = (MacroV[3] - MacroV[9]) / 2d;
                    z2V = MacroV[4];
                    LettreV = "B";
                    LettreVent();
                }
            }
            else
            {
                // The whole end wall, from y=MacroV[3] to 0 and up to MacroV[4], is labelled A.
                x1V = 0d;
                y1V = MacroV[3];
                z1V = 0d;
                x2V = 0d;
                y2V = 0d;
                z2V = MacroV[4];
                LettreV = "A";
                LettreVent();
            }
        }

        /// <summary>
        /// Applies the same banding to the y=0 long wall along x, against MacroV[2]; all lines stop
        /// at MacroV[4]. With MacroV[2]=30000 and MacroV[6]=14000, MacroV[9] is 2800, giving A from
        /// 0 to 2800, B from 2800 to 14000 and C from 14000 to 30000.
        /// </summary>
        private void VentLongpan2PPig()
        {
            MacroV[9] = MacroV[6] / 5d;
            if (MacroV[9] < MacroV[2])
            {
                EpuN7 = 1;
                EpuN8 = 30;
                EpuN9 = 2;
                // A vertical line at x=MacroV[9] runs from the ground to MacroV[4]; the later line
                // at MacroV[6] reuses these y and z endpoints.
                x1 = MacroV[9];
                x2 = x1;
                y1 = 0d;
                y2 = 0d;
                z1 = 0d;
                z2 = MacroV[4];
                SRepuresISICAL();
                x1V = 0d;
                y1V = 0d;
                z1V = 0d;
                x2V = MacroV[9];
                y2V = 0d;
                z2V = MacroV[4];
                LettreV = "A";
                LettreVent();
                x1V = 0d;
                y1V = 0d;
                z1V = 0d;
                x2V = MacroV[9];
                y2V = 0d;
                z2V = 0d;
                CoteVent();
                // C exists only when MacroV[6] is below the length; otherwise B extends to
                // x=MacroV[2] and no second line is drawn.
                if (MacroV[6] < MacroV[2])
                {
                    x1 = MacroV[6];
                    x2 = x1;
                    SRepuresISICAL();
                    x1V = MacroV[9];
                    y1V = 0d;
                    z1V = 0d;
                    x2V = MacroV[6];
                    y2V = 0d;
                    z2V = MacroV[4];
                    LettreV = "B";
                    LettreVent();
                    x1V = MacroV[9];
                    y1V = 0d;
                    z1V = 0d;
                    x2V = MacroV[6];
                    y2V = 0d;
                    z2V = 0d;
                    CoteVent();
                    x1V = MacroV[6];
                    y1V = 0d;
                    z1V = 0d;
                    x2V = MacroV[2];
                    y2V = 0d;
                    z2V = MacroV[4];
                    LettreV = "C";
                    LettreVent();
                }
                else
                {
                    x1V = MacroV[9];
                    y1V = 0d;
                    z1V = 0d;
                    x2V = MacroV[2];
                    y2V = 0d;
                    z2V = MacroV[4];
                    LettreV = "B";
                    LettreVent();
                }
            }
            else
            {
                x1V = 0d;
                y1V = 0d;
                z1V = 0d;
                x2V = MacroV[2];
                y2V = 0d;
                z2V = MacroV[4];
                LettreV = "A";
                LettreVent();
            }
        }

        private void DessMacroVBase()
        {
            // With DalleVue exactly 1, an outline inset 100 units from each side is stored as a
            // closed five-point loop at z=0, with point 5 repeating point 1.
            if (DalleVue == 1d)
            {
                Pg3ds[1, 1] = 100d;
                Pg3ds[1, 2] = 100d;
                Pg3ds[1, 3] = 0d;
                Pg3ds[2, 1] = 100d;
                Pg3ds[2, 2] = MacroV[3] - 100d;
                Pg3ds[2, 3] = 0d;
                Pg3ds[3, 1] = MacroV[2] - 100d;
                Pg3ds[3, 2] = MacroV[3] - 100d;
                Pg3ds[3, 3] = 0d;
                Pg3ds[4, 1] = MacroV[2] - 100d;
                Pg3ds[4, 2] = 100d;
                Pg3ds[4, 3] = 0d;
                Pg3ds[5, 1] = 100d;
                Pg3ds[5, 2] = 100d;
                Pg3ds[5, 3] = 0d;
                // Each stored polygon owns a 70-value block, so the loop moves Nq to 1 +
                // 70*Polyg1; with Polyg1 = 2 that is 141. Checked arithmetic throws
                // OverflowException instead of wrapping.
                Nq = 1;
                int last = Polyg1;
                for (i = 1; i <= last; i++)
                {
                    Nq = checked(Nq + 70);
                }
                Polyg1 = checked(Polyg1 + 1);
                // The header holds the point count 5, then 250, then zeros through Nq+9. Nq is
                // then left on the last header slot, so the pre-increment writes the 15
                // coordinates to Nq+10 through Nq+24 (151 to 165 in the example). Polyg must be
                // long enough for these indexes, or the write throws.
                Polyg[Nq] = 5d;
                Polyg[checked(Nq + 1)] = 250d;
                for (i = 2; i <= 9; i++)
                {
                    Polyg[checked(Nq + i)] = 0d;
                }
                Polyg[checked(Nq + 2)] = 0d;
                Nq = checked(Nq + 9);
                for (i = 1; i <= 5; i++)
                {
                    for (j = 1; j <= 3; j++)
                    {
                        Nq = checked(Nq + 1);
                        Polyg[Nq] = Pg3ds[i, j];
                    }
                }
            }
            // The ground outline at z=0, with L=MacroV[2] and W=MacroV[3], is drawn as
            // (0,0)-(0,W), (L,W)-(0,W), (L,W)-(L,0) and (0,0)-(L,0). Each call changes only some
            // endpoints, so the assignments must keep this order.
            EpuN7 = 1;
            EpuN8 = 32;
            EpuN9 = 1;
            x1 = 0d;
            y1 = 0d;
            z1 = 0d;
            x2 = 0d;
            y2 = MacroV[3];
            z2 = 0d;
            SRepuresISICAL();
            y1 = MacroV[3];
            x1 = MacroV[2];
            SRepuresISICAL();
            y2 = 0d;
            x2 = MacroV[2];
            SRepuresISICAL();
            x1 = 0d;
            y1 = 0d;
            SRepuresISICAL();
        }

        /// <summary>
        /// Draws the outline of a single slope rising from MacroV[4] at y=0 to MacroV[5] at
        /// y=MacroV[3], its length and width dimensions on the ground, and height lines with
        /// dimensions at the two x=0 corners.
        /// </summary>
        private void DessMacroV1Piso()
        {
            EpuN7 = 1;
            EpuN8 = 12;
            EpuN9 = 2;
            x1 = 0d;
            x2 = MacroV[2];
            y1 = 0d;
            y2 = 0d;
            z1 = MacroV[4];
            z2 = MacroV[4];
            // First come the low edge at y=0 and the high edge at y=MacroV[3]. The sloping end
            // edges at x=MacroV[2] and x=0 then reuse the same y and z endpoints.
            SRepuresISICAL();
            y1 = MacroV[3];
            y2 = MacroV[3];
            z1 = MacroV[5];
            z2 = MacroV[5];
            SRepuresISICAL();
            x1 = MacroV[2];
            x2 = MacroV[2];
            y1 = 0d;
            y2 = MacroV[3];
            z1 = MacroV[4];
            z2 = MacroV[5];
            SRepuresISICAL();
            x1 = 0d;
            x2 = 0d;
            SRepuresISICAL();
            x1V = 0d;
            x2V = MacroV[2];
            y1V = 0d;
            y2V = 0d;
            z1V = 0d;
            z2V = 0d;
            CoteVent();
            x1V = 0d;
            x2V = 0d;
            y1V = 0d;
            y2V = MacroV[3];
            z1V = 0d;
            z2V = 0d;
            CoteVent();
            // EpuN7 is 2 for the two verticals and returns to 1 before the dimensions; EpuN8 and
            // EpuN9 are left at 32 and 1.
            EpuN7 = 2;
            EpuN8 = 32;
            EpuN9 = 1;
            x1 = 0d;
            x2 = 0d;
            y1 = 0d;
            y2 = 0d;
            z1 = 0d;
            z2 = MacroV[4];
            SRepuresISICAL();
            y1 = MacroV[3];
            y2 = y1;
            z1 = 0d;
            z2 = MacroV[5];
            SRepuresISICAL();
            EpuN7 = 1;
            x1V = 0d;
            x2V = 0d;
            y1V = 0d;
            y2V = 0d;
            z1V = 0d;
            z2V = MacroV[4];
            CoteVent();
            y1V = MacroV[3];
            y2V = y1V;
            z1V = 0d;
            z2V = MacroV[5];
            CoteVent();
        }

        /// <summary>
        /// Draws a wireframe for the single-slope box: the y=0 wall up to MacroV[4], the
        /// y=MacroV[3] wall up to MacroV[5], the sloping edges at both ends, and optional extras at
        /// MacroV[10].
        /// </summary>
        private void DessMacroV1P()
        {
            EpuN7 = 1;
            EpuN8 = 12;
            EpuN9 = 2;
            z1 = 0d;
            z2 = MacroV[4];
            x1 = 0d;
            x2 = 0d;
            y1 = 0d;
            y2 = 0d;
            // Each wall is a chain of three calls: a vertical at x=0, the top edge from
            // x=MacroV[2] back to 0, then the vertical at x=MacroV[2] down to the ground. Each
            // step changes only one or two endpoints.
            SRepuresISICAL();
            x1 = MacroV[2];
            z1 = MacroV[4];
            SRepuresISICAL();
            x2 = x1;
            z2 = 0d;
            SRepuresISICAL();
            z1 = 0d;
            z2 = MacroV[5];
            x1 = 0d;
            x2 = 0d;
            y1 = MacroV[3];
            y2 = MacroV[3];
            SRepuresISICAL();
            x1 = MacroV[2];
            z1 = MacroV[5];
            SRepuresISICAL();
            x2 = x1;
            z2 = 0d;
            SRepuresISICAL();
            z1 = MacroV[4];
            z2 = MacroV[5];
            x1 = 0d;
            x2 = 0d;
            y1 = 0d;
            y2 = MacroV[3];
            SRepuresISICAL();
            x1 = MacroV[2];
            x2 = MacroV[2];
            SRepuresISICAL();
            // A nonzero MacroV[10] adds a flat rectangle at that height and four corner verticals
            // up to it, drawn with EpuN9 set to 1.
            if (!(MacroV[10] == 0d))
            {
                EpuN9 = 1;
                x1 = 0d;
                x2 = MacroV[2];
                y1 = 0d;
                y2 = y1;
                z1 = MacroV[10];
                z2 = MacroV[10];
                SRepuresISICAL();
                y1 = MacroV[3];
                y2 = y1;
                SRepuresISICAL();
                x1 = 0d;
                x2 = x1;
                y1 = 0d;
                y2 = MacroV[3];
                SRepuresISICAL();
                x1 = MacroV[2];
                x2 = x1;
                SRepuresISICAL();
                x1 = 0d;
                x2 = x1;
                y1 = 0d;
                y2 = y1;
                // Corner verticals start at MacroV[5] when VentLgpPig is 2 and at MacroV[4] for
                // any other value, on both long sides alike. The corners are visited at (0,0),
                // (MacroV[2],0), (MacroV[2],MacroV[3]) and (0,MacroV[3]).
                if (VentLgpPig == 2d)
                    z1 = MacroV[5];
                else
                {
                    z1 = MacroV[4];
                }
                z2 = MacroV[10];
                SRepuresISICAL();
                x1 = MacroV[2];
                x2 = x1;
                SRepuresISICAL();
                if (VentLgpPig == 2d)
                    z1 = MacroV[5];
                else
                {
                    z1 = MacroV[4];
                }
                y1 = MacroV[3];
                y2 = y1;
                SRepuresISICAL();
                x1 = 0d;
                x2 = x1;
                SRepuresISICAL();
            }
        }

        /// <summary>
        /// Draws a two-slope roof outline with eaves at MacroV[4] on both long sides and a ridge at
        /// y=MacroV[3]/2 and height MacroV[5], plus ground dimensions and height lines at x=0.
        /// </summary>
        private void DessMacroV2Piso()
        {
            EpuN7 = 1;
            EpuN8 = 12;
            EpuN9 = 2;
            x1 = 0d;
            x2 = MacroV[2];
            y1 = 0d;
            y2 = 0d;
            z1 = MacroV[4];
            z2 = MacroV[4];
            SRepuresISICAL();
            y1 = MacroV[3];
            y2 = MacroV[3];
            SRepuresISICAL();
            z1 = MacroV[5];
            z2 = MacroV[5];
            x1 = 0d;
            x2 = MacroV[2];
            y1 = MacroV[3] / 2d;
            y2 = y1;
            SRepuresISICAL();
            z1 = MacroV[4];
            z2 = MacroV[5];
            x1 = 0d;
            x2 = x1;
            y1 = 0d;
            y2 = MacroV[3] / 2d;
            // Only y1 and z1 move to the far eave, so this rake edge shares the ridge endpoint of
            // the previous one.
            SRepuresISICAL();
            y1 = MacroV[3];
            z1 = MacroV[4];
            SRepuresISICAL();
            z1 = MacroV[4];
            z2 = MacroV[5];
            x1 = MacroV[2];
            x2 = x1;
            y1 = 0d;
            y2 = MacroV[3] / 2d;
            SRepuresISICAL();
            y1 = MacroV[3];
            z1 = MacroV[4];
            SRepuresISICAL();
            x1V = 0d;
            x2V = MacroV[2];
            y1V = 0d;
            y2V = 0d;
            z1V = 0d;
            z2V = 0d;
            CoteVent();
            x1V = 0d;
            x2V = 0d;
            y1V = 0d;
            y2V = MacroV[3];
            z1V = 0d;
            z2V = 0d;
            CoteVent();
            // The verticals rise to eave height at the origin and to ridge height at (0,
            // MacroV[3]/2), and each has a dimension.
            EpuN7 = 2;
            EpuN8 = 32;
            EpuN9 = 1;
            x1 = 0d;
            x2 = 0d;
            y1 = 0d;
            y2 = 0d;
            z1 = 0d;
            z2 = MacroV[4];
            SRepuresISICAL();
            y1 = MacroV[3] / 2d;
            y2 = y1;
            z1 = 0d;
            z2 = MacroV[5];
            SRepuresISICAL();
            EpuN7 = 1;
            x1V = 0d;
            x2V = 0d;
            y1V = 0d;
            y2V = 0d;
            z1V = 0d;
            z2V = MacroV[4];
            CoteVent();
            y1V = MacroV[3] / 2d;
            y2V = y1V;
            z1V = 0d;
            z2V = MacroV[5];
            CoteVent();
        }

        /// <summary>
        /// Draws a wireframe for the two-slope box: both long walls up to MacroV[4], the ridge, the
        /// four rake edges and, for a nonzero MacroV[10], a rectangle at that height. Unlike
        /// DessMacroV1P, its corner verticals always start at MacroV[4].
        /// </summary>
        private void DessMacroV2P()
        {
            EpuN7 = 1;
            EpuN8 = 12;
            EpuN9 = 2;
            z1 = 0d;
            z2 = MacroV[4];
            x1 = 0d;
            x2 = x1;
            y1 = 0d;
            y2 = y1;
            SRepuresISICAL();
            x1 = MacroV[2];
            z1 = MacroV[4];
            SRepuresISICAL();
            x2 = x1;
            z2 = 0d;
            SRepuresISICAL();
            // The wall at y=MacroV[3] repeats the same three-call chain used for the y=0 wall.
            z1 = 0d;
            z2 = MacroV[4];
            x1 = 0d;
            x2 = x1;
            y1 = MacroV[3];
            y2 = y1;
            SRepuresISICAL();
            x1 = MacroV[2];
            z1 = MacroV[4];
            SRepuresISICAL();
            x2 = x1;
            z2 = 0d;
            SRepuresISICAL();
            z1 = MacroV[5];
            z2 = MacroV[5];
            x1 = 0d;
            x2 = MacroV[2];
            y1 = MacroV[3] / 2d;
            y2 = y1;
            SRepuresISICAL();
            z1 = MacroV[4];
            z2 = MacroV[5];
            x1 = 0d;
            x2 = x1;
            y1 = 0d;
            y2 = MacroV[3] / 2d;
            SRepuresISICAL();
            y1 = MacroV[3];
            z1 = MacroV[4];
            SRepuresISICAL();
            z1 = MacroV[4];
            z2 = MacroV[5];
            x1 = MacroV[2];
            x2 = x1;
            y1 = 0d;
            y2 = MacroV[3] / 2d;
            SRepuresISICAL();
            y1 = MacroV[3];
            z1 = MacroV[4];
            SRepuresISICAL();
            if (!(MacroV[10] == 0d))
            {
                EpuN9 = 1;
                x1 = 0d;
                x2 = MacroV[2];
                y1 = 0d;
                y2 = y1;
                z1 = MacroV[10];
                z2 = MacroV[10];
                SRepuresISICAL();
                y1 = MacroV[3];
                y2 = y1;
                SRepuresISICAL();
                x1 = 0d;
                x2 = x1;
                y1 = 0d;
                y2 = MacroV[3];
                SRepuresISICAL();
                x1 = MacroV[2];
                x2 = x1;
                SRepuresISICAL();
                x1 = 0d;
                x2 = x1;
                y1 = 0d;
                y2 = y1;
                z1 = MacroV[4];
                z2 = MacroV[10];
                SRepuresISICAL();
                x1 = MacroV[2];
                x2 = x1;
                SRepuresISICAL();
                y1 = MacroV[3];
                y2 = y1;
                SRepuresISICAL();
                x1 = 0d;
                x2 = x1;
                SRepuresISICAL();
            }
        }

        /// <summary>
        /// Each handler here hides PictureBox68 before starting its routine.
        /// </summary>
        private void Button113_Click(object sender, EventArgs e)
        {
            PictureBox68.Visible = false;
            GrilleImplantation();
        }

        private void MenuItem61_Click(object sender, EventArgs e)
        {
            PictureBox68.Visible = false;
            Portique2pentesTRANS();
        }

        private void MenuItem62_Click(object sender, EventArgs e)
        {
            PictureBox68.Visible = false;
            Demi2pentesSUD();
        }

        private void MenuItem63_Click(object sender, EventArgs e)
        {
            PictureBox68.Visible = false;
            Demi2pentesNORD();
        }

        private void MenuItem67_Click(object sender, EventArgs e)
        {
            PictureBox68.Visible = false;
            AppentisTRANS();
        }

        private void MenuItem68_Click(object sender, EventArgs e)
        {
            PictureBox68.Visible = false;
            AuventTRANS();
        }

        private void MenuItem65_Click(object sender, EventArgs e)
        {
            PictureBox68.Visible = false;
            MacroISICAL2pentes();
        }

        private void MenuItem66_Click(object sender, EventArgs e)
        {
            PictureBox68.Visible = false;
            MacroISICALappentis();
        }
    }
}
