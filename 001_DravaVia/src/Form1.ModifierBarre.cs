/*
 * Implements the modify-bar and cut-bar commands on the bar table Pex, along with the Enter-key
 * input chain of the profile panel. Setup handlers cancel pending work with AnnuReta, call
 * selectionligne with selectBA briefly set to 1, call Question, then store a mode string in
 * TypModif and prompt in the status bar for a click on a bar. Button150_Click applies the form
 * values to row Nepu of Pex in a fixed priority and redraws with regenere. Its offset step relies
 * on diff33_62 and diff33_63, which share the Agpex, Qdiff, Agpl, Agz and S2 fields. Other
 * handlers keep the material boxes exclusive, move focus on Enter and redraw when display options
 * change.
 */
namespace DravaVia
{
    using Microsoft.VisualBasic;
    using Microsoft.VisualBasic.CompilerServices;
    using Microsoft.Win32;
    using System;
    using System.CodeDom.Compiler;
    using System.Drawing;
    using System.Drawing.Imaging;
    using System.Runtime.CompilerServices;
    using System.Windows.Forms;

    public partial class Form1 : Form
    {
        /// <summary>
        /// Row of Pex that Button150_Click changes; it is copied into Qpex and Npex before any
        /// column is written.
        /// </summary>
        private int Nepu;
        /// <summary>
        /// Material choice kept by the two check-box handlers below: 0 while CheckBox1 is checked,
        /// 1 while CheckBox2 is checked, set just before GB46ou47 runs.
        /// </summary>
        private int Matiere;
        /// <summary>
        /// Sign, 1 or -1, that diff33_62 and diff33_63 put on the sideways part of an offset. It is
        /// 1 when the end point has the larger first coordinate, or the larger second coordinate
        /// when the first coordinates are equal.
        /// </summary>
        private int S2;
        /// <summary>
        /// Set to 0x92 by the setup of the modify-bar mode and by Button155_Click.
        /// </summary>
        private int MenuPanel20;
        /// <summary>
        /// Set to 1 when SRbutton145 opens the cut-bar mode, and back to 0 by each handler that
        /// hides Panel21.
        /// </summary>
        private int MenuPanel21;
        /// <summary>
        /// Set to 1 when SRbutton146 opens the modify-bar mode.
        /// </summary>
        private int ModifPex;
        /// <summary>
        /// Copy of Agpex in degrees, made by diff33_63 before it converts Agpex to radians, so the
        /// 0, ±90 and ±180 tests compare exact values rather than results of the pi conversion.
        /// </summary>
        private double AgpexDEG;
        /// <summary>
        /// Plan angle of the bar in radians: atan of the change in the second coordinate over the
        /// change in the first, or pi/2 when both ends share the first coordinate. Because atan
        /// keeps it within -pi/2 to pi/2, it does not tell which way the bar points.
        /// </summary>
        private double Agpl;
        /// <summary>
        /// Difference between the value requested in NumericUpDown62 and the stored column 12.
        /// DiffDecaPexL does the same for NumericUpDown63 against column 13, and DiffAgpex for
        /// NumericUpDown33 against column 7.
        /// </summary>
        private double DiffDecaPex;
        private double DiffDecaPexL;
        private double DiffAgpex;
        /// <summary>
        /// Start and end amounts read from NumericUpDown65 and NumericUpDown66, set just before
        /// RaccDeb and RaccFin are called.
        /// </summary>
        private double qd;
        private double qf;






        internal virtual Panel Panel19 { get; set; }

        internal virtual Panel Panel20 { get; set; }



        internal virtual GroupBox GroupBox37 { get; set; }


        internal virtual TextBox TextBox7 { get; set; }

        internal virtual GroupBox GroupBox38 { get; set; }








        internal virtual Panel Panel21 { get; set; }











        internal virtual CheckBox CheckBox22 { get; set; }


        internal virtual GroupBox GroupBox74 { get; set; }



        internal virtual Button Button249 { get; set; }

        internal virtual CheckBox CheckBox41 { get; set; }

        internal virtual Button Button263 { get; set; }

        internal virtual Button Button264 { get; set; }








        /// <summary>
        /// Opens the modify-bar mode. It cancels pending work, hides or disables the buttons that
        /// would start another action, asks for a bar pick and resets every modification input to
        /// its neutral state.
        /// </summary>
        private void SRbutton146()
        {
            this.Button263.Visible = true;
            this.Button264.Visible = false;
            this.Button265.Visible = true;
            this.AnnuReta();
            this.Button249.Enabled = false;
            this.Button156.Enabled = false;
            this.Button533.Enabled = false;
            this.Button535.Enabled = false;
            this.MenuPanel20 = 0x92;
            // selectBA is 1 only while selectionligne runs, so that call sees bar-selection mode
            // while code run later sees 0 again.
            this.selectBA = 1;
            this.selectionligne();
            this.selectBA = 0;
            this.Question();
            // Mode string under which the bar click is expected; Button151_Click uses MODIBA1
            // instead when the same change is repeated on another bar.
            this.TypModif = "MODIBA";
            this.StatusBarPanel1.Text = " Cliquer sur la BARRE à MODIFIER ... ";
            this.Panel19.Visible = false;
            this.Button150.Enabled = true;
            this.Button155.Enabled = true;
            this.Button243.Enabled = false;
            this.Button149.Enabled = true;
            // Clearing both boxes and the three numeric inputs matters because Button150_Click
            // picks its action from them in priority order. With all of them neutral, the apply
            // goes to the offset-and-angle branch.
            this.CheckBox22.Visible = true;
            this.CheckBox22.Checked = false;
            this.CheckBox43.Visible = true;
            this.CheckBox43.Checked = false;
            this.CheckBox41.Checked = false;
            this.NumericUpDown64.Value = 0;
            this.GroupBox74.Enabled = true;
            this.NumericUpDown65.Value = 0;
            this.NumericUpDown66.Value = 0;
            this.GroupBox140.Enabled = true;
            this.Panel20.BackColor = Color.BurlyWood;
            this.ModifPex = 1;
        }

