/*
 * Two routines of the main form check a bolted joint and write their results as lines of text onto
 * the form's drawing surface. CalculCle covers a joint with a plate welded to the web and flanges
 * of a section taken from the profile table. It prints the bolt, plate and weld data, derives a
 * per-bolt preload and per-row bolt forces, and runs the capacity routine twice to compare
 * available with demanded moment. It then checks shear and the compression at the top of the
 * joint. CalculCV takes the largest axial force from a group of rows of the Mef table and checks
 * it against the shear and bearing resistance of the bolts. Both move a text cursor (ipx, ipy)
 * down one row per line and, when Imprime is 1, copy each drawn line with its position into the
 * LigneS table.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Drawing;
using System.Windows.Forms;
namespace DravaVia
{
    public partial class Form1 : System.Windows.Forms.Form
    {
        /// <summary>
        /// Intermediate minimum in CalculCle: the smaller of Pv and Bc1, which is then capped again
        /// by Bc3 to give N2n.
        /// </summary>
        double Qmin;
        double ValeurX;
        /// <summary>
        /// Number of shear planes; it multiplies the per-bolt shear resistance FvE3 in CalculCV and
        /// is printed in that routine's first line.
        /// </summary>
        double NplanE3;
        /// <summary>
        /// Force the bolt group must carry: the value with the largest magnitude in column 4 of the
        /// matched Mef rows, made positive and truncated to an integer.
        /// </summary>
        double NboulE3;
        /// <summary>
        /// Share of NboulE3 taken by one bolt (NboulE3 / NbouE3, truncated), compared with the
        /// bearing resistance FbE3.
        /// </summary>
        double F1E3;
        /// <summary>
        /// Total shear resistance of the group, FvE3 times NbouE3, compared with NboulE3.
        /// </summary>
        double FvtotE3;
        /// <summary>
        /// Used instead of Bi1 to cap N1n when Bl0 is not zero.
        /// </summary>
        double Bi5;
        /// <summary>
        /// Draws the joint report block starting one column right of x1p and half a row below y1p +
        /// Hc1. Besides the drawn text it leaves N0n, N1n, N2n, Mcapaori, Mcapajuste, Ncapajuste,
        /// Tranchant and Acb1 in fields. The order of steps matters: the section data feeds the
        /// texts, the bolt routines are called before the weld sizes are read, and Rcapa is set to
        /// 1 before the first capacity pass.
        /// </summary>
        private void CalculCle()
        {
            this.ipx = (this.x1p + this.Lc);
            // Hc * 0.5 can be fractional, so the sum is rounded to an integer; with y1p + Hc1 =
            // 100 and Hc = 15 the sum 107.5 rounds to even, giving 108.
            this.ipy = (int)Math.Round((this.y1p + this.Hc1 + this.Hc * 0.5));
            this.SR49510();
            // TB1 at NbTabZ gives a row of CR1 whose column 5 is used as the index into
            // Module1.TableauDeStruct; each double is rounded to serve as an array index.
            this.Proftra = this.CR1[(int)Math.Round(this.TB1[this.NbTabZ]), 5];
            this.NomProfil = Module1.TableauDeStruct[(int)Math.Round(this.Proftra)].nom;
            this.Htr = Module1.TableauDeStruct[(int)Math.Round(this.Proftra)].hauteur;
            this.Ltr = Module1.TableauDeStruct[(int)Math.Round(this.Proftra)].largeur;
            this.Aitr = Module1.TableauDeStruct[(int)Math.Round(this.Proftra)].aile;
            this.Amtr = Module1.TableauDeStruct[(int)Math.Round(this.Proftra)].ame;
            // The title is drawn 16 columns to the right with EcriTab2, and its LigneS record
            // stores 2 in column 2; lines drawn with EcriTab1 store 1 there, and column 1 is 14 in
            // every record written in this file.
            this.Qdo = ("Clé " + this.NomProfil);
            this.graph.DrawString(this.Qdo, this.FontTab, this.EcriTab2, (this.ipx + this.Lc * 16), this.ipy);
            if ((this.Imprime == 1))
            {
                // LigneS1 is the running row counter of LigneS; it is incremented before each
                // write, so each drawn line takes exactly one new row.
                this.LigneS1++;
                this.LigneS[(int)Math.Round(this.LigneS1), 1] = Conversions.ToString(14);
                this.LigneS[(int)Math.Round(this.LigneS1), 2] = Conversions.ToString(2);
                this.LigneS[(int)Math.Round(this.LigneS1), 3] = this.Qdo;
                this.LigneS[(int)Math.Round(this.LigneS1), 5] = Conversions.ToString((this.ipx + this.Lc * 16));
                this.LigneS[(int)Math.Round(this.LigneS1), 6] = Conversions.ToString(this.ipy);
            }
            // Two rows of space follow the title; every later line advances ipy by one row (Hc).
            this.ipy = (this.ipy + this.Hc * 2);
            // Hr is printed as the NF P standard number; 22430 gives the label "classe", any other
            // value "classe HR".
            if ((this.Hr == 22430))
            {
                this.Qdo = ((((((((("NF P " + Conversions.ToString(this.Hr)) + " 2x") + Conversions.ToString(this.Nbou)) + " Boul.D.") + Conversions.ToString(this.Dbou)) + " classe ") + Conversions.ToString(this.Clbou)) + "  Ec.") + Conversions.ToString(this.Ebou));
            }
            else
            {
                this.Qdo = ((((((((("NF P " + Conversions.ToString(this.Hr)) + " 2x") + Conversions.ToString(this.Nbou)) + " Boul.D.") + Conversions.ToString(this.Dbou)) + " classe HR") + Conversions.ToString(this.Clbou)) + "  Ec.") + Conversions.ToString(this.Ebou));
            }
            this.graph.DrawString(this.Qdo, this.FontTab, this.EcriTab1, this.ipx, this.ipy);
            if ((this.Imprime == 1))
            {
                this.LigneS1++;
                this.LigneS[(int)Math.Round(this.LigneS1), 1] = Conversions.ToString(14);
                this.LigneS[(int)Math.Round(this.LigneS1), 2] = Conversions.ToString(1);
                this.LigneS[(int)Math.Round(this.LigneS1), 3] = this.Qdo;
                this.LigneS[(int)Math.Round(this.LigneS1), 4] = Conversions.ToString(0);
                this.LigneS[(int)Math.Round(this.LigneS1), 5] = Conversions.ToString(this.ipx);
                this.LigneS[(int)Math.Round(this.LigneS1), 6] = Conversions.ToString(this.ipy);
            }
            this.ipy = (this.ipy + this.Hc);
            // With Bl0 at 0 no outer bottom bolt is described; otherwise its position Bl0 is
            // appended to the bolt layout text.
            if ((this.Bl0 == 0))
            {
                this.Qdo = ((("1er boulon inférieur " + Conversions.ToString(this.Bl1)) + " + tous les ") + Conversions.ToString(this.Bl2));
            }
            else
            {
                this.Qdo = ((((("1er boulon inférieur " + Conversions.ToString(this.Bl1)) + " + tous les ") + Conversions.ToString(this.Bl2)) + " + Boul.Ext. bas à ") + Conversions.ToString(this.Bl0));
            }
            this.graph.DrawString(this.Qdo, this.FontTab, this.EcriTab1, this.ipx, this.ipy);
            if ((this.Imprime == 1))
            {
                this.LigneS1++;
                this.LigneS[(int)Math.Round(this.LigneS1), 1] = Conversions.ToString(14);
                this.LigneS[(int)Math.Round(this.LigneS1), 2] = Conversions.ToString(1);
                this.LigneS[(int)Math.Round(this.LigneS1), 3] = this.Qdo;
                this.LigneS[(int)Math.Round(this.LigneS1), 4] = Conversions.ToString(0);
                this.LigneS[(int)Math.Round(this.LigneS1), 5] = Conversions.ToString(this.ipx);
                this.LigneS[(int)Math.Round(this.LigneS1), 6] = Conversions.ToString(this.ipy);
            }
            this.ipy = (this.ipy + this.Hc);
            if ((this.Bl0 == 0))
            {
                this.Qdo = ((("Platine larg." + Conversions.ToString(this.Lplat)) + "x") + Conversions.ToString(this.Tp));
            }
            else
            {
                // Minimum web length is Int(2 * (Bl0 + (Dbou + 2) * 1.5)); for example Bl0 = 50
                // and Dbou = 20 give 2 * (50 + 33) = 166.
                this.Qdo = (((("Platine larg." + Conversions.ToString(this.Lplat)) + "x") + Conversions.ToString(this.Tp)) + " + Voile Ep.mini=" + Conversions.ToString(this.Amtr) + " Lg.mini=" + Conversions.ToString(Microsoft.VisualBasic.Conversion.Int((2 * (this.Bl0 + (this.Dbou + 2) * 1.5)))));
            }
            this.graph.DrawString(this.Qdo, this.FontTab, this.EcriTab1, this.ipx, this.ipy);
            if ((this.Imprime == 1))
            {
                this.LigneS1++;
                this.LigneS[(int)Math.Round(this.LigneS1), 1] = Conversions.ToString(14);
                this.LigneS[(int)Math.Round(this.LigneS1), 2] = Conversions.ToString(1);
                this.LigneS[(int)Math.Round(this.LigneS1), 3] = this.Qdo;
                this.LigneS[(int)Math.Round(this.LigneS1), 4] = Conversions.ToString(0);
                this.LigneS[(int)Math.Round(this.LigneS1), 5] = Conversions.ToString(this.ipx);
                this.LigneS[(int)Math.Round(this.LigneS1), 6] = Conversions.ToString(this.ipy);
            }
            this.ipy = (this.ipy + this.Hc);
            // Same and Saile are read straight after these four calls, so the calls must stay
            // ahead of the weld text.
            this.SR52447();
            this.AsBoulon();
            this.GeneralBoulon();
            this.SR50167();
            this.Qdo = ((("Soudure Platine : Ame 2x" + Conversions.ToString(this.Same)) + "mm  Aile 2x") + Conversions.ToString(this.Saile) + "mm");
            this.graph.DrawString(this.Qdo, this.FontTab, this.EcriTab1, this.ipx, this.ipy);
            if ((this.Imprime == 1))
            {
                this.LigneS1++;
                this.LigneS[(int)Math.Round(this.LigneS1), 1] = Conversions.ToString(14);
                this.LigneS[(int)Math.Round(this.LigneS1), 2] = Conversions.ToString(1);
                this.LigneS[(int)Math.Round(this.LigneS1), 3] = this.Qdo;
                this.LigneS[(int)Math.Round(this.LigneS1), 4] = Conversions.ToString(0);
                this.LigneS[(int)Math.Round(this.LigneS1), 5] = Conversions.ToString(this.ipx);
                this.LigneS[(int)Math.Round(this.LigneS1), 6] = Conversions.ToString(this.ipy);
            }
            this.ipy = (this.ipy + this.Hc);
            this.SR50209();
            // Only Hr values 22460 and 22430 set Pv, each as 0.8 * AsE3 times a strength (Fyb or
            // Sred); for example AsE3 = 245 and Fyb = 90 give 17640. Any other Hr leaves Pv at the
            // value it held before.
            if ((this.Hr == 22460))
            {
                this.Pv = ((0.8 * this.AsE3) * this.Fyb);
            }
            if ((this.Hr == 22430))
            {
                this.Pv = ((0.8 * this.AsE3) * this.Sred);
            }
            // Each bolt row force is capped by the preload Pv: N2n is the least of Pv, Bc1 and
            // Bc3, so Pv = 10000, Bc1 = 8000, Bc3 = 9000 give N2n = 8000. Without an outer bolt
            // (Bl0 = 0) N0n is 0 and N1n is capped by Bi1; with one, N0n uses Be1 and N1n uses
            // Bi5.
            if ((this.Bl0 == 0))
            {
                this.SR50149();
                this.N0n = 0;
                this.N1n = Math.Min(this.Pv, this.Bi1);
                this.Qmin = Math.Min(this.Pv, this.Bc1);
                this.N2n = Math.Min(this.Qmin, this.Bc3);
            }
            else
            {
                this.SR50131();
                this.N0n = Math.Min(this.Pv, this.Be1);
                this.N1n = Math.Min(this.Pv, this.Bi5);
                this.Qmin = Math.Min(this.Pv, this.Bc1);
                this.N2n = Math.Min(this.Qmin, this.Bc3);
            }
            // SR50440 runs twice: first with Rcapa = 1, giving the full capacity kept in Mcapaori,
            // then with Rcapa scaled to the demanded moment, giving the adjusted moment and force.
            this.Rcapa = 1;
            this.SR50440();
            this.Mcapaori = this.Mcapa;
            // Rcapa is the demanded-to-available ratio; Mboul = 3000 and Mcapa = 6000 give 0.5.
            // Mboul is cast to double so the division is not an integer one, and a zero Mcapa
            // yields infinity or NaN rather than an exception.
            this.Rcapa = (((double)(this.Mboul) / this.Mcapa));
            this.SR50440();
            this.Mcapajuste = this.Mcapa;
            this.Ncapajuste = this.Ncapa;
            // The printed capacity is the first-pass value Mcapaori, truncated, set beside the
            // demanded moment Mboul.
            this.Qdo = (((("Moment capable = " + Conversions.ToString(Microsoft.VisualBasic.Conversion.Int(this.Mcapaori))) + " m.kg pour ") + Conversions.ToString(this.Mboul)) + " demandé");
            this.graph.DrawString(this.Qdo, this.FontTab, this.EcriTab1, this.ipx, this.ipy);
            if ((this.Imprime == 1))
            {
                this.LigneS1++;
                this.LigneS[(int)Math.Round(this.LigneS1), 1] = Conversions.ToString(14);
                this.LigneS[(int)Math.Round(this.LigneS1), 2] = Conversions.ToString(1);
                this.LigneS[(int)Math.Round(this.LigneS1), 3] = this.Qdo;
                this.LigneS[(int)Math.Round(this.LigneS1), 4] = Conversions.ToString(0);
                this.LigneS[(int)Math.Round(this.LigneS1), 5] = Conversions.ToString(this.ipx);
                this.LigneS[(int)Math.Round(this.LigneS1), 6] = Conversions.ToString(this.ipy);
            }
            this.ipy = (this.ipy + this.Hc);
            // The preload line is shown only for Hr = 22460, the one case where Pv comes from Fyb.
            if ((this.Hr == 22460))
            {
                this.Qdo = ("Précontrainte / Boulon = " + Conversions.ToString(Microsoft.VisualBasic.Conversion.Int(this.Pv)) + " kg");
                this.graph.DrawString(this.Qdo, this.FontTab, this.EcriTab1, this.ipx, this.ipy);
                if ((this.Imprime == 1))
                {
                    this.LigneS1++;
                    this.LigneS[(int)Math.Round(this.LigneS1), 1] = Conversions.ToString(14);
                    this.LigneS[(int)Math.Round(this.LigneS1), 2] = Conversions.ToString(1);
                    this.LigneS[(int)Math.Round(this.LigneS1), 3] = this.Qdo;
                    this.LigneS[(int)Math.Round(this.LigneS1), 4] = Conversions.ToString(0);
                    this.LigneS[(int)Math.Round(this.LigneS1), 5] = Conversions.ToString(this.ipx);
                    this.LigneS[(int)Math.Round(this.LigneS1), 6] = Conversions.ToString(this.ipy);
                }
                this.ipy = (this.ipy + this.Hc);
            }
            if ((this.Hr == 22430))
            {
                // Shear capacity for Hr = 22430 is Nbou * 2 * AsE3 * Sred / 1.54, truncated; for
                // example Nbou = 2, AsE3 = 100, Sred = 50 give 20000 / 1.54 = 12987.
                this.Tranchant = Microsoft.VisualBasic.Conversion.Int((((this.Nbou * 2) * this.AsE3) * this.Sred / 1.54));
                this.Qdo = (((("Tranchant capable = " + Conversions.ToString(this.Tranchant)) + " kg pour ") + Conversions.ToString(this.Tboul)) + " demandé");
                this.graph.DrawString(this.Qdo, this.FontTab, this.EcriTab1, this.ipx, this.ipy);
                if ((this.Imprime == 1))
                {
                    this.LigneS1++;
                    this.LigneS[(int)Math.Round(this.LigneS1), 1] = Conversions.ToString(14);
                    this.LigneS[(int)Math.Round(this.LigneS1), 2] = Conversions.ToString(1);
                    this.LigneS[(int)Math.Round(this.LigneS1), 3] = this.Qdo;
                    this.LigneS[(int)Math.Round(this.LigneS1), 4] = Conversions.ToString(0);
                    this.LigneS[(int)Math.Round(this.LigneS1), 5] = Conversions.ToString(this.ipx);
                    this.LigneS[(int)Math.Round(this.LigneS1), 6] = Conversions.ToString(this.ipy);
                }
                this.ipy = (this.ipy + this.Hc);
            }
            if ((this.Hr == 22460))
            {
                // For Hr = 22460 shear capacity comes from friction: Nbou * 2 * 1.1 * Pv * Frot
                // with Frot fixed at 0.3; Nbou = 2 and Pv = 10000 give 13200.
                this.Frot = 0.3;
                this.Tranchant = Microsoft.VisualBasic.Conversion.Int(((((this.Nbou * 2) * 1.1) * this.Pv) * this.Frot));
                this.Qdo = ((((("Tranchant capable = " + Conversions.ToString(this.Tranchant)) + " kg pour ") + Conversions.ToString(this.Tboul)) + " demandé, F.=") + Conversions.ToString(this.Frot));
                this.graph.DrawString(this.Qdo, this.FontTab, this.EcriTab1, this.ipx, this.ipy);
                if ((this.Imprime == 1))
                {
                    this.LigneS1++;
                    this.LigneS[(int)Math.Round(this.LigneS1), 1] = Conversions.ToString(14);
                    this.LigneS[(int)Math.Round(this.LigneS1), 2] = Conversions.ToString(1);
                    this.LigneS[(int)Math.Round(this.LigneS1), 3] = this.Qdo;
                    this.LigneS[(int)Math.Round(this.LigneS1), 4] = Conversions.ToString(0);
                    this.LigneS[(int)Math.Round(this.LigneS1), 5] = Conversions.ToString(this.ipx);
                    this.LigneS[(int)Math.Round(this.LigneS1), 6] = Conversions.ToString(this.ipy);
                }
                this.ipy = (this.ipy + this.Hc);
            }
            // Q2 is the compression stress Ncapajuste / Acb, truncated before the comparison, so
            // 24.9 against Fy = 24 becomes 24 and does not exceed Fy.
            this.Q2 = Microsoft.VisualBasic.Conversion.Int((this.Ncapajuste / this.Acb));
            if ((this.Q2 > this.Fy))
            {
                // Extra area needed to bring the stress down to Fy: Acb * Q2 / Fy - Acb; Acb =
                // 1000, Q2 = 30, Fy = 24 give 1250 - 1000 = 250 mm2.
                this.Acb1 = Microsoft.VisualBasic.Conversion.Int(((this.Acb * this.Q2) / this.Fy - this.Acb));
                this.Qdo = (((((("Compression haut clé = " + Conversions.ToString(Microsoft.VisualBasic.Conversion.Int(this.Ncapajuste))) + " kg > ") + Conversions.ToString(Microsoft.VisualBasic.Conversion.Int((this.Fy * this.Acb)))) + " ---> +") + Conversions.ToString(this.Acb1)) + "mm2");
            }
            else
            {
                this.Qdo = (((("Compression haut clé = " + Conversions.ToString(Microsoft.VisualBasic.Conversion.Int(this.Ncapajuste))) + " kg < ") + Conversions.ToString(Microsoft.VisualBasic.Conversion.Int((this.Fy * this.Acb)))) + " kg");
            }
            this.graph.DrawString(this.Qdo, this.FontTab, this.EcriTab1, this.ipx, this.ipy);
            if ((this.Imprime == 1))
            {
                this.LigneS1++;
                this.LigneS[(int)Math.Round(this.LigneS1), 1] = Conversions.ToString(14);
                this.LigneS[(int)Math.Round(this.LigneS1), 2] = Conversions.ToString(1);
                this.LigneS[(int)Math.Round(this.LigneS1), 3] = this.Qdo;
                this.LigneS[(int)Math.Round(this.LigneS1), 4] = Conversions.ToString(0);
                this.LigneS[(int)Math.Round(this.LigneS1), 5] = Conversions.ToString(this.ipx);
                this.LigneS[(int)Math.Round(this.LigneS1), 6] = Conversions.ToString(this.ipy);
            }
        }
        /// <summary>
        /// Draws the bolt check for a member in tension or compression, starting one column right
        /// of x1p and at y1p + Hc1. The verdict lines use EcriTab2. AsBoulon and GeneralBoulon are
        /// called before the resistances are formed.
        /// </summary>
        private void CalculCV()
        {
            this.ipx = (this.x1p + this.Lc);
            this.ipy = (this.y1p + this.Hc1);
            // Finds the first Mef row whose columns 1 and 2 equal NbTab and NTab, searching B1i *
            // 2 * C2i rows; if none match, j ends one past that limit.
            for (this.j = 1; (this.j <= (this.B1i * 2 * this.C2i)); this.j++)
            {
                if (((this.Mef[this.j, 1] == this.NbTab) & (this.Mef[this.j, 2] == this.NTab)))
                {
                    break;
                }
            }
            this.NboulE3 = 0;
            // Scans the C2i rows from j onward and keeps the column 4 value of largest magnitude;
            // a tie keeps the earlier row because the test is strict. For example -1200, 800, 950
            // give -1200, which becomes 1200 below.
            for (this.jj = 1; (this.jj <= this.C2i); this.jj++)
            {
                if ((Math.Abs(this.NboulE3) < Math.Abs(this.Mef[((this.j - 1) 
                                + this.jj), 4])))
                {
                    this.NboulE3 = this.Mef[((this.j - 1) 
                                + this.jj), 4];
                }
            }
            this.NboulE3 = Microsoft.VisualBasic.Conversion.Int(Math.Abs(this.NboulE3));
            this.AsBoulon();
            this.GeneralBoulon();
            // Shear resistance of one bolt, C0506 * Fub * AsE3 / 1.25 per shear plane, times
            // NplanE3, truncated; C0506 = 0.6, Fub = 80, AsE3 = 245 and one plane give 11760 /
            // 1.25 = 9408.
            this.FvE3 = Microsoft.VisualBasic.Conversion.Int((((this.C0506 * this.Fub) 
                            * this.AsE3 / 1.25) * this.NplanE3));
            // The bearing resistance is 90*Dbou*EminiE3/1.25. For example, Dbou=20 and
            // EminiE3=10 give 14400.
            this.FbE3 = Microsoft.VisualBasic.Conversion.Int(((90 * this.Dbou) * this.EminiE3 / 1.25));
            // Force per bolt, truncated; NboulE3 = 1200 and NbouE3 = 4 give 300.
            this.F1E3 = Microsoft.VisualBasic.Conversion.Int((this.NboulE3 / this.NbouE3));
            this.Qdo = ("Assemblage en traction ou compression, " + Conversions.ToString(this.NplanE3) + " plan cisaillé");
            this.graph.DrawString(this.Qdo, this.FontTab, this.EcriTab1, this.ipx, this.ipy);
            if ((this.Imprime == 1))
            {
                this.LigneS1++;
                this.LigneS[(int)Math.Round(this.LigneS1), 1] = Conversions.ToString(14);
                this.LigneS[(int)Math.Round(this.LigneS1), 2] = Conversions.ToString(1);
                this.LigneS[(int)Math.Round(this.LigneS1), 3] = this.Qdo;
                this.LigneS[(int)Math.Round(this.LigneS1), 4] = Conversions.ToString(0);
                this.LigneS[(int)Math.Round(this.LigneS1), 5] = Conversions.ToString(this.ipx);
                this.LigneS[(int)Math.Round(this.LigneS1), 6] = Conversions.ToString(this.ipy);
            }
            this.ipy = (this.ipy + this.Hc);
            this.Qdo = "Selon EUROCODE 3 :";
            this.graph.DrawString(this.Qdo, this.FontTab, this.EcriTab1, this.ipx, this.ipy);
            if ((this.Imprime == 1))
            {
                this.LigneS1++;
                this.LigneS[(int)Math.Round(this.LigneS1), 1] = Conversions.ToString(14);
                this.LigneS[(int)Math.Round(this.LigneS1), 2] = Conversions.ToString(1);
                this.LigneS[(int)Math.Round(this.LigneS1), 3] = this.Qdo;
                this.LigneS[(int)Math.Round(this.LigneS1), 4] = Conversions.ToString(0);
                this.LigneS[(int)Math.Round(this.LigneS1), 5] = Conversions.ToString(this.ipx);
                this.LigneS[(int)Math.Round(this.LigneS1), 6] = Conversions.ToString(this.ipy);
            }
            this.ipy = (this.ipy + this.Hc);
            this.Qdo = ((((Conversions.ToString(this.NbouE3) + " boulons diam. ") + Conversions.ToString(this.Dbou)) + " classe ") + Conversions.ToString(this.Clbou));
            this.graph.DrawString(this.Qdo, this.FontTab, this.EcriTab2, this.ipx, this.ipy);
            if ((this.Imprime == 1))
            {
                this.LigneS1++;
                this.LigneS[(int)Math.Round(this.LigneS1), 1] = Conversions.ToString(14);
                this.LigneS[(int)Math.Round(this.LigneS1), 2] = Conversions.ToString(2);
                this.LigneS[(int)Math.Round(this.LigneS1), 3] = this.Qdo;
                this.LigneS[(int)Math.Round(this.LigneS1), 4] = Conversions.ToString(0);
                this.LigneS[(int)Math.Round(this.LigneS1), 5] = Conversions.ToString(this.ipx);
                this.LigneS[(int)Math.Round(this.LigneS1), 6] = Conversions.ToString(this.ipy);
            }
            this.ipy = (this.ipy + this.Hc);
            this.FvtotE3 = (this.FvE3 * this.NbouE3);
            // The group passes only when total resistance strictly exceeds the required force;
            // equality prints NE CONVIENT PAS.
            if ((this.FvtotE3 > this.NboulE3))
            {
                this.Qdo = (((((((Conversions.ToString(this.FvE3) + " kg x ") + Conversions.ToString(this.NbouE3)) + " = ") + Conversions.ToString(this.FvtotE3)) + " kg  >  ") + Conversions.ToString(this.NboulE3)) + " nécessaire, CONVIENT ! ");
            }
            else
            {
                this.Qdo = (((((((Conversions.ToString(this.FvE3) + " kg x ") + Conversions.ToString(this.NbouE3)) + " = ") + Conversions.ToString(this.FvtotE3)) + " kg  <  ") + Conversions.ToString(this.NboulE3)) + " nécessaire, NE CONVIENT PAS ! ");
            }
            this.graph.DrawString(this.Qdo, this.FontTab, this.EcriTab2, this.ipx, this.ipy);
            if ((this.Imprime == 1))
            {
                this.LigneS1++;
                this.LigneS[(int)Math.Round(this.LigneS1), 1] = Conversions.ToString(14);
                this.LigneS[(int)Math.Round(this.LigneS1), 2] = Conversions.ToString(2);
                this.LigneS[(int)Math.Round(this.LigneS1), 3] = this.Qdo;
                this.LigneS[(int)Math.Round(this.LigneS1), 4] = Conversions.ToString(0);
                this.LigneS[(int)Math.Round(this.LigneS1), 5] = Conversions.ToString(this.ipx);
                this.LigneS[(int)Math.Round(this.LigneS1), 6] = Conversions.ToString(this.ipy);
            }
            this.ipy = (this.ipy + this.Hc);
            // Bearing passes only when F1E3 is strictly below FbE3; equal values print NE CONVIENT
            // PAS, though the text then shows the ">" sign.
            if ((this.F1E3 < this.FbE3))
            {
                this.Qdo = (((((("E=" + Conversions.ToString(this.EminiE3)) + " PRESSION DIAMETRALE F1=") + Conversions.ToString(this.F1E3)) + " kg < FB=") + Conversions.ToString(this.FbE3)) + " , CONVIENT !");
            }
            else
            {
                this.Qdo = (((((("E=" + Conversions.ToString(this.EminiE3)) + " PRESSION DIAMETRALE F1=") + Conversions.ToString(this.F1E3)) + " kg > FB=") + Conversions.ToString(this.FbE3)) + " , NE CONVIENT PAS !");
            }
            this.graph.DrawString(this.Qdo, this.FontTab, this.EcriTab2, this.ipx, this.ipy);
            if ((this.Imprime == 1))
            {
                this.LigneS1++;
                this.LigneS[(int)Math.Round(this.LigneS1), 1] = Conversions.ToString(14);
                this.LigneS[(int)Math.Round(this.LigneS1), 2] = Conversions.ToString(2);
                this.LigneS[(int)Math.Round(this.LigneS1), 3] = this.Qdo;
                this.LigneS[(int)Math.Round(this.LigneS1), 4] = Conversions.ToString(0);
                this.LigneS[(int)Math.Round(this.LigneS1), 5] = Conversions.ToString(this.ipx);
                this.LigneS[(int)Math.Round(this.LigneS1), 6] = Conversions.ToString(this.ipy);
            }
        }
    }
}
