/*
 * Builds a ring of cross-section points around both ends of one Pex row and writes them back into
 * that row. ContourPex reads the row chosen by Npex: two end points in columns 15 to 20, an offset
 * in column 4, a width in column 5 and a shape code in column 3. It also uses the angle the caller
 * has already put in Agpex. It fills the scratch array f with up to 20 points by adding offsets to
 * the two ends, then copies them back into Pex. Column 1 selects a layout oriented only by Agpex
 * in the XY plane (1), or a 3D layout oriented by the line between the ends (2). Npex and Agpex
 * must be set before the call, and the method can leave j, jj, Agpex, Lg, Lg7, Agpl, Agz, S1 and
 * S2 changed on the form.
 */
using System;
using System.Runtime.CompilerServices;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.VisualBasic;
using System.Windows.Forms;

namespace DravaVia
{
    public partial class Form1 : Form
    {
        /// <summary>
        /// Every branch places points by adding offsets to end 1 (f row 1) and end 2 (f row 2), so
        /// those rows must be loaded before any branch runs. Points 5 to 12 come in pairs that
        /// apply the same offset at both ends. Rows 5, 8, 9 and 12 belong to end 1 (or to point 4),
        /// and rows 6, 7, 10 and 11 to end 2 (or to point 3). Point 3 always belongs to end 2 and
        /// point 4 to end 1.
        /// </summary>
        private void ContourPex()
        {
            // Scratch offsets used only in the 3D branch where both slope and tilt are nonzero.
            // There they hold one offset vector split into a part along the plan bearing, a part
            // along the plan normal and a vertical part.
            double scaledWidth, vertical, widthSide, shiftAlong, shiftSide, widthVertical, widthAlong;
            // Zeroes all 20 points first, so any point a branch does not set is written back as 0.
            // This covers rows 13 to 20 for shapes below 9, and every row past 2 when column 1 is
            // neither 1 nor 2 or the shape code is above 9. j and jj are form fields, so after
            // this loop j is 21 and jj is 4.
            this.j = 1;
            do
            {
                this.jj = 1;
                do
                {
                    this.f[this.j, this.jj] = 0.0;
                    this.jj++;
                }
                while (this.jj <= 3);
                this.j++;
            }
            while (this.j <= 20);
            // Shape code rounded with Math.Round's default round-half-to-even rule, so 8.6 gives 9
            // and 8.5 gives 8. The branches below only test for "below 9" and "equal to 9"; a code
            // above 9 gets no points past row 2.
            this.CodeForme = Conversions.ToInteger(Conversion.Int(Math.Round(this.Pex[this.Npex, 3])));
            // End 1 comes from columns 15 to 17 and end 2 from columns 18 to 20. The write-back
            // loop at the end overwrites these same columns for j = 1 and 2, so the ends are
            // stored back unchanged.
            this.f[1, 1] = this.Pex[this.Npex, 15];
            this.f[1, 2] = this.Pex[this.Npex, 16];
            this.f[1, 3] = this.Pex[this.Npex, 17];
            this.f[2, 1] = this.Pex[this.Npex, 18];
            this.f[2, 2] = this.Pex[this.Npex, 19];
            this.f[2, 3] = this.Pex[this.Npex, 20];
            // Column 4 supplies the distance to the second row of points (used by shapes below 9).
            // Column 5 supplies the width, which may be halved just below.
            this.Htpex = this.Pex[this.Npex, 4];
            this.Lgpex = this.Pex[this.Npex, 5];
            // Agpex is not read from Pex here: the caller must have stored an angle in degrees,
            // and it is converted in place, so it holds radians from here on and after the call.
            // For example, 30 becomes 0.5236.
            this.Agpex = this.Agpex * 3.141592653589793 / 180.0;
            // For shapes 1, 2 and 9 the width is split evenly around the axis, so Lg is the
            // half-width: Lgpex 40 puts points 20 to each side. Other shapes use the full Lgpex on
            // each side. The test compares the raw column value, not the rounded CodeForme.
            if (this.Pex[this.Npex, 3] == 1.0 | this.Pex[this.Npex, 3] == 2.0 | this.Pex[this.Npex, 3] == 9.0)
            {
                this.Lg = this.Lgpex / 2.0;
            }
            else
            {
                this.Lg = this.Lgpex;
            }
            // Shape 9 has no second row, so points 3 and 4 are copies of ends 2 and 1, and no
            // later branch changes them. Lg7 is the per-axis offset of the diagonal ring points,
            // rounded to an integer. For Lg 20 it is 14.14, rounded to 14, so a diagonal point
            // lies 14·√2 ≈ 19.8 from the axis, close to the Lg used by the four axis points.
            if (this.CodeForme == 9)
            {
                this.f[3, 1] = this.f[2, 1];
                this.f[3, 2] = this.f[2, 2];
                this.f[3, 3] = this.f[2, 3];
                this.f[4, 1] = this.f[1, 1];
                this.f[4, 2] = this.f[1, 2];
                this.f[4, 3] = this.f[1, 3];
                this.Lg7 = Conversions.ToInteger(Conversion.Int(Math.Round(this.Lg * 0.707)));
            }
            // Layout 1: every point keeps the z of the end it is built from. Orientation comes
            // only from Agpex as an angle in the XY plane; the direction from end 1 to end 2 is
            // not used.
            if (this.Pex[this.Npex, 1] == 1.0)
            {
                // Shapes below 9, with u = (cos Agpex, sin Agpex) and n = (−sin Agpex, cos Agpex).
                // Points 3 and 4 are ends 2 and 1 moved Htpex along n. Example with end 1 at the
                // origin, Agpex 0, Htpex 50 and Lg 20: point 4 = (0,50,0), point 5 = (−20,0,0),
                // point 8 = (20,0,0), point 9 = (−20,50,0) and point 12 = (20,50,0).
                if (this.CodeForme < 9)
                {
                    this.f[3, 1] = this.f[2, 1] - this.Htpex * Math.Sin(this.Agpex);
                    this.f[3, 2] = this.f[2, 2] + this.Htpex * Math.Cos(this.Agpex);
                    this.f[3, 3] = this.f[2, 3];
                    this.f[4, 1] = this.f[1, 1] - this.Htpex * Math.Sin(this.Agpex);
                    this.f[4, 2] = this.f[1, 2] + this.Htpex * Math.Cos(this.Agpex);
                    this.f[4, 3] = this.f[1, 3];
                    // Points 5 and 6 step Lg back along u from ends 1 and 2, and points 8 and 7
                    // step Lg forward along u.
                    this.f[5, 1] = this.f[1, 1] - this.Lg * Math.Cos(this.Agpex);
                    this.f[5, 2] = this.f[1, 2] - this.Lg * Math.Sin(this.Agpex);
                    this.f[5, 3] = this.f[1, 3];
                    this.f[6, 1] = this.f[2, 1] - this.Lg * Math.Cos(this.Agpex);
                    this.f[6, 2] = this.f[2, 2] - this.Lg * Math.Sin(this.Agpex);
                    this.f[6, 3] = this.f[2, 3];
                    this.f[8, 1] = this.f[1, 1] + this.Lg * Math.Cos(this.Agpex);
                    this.f[8, 2] = this.f[1, 2] + this.Lg * Math.Sin(this.Agpex);
                    this.f[8, 3] = this.f[1, 3];
                    this.f[7, 1] = this.f[2, 1] + this.Lg * Math.Cos(this.Agpex);
                    this.f[7, 2] = this.f[2, 2] + this.Lg * Math.Sin(this.Agpex);
                    this.f[7, 3] = this.f[2, 3];
                    // Points 9 to 12 repeat the ±u steps from the moved points 4 and 3, so they
                    // must come after those rows are set. Built any earlier, they would start from
                    // the zeroed rows.
                    this.f[9, 1] = this.f[4, 1] - this.Lg * Math.Cos(this.Agpex);
                    this.f[9, 2] = this.f[4, 2] - this.Lg * Math.Sin(this.Agpex);
                    this.f[9, 3] = this.f[4, 3];
                    this.f[10, 1] = this.f[3, 1] - this.Lg * Math.Cos(this.Agpex);
                    this.f[10, 2] = this.f[3, 2] - this.Lg * Math.Sin(this.Agpex);
                    this.f[10, 3] = this.f[3, 3];
                    this.f[12, 1] = this.f[4, 1] + this.Lg * Math.Cos(this.Agpex);
                    this.f[12, 2] = this.f[4, 2] + this.Lg * Math.Sin(this.Agpex);
                    this.f[12, 3] = this.f[4, 3];
                    this.f[11, 1] = this.f[3, 1] + this.Lg * Math.Cos(this.Agpex);
                    this.f[11, 2] = this.f[3, 2] + this.Lg * Math.Sin(this.Agpex);
                    this.f[11, 3] = this.f[3, 3];
                }
                // Shape 9 in layout 1 places eight points around each end. Four sit at distance Lg
                // along ±n and ±u, and four diagonal points sit Lg7 along both axes.
                if (this.CodeForme == 9)
                {
                    // Points 11 and 12 are ends 2 and 1 moved Lg along +n, and points 10 and 9 are
                    // the same ends moved along −n. Points 5 to 8 use ±u exactly as in the branch
                    // above.
                    this.f[11, 1] = this.f[2, 1] - this.Lg * Math.Sin(this.Agpex);
                    this.f[11, 2] = this.f[2, 2] + this.Lg * Math.Cos(this.Agpex);
                    this.f[11, 3] = this.f[2, 3];
                    this.f[12, 1] = this.f[1, 1] - this.Lg * Math.Sin(this.Agpex);
                    this.f[12, 2] = this.f[1, 2] + this.Lg * Math.Cos(this.Agpex);
                    this.f[12, 3] = this.f[1, 3];
                    this.f[10, 1] = this.f[2, 1] + this.Lg * Math.Sin(this.Agpex);
                    this.f[10, 2] = this.f[2, 2] - this.Lg * Math.Cos(this.Agpex);
                    this.f[10, 3] = this.f[2, 3];
                    this.f[9, 1] = this.f[1, 1] + this.Lg * Math.Sin(this.Agpex);
                    this.f[9, 2] = this.f[1, 2] - this.Lg * Math.Cos(this.Agpex);
                    this.f[9, 3] = this.f[1, 3];
                    this.f[5, 1] = this.f[1, 1] - this.Lg * Math.Cos(this.Agpex);
                    this.f[5, 2] = this.f[1, 2] - this.Lg * Math.Sin(this.Agpex);
                    this.f[5, 3] = this.f[1, 3];
                    this.f[6, 1] = this.f[2, 1] - this.Lg * Math.Cos(this.Agpex);
                    this.f[6, 2] = this.f[2, 2] - this.Lg * Math.Sin(this.Agpex);
                    this.f[6, 3] = this.f[2, 3];
                    this.f[8, 1] = this.f[1, 1] + this.Lg * Math.Cos(this.Agpex);
                    this.f[8, 2] = this.f[1, 2] + this.Lg * Math.Sin(this.Agpex);
                    this.f[8, 3] = this.f[1, 3];
                    this.f[7, 1] = this.f[2, 1] + this.Lg * Math.Cos(this.Agpex);
                    this.f[7, 2] = this.f[2, 2] + this.Lg * Math.Sin(this.Agpex);
                    this.f[7, 3] = this.f[2, 3];
                    // The diagonals at end 1 are Lg7 times a sum of two unit vectors: point 13
                    // uses −u−n, 15 uses −u+n, 17 uses +u−n and 19 uses +u+n. So point 13 sits
                    // between 5 and 9, 15 between 5 and 12, 17 between 8 and 9, and 19 between 8
                    // and 12. Rows 14, 16, 18 and 20 repeat the pattern at end 2.
                    this.f[13, 1] = this.f[1, 1] + (double)this.Lg7 * Math.Sin(this.Agpex) - (double)this.Lg7 * Math.Cos(this.Agpex);
                    this.f[13, 2] = this.f[1, 2] - (double)this.Lg7 * Math.Cos(this.Agpex) - (double)this.Lg7 * Math.Sin(this.Agpex);
                    this.f[13, 3] = this.f[1, 3];
                    this.f[15, 1] = this.f[1, 1] - (double)this.Lg7 * Math.Sin(this.Agpex) - (double)this.Lg7 * Math.Cos(this.Agpex);
                    this.f[15, 2] = this.f[1, 2] + (double)this.Lg7 * Math.Cos(this.Agpex) - (double)this.Lg7 * Math.Sin(this.Agpex);
                    this.f[15, 3] = this.f[1, 3];
                    this.f[17, 1] = this.f[1, 1] + (double)this.Lg7 * Math.Sin(this.Agpex) + (double)this.Lg7 * Math.Cos(this.Agpex);
                    this.f[17, 2] = this.f[1, 2] - (double)this.Lg7 * Math.Cos(this.Agpex) + (double)this.Lg7 * Math.Sin(this.Agpex);
                    this.f[17, 3] = this.f[1, 3];
                    this.f[19, 1] = this.f[1, 1] - (double)this.Lg7 * Math.Sin(this.Agpex) + (double)this.Lg7 * Math.Cos(this.Agpex);
                    this.f[19, 2] = this.f[1, 2] + (double)this.Lg7 * Math.Cos(this.Agpex) + (double)this.Lg7 * Math.Sin(this.Agpex);
                    this.f[19, 3] = this.f[1, 3];
                    this.f[14, 1] = this.f[2, 1] + (double)this.Lg7 * Math.Sin(this.Agpex) - (double)this.Lg7 * Math.Cos(this.Agpex);
                    this.f[14, 2] = this.f[2, 2] - (double)this.Lg7 * Math.Cos(this.Agpex) - (double)this.Lg7 * Math.Sin(this.Agpex);
                    this.f[14, 3] = this.f[2, 3];
                    this.f[16, 1] = this.f[2, 1] - (double)this.Lg7 * Math.Sin(this.Agpex) - (double)this.Lg7 * Math.Cos(this.Agpex);
                    this.f[16, 2] = this.f[2, 2] + (double)this.Lg7 * Math.Cos(this.Agpex) - (double)this.Lg7 * Math.Sin(this.Agpex);
                    this.f[16, 3] = this.f[2, 3];
                    this.f[18, 1] = this.f[2, 1] + (double)this.Lg7 * Math.Sin(this.Agpex) + (double)this.Lg7 * Math.Cos(this.Agpex);
                    this.f[18, 2] = this.f[2, 2] - (double)this.Lg7 * Math.Cos(this.Agpex) + (double)this.Lg7 * Math.Sin(this.Agpex);
                    this.f[18, 3] = this.f[2, 3];
                    this.f[20, 1] = this.f[2, 1] - (double)this.Lg7 * Math.Sin(this.Agpex) + (double)this.Lg7 * Math.Cos(this.Agpex);
                    this.f[20, 2] = this.f[2, 2] + (double)this.Lg7 * Math.Cos(this.Agpex) + (double)this.Lg7 * Math.Sin(this.Agpex);
                    this.f[20, 3] = this.f[2, 3];
                }
            }
            // Layout 2: the section is oriented by the line from end 1 to end 2. Agpl is that
            // line's plan bearing and Agz its slope. The code then branches on whether Agz and
            // Agpex are zero: level untilted, level tilted, sloped untilted, or sloped tilted.
            if (this.Pex[this.Npex, 1] == 2.0)
            {
                // When both ends share an x, the bearing is set directly instead of dividing by
                // zero, and S1 takes the sign of the y difference.
                if (this.f[2, 1] == this.f[1, 1])
                {
                    // With a bearing of π/2, S1·(cos Agpl, sin Agpl) is approximately (0, ±1), a
                    // line running along y.
                    this.Agpl = 1.5707963267948966;
                    if (this.f[2, 2] > this.f[1, 2])
                    {
                        this.S1 = 1.0;
                    }
                    else
                    {
                        this.S1 = -1.0;
                    }
                }
                else
                {
                    // Math.Atan returns values in (−π/2, π/2), which loses whether the line runs
                    // toward +x or −x. S1 restores this, so S1·(cos Agpl, sin Agpl) is the true
                    // plan direction from end 1 to end 2. Example: an end difference of (−3,−4)
                    // gives Agpl = atan(4/3) ≈ 0.927 and S1 = −1, so the direction is (−0.6,
                    // −0.8).
                    this.Agpl = Math.Atan((this.f[2, 2] - this.f[1, 2]) / (this.f[2, 1] - this.f[1, 1]));
                    if (this.f[2, 1] > this.f[1, 1])
                    {
                        this.S1 = 1.0;
                    }
                    else
                    {
                        this.S1 = -1.0;
                    }
                }
                // When the ends share an x, the slope is the z difference over the signed y
                // difference. If y is shared too and z differs, the division gives ±infinity and
                // Atan returns ±π/2.
                if (this.f[2, 1] == this.f[1, 1])
                {
                    this.Agz = Math.Atan((this.f[2, 3] - this.f[1, 3]) / (this.f[2, 2] - this.f[1, 2]));
                }
                else
                {
                    // Dividing the x difference by cos Agpl gives the plan length with the sign of
                    // dx, because cos Agpl is positive over Atan's range. Example: ends (0,0,0)
                    // and (3,4,5) give cos Agpl 0.6, plan length 3/0.6 = 5 and Agz = atan(5/5) ≈
                    // 0.7854. Reversing the ends makes S1 −1 and flips Agz's sign, so Agz equals
                    // S1 times the true slope.
                    this.Agz = Math.Atan((this.f[2, 3] - this.f[1, 3]) / ((this.f[2, 1] - this.f[1, 1]) / Math.Cos(this.Agpl)));
                }
                // Rounding to four decimals makes a nearly level line count as level. A slope of
                // 0.00004 rad becomes 0 and takes the level branches below.
                this.Agz = Math.Round(this.Agz, 4);
                // Level and untilted: the section uses the vertical and the horizontal normal n =
                // S1·(−sin Agpl, cos Agpl). That normal is the plan direction turned 90 degrees
                // anticlockwise.
                if (this.Agz == 0.0 & this.Agpex == 0.0)
                {
                    // Example for shapes below 9, with Agpl 0, S1 1, Lg 20, Htpex 50 and end 1 at
                    // the origin: point 4 = (0,0,−50), point 5 = (0,20,0), point 8 = (0,−20,0),
                    // point 9 = (0,20,−50) and point 12 = (0,−20,−50).
                    if (this.CodeForme < 9)
                    {
                        // Points 3 and 4 drop straight down by Htpex from ends 2 and 1. Points 5,
                        // 6, 9 and 10 then sit Lg along +n, and points 8, 7, 12 and 11 sit Lg
                        // along −n.
                        this.f[3, 1] = this.f[2, 1];
                        this.f[3, 2] = this.f[2, 2];
                        this.f[3, 3] = this.f[2, 3] - this.Htpex;
                        this.f[4, 1] = this.f[1, 1];
                        this.f[4, 2] = this.f[1, 2];
                        this.f[4, 3] = this.f[1, 3] - this.Htpex;
                        this.f[5, 1] = this.f[1, 1] - this.Lg * Math.Sin(this.Agpl) * this.S1;
                        this.f[5, 2] = this.f[1, 2] + this.Lg * Math.Cos(this.Agpl) * this.S1;
                        this.f[5, 3] = this.f[1, 3];
                        this.f[6, 1] = this.f[2, 1] - this.Lg * Math.Sin(this.Agpl) * this.S1;
                        this.f[6, 2] = this.f[2, 2] + this.Lg * Math.Cos(this.Agpl) * this.S1;
                        this.f[6, 3] = this.f[2, 3];
                        // Points 9 to 12 start from the lowered points 4 and 3, so they depend on
                        // those rows being set first.
                        this.f[9, 1] = this.f[4, 1] - this.Lg * Math.Sin(this.Agpl) * this.S1;
                        this.f[9, 2] = this.f[4, 2] + this.Lg * Math.Cos(this.Agpl) * this.S1;
                        this.f[9, 3] = this.f[4, 3];
                        this.f[10, 1] = this.f[3, 1] - this.Lg * Math.Sin(this.Agpl) * this.S1;
                        this.f[10, 2] = this.f[3, 2] + this.Lg * Math.Cos(this.Agpl) * this.S1;
                        this.f[10, 3] = this.f[3, 3];
                        this.f[8, 1] = this.f[1, 1] + this.Lg * Math.Sin(this.Agpl) * this.S1;
                        this.f[8, 2] = this.f[1, 2] - this.Lg * Math.Cos(this.Agpl) * this.S1;
                        this.f[8, 3] = this.f[1, 3];
                        this.f[7, 1] = this.f[2, 1] + this.Lg * Math.Sin(this.Agpl) * this.S1;
                        this.f[7, 2] = this.f[2, 2] - this.Lg * Math.Cos(this.Agpl) * this.S1;
                        this.f[7, 3] = this.f[2, 3];
                        this.f[12, 1] = this.f[4, 1] + this.Lg * Math.Sin(this.Agpl) * this.S1;
                        this.f[12, 2] = this.f[4, 2] - this.Lg * Math.Cos(this.Agpl) * this.S1;
                        this.f[12, 3] = this.f[4, 3];
                        this.f[11, 1] = this.f[3, 1] + this.Lg * Math.Sin(this.Agpl) * this.S1;
                        this.f[11, 2] = this.f[3, 2] - this.Lg * Math.Cos(this.Agpl) * this.S1;
                        this.f[11, 3] = this.f[3, 3];
                    }
                    // Shape 9, level and untilted: the eight-point ring lies in the vertical plane
                    // across the line. Points 5 to 8 sit ±Lg along n, and points 3 and 4 stay as
                    // copies of the ends.
                    if (this.CodeForme == 9)
                    {
                        this.f[5, 1] = this.f[1, 1] - this.Lg * Math.Sin(this.Agpl) * this.S1;
                        this.f[5, 2] = this.f[1, 2] + this.Lg * Math.Cos(this.Agpl) * this.S1;
                        this.f[5, 3] = this.f[1, 3];
                        this.f[6, 1] = this.f[2, 1] - this.Lg * Math.Sin(this.Agpl) * this.S1;
                        this.f[6, 2] = this.f[2, 2] + this.Lg * Math.Cos(this.Agpl) * this.S1;
                        this.f[6, 3] = this.f[2, 3];
                        // Points 9 and 10 sit Lg straight above ends 1 and 2, and points 12 and 11
                        // sit Lg straight below. They keep the end's x and y because the ring's
                        // vertical axis here is plain z.
                        this.f[9, 1] = this.f[1, 1];
                        this.f[9, 2] = this.f[1, 2];
                        this.f[9, 3] = this.f[1, 3] + this.Lg;
                        this.f[12, 1] = this.f[1, 1];
                        this.f[12, 2] = this.f[1, 2];
                        this.f[12, 3] = this.f[1, 3] - this.Lg;
                        this.f[8, 1] = this.f[1, 1] + this.Lg * Math.Sin(this.Agpl) * this.S1;
                        this.f[8, 2] = this.f[1, 2] - this.Lg * Math.Cos(this.Agpl) * this.S1;
                        this.f[8, 3] = this.f[1, 3];
                        this.f[7, 1] = this.f[2, 1] + this.Lg * Math.Sin(this.Agpl) * this.S1;
                        this.f[7, 2] = this.f[2, 2] - this.Lg * Math.Cos(this.Agpl) * this.S1;
                        this.f[7, 3] = this.f[2, 3];
                        this.f[10, 1] = this.f[2, 1];
                        this.f[10, 2] = this.f[2, 2];
                        this.f[10, 3] = this.f[2, 3] + this.Lg;
                        this.f[11, 1] = this.f[2, 1];
                        this.f[11, 2] = this.f[2, 2];
                        this.f[11, 3] = this.f[2, 3] - this.Lg;
                        // The diagonals combine ±Lg7 along n with ±Lg7 in z: point 13 is +n and
                        // up, 15 is +n and down, 17 is −n and up, and 19 is −n and down. Rows 14,
                        // 16, 18 and 20 repeat this at end 2. With Lg 20, point 13 is 14 across
                        // and 14 up from end 1.
                        this.f[13, 1] = this.f[1, 1] - (double)this.Lg7 * Math.Sin(this.Agpl) * this.S1;
                        this.f[13, 2] = this.f[1, 2] + (double)this.Lg7 * Math.Cos(this.Agpl) * this.S1;
                        this.f[13, 3] = this.f[1, 3] + (double)this.Lg7;
                        this.f[15, 1] = this.f[1, 1] - (double)this.Lg7 * Math.Sin(this.Agpl) * this.S1;
                        this.f[15, 2] = this.f[1, 2] + (double)this.Lg7 * Math.Cos(this.Agpl) * this.S1;
                        this.f[15, 3] = this.f[1, 3] - (double)this.Lg7;
                        this.f[17, 1] = this.f[1, 1] + (double)this.Lg7 * Math.Sin(this.Agpl) * this.S1;
                        this.f[17, 2] = this.f[1, 2] - (double)this.Lg7 * Math.Cos(this.Agpl) * this.S1;
                        this.f[17, 3] = this.f[1, 3] + (double)this.Lg7;
                        this.f[19, 1] = this.f[1, 1] + (double)this.Lg7 * Math.Sin(this.Agpl) * this.S1;
                        this.f[19, 2] = this.f[1, 2] - (double)this.Lg7 * Math.Cos(this.Agpl) * this.S1;
                        this.f[19, 3] = this.f[1, 3] - (double)this.Lg7;
                        this.f[14, 1] = this.f[2, 1] - (double)this.Lg7 * Math.Sin(this.Agpl) * this.S1;
                        this.f[14, 2] = this.f[2, 2] + (double)this.Lg7 * Math.Cos(this.Agpl) * this.S1;
                        this.f[14, 3] = this.f[2, 3] + (double)this.Lg7;
                        this.f[16, 1] = this.f[2, 1] - (double)this.Lg7 * Math.Sin(this.Agpl) * this.S1;
                        this.f[16, 2] = this.f[2, 2] + (double)this.Lg7 * Math.Cos(this.Agpl) * this.S1;
                        this.f[16, 3] = this.f[2, 3] - (double)this.Lg7;
                        this.f[18, 1] = this.f[2, 1] + (double)this.Lg7 * Math.Sin(this.Agpl) * this.S1;
                        this.f[18, 2] = this.f[2, 2] - (double)this.Lg7 * Math.Cos(this.Agpl) * this.S1;
                        this.f[18, 3] = this.f[2, 3] + (double)this.Lg7;
                        this.f[20, 1] = this.f[2, 1] + (double)this.Lg7 * Math.Sin(this.Agpl) * this.S1;
                        this.f[20, 2] = this.f[2, 2] - (double)this.Lg7 * Math.Cos(this.Agpl) * this.S1;
                        this.f[20, 3] = this.f[2, 3] - (double)this.Lg7;
                    }
                }
                else
                {
                    // Level but tilted: the level frame is turned by Agpex about the line, so both
                    // the depth offset and the width offset mix the vertical with the plan normal.
                    if (this.Agz == 0.0)
                    {
                        // S2 follows the same sign rule as S1 (sign of the x difference, or of the
                        // y difference when x is shared), so in this branch it ends up equal to
                        // S1.
                        this.S2 = 1;
                        if (this.Agpex != 0.0)
                        {
                            if (this.f[1, 1] == this.f[2, 1])
                            {
                                if (this.f[2, 2] > this.f[1, 2])
                                {
                                    this.S2 = 1;
                                }
                                else
                                {
                                    this.S2 = -1;
                                }
                            }
                            else if (this.f[2, 1] > this.f[1, 1])
                            {
                                this.S2 = 1;
                            }
                            else
                            {
                                this.S2 = -1;
                            }
                        }
                        // Shapes below 9 use a depth offset of Htpex·(sin Agpex·S2·(sin Agpl, −cos
                        // Agpl), −cos Agpex) and a width offset of Lg·(cos Agpex·S1·(−sin Agpl,
                        // cos Agpl), −sin Agpex). The two are perpendicular. Example with Agpex
                        // 30°, Agpl 0, S1 = S2 = 1, Htpex 50 and Lg 20: point 4 = end 1 + (0, −25,
                        // −43.3) and point 5 = end 1 + (0, 17.32, −10). At Agpex 0 these reduce to
                        // the untilted level case.
                        if (this.CodeForme < 9)
                        {
                            this.f[3, 1] = this.f[2, 1] + this.Htpex * Math.Sin(this.Agpex) * Math.Sin(this.Agpl) * (double)this.S2;
                            this.f[3, 2] = this.f[2, 2] - this.Htpex * Math.Sin(this.Agpex) * Math.Cos(this.Agpl) * (double)this.S2;
                            this.f[3, 3] = this.f[2, 3] - this.Htpex * Math.Cos(this.Agpex);
                            this.f[4, 1] = this.f[1, 1] + this.Htpex * Math.Sin(this.Agpex) * Math.Sin(this.Agpl) * (double)this.S2;
                            this.f[4, 2] = this.f[1, 2] - this.Htpex * Math.Sin(this.Agpex) * Math.Cos(this.Agpl) * (double)this.S2;
                            this.f[4, 3] = this.f[1, 3] - this.Htpex * Math.Cos(this.Agpex);
                            // Points 5, 6, 9 and 10 add the width offset, and points 8, 7, 12 and
                            // 11 subtract it. This tilts the width line by Agpex out of the
                            // horizontal.
                            this.f[5, 1] = this.f[1, 1] - this.Lg * Math.Cos(this.Agpex) * Math.Sin(this.Agpl) * this.S1;
                            this.f[5, 2] = this.f[1, 2] + this.Lg * Math.Cos(this.Agpex) * Math.Cos(this.Agpl) * this.S1;
                            this.f[5, 3] = this.f[1, 3] - this.Lg * Math.Sin(this.Agpex);
                            this.f[6, 1] = this.f[2, 1] - this.Lg * Math.Cos(this.Agpex) * Math.Sin(this.Agpl) * this.S1;
                            this.f[6, 2] = this.f[2, 2] + this.Lg * Math.Cos(this.Agpex) * Math.Cos(this.Agpl) * this.S1;
                            this.f[6, 3] = this.f[2, 3] - this.Lg * Math.Sin(this.Agpex);
                            // As before, points 9 to 12 are built from 4 and 3, so they must
                            // follow those rows.
                            this.f[9, 1] = this.f[4, 1] - this.Lg * Math.Cos(this.Agpex) * Math.Sin(this.Agpl) * this.S1;
                            this.f[9, 2] = this.f[4, 2] + this.Lg * Math.Cos(this.Agpex) * Math.Cos(this.Agpl) * this.S1;
                            this.f[9, 3] = this.f[4, 3] - this.Lg * Math.Sin(this.Agpex);
                            this.f[10, 1] = this.f[3, 1] - this.Lg * Math.Cos(this.Agpex) * Math.Sin(this.Agpl) * this.S1;
                            this.f[10, 2] = this.f[3, 2] + this.Lg * Math.Cos(this.Agpex) * Math.Cos(this.Agpl) * this.S1;
                            this.f[10, 3] = this.f[3, 3] - this.Lg * Math.Sin(this.Agpex);
                            this.f[8, 1] = this.f[1, 1] + this.Lg * Math.Cos(this.Agpex) * Math.Sin(this.Agpl) * this.S1;
                            this.f[8, 2] = this.f[1, 2] - this.Lg * Math.Cos(this.Agpex) * Math.Cos(this.Agpl) * this.S1;
                            this.f[8, 3] = this.f[1, 3] + this.Lg * Math.Sin(this.Agpex);
                            this.f[7, 1] = this.f[2, 1] + this.Lg * Math.Cos(this.Agpex) * Math.Sin(this.Agpl) * this.S1;
                            this.f[7, 2] = this.f[2, 2] - this.Lg * Math.Cos(this.Agpex) * Math.Cos(this.Agpl) * this.S1;
                            this.f[7, 3] = this.f[2, 3] + this.Lg * Math.Sin(this.Agpex);
                            this.f[12, 1] = this.f[4, 1] + this.Lg * Math.Cos(this.Agpex) * Math.Sin(this.Agpl) * this.S1;
                            this.f[12, 2] = this.f[4, 2] - this.Lg * Math.Cos(this.Agpex) * Math.Cos(this.Agpl) * this.S1;
                            this.f[12, 3] = this.f[4, 3] + this.Lg * Math.Sin(this.Agpex);
                            this.f[11, 1] = this.f[3, 1] + this.Lg * Math.Cos(this.Agpex) * Math.Sin(this.Agpl) * this.S1;
                            this.f[11, 2] = this.f[3, 2] - this.Lg * Math.Cos(this.Agpex) * Math.Cos(this.Agpl) * this.S1;
                            this.f[11, 3] = this.f[3, 3] + this.Lg * Math.Sin(this.Agpex);
                        }
                        // Shape 9, level and tilted: points 11 and 12 are ends 2 and 1 moved along
                        // the tilted depth direction from the branch above, but by Lg instead of
                        // Htpex. Points 10 and 9 are moved the opposite way.
                        if (this.CodeForme == 9)
                        {
                            this.f[11, 1] = this.f[2, 1] + this.Lg * Math.Sin(this.Agpex) * Math.Sin(this.Agpl) * (double)this.S2;
                            this.f[11, 2] = this.f[2, 2] - this.Lg * Math.Sin(this.Agpex) * Math.Cos(this.Agpl) * (double)this.S2;
                            this.f[11, 3] = this.f[2, 3] - this.Lg * Math.Cos(this.Agpex);
                            this.f[12, 1] = this.f[1, 1] + this.Lg * Math.Sin(this.Agpex) * Math.Sin(this.Agpl) * (double)this.S2;
                            this.f[12, 2] = this.f[1, 2] - this.Lg * Math.Sin(this.Agpex) * Math.Cos(this.Agpl) * (double)this.S2;
                            this.f[12, 3] = this.f[1, 3] - this.Lg * Math.Cos(this.Agpex);
                            this.f[10, 1] = this.f[2, 1] - this.Lg * Math.Sin(this.Agpex) * Math.Sin(this.Agpl) * (double)this.S2;
                            this.f[10, 2] = this.f[2, 2] + this.Lg * Math.Sin(this.Agpex) * Math.Cos(this.Agpl) * (double)this.S2;
                            this.f[10, 3] = this.f[2, 3] + this.Lg * Math.Cos(this.Agpex);
                            this.f[9, 1] = this.f[1, 1] - this.Lg * Math.Sin(this.Agpex) * Math.Sin(this.Agpl) * (double)this.S2;
                            this.f[9, 2] = this.f[1, 2] + this.Lg * Math.Sin(this.Agpex) * Math.Cos(this.Agpl) * (double)this.S2;
                            this.f[9, 3] = this.f[1, 3] + this.Lg * Math.Cos(this.Agpex);
                            // Points 5 to 8 use the same tilted width offset as the shapes-below-9
                            // branch.
                            this.f[5, 1] = this.f[1, 1] - this.Lg * Math.Cos(this.Agpex) * Math.Sin(this.Agpl) * this.S1;
                            this.f[5, 2] = this.f[1, 2] + this.Lg * Math.Cos(this.Agpex) * Math.Cos(this.Agpl) * this.S1;
                            this.f[5, 3] = this.f[1, 3] - this.Lg * Math.Sin(this.Agpex);
                            this.f[6, 1] = this.f[2, 1] - this.Lg * Math.Cos(this.Agpex) * Math.Sin(this.Agpl) * this.S1;
                            this.f[6, 2] = this.f[2, 2] + this.Lg * Math.Cos(this.Agpex) * Math.Cos(this.Agpl) * this.S1;
                            this.f[6, 3] = this.f[2, 3] - this.Lg * Math.Sin(this.Agpex);
                            this.f[8, 1] = this.f[1, 1] + this.Lg * Math.Cos(this.Agpex) * Math.Sin(this.Agpl) * this.S1;
                            this.f[8, 2] = this.f[1, 2] - this.Lg * Math.Cos(this.Agpex) * Math.Cos(this.Agpl) * this.S1;
                            this.f[8, 3] = this.f[1, 3] + this.Lg * Math.Sin(this.Agpex);
                            this.f[7, 1] = this.f[2, 1] + this.Lg * Math.Cos(this.Agpex) * Math.Sin(this.Agpl) * this.S1;
                            this.f[7, 2] = this.f[2, 2] - this.Lg * Math.Cos(this.Agpex) * Math.Cos(this.Agpl) * this.S1;
                            this.f[7, 3] = this.f[2, 3] + this.Lg * Math.Sin(this.Agpex);
                            // Each diagonal adds Lg7 along the tilted width (plus or minus) and
                            // Lg7 along the depth direction or against it. Point 13 is +width and
                            // opposite to the 11/12 offset, so it lies between 5 and 9. Points 15,
                            // 17 and 19 complete the same pattern as the untilted ring, and rows
                            // 14 to 20 repeat it at end 2.
                            this.f[13, 1] = this.f[1, 1] - (double)this.Lg7 * Math.Cos(this.Agpex) * Math.Sin(this.Agpl) * this.S1 - (double)this.Lg7 * Math.Sin(this.Agpex) * Math.Sin(this.Agpl) * (double)this.S2;
                            this.f[13, 2] = this.f[1, 2] + (double)this.Lg7 * Math.Cos(this.Agpex) * Math.Cos(this.Agpl) * this.S1 + (double)this.Lg7 * Math.Sin(this.Agpex) * Math.Cos(this.Agpl) * (double)this.S2;
                            this.f[13, 3] = this.f[1, 3] - (double)this.Lg7 * Math.Sin(this.Agpex) + (double)this.Lg7 * Math.Cos(this.Agpex);
                            this.f[15, 1] = this.f[1, 1] - (double)this.Lg7 * Math.Cos(this.Agpex) * Math.Sin(this.Agpl) * this.S1 + (double)this.Lg7 * Math.Sin(this.Agpex) * Math.Sin(this.Agpl) * (double)this.S2;
                            this.f[15, 2] = this.f[1, 2] + (double)this.Lg7 * Math.Cos(this.Agpex) * Math.Cos(this.Agpl) * this.S1 - (double)this.Lg7 * Math.Sin(this.Agpex) * Math.Cos(this.Agpl) * (double)this.S2;
                            this.f[15, 3] = this.f[1, 3] - (double)this.Lg7 * Math.Sin(this.Agpex) - (double)this.Lg7 * Math.Cos(this.Agpex);
                            this.f[17, 1] = this.f[1, 1] + (double)this.Lg7 * Math.Cos(this.Agpex) * Math.Sin(this.Agpl) * this.S1 - (double)this.Lg7 * Math.Sin(this.Agpex) * Math.Sin(this.Agpl) * (double)this.S2;
                            this.f[17, 2] = this.f[1, 2] - (double)this.Lg7 * Math.Cos(this.Agpex) * Math.Cos(this.Agpl) * this.S1 + (double)this.Lg7 * Math.Sin(this.Agpex) * Math.Cos(this.Agpl) * (double)this.S2;
                            this.f[17, 3] = this.f[1, 3] + (double)this.Lg7 * Math.Sin(this.Agpex) + (double)this.Lg7 * Math.Cos(this.Agpex);
                            this.f[19, 1] = this.f[1, 1] + (double)this.Lg7 * Math.Cos(this.Agpex) * Math.Sin(this.Agpl) * this.S1 + (double)this.Lg7 * Math.Sin(this.Agpex) * Math.Sin(this.Agpl) * (double)this.S2;
                            this.f[19, 2] = this.f[1, 2] - (double)this.Lg7 * Math.Cos(this.Agpex) * Math.Cos(this.Agpl) * this.S1 - (double)this.Lg7 * Math.Sin(this.Agpex) * Math.Cos(this.Agpl) * (double)this.S2;
                            this.f[19, 3] = this.f[1, 3] + (double)this.Lg7 * Math.Sin(this.Agpex) - (double)this.Lg7 * Math.Cos(this.Agpex);
                            this.f[14, 1] = this.f[2, 1] - (double)this.Lg7 * Math.Cos(this.Agpex) * Math.Sin(this.Agpl) * this.S1 - (double)this.Lg7 * Math.Sin(this.Agpex) * Math.Sin(this.Agpl) * (double)this.S2;
                            this.f[14, 2] = this.f[2, 2] + (double)this.Lg7 * Math.Cos(this.Agpex) * Math.Cos(this.Agpl) * this.S1 + (double)this.Lg7 * Math.Sin(this.Agpex) * Math.Cos(this.Agpl) * (double)this.S2;
                            this.f[14, 3] = this.f[2, 3] - (double)this.Lg7 * Math.Sin(this.Agpex) + (double)this.Lg7 * Math.Cos(this.Agpex);
                            this.f[16, 1] = this.f[2, 1] - (double)this.Lg7 * Math.Cos(this.Agpex) * Math.Sin(this.Agpl) * this.S1 + (double)this.Lg7 * Math.Sin(this.Agpex) * Math.Sin(this.Agpl) * (double)this.S2;
                            this.f[16, 2] = this.f[2, 2] + (double)this.Lg7 * Math.Cos(this.Agpex) * Math.Cos(this.Agpl) * this.S1 - (double)this.Lg7 * Math.Sin(this.Agpex) * Math.Cos(this.Agpl) * (double)this.S2;
                            this.f[16, 3] = this.f[2, 3] - (double)this.Lg7 * Math.Sin(this.Agpex) - (double)this.Lg7 * Math.Cos(this.Agpex);
                            this.f[18, 1] = this.f[2, 1] + (double)this.Lg7 * Math.Cos(this.Agpex) * Math.Sin(this.Agpl) * this.S1 - (double)this.Lg7 * Math.Sin(this.Agpex) * Math.Sin(this.Agpl) * (double)this.S2;
                            this.f[18, 2] = this.f[2, 2] - (double)this.Lg7 * Math.Cos(this.Agpex) * Math.Cos(this.Agpl) * this.S1 + (double)this.Lg7 * Math.Sin(this.Agpex) * Math.Cos(this.Agpl) * (double)this.S2;
                            this.f[18, 3] = this.f[2, 3] + (double)this.Lg7 * Math.Sin(this.Agpex) + (double)this.Lg7 * Math.Cos(this.Agpex);
                            this.f[20, 1] = this.f[2, 1] + (double)this.Lg7 * Math.Cos(this.Agpex) * Math.Sin(this.Agpl) * this.S1 + (double)this.Lg7 * Math.Sin(this.Agpex) * Math.Sin(this.Agpl) * (double)this.S2;
                            this.f[20, 2] = this.f[2, 2] - (double)this.Lg7 * Math.Cos(this.Agpex) * Math.Cos(this.Agpl) * this.S1 - (double)this.Lg7 * Math.Sin(this.Agpex) * Math.Cos(this.Agpl) * (double)this.S2;
                            this.f[20, 3] = this.f[2, 3] + (double)this.Lg7 * Math.Sin(this.Agpex) - (double)this.Lg7 * Math.Cos(this.Agpex);
                        }
                    }
                    else
                    {
                        // Sloped and untilted: the width stays horizontal along n. The depth
                        // direction is tipped by Agz so that it stays perpendicular to the sloped
                        // line.
                        if (this.Agpex == 0.0)
                        {
                            if (this.CodeForme < 9)
                            {
                                // The depth offset is Htpex·(sin Agz·cos Agpl, sin Agz·sin Agpl,
                                // −cos Agz); no S1 factor is needed because Agz already carries
                                // S1's sign. Example with ends (0,0,0) and (3,4,5) and Htpex 10:
                                // the offset is (4.243, 5.657, −7.071). Its dot product with
                                // (3,4,5) is 0, confirming it is perpendicular.
                                this.f[3, 1] = this.f[2, 1] + this.Htpex * Math.Sin(this.Agz) * Math.Cos(this.Agpl);
                                this.f[3, 2] = this.f[2, 2] + this.Htpex * Math.Sin(this.Agz) * Math.Sin(this.Agpl);
                                this.f[3, 3] = this.f[2, 3] - this.Htpex * Math.Cos(this.Agz);
                                this.f[4, 1] = this.f[1, 1] + this.Htpex * Math.Sin(this.Agz) * Math.Cos(this.Agpl);
                                this.f[4, 2] = this.f[1, 2] + this.Htpex * Math.Sin(this.Agz) * Math.Sin(this.Agpl);
                                this.f[4, 3] = this.f[1, 3] - this.Htpex * Math.Cos(this.Agz);
                                // The width points use the horizontal normal n, which is already
                                // perpendicular to the sloped line. Points 9 to 12 again follow
                                // from 4 and 3.
                                this.f[5, 1] = this.f[1, 1] - this.Lg * Math.Sin(this.Agpl) * this.S1;
                                this.f[5, 2] = this.f[1, 2] + this.Lg * Math.Cos(this.Agpl) * this.S1;
                                this.f[5, 3] = this.f[1, 3];
                                this.f[6, 1] = this.f[2, 1] - this.Lg * Math.Sin(this.Agpl) * this.S1;
                                this.f[6, 2] = this.f[2, 2] + this.Lg * Math.Cos(this.Agpl) * this.S1;
                                this.f[6, 3] = this.f[2, 3];
                                this.f[9, 1] = this.f[4, 1] - this.Lg * Math.Sin(this.Agpl) * this.S1;
                                this.f[9, 2] = this.f[4, 2] + this.Lg * Math.Cos(this.Agpl) * this.S1;
                                this.f[9, 3] = this.f[4, 3];
                                this.f[10, 1] = this.f[3, 1] - this.Lg * Math.Sin(this.Agpl) * this.S1;
                                this.f[10, 2] = this.f[3, 2] + this.Lg * Math.Cos(this.Agpl) * this.S1;
                                this.f[10, 3] = this.f[3, 3];
                                this.f[8, 1] = this.f[1, 1] + this.Lg * Math.Sin(this.Agpl) * this.S1;
                                this.f[8, 2] = this.f[1, 2] - this.Lg * Math.Cos(this.Agpl) * this.S1;
                                this.f[8, 3] = this.f[1, 3];
                                this.f[7, 1] = this.f[2, 1] + this.Lg * Math.Sin(this.Agpl) * this.S1;
                                this.f[7, 2] = this.f[2, 2] - this.Lg * Math.Cos(this.Agpl) * this.S1;
                                this.f[7, 3] = this.f[2, 3];
                                this.f[12, 1] = this.f[4, 1] + this.Lg * Math.Sin(this.Agpl) * this.S1;
                                this.f[12, 2] = this.f[4, 2] - this.Lg * Math.Cos(this.Agpl) * this.S1;
                                this.f[12, 3] = this.f[4, 3];
                                this.f[11, 1] = this.f[3, 1] + this.Lg * Math.Sin(this.Agpl) * this.S1;
                                this.f[11, 2] = this.f[3, 2] - this.Lg * Math.Cos(this.Agpl) * this.S1;
                                this.f[11, 3] = this.f[3, 3];
                            }
                            // Shape 9, sloped and untilted: points 11 and 12 sit Lg along the
                            // tipped depth direction (the side with the negative z offset), and
                            // points 10 and 9 sit the other way.
                            if (this.CodeForme == 9)
                            {
                                this.f[11, 1] = this.f[2, 1] + this.Lg * Math.Sin(this.Agz) * Math.Cos(this.Agpl);
                                this.f[11, 2] = this.f[2, 2] + this.Lg * Math.Sin(this.Agz) * Math.Sin(this.Agpl);
                                this.f[11, 3] = this.f[2, 3] - this.Lg * Math.Cos(this.Agz);
                                this.f[12, 1] = this.f[1, 1] + this.Lg * Math.Sin(this.Agz) * Math.Cos(this.Agpl);
                                this.f[12, 2] = this.f[1, 2] + this.Lg * Math.Sin(this.Agz) * Math.Sin(this.Agpl);
                                this.f[12, 3] = this.f[1, 3] - this.Lg * Math.Cos(this.Agz);
                                this.f[10, 1] = this.f[2, 1] - this.Lg * Math.Sin(this.Agz) * Math.Cos(this.Agpl);
                                this.f[10, 2] = this.f[2, 2] - this.Lg * Math.Sin(this.Agz) * Math.Sin(this.Agpl);
                                this.f[10, 3] = this.f[2, 3] + this.Lg * Math.Cos(this.Agz);
                                this.f[9, 1] = this.f[1, 1] - this.Lg * Math.Sin(this.Agz) * Math.Cos(this.Agpl);
                                this.f[9, 2] = this.f[1, 2] - this.Lg * Math.Sin(this.Agz) * Math.Sin(this.Agpl);
                                this.f[9, 3] = this.f[1, 3] + this.Lg * Math.Cos(this.Agz);
                                // Points 5 to 8 are the horizontal ±Lg·n width points, the same as
                                // for shapes below 9.
                                this.f[5, 1] = this.f[1, 1] - this.Lg * Math.Sin(this.Agpl) * this.S1;
                                this.f[5, 2] = this.f[1, 2] + this.Lg * Math.Cos(this.Agpl) * this.S1;
                                this.f[5, 3] = this.f[1, 3];
                                this.f[6, 1] = this.f[2, 1] - this.Lg * Math.Sin(this.Agpl) * this.S1;
                                this.f[6, 2] = this.f[2, 2] + this.Lg * Math.Cos(this.Agpl) * this.S1;
                                this.f[6, 3] = this.f[2, 3];
                                this.f[8, 1] = this.f[1, 1] + this.Lg * Math.Sin(this.Agpl) * this.S1;
                                this.f[8, 2] = this.f[1, 2] - this.Lg * Math.Cos(this.Agpl) * this.S1;
                                this.f[8, 3] = this.f[1, 3];
                                this.f[7, 1] = this.f[2, 1] + this.Lg * Math.Sin(this.Agpl) * this.S1;
                                this.f[7, 2] = this.f[2, 2] - this.Lg * Math.Cos(this.Agpl) * this.S1;
                                this.f[7, 3] = this.f[2, 3];
                                // The diagonals add ±Lg7 along n plus Lg7 against the depth
                                // direction (points 13 and 17) or along it (points 15 and 19).
                                // Rows 14 to 20 repeat the pattern at end 2.
                                this.f[13, 1] = this.f[1, 1] - (double)this.Lg7 * Math.Sin(this.Agpl) * this.S1 - (double)this.Lg7 * Math.Sin(this.Agz) * Math.Cos(this.Agpl);
                                this.f[13, 2] = this.f[1, 2] + (double)this.Lg7 * Math.Cos(this.Agpl) * this.S1 - (double)this.Lg7 * Math.Sin(this.Agz) * Math.Sin(this.Agpl);
                                this.f[13, 3] = this.f[1, 3] + (double)this.Lg7 * Math.Cos(this.Agz);
                                this.f[15, 1] = this.f[1, 1] - (double)this.Lg7 * Math.Sin(this.Agpl) * this.S1 + (double)this.Lg7 * Math.Sin(this.Agz) * Math.Cos(this.Agpl);
                                this.f[15, 2] = this.f[1, 2] + (double)this.Lg7 * Math.Cos(this.Agpl) * this.S1 + (double)this.Lg7 * Math.Sin(this.Agz) * Math.Sin(this.Agpl);
                                this.f[15, 3] = this.f[1, 3] - (double)this.Lg7 * Math.Cos(this.Agz);
                                this.f[17, 1] = this.f[1, 1] + (double)this.Lg7 * Math.Sin(this.Agpl) * this.S1 - (double)this.Lg7 * Math.Sin(this.Agz) * Math.Cos(this.Agpl);
                                this.f[17, 2] = this.f[1, 2] - (double)this.Lg7 * Math.Cos(this.Agpl) * this.S1 - (double)this.Lg7 * Math.Sin(this.Agz) * Math.Sin(this.Agpl);
                                this.f[17, 3] = this.f[1, 3] + (double)this.Lg7 * Math.Cos(this.Agz);
                                this.f[19, 1] = this.f[1, 1] + (double)this.Lg7 * Math.Sin(this.Agpl) * this.S1 + (double)this.Lg7 * Math.Sin(this.Agz) * Math.Cos(this.Agpl);
                                this.f[19, 2] = this.f[1, 2] - (double)this.Lg7 * Math.Cos(this.Agpl) * this.S1 + (double)this.Lg7 * Math.Sin(this.Agz) * Math.Sin(this.Agpl);
                                this.f[19, 3] = this.f[1, 3] - (double)this.Lg7 * Math.Cos(this.Agz);
                                this.f[14, 1] = this.f[2, 1] - (double)this.Lg7 * Math.Sin(this.Agpl) * this.S1 - (double)this.Lg7 * Math.Sin(this.Agz) * Math.Cos(this.Agpl);
                                this.f[14, 2] = this.f[2, 2] + (double)this.Lg7 * Math.Cos(this.Agpl) * this.S1 - (double)this.Lg7 * Math.Sin(this.Agz) * Math.Sin(this.Agpl);
                                this.f[14, 3] = this.f[2, 3] + (double)this.Lg7 * Math.Cos(this.Agz);
                                this.f[16, 1] = this.f[2, 1] - (double)this.Lg7 * Math.Sin(this.Agpl) * this.S1 + (double)this.Lg7 * Math.Sin(this.Agz) * Math.Cos(this.Agpl);
                                this.f[16, 2] = this.f[2, 2] + (double)this.Lg7 * Math.Cos(this.Agpl) * this.S1 + (double)this.Lg7 * Math.Sin(this.Agz) * Math.Sin(this.Agpl);
                                this.f[16, 3] = this.f[2, 3] - (double)this.Lg7 * Math.Cos(this.Agz);
                                this.f[18, 1] = this.f[2, 1] + (double)this.Lg7 * Math.Sin(this.Agpl) * this.S1 - (double)this.Lg7 * Math.Sin(this.Agz) * Math.Cos(this.Agpl);
                                this.f[18, 2] = this.f[2, 2] - (double)this.Lg7 * Math.Cos(this.Agpl) * this.S1 - (double)this.Lg7 * Math.Sin(this.Agz) * Math.Sin(this.Agpl);
                                this.f[18, 3] = this.f[2, 3] + (double)this.Lg7 * Math.Cos(this.Agz);
                                this.f[20, 1] = this.f[2, 1] + (double)this.Lg7 * Math.Sin(this.Agpl) * this.S1 + (double)this.Lg7 * Math.Sin(this.Agz) * Math.Cos(this.Agpl);
                                this.f[20, 2] = this.f[2, 2] - (double)this.Lg7 * Math.Cos(this.Agpl) * this.S1 + (double)this.Lg7 * Math.Sin(this.Agz) * Math.Sin(this.Agpl);
                                this.f[20, 3] = this.f[2, 3] - (double)this.Lg7 * Math.Cos(this.Agz);
                            }
                        }
                        else
                        {
                            // Sloped and tilted, the most general case. S2 is again set by the
                            // same sign rule as S1.
                            this.S2 = 1;
                            if (this.Agpex != 0.0)
                            {
                                if (this.f[1, 1] == this.f[2, 1])
                                {
                                    if (this.f[2, 2] > this.f[1, 2])
                                    {
                                        this.S2 = 1;
                                    }
                                    else
                                    {
                                        this.S2 = -1;
                                    }
                                }
                                else if (this.f[2, 1] > this.f[1, 1])
                                {
                                    this.S2 = 1;
                                }
                                else
                                {
                                    this.S2 = -1;
                                }
                            }
                            // Shapes below 9 here use n0 = (−sin Agpl, cos Agpl, 0) and the
                            // untilted sloped depth direction D0 = (sin Agz·cos Agpl, sin Agz·sin
                            // Agpl, −cos Agz). The untilted sloped frame is turned by Agpex about
                            // the line. At Agpex 0 this matches the sloped untilted branch, and at
                            // Agz 0 the level tilted branch.
                            if (this.CodeForme < 9)
                            {
                                // The depth offset Htpex·(cos Agpex·D0 − sin Agpex·S2·n0) is split
                                // into three parts. vertical is the z drop, shiftAlong is the part
                                // along the bearing (cos Agpl, sin Agpl), and shiftSide is the
                                // part along −n0.
                                vertical = this.Htpex * Math.Cos(this.Agpex) * Math.Cos(this.Agz);
                                shiftSide = this.Htpex * Math.Sin(this.Agpex) * (double)this.S2;
                                shiftAlong = this.Htpex * Math.Cos(this.Agpex) * Math.Sin(this.Agz);
                                this.f[3, 1] = this.f[2, 1] + shiftAlong * Math.Cos(this.Agpl) + shiftSide * Math.Sin(this.Agpl);
                                this.f[3, 2] = this.f[2, 2] + shiftAlong * Math.Sin(this.Agpl) - shiftSide * Math.Cos(this.Agpl);
                                this.f[3, 3] = this.f[2, 3] - vertical;
                                this.f[4, 1] = this.f[1, 1] + shiftAlong * Math.Cos(this.Agpl) + shiftSide * Math.Sin(this.Agpl);
                                this.f[4, 2] = this.f[1, 2] + shiftAlong * Math.Sin(this.Agpl) - shiftSide * Math.Cos(this.Agpl);
                                this.f[4, 3] = this.f[1, 3] - vertical;
                                // The width offset Lg·(cos Agpex·S2·n0 + sin Agpex·D0) is split
                                // the same way. It is perpendicular to the depth offset because D0
                                // and n0 are perpendicular unit vectors. Points 5, 6, 9 and 10 add
                                // it, and points 8, 7, 12 and 11 subtract it.
                                widthVertical = this.Lg * Math.Sin(this.Agpex) * Math.Cos(this.Agz);
                                widthSide = this.Lg * Math.Cos(this.Agpex) * (double)this.S2;
                                widthAlong = this.Lg * Math.Sin(this.Agpex) * Math.Sin(this.Agz);
                                this.f[5, 1] = this.f[1, 1] - widthSide * Math.Sin(this.Agpl) + widthAlong * Math.Cos(this.Agpl);
                                this.f[5, 2] = this.f[1, 2] + widthSide * Math.Cos(this.Agpl) + widthAlong * Math.Sin(this.Agpl);
                                this.f[5, 3] = this.f[1, 3] - widthVertical;
                                this.f[6, 1] = this.f[2, 1] - widthSide * Math.Sin(this.Agpl) + widthAlong * Math.Cos(this.Agpl);
                                this.f[6, 2] = this.f[2, 2] + widthSide * Math.Cos(this.Agpl) + widthAlong * Math.Sin(this.Agpl);
                                this.f[6, 3] = this.f[2, 3] - widthVertical;
                                // Points 9 to 12 use points 4 and 3, computed just above.
                                this.f[9, 1] = this.f[4, 1] - widthSide * Math.Sin(this.Agpl) + widthAlong * Math.Cos(this.Agpl);
                                this.f[9, 2] = this.f[4, 2] + widthSide * Math.Cos(this.Agpl) + widthAlong * Math.Sin(this.Agpl);
                                this.f[9, 3] = this.f[4, 3] - widthVertical;
                                this.f[10, 1] = this.f[3, 1] - widthSide * Math.Sin(this.Agpl) + widthAlong * Math.Cos(this.Agpl);
                                this.f[10, 2] = this.f[3, 2] + widthSide * Math.Cos(this.Agpl) + widthAlong * Math.Sin(this.Agpl);
                                this.f[10, 3] = this.f[3, 3] - widthVertical;
                                this.f[8, 1] = this.f[1, 1] + widthSide * Math.Sin(this.Agpl) - widthAlong * Math.Cos(this.Agpl);
                                this.f[8, 2] = this.f[1, 2] - widthSide * Math.Cos(this.Agpl) - widthAlong * Math.Sin(this.Agpl);
                                this.f[8, 3] = this.f[1, 3] + widthVertical;
                                this.f[7, 1] = this.f[2, 1] + widthSide * Math.Sin(this.Agpl) - widthAlong * Math.Cos(this.Agpl);
                                this.f[7, 2] = this.f[2, 2] - widthSide * Math.Cos(this.Agpl) - widthAlong * Math.Sin(this.Agpl);
                                this.f[7, 3] = this.f[2, 3] + widthVertical;
                                this.f[12, 1] = this.f[4, 1] + widthSide * Math.Sin(this.Agpl) - widthAlong * Math.Cos(this.Agpl);
                                this.f[12, 2] = this.f[4, 2] - widthSide * Math.Cos(this.Agpl) - widthAlong * Math.Sin(this.Agpl);
                                this.f[12, 3] = this.f[4, 3] + widthVertical;
                                this.f[11, 1] = this.f[3, 1] + widthSide * Math.Sin(this.Agpl) - widthAlong * Math.Cos(this.Agpl);
                                this.f[11, 2] = this.f[3, 2] - widthSide * Math.Cos(this.Agpl) - widthAlong * Math.Sin(this.Agpl);
                                this.f[11, 3] = this.f[3, 3] + widthVertical;
                            }
                            // Shape 9, sloped and tilted: points 11 and 12 are ends 2 and 1 moved
                            // by V = S2·Lg·(cos Agpex·D0 − sin Agpex·n0), and points 10 and 9 by
                            // −V. S2 multiplies every component of V, so with S2 = −1 the 10/9 and
                            // 11/12 offsets swap sides.
                            if (this.CodeForme == 9)
                            {
                                scaledWidth = this.Lg * Math.Cos(this.Agpex) * (double)this.S2;
                                vertical = scaledWidth * Math.Cos(this.Agz);
                                shiftSide = this.Lg * Math.Sin(this.Agpex) * (double)this.S2;
                                shiftAlong = scaledWidth * Math.Sin(this.Agz);
                                this.f[11, 1] = this.f[2, 1] + shiftAlong * Math.Cos(this.Agpl) + shiftSide * Math.Sin(this.Agpl);
                                this.f[11, 2] = this.f[2, 2] + shiftAlong * Math.Sin(this.Agpl) - shiftSide * Math.Cos(this.Agpl);
                                this.f[11, 3] = this.f[2, 3] - vertical;
                                this.f[12, 1] = this.f[1, 1] + shiftAlong * Math.Cos(this.Agpl) + shiftSide * Math.Sin(this.Agpl);
                                this.f[12, 2] = this.f[1, 2] + shiftAlong * Math.Sin(this.Agpl) - shiftSide * Math.Cos(this.Agpl);
                                this.f[12, 3] = this.f[1, 3] - vertical;
                                this.f[10, 1] = this.f[2, 1] - shiftAlong * Math.Cos(this.Agpl) - shiftSide * Math.Sin(this.Agpl);
                                this.f[10, 2] = this.f[2, 2] - shiftAlong * Math.Sin(this.Agpl) + shiftSide * Math.Cos(this.Agpl);
                                this.f[10, 3] = this.f[2, 3] + vertical;
                                this.f[9, 1] = this.f[1, 1] - shiftAlong * Math.Cos(this.Agpl) - shiftSide * Math.Sin(this.Agpl);
                                this.f[9, 2] = this.f[1, 2] - shiftAlong * Math.Sin(this.Agpl) + shiftSide * Math.Cos(this.Agpl);
                                this.f[9, 3] = this.f[1, 3] + vertical;
                                // The width here has no S2 factor: Lg·(cos Agpex·n0 + sin
                                // Agpex·D0). It is still perpendicular to V.
                                widthVertical = this.Lg * Math.Sin(this.Agpex) * Math.Cos(this.Agz);
                                widthSide = this.Lg * Math.Cos(this.Agpex);
                                widthAlong = this.Lg * Math.Sin(this.Agpex) * Math.Sin(this.Agz);
                                this.f[5, 1] = this.f[1, 1] - widthSide * Math.Sin(this.Agpl) + widthAlong * Math.Cos(this.Agpl);
                                this.f[5, 2] = this.f[1, 2] + widthSide * Math.Cos(this.Agpl) + widthAlong * Math.Sin(this.Agpl);
                                this.f[5, 3] = this.f[1, 3] - widthVertical;
                                this.f[6, 1] = this.f[2, 1] - widthSide * Math.Sin(this.Agpl) + widthAlong * Math.Cos(this.Agpl);
                                this.f[6, 2] = this.f[2, 2] + widthSide * Math.Cos(this.Agpl) + widthAlong * Math.Sin(this.Agpl);
                                this.f[6, 3] = this.f[2, 3] - widthVertical;
                                this.f[8, 1] = this.f[1, 1] + widthSide * Math.Sin(this.Agpl) - widthAlong * Math.Cos(this.Agpl);
                                this.f[8, 2] = this.f[1, 2] - widthSide * Math.Cos(this.Agpl) - widthAlong * Math.Sin(this.Agpl);
                                this.f[8, 3] = this.f[1, 3] + widthVertical;
                                this.f[7, 1] = this.f[2, 1] + widthSide * Math.Sin(this.Agpl) - widthAlong * Math.Cos(this.Agpl);
                                this.f[7, 2] = this.f[2, 2] - widthSide * Math.Cos(this.Agpl) - widthAlong * Math.Sin(this.Agpl);
                                this.f[7, 3] = this.f[2, 3] + widthVertical;
                                // All six components are scaled by 0.707 in place for the
                                // diagonals, starting from the unrounded Lg rather than Lg7.
                                // Points 5 to 12 must already be assigned before this step,
                                // because afterwards the variables no longer hold their
                                // full-length values.
                                vertical *= 0.707;
                                widthAlong *= 0.707;
                                shiftAlong *= 0.707;
                                shiftSide *= 0.707;
                                widthSide *= 0.707;
                                widthVertical *= 0.707;
                                // Each diagonal is the end plus or minus the scaled width and plus
                                // or minus the scaled V. Point 13 is +width −V (toward 9), 15 is
                                // +width +V (toward 12), 17 is −width −V and 19 is −width +V. Rows
                                // 14 to 20 repeat this at end 2.
                                this.f[13, 1] = this.f[1, 1] - widthSide * Math.Sin(this.Agpl) + widthAlong * Math.Cos(this.Agpl) - shiftAlong * Math.Cos(this.Agpl) - shiftSide * Math.Sin(this.Agpl);
                                this.f[13, 2] = this.f[1, 2] + widthSide * Math.Cos(this.Agpl) + widthAlong * Math.Sin(this.Agpl) - shiftAlong * Math.Sin(this.Agpl) + shiftSide * Math.Cos(this.Agpl);
                                this.f[13, 3] = this.f[1, 3] - widthVertical + vertical;
                                this.f[15, 1] = this.f[1, 1] - widthSide * Math.Sin(this.Agpl) + widthAlong * Math.Cos(this.Agpl) + shiftAlong * Math.Cos(this.Agpl) + shiftSide * Math.Sin(this.Agpl);
                                this.f[15, 2] = this.f[1, 2] + widthSide * Math.Cos(this.Agpl) + widthAlong * Math.Sin(this.Agpl) + shiftAlong * Math.Sin(this.Agpl) - shiftSide * Math.Cos(this.Agpl);
                                this.f[15, 3] = this.f[1, 3] - widthVertical - vertical;
                                this.f[17, 1] = this.f[1, 1] + widthSide * Math.Sin(this.Agpl) - widthAlong * Math.Cos(this.Agpl) - shiftAlong * Math.Cos(this.Agpl) - shiftSide * Math.Sin(this.Agpl);
                                this.f[17, 2] = this.f[1, 2] - widthSide * Math.Cos(this.Agpl) - widthAlong * Math.Sin(this.Agpl) - shiftAlong * Math.Sin(this.Agpl) + shiftSide * Math.Cos(this.Agpl);
                                this.f[17, 3] = this.f[1, 3] + widthVertical + vertical;
                                this.f[19, 1] = this.f[1, 1] + widthSide * Math.Sin(this.Agpl) - widthAlong * Math.Cos(this.Agpl) + shiftAlong * Math.Cos(this.Agpl) + shiftSide * Math.Sin(this.Agpl);
                                this.f[19, 2] = this.f[1, 2] - widthSide * Math.Cos(this.Agpl) - widthAlong * Math.Sin(this.Agpl) + shiftAlong * Math.Sin(this.Agpl) - shiftSide * Math.Cos(this.Agpl);
                                this.f[19, 3] = this.f[1, 3] + widthVertical - vertical;
                                this.f[14, 1] = this.f[2, 1] - widthSide * Math.Sin(this.Agpl) + widthAlong * Math.Cos(this.Agpl) - shiftAlong * Math.Cos(this.Agpl) - shiftSide * Math.Sin(this.Agpl);
                                this.f[14, 2] = this.f[2, 2] + widthSide * Math.Cos(this.Agpl) + widthAlong * Math.Sin(this.Agpl) - shiftAlong * Math.Sin(this.Agpl) + shiftSide * Math.Cos(this.Agpl);
                                this.f[14, 3] = this.f[2, 3] - widthVertical + vertical;
                                this.f[16, 1] = this.f[2, 1] - widthSide * Math.Sin(this.Agpl) + widthAlong * Math.Cos(this.Agpl) + shiftAlong * Math.Cos(this.Agpl) + shiftSide * Math.Sin(this.Agpl);
                                this.f[16, 2] = this.f[2, 2] + widthSide * Math.Cos(this.Agpl) + widthAlong * Math.Sin(this.Agpl) + shiftAlong * Math.Sin(this.Agpl) - shiftSide * Math.Cos(this.Agpl);
                                this.f[16, 3] = this.f[2, 3] - widthVertical - vertical;
                                this.f[18, 1] = this.f[2, 1] + widthSide * Math.Sin(this.Agpl) - widthAlong * Math.Cos(this.Agpl) - shiftAlong * Math.Cos(this.Agpl) - shiftSide * Math.Sin(this.Agpl);
                                this.f[18, 2] = this.f[2, 2] - widthSide * Math.Cos(this.Agpl) - widthAlong * Math.Sin(this.Agpl) - shiftAlong * Math.Sin(this.Agpl) + shiftSide * Math.Cos(this.Agpl);
                                this.f[18, 3] = this.f[2, 3] + widthVertical + vertical;
                                this.f[20, 1] = this.f[2, 1] + widthSide * Math.Sin(this.Agpl) - widthAlong * Math.Cos(this.Agpl) + shiftAlong * Math.Cos(this.Agpl) + shiftSide * Math.Sin(this.Agpl);
                                this.f[20, 2] = this.f[2, 2] - widthSide * Math.Cos(this.Agpl) - widthAlong * Math.Sin(this.Agpl) + shiftAlong * Math.Sin(this.Agpl) - shiftSide * Math.Cos(this.Agpl);
                                this.f[20, 3] = this.f[2, 3] + widthVertical - vertical;
                            }
                        }
                    }
                }
            }
            // Stores points 1 to 12 three columns each: point j goes to columns 3j+12 to 3j+14. So
            // point 1 lands in 15 to 17, point 3 in 21 to 23 and point 12 in 48 to 50.
            this.j = 1;
            do
            {
                this.Pex[this.Npex, 15 + this.j * 3 - 3] = this.f[this.j, 1];
                this.Pex[this.Npex, 15 + this.j * 3 - 2] = this.f[this.j, 2];
                this.Pex[this.Npex, 15 + this.j * 3 - 1] = this.f[this.j, 3];
                this.j++;
            }
            while (this.j <= 12);
            // The eight diagonal points are stored only when the raw column-3 value is exactly 9.
            // They go to columns 55 to 78, with point 13 in 55 to 57 and point 20 in 76 to 78.
            if (this.Pex[this.Npex, 3] == 9.0)
            {
                this.j = 1;
                do
                {
                    this.Pex[this.Npex, 55 + this.j * 3 - 3] = this.f[this.j + 12, 1];
                    this.Pex[this.Npex, 55 + this.j * 3 - 2] = this.f[this.j + 12, 2];
                    this.Pex[this.Npex, 55 + this.j * 3 - 1] = this.f[this.j + 12, 3];
                    this.j++;
                }
                while (this.j <= 8);
            }
            // Columns 51 to 54, which sit between the two point blocks, are set to 90 on every
            // call, whichever branch ran.
            this.Pex[this.Npex, 51] = 90.0;
            this.Pex[this.Npex, 52] = 90.0;
            this.Pex[this.Npex, 53] = 90.0;
            this.Pex[this.Npex, 54] = 90.0;
        }
    }
}