        /// <summary>
        /// Lets the user pick another bar without leaving the mode. Unlike SRbutton146 it leaves
        /// the inputs as they are, so the next apply reuses them.
        /// </summary>
        private void Button155_Click(object sender, EventArgs e)
        {
            this.AnnuReta();
            this.MenuPanel20 = 0x92;
            this.selectBA = 1;
            this.selectionligne();
            this.selectBA = 0;
            this.Question();
            this.TypModif = "MODIBA";
            this.StatusBarPanel1.Text = " Cliquer sur AUTRE BARRE à MODIFIER ... ";
            this.Panel19.Visible = false;
            this.Button150.Enabled = true;
            this.Button155.Enabled = true;
            this.Button149.Enabled = true;
        }

        /// <summary>
        /// Applies the form values to bar Nepu, and only one branch runs. The order is: colour with
        /// an optional label, else the label alone, else lowering by NumericUpDown64, else end
        /// amounts from NumericUpDown65/66, else offsets and angle from NumericUpDown62, 63 and 33.
        /// Every branch ends with a redraw.
        /// </summary>
        private void Button150_Click(object sender, EventArgs e)
        {
            int repLength;
            // Qpex is the row index read by the loops here and by diff33_62 and diff33_63, so it
            // must be set before any of them runs.
            this.Qpex = this.Nepu;
            this.Npex = this.Nepu;
            this.Button243.Enabled = false;
            this.Button151.Enabled = true;
            if (this.CheckBox22.Checked)
            {
                // The colour values present after CouleurBarre returns (Teinte8, Teinte9,
                // Teinte11, GammeCoul) are stored in columns 8 to 11 of the row.
                this.CouleurBarre();
                this.Pex[this.Qpex, 8] = this.Teinte8;
                this.Pex[this.Qpex, 9] = this.Teinte9;
                this.Pex[this.Qpex, 11] = this.Teinte11;
                this.Pex[this.Qpex, 10] = this.GammeCoul;
                if (this.CheckBox43.Checked)
                {
                    // The label from TextBox15 is stored as character codes, one each in columns
                    // 98, 99 and 100. RepNum[1..3] is cleared first so that a shorter label leaves
                    // zeros: "AB" gives 65, 66, 0.
                    this.Repdo = this.TextBox15.Text;
                    this.j = 1;
                    do
                    {
                        this.RepNum[this.j] = 0.0;
                        this.j = checked(this.j + 1);
                    }
                    while (this.j <= 3);
                    this.j = 1;
                    repLength = Strings.Len(this.Repdo);
                    while (this.j <= repLength)
                    {
                        this.RepNum[this.j] = Strings.Asc(this.Repdo[checked(this.j - 1)]);
                        this.j = checked(this.j + 1);
                    }
                    this.Pex[this.Qpex, 0x62] = this.RepNum[1];
                    this.Pex[this.Qpex, 0x63] = this.RepNum[2];
                    this.Pex[this.Qpex, 100] = this.RepNum[3];
                }
            }
            else if (this.CheckBox43.Checked)
            {
                // Same label storage as above, reached when the colour box is clear.
                this.Repdo = this.TextBox15.Text;
                this.j = 1;
                do
                {
                    this.RepNum[this.j] = 0.0;
                    this.j = checked(this.j + 1);
                }
                while (this.j <= 3);
                this.j = 1;
                repLength = Strings.Len(this.Repdo);
                while (this.j <= repLength)
                {
                    this.RepNum[this.j] = Strings.Asc(this.Repdo[checked(this.j - 1)]);
                    this.j = checked(this.j + 1);
                }
                this.Pex[this.Qpex, 0x62] = this.RepNum[1];
                this.Pex[this.Qpex, 0x63] = this.RepNum[2];
                this.Pex[this.Qpex, 100] = this.RepNum[3];
            }
            else if (NumericUpDown64.Value != 0M)
            {
                // Column 1 equal to 1 marks the kind the message calls posts. Those are refused
                // and no coordinate changes, though the form still redraws.
                if (Pex[Qpex, 1] == 1)
                {
                    Interaction.MsgBox("Pas de SURBAISSEMENT des POTEAUX !", MsgBoxStyle.OkOnly, "Dorvivel");
                }
                else
                {
                    // The amount q is added to column 17 and to every third column up to 50, which
                    // is 12 columns (17, 20, 23 … 50). Columns 17 and 20 are the third coordinates
                    // of the two end points moved by diff33_62, and the step of 3 keeps to that
                    // position. Example: q = -20 subtracts 20 from each of the 12 values.
                    this.q = Convert.ToDouble(this.NumericUpDown64.Value);
                    this.i = 0x11;
                    do
                    {
                        this.Pex[this.Qpex, this.i] = this.Pex[this.Qpex, this.i] + this.q;
                        this.i = checked(this.i + 3);
                    }
                    while (this.i <= 50);
                    // When column 3 holds 9, eight more columns get the same shift: 57, 60 … 78.
                    if (this.Pex[this.Qpex, 3] == 9.0)
                    {
                        this.i = 0x39;
                        do
                        {
                            this.Pex[this.Qpex, this.i] = this.Pex[this.Qpex, this.i] + this.q;
                            this.i = checked(this.i + 3);
                        }
                        while (this.i <= 0x4e);
                    }
                }
            }
            else
            {
                // The start and end amounts are independent: when both boxes are non-zero, RaccDeb
                // runs and then RaccFin runs.
                if (NumericUpDown65.Value != 0M || NumericUpDown66.Value != 0M)
                {
                    if (NumericUpDown65.Value != 0M)
                    {
                        this.qd = Convert.ToDouble(this.NumericUpDown65.Value);
                        this.RaccDeb();
                    }
                    if (this.NumericUpDown66.Value != 0M)
                    {
                        this.qf = Convert.ToDouble(this.NumericUpDown66.Value);
                        this.RaccFin();
                    }
                }
                else
                {
                    // Each difference compares a requested value with the one stored in the row,
                    // and a zero difference skips the matching step below. A changed angle also
                    // forces both offset steps, because the direction of each offset depends on
                    // the angle.
                    this.DiffDecaPex = Convert.ToDouble(this.NumericUpDown62.Value) - this.Pex[this.Qpex, 12];
                    this.DiffDecaPexL = Convert.ToDouble(this.NumericUpDown63.Value) - this.Pex[this.Qpex, 13];
                    this.DiffAgpex = Convert.ToDouble(this.NumericUpDown33.Value) - this.Pex[this.Qpex, 7];
                    // When the angle changes and the stored angle is non-zero, ContourPex is
                    // called with the negated stored angle before the offsets are rebuilt.
                    if (this.DiffAgpex != 0.0)
                    {
                        if (this.Pex[this.Qpex, 7] != 0.0)
                        {
                            this.Agpex = -this.Pex[this.Qpex, 7];
                            this.ContourPex();
                        }
                    }
                    // The old offset is taken off first by running diff33_62 with the old angle
                    // and the negated old offset, then the new one is applied with the new values.
                    // Skipping the removal would stack the new offset on the old one. Example:
                    // stored 30, requested 50 moves the bar by -30 under the old angle, then +50
                    // under the new angle.
                    if ((this.DiffDecaPex != 0.0) || (this.DiffAgpex != 0.0))
                    {
                        if (this.Pex[this.Qpex, 12] != 0.0)
                        {
                            this.Agpex = this.Pex[this.Qpex, 7];
                            this.Qdiff = -this.Pex[this.Qpex, 12];
                            this.diff33_62();
                        }
                        // Agpex must be reloaded in degrees here because diff33_62 leaves it in
                        // radians.
                        this.Agpex = Convert.ToDouble(this.NumericUpDown33.Value);
                        this.Qdiff = Convert.ToDouble(this.NumericUpDown62.Value);
                        this.diff33_62();
                    }
                    // Same remove-then-apply sequence for the second offset, using diff33_63.
                    if ((this.DiffDecaPexL != 0.0) || (this.DiffAgpex != 0.0))
                    {
                        if (this.Pex[this.Qpex, 13] != 0.0)
                        {
                            this.Agpex = this.Pex[this.Qpex, 7];
                            this.Qdiff = -this.Pex[this.Qpex, 13];
                            this.diff33_63();
                        }
                        this.Agpex = Convert.ToDouble(this.NumericUpDown33.Value);
                        this.Qdiff = Convert.ToDouble(this.NumericUpDown63.Value);
                        this.diff33_63();
                    }
                    // After rempliDebutPex, ContourPex runs again with whatever angle column 7
                    // holds at that point.
                    this.rempliDebutPex();
                    this.Agpex = this.Pex[this.Qpex, 7];
                    this.ContourPex();
                }
            }
            this.regenere();
            this.StatusBarPanel1.Text = "";
            this.Button150.Enabled = true;
        }

