/*
 * Checks the start and end chosen for a new bar and computes its two endpoints, and also handles
 * entry, deletion and help buttons and the tidying of the bar table Pex. Each row of Pex is one
 * bar, and its numbered columns hold that bar's attributes and end coordinates. VerifEtRens reads
 * the start and end choices (a picked bar row or a typed point), the bar style StyleBar, the
 * direction SensBar and two numeric inputs. It then either fills Bx1…Bz2, Agpex and DecaPex and
 * leaves ok at 1, or shows a message and sets ok to 0. nettoyage marks exact duplicate rows, then
 * compacts the table and lowers the count Pex1, leaving two counts in q and qq that
 * Button260_Click reports.
 */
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
        /// Set to 1 when chained bar entry is started from Button243_Click.
        /// </summary>
        private int EnchainePex;
        /// <summary>
        /// Row indices into Pex of the bar picked as start and as end. VerifEtRens reads them
        /// whenever StyleDep or StyleFin does not select a typed point.
        /// </summary>
        private int BarDep, BarFin;
        /// <summary>
        /// Coordinates used for the start (DepY, DepZ) and the end (FinY, FinZ) when StyleDep or
        /// StyleFin is 2, meaning the end is given as a point rather than a bar.
        /// </summary>
        private double DepY, DepZ, FinY, FinZ;
        /// <summary>
        /// AgPanne is the slope of the picked bar in radians. It is taken as an absolute value, so
        /// it lies between 0 and π/2. CumPanne is the distance down that slope, rebuilt on each
        /// style-1 pass from PosiPanne plus the step.
        /// </summary>
        private double AgPanne, CumPanne;

        internal virtual Label Label54 { get; set; }
        /// <summary>
        /// First typed value. It gives the offset DecaPex for style 1, the fixed Y (or X) for
        /// styles 2, 3 and above 7, and a plan coordinate for styles 4 to 7.
        /// </summary>
        internal virtual NumericUpDown NumericUpDown71 { get; set; }
        /// <summary>
        /// Second typed value. It gives the step added to PosiPanne for style 1, the fixed Z for
        /// styles 2, 3 and above 7, a plan coordinate for styles 4 to 7, and the position q used to
        /// interpolate an end height.
        /// </summary>
        internal virtual NumericUpDown NumericUpDown72 { get; set; }
        internal virtual Label Label160 { get; set; }

        /// <summary>
        /// Sets ok to 1 first, so that only a failed check turns it off; each failed check shows a
        /// message and sets ok to 0. Callers must read ok after the call. StyleBar picks the
        /// branch: 1 places a bar a set distance down a sloped transverse bar; 2, 3 and above 7
        /// place a level bar running along X or Y between posts or points; 4 to 7 place a bar
        /// running in Z. Fields written before a failing check stay overwritten.
        /// </summary>
        private void VerifEtRens()
        {
            this.ok = 1;
            // StyleDep and StyleFin are 0 while nothing has been chosen. A value of 2 means a
            // typed point (DepX, FinX and so on), and in the style-1 branch any other value is
            // read as a picked bar row.
            if (this.StyleDep == 0)
            {
                Interaction.MsgBox("Départ des barres NON DEFINI", MsgBoxStyle.OkOnly, "Dorvivel");
                this.ok = 0;
            }
            else if (this.StyleFin == 0)
            {
                Interaction.MsgBox("Arrivée des barres NON DEFINI", MsgBoxStyle.OkOnly, "Dorvivel");
                this.ok = 0;
            }
            else if (this.StyleBar == 1)
            {
                // Two points are refused here because in this branch the Y and Z of the placed bar
                // come only from a picked bar's slope.
                if (this.StyleDep == 2 & this.StyleFin == 2)
                {
                    Interaction.MsgBox("Il faut qu'il y est au moins une barre qui soit une traverse", MsgBoxStyle.OkOnly, "Dorvivel");
                    this.ok = 0;
                }
                else
                {
                    // CumPanne is the running position PosiPanne plus the step from the second
                    // input. PosiPanne itself advances only near the end of the branch, so every
                    // check below that returns early leaves it unchanged.
                    this.DecaPex = Conversions.ToDouble(this.NumericUpDown71.Value);
                    this.CumPanne = this.PosiPanne + Conversions.ToDouble(this.NumericUpDown72.Value);
                    this.Label160.Text = "Posi panne / précédente";
                    // Only direction 1, with the bar running along X, is computed. Direction 2 is
                    // refused further down.
                    if (this.SensBar == 1)
                    {
                        if (this.StyleDep == 2)
                            this.Bx1 = this.DepX;
                        else
                        {
                            // The picked bar must have the same X at both ends (columns 15 and 18,
                            // compared at 0.1 precision), so that its slope lies in the Y–Z plane.
                            if (Math.Round(this.Pex[this.BarDep, 15], 1) != Math.Round(this.Pex[this.BarDep, 18], 1))
                            {
                                Interaction.MsgBox("Cette barre départ doit être transversale", MsgBoxStyle.OkOnly, "Dorvivel");
                                this.ok = 0;
                                return;
                            }
                            // Slope from the Z and Y differences of the two ends. If the two Y
                            // values are equal and the Z values differ, the quotient is infinite
                            // and Atan returns π/2.
                            this.AgPanne = Math.Abs(Math.Atan((this.Pex[this.BarDep, 17] - this.Pex[this.BarDep, 20]) / (this.Pex[this.BarDep, 16] - this.Pex[this.BarDep, 19])));
                            this.Bx1 = this.Pex[this.BarDep, 15];
                            // The four cases find the higher end (the larger Z in column 17 or 20,
                            // with the first end taken on a tie) and step CumPanne from it toward
                            // the other end. The Y change is CumPanne·cos, and Z always drops by
                            // CumPanne·sin. Agpex is the slope in degrees, negative when the
                            // higher end has the larger Y. Example: ends at (Y 0, Z 3000) and (Y
                            // 4000, Z 5000) with CumPanne 1000 give AgPanne = atan(0.5) ≈ 0.4636,
                            // Agpex ≈ −26.57, By1 ≈ 4000 − 894.4 = 3105.6 and Bz1 ≈ 5000 − 447.2 =
                            // 4552.8.
                            if (this.Pex[this.BarDep, 19] > this.Pex[this.BarDep, 16])
                            {
                                if (this.Pex[this.BarDep, 20] > this.Pex[this.BarDep, 17])
                                {
                                    this.Agpex = -this.AgPanne * 180.0 / Math.PI;
                                    this.By1 = this.Pex[this.BarDep, 19] - this.CumPanne * Math.Cos(this.AgPanne);
                                    this.Bz1 = this.Pex[this.BarDep, 20] - this.CumPanne * Math.Sin(this.AgPanne);
                                }
                                else
                                {
                                    this.Agpex = this.AgPanne * 180.0 / Math.PI;
                                    this.By1 = this.Pex[this.BarDep, 16] + this.CumPanne * Math.Cos(this.AgPanne);
                                    this.Bz1 = this.Pex[this.BarDep, 17] - this.CumPanne * Math.Sin(this.AgPanne);
                                }
                            }
                            else if (this.Pex[this.BarDep, 17] > this.Pex[this.BarDep, 20])
                            {
                                this.Agpex = -this.AgPanne * 180.0 / Math.PI;
                                this.By1 = this.Pex[this.BarDep, 16] - this.CumPanne * Math.Cos(this.AgPanne);
                                this.Bz1 = this.Pex[this.BarDep, 17] - this.CumPanne * Math.Sin(this.AgPanne);
                            }
                            else
                            {
                                this.Agpex = this.AgPanne * 180.0 / Math.PI;
                                this.By1 = this.Pex[this.BarDep, 19] + this.CumPanne * Math.Cos(this.AgPanne);
                                this.Bz1 = this.Pex[this.BarDep, 20] - this.CumPanne * Math.Sin(this.AgPanne);
                            }
                            // Both ends share Y and Z, so the placed bar varies only in X. When
                            // the end is also a bar, the end block below recomputes Y, Z and Agpex
                            // and copies them back over these.
                            this.By2 = this.By1;
                            this.Bz2 = this.Bz1;
                            this.DepPa = this.Bx1;
                        }
                        // Mirror of the start block, using BarFin. Because it runs second and
                        // copies its Y and Z to the start, the end bar's slope decides the height
                        // when both ends are bars.
                        if (this.StyleFin == 2)
                            this.Bx2 = this.FinX;
                        else
                        {
                            if (Math.Round(this.Pex[this.BarFin, 15], 1) != Math.Round(this.Pex[this.BarFin, 18], 1))
                            {
                                Interaction.MsgBox("Cette barre arrivée doit être transversale", MsgBoxStyle.OkOnly, "Dorvivel");
                                this.ok = 0;
                                return;
                            }
                            this.AgPanne = Math.Abs(Math.Atan((this.Pex[this.BarFin, 17] - this.Pex[this.BarFin, 20]) / (this.Pex[this.BarFin, 16] - this.Pex[this.BarFin, 19])));
                            this.Bx2 = this.Pex[this.BarFin, 15];
                            if (this.Pex[this.BarFin, 19] > this.Pex[this.BarFin, 16])
                            {
                                if (this.Pex[this.BarFin, 20] > this.Pex[this.BarFin, 17])
                                {
                                    this.Agpex = -this.AgPanne * 180.0 / Math.PI;
                                    this.By2 = this.Pex[this.BarFin, 19] - this.CumPanne * Math.Cos(this.AgPanne);
                                    this.Bz2 = this.Pex[this.BarFin, 20] - this.CumPanne * Math.Sin(this.AgPanne);
                                }
                                else
                                {
                                    this.Agpex = this.AgPanne * 180.0 / Math.PI;
                                    this.By2 = this.Pex[this.BarFin, 16] + this.CumPanne * Math.Cos(this.AgPanne);
                                    this.Bz2 = this.Pex[this.BarFin, 17] - this.CumPanne * Math.Sin(this.AgPanne);
                                }
                            }
                            else if (this.Pex[this.BarFin, 17] > this.Pex[this.BarFin, 20])
                            {
                                this.Agpex = -this.AgPanne * 180.0 / Math.PI;
                                this.By2 = this.Pex[this.BarFin, 16] - this.CumPanne * Math.Cos(this.AgPanne);
                                this.Bz2 = this.Pex[this.BarFin, 17] - this.CumPanne * Math.Sin(this.AgPanne);
                            }
                            else
                            {
                                this.Agpex = this.AgPanne * 180.0 / Math.PI;
                                this.By2 = this.Pex[this.BarFin, 19] + this.CumPanne * Math.Cos(this.AgPanne);
                                this.Bz2 = this.Pex[this.BarFin, 20] - this.CumPanne * Math.Sin(this.AgPanne);
                            }
                            this.By1 = this.By2;
                            this.Bz1 = this.Bz2;
                            this.FinPa = this.Bx2;
                        }
                        // X must increase from start to end, and the two X values must differ at
                        // 0.1 precision. Both checks return before PosiPanne is advanced.
                        if (this.Bx2 < this.Bx1)
                        {
                            Interaction.MsgBox("il faut saisir les barres de l'OUEST vers l'EST... redéfinir le départ et l'arrivée", MsgBoxStyle.OkOnly, "Dorvivel");
                            this.ok = 0;
                            return;
                        }
                        if (Math.Round(this.Bx1, 1) == Math.Round(this.Bx2, 1))
                        {
                            Interaction.MsgBox("ATTENTION ! Point de départ = point d'arrivée... redéfinir", MsgBoxStyle.OkOnly, "Dorvivel");
                            this.ok = 0;
                            return;
                        }
                    }
                    // Direction 2 is refused without advancing PosiPanne. Any other direction
                    // value advances it.
                    if (this.SensBar == 2)
                    {
                        Interaction.MsgBox("Pas encore fait dans le sens transversal... utilisez la méthode de base", MsgBoxStyle.OkOnly, "Dorvivel");
                        this.ok = 0;
                    }
                    else
                    {
                        // Accumulating here is what makes repeated calls step bars down the slope.
                        // With a constant step of 1200 and PosiPanne starting at 0, successive
                        // passes use CumPanne 1200, 2400 and 3600.
                        this.PosiPanne += Conversions.ToDouble(this.NumericUpDown72.Value);
                    }
                }
            }
            else
            {
                // Styles 2, 3 and those above 7 span between posts or points at a Z and a cross
                // coordinate taken from the inputs. A direction other than 1 or 2 drops out of
                // this block into the StyleBar > 3 test below.
                if (this.StyleBar == 2 | this.StyleBar == 3 | this.StyleBar > 7)
                {
                    // A picked bar counts as a post only if column 1 holds 1.0. Because & does not
                    // short-circuit, Pex is read at row BarDep even when the start is a point, so
                    // BarDep must be a valid row index.
                    if (this.StyleDep == 1 & this.Pex[this.BarDep, 1] != 1.0)
                    {
                        Interaction.MsgBox("La barre départ n'est pas un poteau, redéfinir ou utilisez un point", MsgBoxStyle.OkOnly, "Dorvivel");
                        this.ok = 0;
                        return;
                    }
                    if (this.StyleFin == 1 & this.Pex[this.BarFin, 1] != 1.0)
                    {
                        Interaction.MsgBox("La barre arrivée n'est pas un poteau, redéfinir ou utilisez un point", MsgBoxStyle.OkOnly, "Dorvivel");
                        this.ok = 0;
                        return;
                    }
                    this.DecaPex = 0.0;
                    if (this.SensBar == 1)
                    {
                        // Agpex is −90 for style 2, and +90 for style 3 and for styles above 7.
                        if (this.StyleBar == 2)
                            this.Agpex = -90.0;
                        else
                            this.Agpex = 90.0;
                        // Y from the first input and Z from the second are shared by both ends, so
                        // only X differs along the bar.
                        this.By1 = Conversions.ToDouble(this.NumericUpDown71.Value);
                        this.By2 = this.By1;
                        this.Bz1 = Conversions.ToDouble(this.NumericUpDown72.Value);
                        this.Bz2 = this.Bz1;
                        if (this.StyleDep == 2)
                        {
                            this.Bx1 = this.DepX;
                            // XpotD and XpotD2 (XpotA and XpotA2 for the end) hold the post's X.
                            // For a point they are just the point's X.
                            this.XpotD = this.DepX;
                            this.XpotD2 = this.DepX;
                        }
                        else
                        {
                            this.XpotD = this.Pex[this.BarDep, 15];
                            this.XpotD2 = this.Pex[this.BarDep, 15];
                            // For style 16, XpotD2 is moved by half the ame of the TableauDeStruct
                            // entry whose index is stored in column 2, then rounded to a whole
                            // number; the value 1000 in column 2 is excluded from this lookup. The
                            // start adds the half and the end subtracts it. The checked cast
                            // throws OverflowException if the rounded value does not fit in an
                            // int.
                            if (this.StyleBar == 16 & this.Pex[this.BarDep, 2] != 1000.0)
                                this.XpotD2 = Math.Round(this.Pex[this.BarDep, 15] + Module1.TableauDeStruct[checked((int)Math.Round(this.Pex[this.BarDep, 2]))].ame / 2.0, 0);
                            // For an X-direction bar only posts turned 0, ±180 or 360 are handled.
                            // Types 1 and 2 in column 3, or 1000 in column 2, use column 15 plus
                            // half the width in column 5. Types 3 and 4 use column 15 alone or
                            // plus the full width, depending on whether the angle is 0 or 180.
                            // With −180 or 360, types 3 and 4 reach the error. Example: column 15
                            // = 5000, width 200, type 1 gives Bx1 = 5100.
                            if (this.Pex[this.BarDep, 7] == 0.0 | this.Pex[this.BarDep, 7] == -180.0 | this.Pex[this.BarDep, 7] == 180.0 | this.Pex[this.BarDep, 7] == 360.0)
                            {
                                if (this.Pex[this.BarDep, 3] == 1.0 | this.Pex[this.BarDep, 3] == 2.0 | this.Pex[this.BarDep, 2] == 1000.0)
                                    this.Bx1 = this.Pex[this.BarDep, 15] + this.Pex[this.BarDep, 5] / 2.0;
                                else if (this.Pex[this.BarDep, 3] == 3.0 & this.Pex[this.BarDep, 7] == 180.0)
                                    this.Bx1 = this.Pex[this.BarDep, 15];
                                else if (this.Pex[this.BarDep, 3] == 4.0 & this.Pex[this.BarDep, 7] == 180.0)
                                    this.Bx1 = this.Pex[this.BarDep, 15] + this.Pex[this.BarDep, 5];
                                else if (this.Pex[this.BarDep, 3] == 4.0 & this.Pex[this.BarDep, 7] == 0.0)
                                    this.Bx1 = this.Pex[this.BarDep, 15];
                                else if (this.Pex[this.BarDep, 3] == 3.0 & this.Pex[this.BarDep, 7] == 0.0)
                                    this.Bx1 = this.Pex[this.BarDep, 15] + this.Pex[this.BarDep, 5];
                                else
                                {
                                    Interaction.MsgBox("Pas sur un poteau de ce type ou de ce sens... utilisez un point de départ", MsgBoxStyle.OkOnly, "Dorvivel");
                                    this.ok = 0;
                                    return;
                                }
                            }
                        }
                        if (this.StyleFin == 2)
                        {
                            this.Bx2 = this.FinX;
                            this.XpotA = this.FinX;
                            this.XpotA2 = this.FinX;
                        }
                        else
                        {
                            this.XpotA = this.Pex[this.BarFin, 15];
                            this.XpotA2 = this.Pex[this.BarFin, 15];
                            if (this.StyleBar == 16 & this.Pex[this.BarFin, 2] != 1000.0)
                                this.XpotA2 = Math.Round(this.Pex[this.BarFin, 15] - Module1.TableauDeStruct[checked((int)Math.Round(this.Pex[this.BarFin, 2]))].ame / 2.0, 0);
                            // The end mirrors the start, subtracting the half or full width
                            // instead of adding it. An end post of type 1 at 8000 with width 200
                            // gives Bx2 = 7900, so the bar spans 5100 to 7900.
                            if (this.Pex[this.BarFin, 7] == 0.0 | this.Pex[this.BarFin, 7] == -180.0 | this.Pex[this.BarFin, 7] == 180.0 | this.Pex[this.BarFin, 7] == 360.0)
                            {
                                if (this.Pex[this.BarFin, 3] == 1.0 | this.Pex[this.BarFin, 3] == 2.0 | this.Pex[this.BarFin, 2] == 1000.0)
                                    this.Bx2 = this.Pex[this.BarFin, 15] - this.Pex[this.BarFin, 5] / 2.0;
                                else if (this.Pex[this.BarFin, 3] == 3.0 & this.Pex[this.BarFin, 7] == 180.0)
                                    this.Bx2 = this.Pex[this.BarFin, 15] - this.Pex[this.BarFin, 5];
                                else if (this.Pex[this.BarFin, 3] == 4.0 & this.Pex[this.BarFin, 7] == 180.0)
                                    this.Bx2 = this.Pex[this.BarFin, 15];
                                else if (this.Pex[this.BarFin, 3] == 4.0 & this.Pex[this.BarFin, 7] == 0.0)
                                    this.Bx2 = this.Pex[this.BarFin, 15] - this.Pex[this.BarFin, 5];
                                else if (this.Pex[this.BarFin, 3] == 3.0 & this.Pex[this.BarFin, 7] == 0.0)
                                    this.Bx2 = this.Pex[this.BarFin, 15];
                                else
                                {
                                    Interaction.MsgBox("Pas sur un poteau de ce type ou de ce sens... utilisez un point d'arrivée", MsgBoxStyle.OkOnly, "Dorvivel");
                                    this.ok = 0;
                                    return;
                                }
                            }
                        }
                        // The message branch does not return on its own. The return after this
                        // if/else ends the method in every case, so direction 1 never reaches the
                        // StyleBar > 3 block.
                        if (this.Bx2 < this.Bx1)
                        {
                            Interaction.MsgBox("il faut saisir les barres de l'OUEST vers l'EST... redéfinir le départ et l'arrivée", MsgBoxStyle.OkOnly, "Dorvivel");
                            this.ok = 0;
                        }
                        else
                        {
                            if (Math.Round(this.Bx1, 1) == Math.Round(this.Bx2, 1))
                            {
                                Interaction.MsgBox("ATTENTION ! Point de départ = point d'arrivée... redéfinir", MsgBoxStyle.OkOnly, "Dorvivel");
                                this.ok = 0;
                            }
                        }
                        return;
                    }
                    else if (this.SensBar == 2)
                    {
                        // Direction 2 repeats the direction-1 logic with X and Y swapped. X and Z
                        // come from the inputs, Y comes from the posts or points, and style 17
                        // takes the ame offset.
                        if (this.StyleBar == 2)
                            this.Agpex = -90.0;
                        else
                            this.Agpex = 90.0;
                        this.Bx1 = Conversions.ToDouble(this.NumericUpDown71.Value);
                        this.Bx2 = this.Bx1;
                        this.Bz1 = Conversions.ToDouble(this.NumericUpDown72.Value);
                        this.Bz2 = this.Bz1;
                        if (this.StyleDep == 2)
                        {
                            this.By1 = this.DepY;
                            this.YpotD = this.DepY;
                            this.YpotD2 = this.DepY;
                        }
                        else
                        {
                            this.YpotD = this.Pex[this.BarDep, 16];
                            this.YpotD2 = this.Pex[this.BarDep, 16];
                            if (this.StyleBar == 17 & this.Pex[this.BarDep, 2] != 1000.0)
                                this.YpotD2 = Math.Round(this.Pex[this.BarDep, 16] + Module1.TableauDeStruct[checked((int)Math.Round(this.Pex[this.BarDep, 2]))].ame / 2.0, 0);
                            // Posts turned ±90 or 270 follow the direction-1 type rules on column
                            // 16, with −90 taking the role of 180 and 90 that of 0.
                            if (this.Pex[this.BarDep, 7] == 90.0 | this.Pex[this.BarDep, 7] == -90.0 | this.Pex[this.BarDep, 7] == 270.0)
                            {
                                if (this.Pex[this.BarDep, 3] == 1.0 | this.Pex[this.BarDep, 3] == 2.0 | this.Pex[this.BarDep, 2] == 1000.0)
                                    this.By1 = this.Pex[this.BarDep, 16] + this.Pex[this.BarDep, 5] / 2.0;
                                else if (this.Pex[this.BarDep, 3] == 3.0 & this.Pex[this.BarDep, 7] == -90.0)
                                    this.By1 = this.Pex[this.BarDep, 16];
                                else if (this.Pex[this.BarDep, 3] == 4.0 & this.Pex[this.BarDep, 7] == -90.0)
                                    this.By1 = this.Pex[this.BarDep, 16] + this.Pex[this.BarDep, 5];
                                else if (this.Pex[this.BarDep, 3] == 4.0 & this.Pex[this.BarDep, 7] == 90.0)
                                    this.By1 = this.Pex[this.BarDep, 16];
                                else if (this.Pex[this.BarDep, 3] == 3.0 & this.Pex[this.BarDep, 7] == 90.0)
                                    this.By1 = this.Pex[this.BarDep, 16] + this.Pex[this.BarDep, 5];
                                else
                                {
                                    Interaction.MsgBox("Pas sur un poteau de ce type ou de ce sens... utilisez un point de départ", MsgBoxStyle.OkOnly, "Dorvivel");
                                    this.ok = 0;
                                    return;
                                }
                            }
                            else if (this.Pex[this.BarDep, 7] == 0.0 | this.Pex[this.BarDep, 7] == 180.0 | this.Pex[this.BarDep, 7] == -180.0)
                            {
                                if (this.Pex[this.BarDep, 7] == 0.0)
                                    this.By1 = this.Pex[this.BarDep, 25];
                                else if (this.Pex[this.BarDep, 7] == 180.0 | this.Pex[this.BarDep, 7] == -180.0)
                                    this.By1 = this.Pex[this.BarDep, 16];
                                else
                                {
                                    Interaction.MsgBox("Pas sur un poteau de ce type ou de ce sens... utilisez un point de départ", MsgBoxStyle.OkOnly, "Dorvivel");
                                    this.ok = 0;
                                    return;
                                }
                            }
                        }
                        if (this.StyleFin == 2)
                        {
                            this.By2 = this.FinY;
                            this.YpotA = this.FinY;
                            this.YpotA2 = this.FinY;
                        }
                        else
                        {
                            this.YpotA = this.Pex[this.BarFin, 16];
                            this.YpotA2 = this.Pex[this.BarFin, 16];
                            if (this.StyleBar == 17 & this.Pex[this.BarFin, 2] != 1000.0)
                                this.YpotA2 = Math.Round(this.Pex[this.BarFin, 16] - Module1.TableauDeStruct[checked((int)Math.Round(this.Pex[this.BarFin, 2]))].ame / 2.0, 0);
                            if (this.Pex[this.BarFin, 7] == 90.0 | this.Pex[this.BarFin, 7] == -90.0 | this.Pex[this.BarFin, 7] == 270.0)
                            {
                                if (this.Pex[this.BarFin, 3] == 1.0 | this.Pex[this.BarFin, 3] == 2.0 | this.Pex[this.BarFin, 2] == 1000.0)
                                    this.By2 = this.Pex[this.BarFin, 16] - this.Pex[this.BarFin, 5] / 2.0;
                                else if (this.Pex[this.BarFin, 3] == 3.0 & this.Pex[this.BarFin, 7] == -90.0)
                                    this.By2 = this.Pex[this.BarFin, 16] - this.Pex[this.BarFin, 5];
                                else if (this.Pex[this.BarFin, 3] == 4.0 & this.Pex[this.BarFin, 7] == -90.0)
                                    this.By2 = this.Pex[this.BarFin, 16];
                                else if (this.Pex[this.BarFin, 3] == 4.0 & this.Pex[this.BarFin, 7] == 90.0)
                                    this.By2 = this.Pex[this.BarFin, 16] - this.Pex[this.BarFin, 5];
                                else if (this.Pex[this.BarFin, 3] == 3.0 & this.Pex[this.BarFin, 7] == 90.0)
                                    this.By2 = this.Pex[this.BarFin, 16];
                                else
                                {
                                    Interaction.MsgBox("Pas sur un poteau de ce type ou de ce sens... utilisez un point d'arrivée", MsgBoxStyle.OkOnly, "Dorvivel");
                                    this.ok = 0;
                                    return;
                                }
                            }
                            else if (this.Pex[this.BarFin, 7] == 0.0 | this.Pex[this.BarFin, 7] == 180.0 | this.Pex[this.BarFin, 7] == -180.0)
                            {
                                if (this.Pex[this.BarFin, 7] == 0.0)
                                    this.By2 = this.Pex[this.BarFin, 16];
                                else if (this.Pex[this.BarFin, 7] == 180.0 | this.Pex[this.BarFin, 7] == -180.0)
                                    this.By2 = this.Pex[this.BarFin, 25];
                                else
                                {
                                    Interaction.MsgBox("Pas sur un poteau de ce type ou de ce sens... utilisez un point d'arrivée", MsgBoxStyle.OkOnly, "Dorvivel");
                                    this.ok = 0;
                                    return;
                                }
                            }
                        }
                        // Y must increase from start to end and the two values must differ at 0.1
                        // precision. As in direction 1, the method returns whatever the outcome.
                        if (this.By2 < this.By1)
                        {
                            Interaction.MsgBox("il faut saisir les barres du SUD vers le NORD... redéfinir le départ et l'arrivée", MsgBoxStyle.OkOnly, "Dorvivel");
                            this.ok = 0;
                        }
                        else
                        {
                            if (Math.Round(this.By1, 1) == Math.Round(this.By2, 1))
                            {
                                Interaction.MsgBox("ATTENTION ! Point de départ = point d'arrivée... redéfinir", MsgBoxStyle.OkOnly, "Dorvivel");
                                this.ok = 0;
                            }
                        }
                        return;
                    }
                }
                // Reached for styles 4 to 7, and for styles above 7 when the direction is neither
                // 1 nor 2. The bar runs in Z, and the start must be the lower end.
                if (this.StyleBar > 3)
                {
                    this.DecaPex = 0.0;
                    if (this.StyleDep == 2)
                        this.Bz1 = this.DepZ;
                    else
                    {
                        // A picked start bar must be turned ±90. Types 1 and 2, or the value 1000
                        // in column 3, use column 17 plus half the width in column 5. Types 3 and
                        // 4 use column 17 alone or plus the full width, depending on the sign of
                        // the angle. Anything else is refused with a message asking for a start
                        // point at the bottom.
                        if (this.Pex[this.BarDep, 7] == 90.0 | this.Pex[this.BarDep, 7] == -90.0)
                        {
                            if (this.Pex[this.BarDep, 3] == 1.0 | this.Pex[this.BarDep, 3] == 2.0 | this.Pex[this.BarDep, 3] == 1000.0)
                                this.Bz1 = this.Pex[this.BarDep, 17] + this.Pex[this.BarDep, 5] / 2.0;
                            else if (this.Pex[this.BarDep, 3] == 3.0 && this.Pex[this.BarDep, 7] == 90.0)
                                this.Bz1 = this.Pex[this.BarDep, 17] + this.Pex[this.BarDep, 5];
                            else if (this.Pex[this.BarDep, 3] == 3.0 && this.Pex[this.BarDep, 7] == -90.0)
                                this.Bz1 = this.Pex[this.BarDep, 17];
                            else if (this.Pex[this.BarDep, 3] == 4.0 && this.Pex[this.BarDep, 7] == -90.0)
                                this.Bz1 = this.Pex[this.BarDep, 17] + this.Pex[this.BarDep, 5];
                            else if (this.Pex[this.BarDep, 3] == 4.0 && this.Pex[this.BarDep, 7] == 90.0)
                                this.Bz1 = this.Pex[this.BarDep, 17];
                            else
                            {
                                Interaction.MsgBox("Pas sur une barre de ce type ou de ce sens... utilisez un point de départ en BAS", MsgBoxStyle.OkOnly, "Dorvivel");
                                this.ok = 0;
                                return;
                            }
                        }
                        else
                        {
                            Interaction.MsgBox("Pas sur une barre de ce type ou de ce sens... utilisez un point de départ en BAS", MsgBoxStyle.OkOnly, "Dorvivel");
                            this.ok = 0;
                            return;
                        }
                    }
                    if (this.StyleFin == 2)
                        this.Bz2 = this.FinZ;
                    else
                    {
                        // An unrotated end bar (columns 7 and 12 both 0) whose two Z values match
                        // at 0.1 precision gives the end height straight from column 23.
                        if (this.Pex[this.BarFin, 7] == 0.0 & this.Pex[this.BarFin, 12] == 0.0 && Math.Round(this.Pex[this.BarFin, 17], 1) == Math.Round(this.Pex[this.BarFin, 20], 1))
                            this.Bz2 = this.Pex[this.BarFin, 23];
                        else if (this.Pex[this.BarFin, 7] == 0.0 & this.Pex[this.BarFin, 12] == 0.0 && (this.StyleBar == 6 | this.StyleBar == 7) && Math.Round(this.Pex[this.BarFin, 15], 1) == Math.Round(this.Pex[this.BarFin, 18], 1))
                        {
                            this.q = Conversions.ToDouble(this.NumericUpDown72.Value);
                            this.Rapp = (this.q - this.Pex[this.BarFin, 25]) / (this.Pex[this.BarFin, 22] - this.Pex[this.BarFin, 25]);
                            this.Bz2 = this.Pex[this.BarFin, 26] + (this.Pex[this.BarFin, 23] - this.Pex[this.BarFin, 26]) * this.Rapp;
                        }
                        else if (this.Pex[this.BarFin, 7] == 90.0 | this.Pex[this.BarFin, 7] == -90.0)
                        {
                            if (this.Pex[this.BarFin, 3] == 1.0 | this.Pex[this.BarFin, 3] == 2.0 | this.Pex[this.BarFin, 3] == 1000.0)
                                this.Bz2 = this.Pex[this.BarFin, 17] - this.Pex[this.BarFin, 5] / 2.0;
                            else if (this.Pex[this.BarFin, 3] == 3.0 && this.Pex[this.BarFin, 7] == -90.0)
                                this.Bz2 = this.Pex[this.BarFin, 17] - this.Pex[this.BarFin, 5];
                            else if (this.Pex[this.BarFin, 3] == 3.0 && this.Pex[this.BarFin, 7] == 90.0)
                                this.Bz2 = this.Pex[this.BarFin, 17];
                            else if (this.Pex[this.BarFin, 3] == 4.0 && this.Pex[this.BarFin, 7] == 90.0)
                                this.Bz2 = this.Pex[this.BarFin, 17] - this.Pex[this.BarFin, 5];
                            else if (this.Pex[this.BarFin, 3] == 4.0 && this.Pex[this.BarFin, 7] == -90.0)
                                this.Bz2 = this.Pex[this.BarFin, 17];
                            else
                            {
                                Interaction.MsgBox("Pas sur une barre de ce type ou de ce sens... utilisez un point d'arrivée en HAUT", MsgBoxStyle.OkOnly, "Dorvivel");
                                this.ok = 0;
                                return;
                            }
                        }
                        else
                        {
                            Interaction.MsgBox("Pas sur une barre de ce type ou de ce sens... utilisez un point d'arrivée en HAUT", MsgBoxStyle.OkOnly, "Dorvivel");
                            this.ok = 0;
                            return;
                        }
                    }
                    // Once both heights are known, the start must be the lower one and the two
                    // must differ at 0.1 precision. Only then are X, Y and Agpex filled in.
                    if (this.Bz2 < this.Bz1)
                    {
                        Interaction.MsgBox("Le point de départ doit être le BAS", MsgBoxStyle.OkOnly, "Dorvivel");
                        this.ok = 0;
                    }
                    else
                    {
                        if (Math.Round(this.Bz1, 1) == Math.Round(this.Bz2, 1))
                        {
                            Interaction.MsgBox("ATTENTION ! Point de départ = point d'arrivée... redéfinir", MsgBoxStyle.OkOnly, "Dorvivel");
                            this.ok = 0;
                        }
                        else
                        {
                            // Styles 4 and 5 take Y from the first input and X from the second,
                            // with Agpex 180 or 0. Styles 6 and 7 take X first and Y second, with
                            // Agpex −90 or 90. Styles above 7 get neither here.
                            if (this.StyleBar == 4 | this.StyleBar == 5)
                            {
                                this.By1 = Conversions.ToDouble(this.NumericUpDown71.Value);
                                this.By2 = this.By1;
                                this.Bx1 = Conversions.ToDouble(this.NumericUpDown72.Value);
                                this.Bx2 = this.Bx1;
                                if (this.StyleBar == 4)
                                    this.Agpex = 180.0;
                                if (this.StyleBar == 5)
                                    this.Agpex = 0.0;
                            }
                            if (this.StyleBar == 6 | this.StyleBar == 7)
                            {
                                this.Bx1 = Conversions.ToDouble(this.NumericUpDown71.Value);
                                this.Bx2 = this.Bx1;
                                this.By1 = Conversions.ToDouble(this.NumericUpDown72.Value);
                                this.By2 = this.By1;
                                if (this.StyleBar == 6)
                                    this.Agpex = -90.0;
                                if (this.StyleBar == 7)
                                    this.Agpex = 90.0;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Starts chained bar entry. It sets EnchainePex, calls Question, switches TypSaisie to PEX
        /// and shows the number the next bar will get, one past the count Pex1; the checked
        /// addition throws on overflow.
        /// </summary>
        private void Button243_Click(object sender, EventArgs e)
        {
            this.EnchainePex = 1;
            this.Question();
            this.TypSaisie = "PEX";
            this.StatusBarPanel1.Text = " Cliquer sur DEBUT d'une NOUVELLE BARRE ... ";
            this.Label54.Text = "Saisie BARRE N° " + Conversions.ToString(checked(this.Pex1 + 1)) + "  ?";
        }

        /// <summary>
        /// Closes the panel. It hides Panel19, re-enables Button142 and redraws via regenere, then
        /// clears both mode strings, the status text and MenuPanel20.
        /// </summary>
        private void Button144_Click(object sender, EventArgs e)
        {
            this.Panel19.Visible = false;
            this.Button142.Enabled = true;
            this.regenere();
            this.TypModif = "";
            this.TypSaisie = "";
            this.StatusBarPanel1.Text = "";
            this.MenuPanel20 = 0;
        }

        /// <summary>
        /// Enters bar deletion. selectBA is 1 only while selectionligne runs and is reset right
        /// after. TypModif SUPPBA records the mode, and MenuPanel20 records that this button opened
        /// it.
        /// </summary>
        private void Button147_Click(object sender, EventArgs e)
        {
            this.MenuPanel20 = 147;
            this.selectBA = 1;
            this.selectionligne();
            this.selectBA = 0;
            this.Question();
            this.TypModif = "SUPPBA";
            this.StatusBarPanel1.Text = " Cliquer sur une BARRE à SUPPRIMER ... ";
        }

        /// <summary>
        /// Same deletion mode as Button147_Click, but leaves MenuPanel20 unchanged.
        /// </summary>
        private void Button535_Click(object sender, EventArgs e)
        {
            this.selectBA = 1;
            this.selectionligne();
            this.selectBA = 0;
            this.Question();
            this.TypModif = "SUPPBA";
            this.StatusBarPanel1.Text = " Cliquer sur une BARRE à SUPPRIMER ... ";
        }

        /// <summary>
        /// Calls AnnuReta and then nettoyage, reports the two counts nettoyage leaves in q and qq,
        /// and redraws. qq counts every row removed, including rows whose column 1 was already 0,
        /// so it is never less than q.
        /// </summary>
        private void Button260_Click(object sender, EventArgs e)
        {
            this.AnnuReta();
            this.nettoyage();
            Interaction.MsgBox(Conversions.ToString(this.q) + " barres superposées ont été effacées !\n" + Conversions.ToString(this.qq) + " barres ont été définitivement effacées !", MsgBoxStyle.OkOnly, "Barres");
            this.regenere();
        }

        /// <summary>
        /// Compacts rows 1 to Pex1 of Pex in two passes. The first pass marks as deleted (column 1
        /// set to 0) each later live row that exactly equals an earlier live row on columns 2 to 7,
        /// 12, 13, 15 to 20 and 51 to 54, and counts these in q. The comparison is exact double
        /// equality, and column 1 and all other columns are not compared. The second pass removes
        /// every row whose column 1 is 0 and counts them in qq. The counters j, jj and jjj are form
        /// fields, so this method changes their values.
        /// </summary>
        private void nettoyage()
        {
            this.q = 0.0;
            int num1 = 1;
            int pex1 = this.Pex1;
            for (this.j = num1; this.j <= pex1; ++this.j)
            {
                // Marked rows are skipped both as source and as target. With three identical live
                // rows, the first marks the other two and q grows by 2.
                if (this.Pex[this.j, 1] != 0.0)
                {
                    int num2 = checked(this.j + 1);
                    int num3 = this.Pex1;
                    for (this.jj = num2; this.jj <= num3; ++this.jj)
                    {
                        if (this.Pex[this.jj, 1] != 0.0 && this.Pex[this.jj, 2] == this.Pex[this.j, 2] && (this.Pex[this.jj, 3] == this.Pex[this.j, 3] && this.Pex[this.jj, 4] == this.Pex[this.j, 4] && (this.Pex[this.jj, 5] == this.Pex[this.j, 5] && this.Pex[this.jj, 6] == this.Pex[this.j, 6])) && (this.Pex[this.jj, 7] == this.Pex[this.j, 7] && this.Pex[this.jj, 12] == this.Pex[this.j, 12] && this.Pex[this.jj, 13] == this.Pex[this.j, 13]) && (this.Pex[this.jj, 51] == this.Pex[this.j, 51] && this.Pex[this.jj, 52] == this.Pex[this.j, 52] && (this.Pex[this.jj, 53] == this.Pex[this.j, 53] && this.Pex[this.jj, 54] == this.Pex[this.j, 54])) && (this.Pex[this.jj, 15] == this.Pex[this.j, 15] && this.Pex[this.jj, 16] == this.Pex[this.j, 16] && this.Pex[this.jj, 17] == this.Pex[this.j, 17]) && (this.Pex[this.jj, 18] == this.Pex[this.j, 18] && this.Pex[this.jj, 19] == this.Pex[this.j, 19] && this.Pex[this.jj, 20] == this.Pex[this.j, 20]))
                        {
                            this.Pex[this.jj, 1] = 0.0;
                            ++this.q;
                        }
                    }
                }
            }
            this.qq = 0.0;
            bool supprime = true;
            // Each pass finds the first row whose column 1 is 0, moves every later row one index
            // lower (columns 1 to 100 only), lowers Pex1 and restarts from row 1. The loop stops
            // after a pass finds no such row. Example: Pex1 = 5 with rows 2 and 4 marked. The
            // first pass removes row 2 and Pex1 becomes 4; the second finds the old row 4 at index
            // 3 and Pex1 becomes 3.
            while (supprime)
            {
                supprime = false;
                int num2 = 1;
                int num3 = this.Pex1;
                for (this.j = num2; this.j <= num3; ++this.j)
                {
                    if (this.Pex[this.j, 1] == 0.0)
                    {
                        ++this.qq;
                        this.Npex = this.j;
                        int num5 = this.Npex;
                        // When the marked row is the last one, this range is empty and only Pex1
                        // is lowered. The old last row keeps its values and simply lies beyond
                        // Pex1.
                        int num4 = checked(this.Pex1 - 1);
                        for (this.jj = num5; this.jj <= num4; ++this.jj)
                        {
                            this.jjj = 1;
                            do
                            {
                                this.Pex[this.jj, this.jjj] = this.Pex[checked(this.jj + 1), this.jjj];
                                this.jjj = checked(this.jjj + 1);
                            }
                            while (this.jjj <= 100);
                        }
                        this.Pex1 = checked(this.Pex1 - 1);
                        supprime = true;
                        break;
                    }
                }
            }
        }

        private void Button146_Click(object sender, EventArgs e)
        {
            this.SRbutton146();
        }

        /// <summary>
        /// Stores the help bitmap name in AideDO before calling Aide.
        /// </summary>
        private void Button537_Click(object sender, EventArgs e)
        {
            this.AideDO = "Aide_modeli4.bmp";
            this.Aide();
        }
    }
}