        /// <summary>
        /// Moves both end points of bar Qpex by Qdiff, in a direction set by Agpex (degrees on
        /// entry, radians on exit) and by the bar's own plan and slope angles. Both points get the
        /// same shift, so the bar's length and direction stay fixed. For that reason a call with
        /// -Qdiff reverses one with +Qdiff, up to rounding. Rows whose column 1 is neither 1 nor 2
        /// are left unchanged.
        /// </summary>
        private void diff33_62()
        {
            this.Agpex = (this.Agpex * 3.1415926535897931) / 180.0;
            // Kind 1: the shift lies in the plane of the first two coordinates, along (-sin a, cos
            // a), and the third coordinate is kept. Example: a = 0 with Qdiff = 10 adds 10 to the
            // second coordinate of both ends. a = 90 subtracts 10 from the first coordinate, while
            // the second changes only by rounding, since cos(pi/2) is not exactly 0 in double.
            if (this.Pex[this.Qpex, 1] == 1.0)
            {
                this.Pex[this.Qpex, 15] = this.Pex[this.Qpex, 15] - (this.Qdiff * Math.Sin(this.Agpex));
                this.Pex[this.Qpex, 0x10] = this.Pex[this.Qpex, 0x10] + (this.Qdiff * Math.Cos(this.Agpex));
                this.Pex[this.Qpex, 0x11] = this.Pex[this.Qpex, 0x11];
                this.Pex[this.Qpex, 0x12] = this.Pex[this.Qpex, 0x12] - (this.Qdiff * Math.Sin(this.Agpex));
                this.Pex[this.Qpex, 0x13] = this.Pex[this.Qpex, 0x13] + (this.Qdiff * Math.Cos(this.Agpex));
                this.Pex[this.Qpex, 20] = this.Pex[this.Qpex, 20];
            }
            if (this.Pex[this.Qpex, 1] == 2.0)
            {
                double offsetPlan;
                double offsetZ;
                double offsetSide;
                // Equal first coordinates would make the atan divide by zero, so the plan angle is
                // set to pi/2 directly. S1 records the direction sign in both cases.
                if (this.Pex[this.Qpex, 0x12] == this.Pex[this.Qpex, 15])
                {
                    this.Agpl = 1.5707963267948966;
                    if (this.Pex[this.Qpex, 0x13] > this.Pex[this.Qpex, 0x10])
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
                    this.Agpl = Math.Atan((this.Pex[this.Qpex, 0x13] - this.Pex[this.Qpex, 0x10]) / (this.Pex[this.Qpex, 0x12] - this.Pex[this.Qpex, 15]));
                    if (this.Pex[this.Qpex, 0x12] > this.Pex[this.Qpex, 15])
                    {
                        this.S1 = 1.0;
                    }
                    else
                    {
                        this.S1 = -1.0;
                    }
                }
                // Slope angle Agz is atan of the rise over the horizontal length. That length is
                // the change in the first coordinate divided by cos(Agpl), which keeps the sign of
                // the change, or the second-coordinate change when the first coordinates are
                // equal. If both plan coordinates are equal, the double division gives ±Infinity
                // and Agz becomes ±pi/2, or NaN when the rise is also zero.
                if (Pex[Qpex, 15] == Pex[Qpex, 0x12])
                {
                    this.Agz = Math.Atan((this.Pex[this.Qpex, 20] - this.Pex[this.Qpex, 0x11]) / (this.Pex[this.Qpex, 0x13] - this.Pex[this.Qpex, 0x10]));
                }
                else
                {
                    // Example: ends (0,0,0) and (3,4,5) give Agpl = atan(4/3) with cos 0.6, a
                    // horizontal length of 3 / 0.6 = 5, and Agz = atan(5/5) = 45 degrees.
                    this.Agz = Math.Atan((this.Pex[this.Qpex, 20] - this.Pex[this.Qpex, 0x11]) / ((this.Pex[this.Qpex, 0x12] - this.Pex[this.Qpex, 15]) / Math.Cos(this.Agpl)));
                }
                // Level bar with a zero angle: the shift is purely along the third coordinate.
                if ((this.Agz == 0.0) && (this.Agpex == 0.0))
                {
                    this.Pex[this.Qpex, 15] = this.Pex[this.Qpex, 15];
                    this.Pex[this.Qpex, 0x10] = this.Pex[this.Qpex, 0x10];
                    this.Pex[this.Qpex, 0x11] = this.Pex[this.Qpex, 0x11] + this.Qdiff;
                    this.Pex[this.Qpex, 0x12] = this.Pex[this.Qpex, 0x12];
                    this.Pex[this.Qpex, 0x13] = this.Pex[this.Qpex, 0x13];
                    this.Pex[this.Qpex, 20] = this.Pex[this.Qpex, 20] + this.Qdiff;
                }
                else if (this.Agz == 0.0)
                {
                    // Level bar with a non-zero angle: Qdiff·cos(a) goes along the third
                    // coordinate and Qdiff·sin(a) goes sideways in plan, perpendicular to the bar.
                    // S2 chooses the side from the bar's direction.
                    this.S2 = 1;
                    if (this.Agpex != 0.0)
                    {
                        if (this.Pex[this.Qpex, 15] == this.Pex[this.Qpex, 0x12])
                        {
                            if (this.Pex[this.Qpex, 0x13] > this.Pex[this.Qpex, 0x10])
                            {
                                this.S2 = 1;
                            }
                            else
                            {
                                this.S2 = -1;
                            }
                        }
                        else if (this.Pex[this.Qpex, 0x12] > this.Pex[this.Qpex, 15])
                        {
                            this.S2 = 1;
                        }
                        else
                        {
                            this.S2 = -1;
                        }
                    }
                    this.Pex[this.Qpex, 15] = this.Pex[this.Qpex, 15] - (((this.Qdiff * Math.Sin(this.Agpex)) * Math.Sin(this.Agpl)) * this.S2);
                    this.Pex[this.Qpex, 0x10] = this.Pex[this.Qpex, 0x10] + (((this.Qdiff * Math.Sin(this.Agpex)) * Math.Cos(this.Agpl)) * this.S2);
                    this.Pex[this.Qpex, 0x11] = this.Pex[this.Qpex, 0x11] + (this.Qdiff * Math.Cos(this.Agpex));
                    this.Pex[this.Qpex, 0x12] = this.Pex[this.Qpex, 0x12] - (((this.Qdiff * Math.Sin(this.Agpex)) * Math.Sin(this.Agpl)) * this.S2);
                    this.Pex[this.Qpex, 0x13] = this.Pex[this.Qpex, 0x13] + (((this.Qdiff * Math.Sin(this.Agpex)) * Math.Cos(this.Agpl)) * this.S2);
                    this.Pex[this.Qpex, 20] = this.Pex[this.Qpex, 20] + (this.Qdiff * Math.Cos(this.Agpex));
                }
                else if (this.Agpex == 0.0)
                {
                    // Sloped bar with a zero angle: the shift is perpendicular to the bar inside
                    // its vertical plane. With the bar from (0,0,0) to (3,4,5) and Qdiff = 10, the
                    // ends move by about -4.24, -5.66 and +7.07, whose dot product with (3,4,5) is
                    // zero.
                    this.Pex[this.Qpex, 15] = this.Pex[this.Qpex, 15] - ((this.Qdiff * Math.Sin(this.Agz)) * Math.Cos(this.Agpl));
                    this.Pex[this.Qpex, 0x10] = this.Pex[this.Qpex, 0x10] - ((this.Qdiff * Math.Sin(this.Agz)) * Math.Sin(this.Agpl));
                    this.Pex[this.Qpex, 0x11] = this.Pex[this.Qpex, 0x11] + (this.Qdiff * Math.Cos(this.Agz));
                    this.Pex[this.Qpex, 0x12] = this.Pex[this.Qpex, 0x12] - ((this.Qdiff * Math.Sin(this.Agz)) * Math.Cos(this.Agpl));
                    this.Pex[this.Qpex, 0x13] = this.Pex[this.Qpex, 0x13] - ((this.Qdiff * Math.Sin(this.Agz)) * Math.Sin(this.Agpl));
                    this.Pex[this.Qpex, 20] = this.Pex[this.Qpex, 20] + (this.Qdiff * Math.Cos(this.Agz));
                }
                else
                {
                    // General case: the shift combines offsetPlan (across the bar in its vertical
                    // plane), offsetSide (sideways in plan) and offsetZ (vertical). With a = 0
                    // these formulas give the previous branch, and with a level bar they give the
                    // one before it.
                    this.S2 = 1;
                    if (this.Agpex != 0.0)
                    {
                        if (this.Pex[this.Qpex, 15] == this.Pex[this.Qpex, 0x12])
                        {
                            if (this.Pex[this.Qpex, 0x13] > this.Pex[this.Qpex, 0x10])
                            {
                                this.S2 = 1;
                            }
                            else
                            {
                                this.S2 = -1;
                            }
                        }
                        else if (this.Pex[this.Qpex, 0x12] > this.Pex[this.Qpex, 15])
                        {
                            this.S2 = 1;
                        }
                        else
                        {
                            this.S2 = -1;
                        }
                    }
                    offsetZ = (this.Qdiff * Math.Cos(this.Agpex)) * Math.Cos(this.Agz);
                    offsetSide = (this.Qdiff * Math.Sin(this.Agpex)) * this.S2;
                    offsetPlan = (this.Qdiff * Math.Cos(this.Agpex)) * Math.Sin(this.Agz);
                    this.Pex[this.Qpex, 15] = (this.Pex[this.Qpex, 15] - (offsetPlan * Math.Cos(this.Agpl))) - (offsetSide * Math.Sin(this.Agpl));
                    this.Pex[this.Qpex, 0x10] = (this.Pex[this.Qpex, 0x10] - (offsetPlan * Math.Sin(this.Agpl))) + (offsetSide * Math.Cos(this.Agpl));
                    this.Pex[this.Qpex, 0x11] = this.Pex[this.Qpex, 0x11] + offsetZ;
                    this.Pex[this.Qpex, 0x12] = (this.Pex[this.Qpex, 0x12] - (offsetPlan * Math.Cos(this.Agpl))) - (offsetSide * Math.Sin(this.Agpl));
                    this.Pex[this.Qpex, 0x13] = (this.Pex[this.Qpex, 0x13] - (offsetPlan * Math.Sin(this.Agpl))) + (offsetSide * Math.Cos(this.Agpl));
                    this.Pex[this.Qpex, 20] = this.Pex[this.Qpex, 20] + offsetZ;
                }
            }
        }

        /// <summary>
        /// Counterpart of diff33_62 for the second offset: moves both end points of bar Qpex by the
        /// same Qdiff shift. For kind 1 the shift runs along the angle's direction instead of
        /// across it. Like diff33_62, it leaves Agpex in radians.
        /// </summary>
        private void diff33_63()
        {
            double offsetPlan;
            double offsetZ;
            double offsetSide;
            this.AgpexDEG = this.Agpex;
            this.Agpex = (this.Agpex * 3.1415926535897931) / 180.0;
            // Kind 1 example: a = 0 with Qdiff = 10 adds 10 to the first coordinate of both ends.
            if (this.Pex[this.Qpex, 1] == 1.0)
            {
                this.Pex[this.Qpex, 15] = this.Pex[this.Qpex, 15] + (this.Qdiff * Math.Cos(this.Agpex));
                this.Pex[this.Qpex, 0x10] = this.Pex[this.Qpex, 0x10] + (this.Qdiff * Math.Sin(this.Agpex));
                this.Pex[this.Qpex, 0x11] = this.Pex[this.Qpex, 0x11];
                this.Pex[this.Qpex, 0x12] = this.Pex[this.Qpex, 0x12] + (this.Qdiff * Math.Cos(this.Agpex));
                this.Pex[this.Qpex, 0x13] = this.Pex[this.Qpex, 0x13] + (this.Qdiff * Math.Sin(this.Agpex));
                this.Pex[this.Qpex, 20] = this.Pex[this.Qpex, 20];
            }
            if (this.Pex[this.Qpex, 1] == 2.0)
            {
                // Same plan and slope angles as in diff33_62, but S1 is not set here.
                if (Pex[Qpex, 0x12] == this.Pex[this.Qpex, 15])
                {
                    this.Agpl = 1.5707963267948966;
                }
                else
                {
                    this.Agpl = Math.Atan((this.Pex[this.Qpex, 0x13] - this.Pex[this.Qpex, 0x10]) / (this.Pex[this.Qpex, 0x12] - this.Pex[this.Qpex, 15]));
                }
                if (Pex[Qpex, 15] == Pex[Qpex, 0x12])
                {
                    this.Agz = Math.Atan((this.Pex[this.Qpex, 20] - this.Pex[this.Qpex, 0x11]) / (this.Pex[this.Qpex, 0x13] - this.Pex[this.Qpex, 0x10]));
                }
                else
                {
                    this.Agz = Math.Atan((this.Pex[this.Qpex, 20] - this.Pex[this.Qpex, 0x11]) / ((this.Pex[this.Qpex, 0x12] - this.Pex[this.Qpex, 15]) / Math.Cos(this.Agpl)));
                }
                // These exact-degree tests use AgpexDEG. An angle of 180 or -180 takes the same
                // path as 0, so the shift does not change sign with them.
                if (((this.AgpexDEG == 0.0) || (this.AgpexDEG == 180.0)) || (this.AgpexDEG == -180.0))
                {
                    // A bar with equal second coordinates runs along the first axis in plan, and
                    // it moves along the second axis. It moves by -Qdiff when it points toward
                    // larger first values and by +Qdiff otherwise. Any other bar moves
                    // perpendicular to itself in plan by Qdiff·(sin Agpl, -cos Agpl).
                    if (this.Pex[this.Qpex, 0x10] == this.Pex[this.Qpex, 0x13])
                    {
                        if (this.Pex[this.Qpex, 15] < this.Pex[this.Qpex, 0x12])
                        {
                            this.Pex[this.Qpex, 0x10] = this.Pex[this.Qpex, 0x10] - this.Qdiff;
                            this.Pex[this.Qpex, 0x13] = this.Pex[this.Qpex, 0x13] - this.Qdiff;
                        }
                        else
                        {
                            this.Pex[this.Qpex, 0x10] = this.Pex[this.Qpex, 0x10] + this.Qdiff;
                            this.Pex[this.Qpex, 0x13] = this.Pex[this.Qpex, 0x13] + this.Qdiff;
                        }
                    }
                    else
                    {
                        this.Pex[this.Qpex, 15] = this.Pex[this.Qpex, 15] + (this.Qdiff * Math.Sin(this.Agpl));
                        this.Pex[this.Qpex, 0x10] = this.Pex[this.Qpex, 0x10] - (this.Qdiff * Math.Cos(this.Agpl));
                        this.Pex[this.Qpex, 0x12] = this.Pex[this.Qpex, 0x12] + (this.Qdiff * Math.Sin(this.Agpl));
                        this.Pex[this.Qpex, 0x13] = this.Pex[this.Qpex, 0x13] - (this.Qdiff * Math.Cos(this.Agpl));
                    }
                }
                else if ((this.AgpexDEG == 90.0) || (this.AgpexDEG == -90.0))
                {
                    // At ±90 degrees the shift is perpendicular to the bar in its vertical plane,
                    // using the formula diff33_62 uses for a zero angle. For a bar with equal
                    // second coordinates, only the first and third coordinates change.
                    if (this.Pex[this.Qpex, 0x10] == this.Pex[this.Qpex, 0x13])
                    {
                        this.Pex[this.Qpex, 15] = this.Pex[this.Qpex, 15] - (this.Qdiff * Math.Sin(this.Agz));
                        this.Pex[this.Qpex, 0x11] = this.Pex[this.Qpex, 0x11] + (this.Qdiff * Math.Cos(this.Agz));
                        this.Pex[this.Qpex, 0x12] = this.Pex[this.Qpex, 0x12] - (this.Qdiff * Math.Sin(this.Agz));
                        this.Pex[this.Qpex, 20] = this.Pex[this.Qpex, 20] + (this.Qdiff * Math.Cos(this.Agz));
                    }
                    else
                    {
                        this.Pex[this.Qpex, 15] = this.Pex[this.Qpex, 15] - ((this.Qdiff * Math.Sin(this.Agz)) * Math.Cos(this.Agpl));
                        this.Pex[this.Qpex, 0x10] = this.Pex[this.Qpex, 0x10] - ((this.Qdiff * Math.Sin(this.Agz)) * Math.Sin(this.Agpl));
                        this.Pex[this.Qpex, 0x11] = this.Pex[this.Qpex, 0x11] + (this.Qdiff * Math.Cos(this.Agz));
                        this.Pex[this.Qpex, 0x12] = this.Pex[this.Qpex, 0x12] - ((this.Qdiff * Math.Sin(this.Agz)) * Math.Cos(this.Agpl));
                        this.Pex[this.Qpex, 0x13] = this.Pex[this.Qpex, 0x13] - ((this.Qdiff * Math.Sin(this.Agz)) * Math.Sin(this.Agpl));
                        this.Pex[this.Qpex, 20] = this.Pex[this.Qpex, 20] + (this.Qdiff * Math.Cos(this.Agz));
                    }
                }
                else
                {
                    // Other angles: offsetSide = Qdiff·cos(a)·S2 moves the bar sideways in plan,
                    // while the slope splits Qdiff·sin(a) into offsetZ and offsetPlan. Example on
                    // a level bar (Agz = 0) with a = 30: offsetSide = 0.866·Qdiff·S2, offsetZ =
                    // 0.5·Qdiff, offsetPlan = 0.
                    this.S2 = 1;
                    if (this.Agpex != 0.0)
                    {
                        if (Pex[Qpex, 15] == this.Pex[this.Qpex, 0x12])
                        {
                            if (this.Pex[this.Qpex, 0x13] > this.Pex[this.Qpex, 0x10])
                            {
                                this.S2 = 1;
                            }
                            else
                            {
                                this.S2 = -1;
                            }
                        }
                        else if (this.Pex[this.Qpex, 0x12] > this.Pex[this.Qpex, 15])
                        {
                            this.S2 = 1;
                        }
                        else
                        {
                            this.S2 = -1;
                        }
                    }
                    offsetZ = (this.Qdiff * Math.Sin(this.Agpex)) * Math.Cos(this.Agz);
                    offsetSide = (this.Qdiff * Math.Cos(this.Agpex)) * this.S2;
                    offsetPlan = (this.Qdiff * Math.Sin(this.Agpex)) * Math.Sin(this.Agz);
                    this.Pex[this.Qpex, 15] = this.Pex[this.Qpex, 15] + ((offsetSide * Math.Sin(this.Agpl)) - (offsetPlan * Math.Cos(this.Agpl)));
                    this.Pex[this.Qpex, 0x10] = (this.Pex[this.Qpex, 0x10] - (offsetSide * Math.Cos(this.Agpl))) - (offsetPlan * Math.Sin(this.Agpl));
                    this.Pex[this.Qpex, 0x11] = this.Pex[this.Qpex, 0x11] + offsetZ;
                    this.Pex[this.Qpex, 0x12] = this.Pex[this.Qpex, 0x12] + ((offsetSide * Math.Sin(this.Agpl)) - (offsetPlan * Math.Cos(this.Agpl)));
                    this.Pex[this.Qpex, 0x13] = (this.Pex[this.Qpex, 0x13] - (offsetSide * Math.Cos(this.Agpl))) - (offsetPlan * Math.Sin(this.Agpl));
                    this.Pex[this.Qpex, 20] = this.Pex[this.Qpex, 20] + offsetZ;
                }
            }
        }

        /// <summary>
        /// Starts a new bar pick under the mode string MODIBA1, with a prompt asking for another
        /// bar to treat the same way.
        /// </summary>
        private void Button151_Click(object sender, EventArgs e)
        {
            this.selectBA = 1;
            this.selectionligne();
            this.selectBA = 0;
            this.Question();
            this.TypModif = "MODIBA1";
            this.StatusBarPanel1.Text = " Cliquer sur AUTRE BARRE IDEM ... ";
        }

        private void Button145_Click(object sender, EventArgs e)
        {
            this.SRbutton145();
        }

        /// <summary>
        /// Opens the cut-bar mode. It hides Panel19, shows Button153 as the next step and sets
        /// MenuPanel21 to 1 before asking for the bar to cut.
        /// </summary>
        private void SRbutton145()
        {
            this.AnnuReta();
            this.Panel19.Visible = false;
            this.Button153.Visible = true;
            this.Button154.Visible = false;
            this.MenuPanel21 = 1;
            this.selectBA = 1;
            this.selectionligne();
            this.selectBA = 0;
            this.Question();
            this.TypModif = "DECOUPE";
            this.StatusBarPanel1.Text = " Cliquer sur une BARRE à DECOUPER ... ";
        }

        /// <summary>
        /// Closes the cut panel, clears both mode strings and Qec1, then redraws. Button268 and
        /// Button267 do the same before switching to SRbutton143 or to the modify-bar mode.
        /// </summary>
        private void Button152_Click(object sender, EventArgs e)
        {
            this.Panel21.Visible = false;
            this.MenuPanel21 = 0;
            this.Qec1 = 0;
            this.regenere();
            this.TypModif = "";
            this.TypSaisie = "";
            this.StatusBarPanel1.Text = "";
            this.Button142.Enabled = true;
        }

        private void Button268_Click(object sender, EventArgs e)
        {
            this.Panel21.Visible = false;
            this.MenuPanel21 = 0;
            this.Qec1 = 0;
            this.regenere();
            this.TypModif = "";
            this.TypSaisie = "";
            this.StatusBarPanel1.Text = "";
            this.SRbutton143();
        }

        private void Button267_Click(object sender, EventArgs e)
        {
            this.Panel21.Visible = false;
            this.MenuPanel21 = 0;
            this.Qec1 = 0;
            this.regenere();
            this.TypModif = "";
            this.TypSaisie = "";
            this.StatusBarPanel1.Text = "";
            this.SRbutton146();
        }

        /// <summary>
        /// Restarts the bar pick for cutting while staying in the cut panel; MenuPanel21 and
        /// Panel19 are left as they are.
        /// </summary>
        private void Button266_Click(object sender, EventArgs e)
        {
            this.AnnuReta();
            this.Button153.Visible = true;
            this.Button154.Visible = false;
            this.selectBA = 1;
            this.selectionligne();
            this.selectBA = 0;
            this.Question();
            this.TypModif = "DECOUPE";
            this.StatusBarPanel1.Text = " Cliquer sur une BARRE à DECOUPER ... ";
        }

        /// <summary>
        /// Chooses the next step from the selected cut option. A plane cut asks for its first point
        /// (SELECPLAN), a line cut for its start (SELECLICOUP), and the four point options for a
        /// cut point (SELECPTCOUP). In each of these cases TypModif is cleared and TypSaisie set
        /// before the prompt.
        /// </summary>
        private void Button153_Click(object sender, EventArgs e)
        {
            if (this.RadioButton49.Checked)
            {
                this.Button153.Visible = false;
                this.Question();
                this.TypModif = "";
                this.TypSaisie = "SELECPLAN";
                this.StatusBarPanel1.Text = " Cliquer sur 1er point du PLAN de DECOUPE ... ";
            }
            else if (this.RadioButton51.Checked)
            {
                this.Button153.Visible = false;
                this.Question();
                this.TypModif = "";
                this.TypSaisie = "SELECLICOUP";
                this.StatusBarPanel1.Text = " Cliquer sur DEBUT LIGNE de DECOUPE ... ";
            }
            else if (((this.RadioButton77.Checked || this.RadioButton74.Checked) || this.RadioButton75.Checked) || this.RadioButton76.Checked)
            {
                this.Button153.Visible = false;
                this.Question();
                this.TypModif = "";
                this.TypSaisie = "SELECPTCOUP";
                this.StatusBarPanel1.Text = " Cliquer sur un POINT de COUPE ... ";
            }
            else
            {
                // With none of those options checked, DecoupeBarre and then AnglesBarre run at
                // once, in that order, before the redraw. Button154 then takes the place of
                // Button153.
                this.DecoupeBarre();
                this.AnglesBarre();
                this.regenere();
                this.StatusBarPanel1.Text = "";
                this.Button153.Visible = false;
                this.Button154.Visible = true;
            }
        }

        /// <summary>
        /// Starts a pick under DECOUPE1, with a prompt asking for another bar of the same type to
        /// receive the same cut.
        /// </summary>
        private void Button154_Click(object sender, EventArgs e)
        {
            this.AnnuReta();
            this.selectBA = 1;
            this.selectionligne();
            this.selectBA = 0;
            this.Question();
            this.TypModif = "DECOUPE1";
            this.StatusBarPanel1.Text = " Cliquer sur AUTRE BARRE de MEME TYPE avec MEME DECOUPE ... ";
        }

        /// <summary>
        /// Changing either of these options cancels any pending action through AnnuReta.
        /// </summary>
        private void RadioButton43_CheckedChanged(object sender, EventArgs e)
        {
            this.AnnuReta();
        }

        private void RadioButton44_CheckedChanged(object sender, EventArgs e)
        {
            this.AnnuReta();
        }

        /// <summary>
        /// CheckBox1 and CheckBox2 are kept opposite: each handler sets the other box, shows the
        /// matching group (GroupBox37 for Matiere 0, GroupBox38 for Matiere 1) and focuses its
        /// first input. A WinForms CheckBox raises CheckedChanged only when its value actually
        /// changes, so the two handlers cannot keep triggering each other.
        /// </summary>
        private void CheckBox1_CheckedChanged(object sender, EventArgs e)
        {
            if (this.CheckBox1.Checked)
            {
                this.CheckBox2.Checked = false;
                this.GroupBox37.Visible = true;
                this.GroupBox38.Visible = false;
                // Select(0, 10) highlights the current value so that typing replaces it.
                this.NumericUpDown2.Focus();
                this.NumericUpDown2.Select(0, 10);
                this.Matiere = 0;
                this.GB46ou47();
            }
            else
            {
                this.PictureBox68.Visible = false;
                this.CheckBox2.Checked = true;
                this.GroupBox37.Visible = false;
                this.GroupBox38.Visible = true;
                this.NumericUpDown48.Focus();
                this.NumericUpDown48.Select(0, 10);
                this.Matiere = 1;
                this.GB46ou47();
            }
        }

        private void CheckBox2_CheckedChanged(object sender, EventArgs e)
        {
            if (this.CheckBox2.Checked)
            {
                this.PictureBox68.Visible = false;
                this.CheckBox1.Checked = false;
                this.GroupBox37.Visible = false;
                this.GroupBox38.Visible = true;
                this.NumericUpDown48.Focus();
                this.NumericUpDown48.Select(0, 10);
                this.Matiere = 1;
                this.GB46ou47();
            }
            else
            {
                this.CheckBox1.Checked = true;
                this.GroupBox37.Visible = true;
                this.GroupBox38.Visible = false;
                this.NumericUpDown2.Focus();
                this.NumericUpDown2.Select(0, 10);
                this.Matiere = 0;
                this.GB46ou47();
            }
        }

        /// <summary>
        /// Enter (character code 13) moves focus along the chain NumericUpDown48, 47, 32, then
        /// TextBox15, NumericUpDown62, 63, 33 and finally Button150. NumericUpDown2 joins the chain
        /// at TextBox15.
        /// </summary>
        private void NumericUpDown48_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (Strings.Asc(e.KeyChar) == 13)
            {
                this.NumericUpDown47.Focus();
                this.NumericUpDown47.Select(0, 20);
            }
        }

        private void NumericUpDown47_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (Strings.Asc(e.KeyChar) == 13)
            {
                this.NumericUpDown32.Focus();
                this.NumericUpDown32.Select(0, 20);
            }
        }

        private void NumericUpDown32_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (Strings.Asc(e.KeyChar) == 13)
            {
                this.TextBox15.Focus();
                this.TextBox15.Select(0, 3);
            }
        }

        private void NumericUpDown2_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (Strings.Asc(e.KeyChar) == 13)
            {
                this.PictureBox68.Visible = false;
                this.TextBox15.Focus();
                this.TextBox15.Select(0, 3);
            }
        }

        private void TestBox15_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (Strings.Asc(e.KeyChar) == 13)
            {
                this.NumericUpDown62.Focus();
                this.NumericUpDown62.Select(0, 20);
            }
        }

        private void NumericUpDown62_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (Strings.Asc(e.KeyChar) == 13)
            {
                this.NumericUpDown63.Focus();
                this.NumericUpDown63.Select(0, 20);
            }
        }

        private void NumericUpDown63_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (Strings.Asc(e.KeyChar) == 13)
            {
                this.NumericUpDown33.Focus();
                this.NumericUpDown33.Select(0, 20);
            }
        }

        private void NumericUpDown33_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (Strings.Asc(e.KeyChar) == 13)
            {
                this.Button150.Focus();
            }
        }

        /// <summary>
        /// Shows the name of the profile whose code is in NumericUpDown2. Any exception from the
        /// lookup is caught and cleared, so NomProfil keeps its previous value and TextBox7 shows
        /// that value.
        /// </summary>
        private void NumericUpDown2_ValueChanged(object sender, EventArgs e)
        {
            this.CodeProfil = Convert.ToInt32(this.NumericUpDown2.Value);
            try
            {
                this.NomProfil = Module1.TableauDeStruct[this.CodeProfil].nom;
            }
            catch (Exception exception1)
            {
                ProjectData.SetProjectError(exception1);
                ProjectData.ClearProjectError();
            }
            this.TextBox7.Text = this.NomProfil;
            this.GB46ou47();
        }

        /// <summary>
        /// Same Enter chain for the end amounts: NumericUpDown65, then 66, then Button150.
        /// </summary>
        private void NumericUpDown65_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (Strings.Asc(e.KeyChar) == 13)
            {
                this.NumericUpDown66.Focus();
                this.NumericUpDown66.Select(0, 20);
            }
        }

        private void NumericUpDown66_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (Strings.Asc(e.KeyChar) == 13)
            {
                this.Button150.Focus();
            }
        }

        /// <summary>
        /// Each display box resets its own flag to 0 and redraws at once; CheckBox26 below does the
        /// same with PolygVisu.
        /// </summary>
        private void CheckBox24_CheckedChanged(object sender, EventArgs e)
        {
            this.PexVisu = 0;
            this.regenere();
        }

        private void CheckBox26_CheckedChanged(object sender, EventArgs e)
        {
            this.PolygVisu = 0;
            this.regenere();
        }
    }
}
