using System;
using System.Windows.Forms;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
using System.Windows.Forms.VisualStyles;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
    public partial class Form1 : System.Windows.Forms.Form
    {
        // NF EN 1991-1-4

        private int i;
        /// <summary>
        /// Dimension that eB2Hpig is compared with when choosing the A, B and C values: MacroV[3]
        /// by default, MacroV[2] in the swapped cases.
        /// </summary>
        private double bEC;

        /// <summary>
        /// Ratio of MacroV[5] to MacroV[3], or to MacroV[2] in the swapped cases; it is computed
        /// just before Cpe10DetE is called.
        /// </summary>
        private double HsurD;

        /// <summary>
        /// Building-type string matched by binary, case-sensitive CompareString in every branch, so
        /// a value that differs in case or accents matches none of the typed branches and only gets
        /// the D/E and A/B/C block.
        /// </summary>
        private string TypeBatV;

        /// <summary>
        /// Cpe10 results per zone letter; the helper routines called below leave values here and
        /// MacroV20a36 copies them into slots 20–36, usually with the 1 and 2 suffixes in adjacent
        /// slots, e.g. F1 to 25 and F2 to 26.
        /// </summary>
        private double Cpe10D, Cpe10E, Cpe10F1, Cpe10G1, Cpe10H1, Cpe10I1, Cpe10J1, Cpe10F2, Cpe10G2, Cpe10H2, Cpe10I2, Cpe10J2, Cpe10A, Cpe10B, Cpe10C;
        /// <summary>
        /// Matching Cpe1 values, copied 30 slots higher (50–66); eB2Hpig is the smaller of twice
        /// MacroV[5] and one plan dimension.
        /// </summary>
        private double eB2Hpig, Cpe1D, Cpe1E, Cpe1A, Cpe1B, Cpe1C, Cpe1F1, Cpe1F2, Cpe1G1, Cpe1G2, Cpe1H1, Cpe1H2, Cpe1I1, Cpe1I2, Cpe1J1, Cpe1J2;
        /// <summary>
        /// Copy of Ag, already in degrees, taken just before UnVersFGHI in the 1 VERSANT, selector
        /// 3 case.
        /// </summary>
        private double AgVG;

        /// <summary>
        /// Case selector compared with 1, 2 and 3; for 1 VERSANT the value 3, and for 2 VERSANTS
        /// the value 2, swap the roles of MacroV[2] and MacroV[3].
        /// </summary>
        private double VentLgpPig;



        /// <summary>
        /// Expects Ag in radians: every typed branch converts it in place to degrees rounded to one
        /// decimal, so Ag stays in degrees afterwards and a second call without resetting it would
        /// convert it again.
        /// </summary>
        private void MacroV20a36()
        {
            // Value 10 marks a slot with no coefficient; the summary loop at the end skips it, so
            // any slot a branch does not write stays out of Qdo.
            i = 20;
            do
            {
                MacroV[i] = 10d;
                i = i + 1;
            }
            while (i <= 36);

            // Same reset for the Cpe1 slots 50–66, which mirror 20–36 one for one.
            i = 50;
            do
            {
                MacroV[i] = 10d;
                i = i + 1;
            }
            while (i <= 66);


            // CALCUL DES COEFS Cpe10

            if ((Operators.CompareString(TypeBatV, "1 VERSANT isolé", false) == 0) | (Operators.CompareString(TypeBatV, "2 VERSANTS isolés", false) == 0))
            {
            }
            else
            {

                // Not reached for the two isolated types, whose tables below set slots 20–24
                // directly. Example: MacroV[5]=6 and MacroV[3]=12 give HsurD=0.5.
                HsurD = MacroV[5] / MacroV[3];

                if (Operators.CompareString(TypeBatV, "1 VERSANT", false) == 0)
                {
                    // In this swapped case the divisor becomes MacroV[2].
                    if (VentLgpPig == 3d) 
                        HsurD = MacroV[5] / MacroV[2];
                }
                if (Operators.CompareString(TypeBatV, "2 VERSANTS", false) == 0)
                {
                    if (VentLgpPig == 2d) 
                        HsurD = MacroV[5] / MacroV[2];
                }

                // HsurD is computed before this call, and Cpe10D, Cpe10E, Cpe1D and Cpe1E are read
                // right after it.
                Cpe10DetE();

                MacroV[23] = Cpe10D;
                // E is stored negated, so slot 24 holds minus Cpe10E; slot 54 likewise holds minus
                // Cpe1E.
                MacroV[24] = -Cpe10E;

                MacroV[53] = Cpe1D;
                MacroV[54] = -Cpe1E;


                // Calcul des coefficients pour b et c

                Cpe10A = 10d;
                // All six start at the marker 10, so whichever of B and C the size test below does
                // not set stays out of the summary.
                Cpe10B = 10d;
                Cpe10C = 10d;

                Cpe1A = 10d;
                Cpe1B = 10d;
                Cpe1C = 10d;

                // By default e is the smaller of twice MacroV[5] and MacroV[2], and it is compared
                // with bEC = MacroV[3].
                eB2Hpig = System.Math.Min(MacroV[5] * 2d, MacroV[2]);
                bEC = MacroV[3];

                if (Operators.CompareString(TypeBatV, "1 VERSANT", false) == 0)
                {
                    if (VentLgpPig == 3d)
                    {
                        // Swapped case: e takes MacroV[3] as its cap and bEC becomes MacroV[2].
                        eB2Hpig = System.Math.Min(MacroV[5] * 2d, MacroV[3]);
                        bEC = MacroV[2];
                    }
                }
                if (Operators.CompareString(TypeBatV, "2 VERSANTS", false) == 0)
                {
                    if (VentLgpPig == 2d)
                    {
                        eB2Hpig = System.Math.Min(MacroV[5] * 2d, MacroV[3]);
                        bEC = MacroV[2];
                    }
                }

                // There are three outcomes: e < bEC sets A, B and C; e >= 5·bEC sets only A;
                // anything between sets A and B and leaves C at 10. Example: MacroV[5]=6,
                // MacroV[2]=20 and MacroV[3]=10 give e=min(12,20)=12, which is neither below 10
                // nor at least 50, so A=-1.2 and B=-0.8 while C stays 10.
                if (eB2Hpig < bEC)
                {
                    Cpe10A = -1.2d;
                    Cpe10B = -0.8d;
                    Cpe10C = -0.5d;

                    Cpe1A = -1.4d;
                    Cpe1B = -1.1d;
                    Cpe1C = -0.5d;
                }
                else
                {
                    if (eB2Hpig >= (bEC * 5))
                    {
                        Cpe10A = -1.2d;
                        Cpe1A = -1.4d;
                    }
                    else
                    {
                        Cpe10A = -1.2d;
                        Cpe10B = -0.8d;

                        Cpe1A = -1.4d;
                        Cpe1B = -1.1d;
                    }
                }

                // Slots 20–22 and 50–52 receive A, B and C in that order, including any marker 10
                // left by the test.
                MacroV[20] = Cpe10A;
                MacroV[21] = Cpe10B;
                MacroV[22] = Cpe10C;

                MacroV[50] = Cpe1A;
                MacroV[51] = Cpe1B;
                MacroV[52] = Cpe1C;
            }


            // CALCUL DES COEFS Cpe10 - 1 Versant - Pente en degré

            if (Operators.CompareString(TypeBatV, "1 VERSANT", false) == 0)
            {
                // Radians to degrees, rounded to one decimal and made positive, so the slope sign
                // is dropped for this type; e.g. -0.2 rad becomes -11.459, then -11.5, then 11.5.
                Ag = System.Math.Abs(System.Math.Round(Ag * 180 / System.Math.PI, 1));

                if (VentLgpPig == 1d | VentLgpPig == 2d)
                {
                    // F1, G1 and H1 start at 0 and F2, G2 and H2 at the marker 10 before SR2_FaH
                    // or SR1_FaH runs. Whatever these fields hold afterwards goes to slots 25, 26
                    // and 29–32 and their Cpe1 twins, while slots 27, 28 and 33–36 keep 10.
                    Cpe10F1 = 0d;
                    Cpe10G1 = 0d;
                    Cpe10H1 = 0d;
                    Cpe10F2 = 10d;
                    Cpe10G2 = 10d;
                    Cpe10H2 = 10d;

                    Cpe1F1 = 0d;
                    Cpe1G1 = 0d;
                    Cpe1H1 = 0d;
                    Cpe1F2 = 10d;
                    Cpe1G2 = 10d;
                    Cpe1H2 = 10d;

                    if (VentLgpPig == 1d) 
                        SR2_FaH();

                    if (VentLgpPig == 2d) 
                        SR1_FaH();

                    MacroV[25] = Cpe10F1;
                    MacroV[26] = Cpe10F2;
                    MacroV[29] = Cpe10G1;
                    MacroV[30] = Cpe10G2;
                    MacroV[31] = Cpe10H1;
                    MacroV[32] = Cpe10H2;

                    MacroV[55] = Cpe1F1;
                    MacroV[56] = Cpe1F2;
                    MacroV[59] = Cpe1G1;
                    MacroV[60] = Cpe1G2;
                    MacroV[61] = Cpe1H1;
                    MacroV[62] = Cpe1H2;
                }
                if (VentLgpPig == 3d)
                {
                    // Selector 3 path: UnVersFGHI runs with AgVG holding the angle in degrees.
                    AgVG = Ag;

                    UnVersFGHI();

                    MacroV[25] = Cpe10F1;
                    // Here F2 goes to slot 27 rather than 26, and I1 goes to 33; slots 26, 28, 30,
                    // 32 and 34–36 keep 10.
                    MacroV[27] = Cpe10F2;
                    MacroV[29] = Cpe10G1;
                    MacroV[31] = Cpe10H1;
                    MacroV[33] = Cpe10I1;

                    MacroV[55] = Cpe1F1;
                    MacroV[57] = Cpe1F2;
                    MacroV[59] = Cpe1G1;
                    MacroV[61] = Cpe1H1;
                    MacroV[63] = Cpe1I1;
                }
            }


            // CALCUL DES COEFS Cpe10 - 1 Versant isolé - Pentes en degré

            if (Operators.CompareString(TypeBatV, "1 VERSANT isolé", false) == 0)
            {
                // Same degree conversion as for 1 VERSANT, done in two steps; because of Abs, one
                // of the bands below always matches a real angle. Example: 0.2 rad is 11.459°,
                // rounded to 11.5, which picks the 10–15 band.
                Ag = System.Math.Round(Ag * 180 / System.Math.PI, 1);
                Ag = System.Math.Abs(Ag);

                // Bands are half-open [low, high) in 5° steps up to 30°, and every angle at or
                // above 30° goes to the last one. Each band writes slots 20–22, 24–26 and 28–30;
                // slots 23, 27 and 31–36 and all Cpe1 slots 50–66 keep 10 for this type.
                if (Ag >= 0d & Ag < 5d)
                {
                    MacroV[20] = 0.5d;
                    MacroV[21] = 1.8d;
                    MacroV[22] = 1.1d;

                    MacroV[24] = -0.6d;

                    MacroV[25] = -1.3d;
                    MacroV[26] = -1.4d;

                    MacroV[28] = -1.5d;
                    MacroV[29] = -1.8d;
                    MacroV[30] = -2.2d;
                }

                if (Ag >= 5d & Ag < 10d)
                {
                    MacroV[20] = 0.8d;
                    MacroV[21] = 2.1d;
                    MacroV[22] = 1.3d;

                    MacroV[24] = -1.1d;

                    MacroV[25] = -1.7d;
                    MacroV[26] = -1.8d;

                    MacroV[28] = -1.6d;
                    MacroV[29] = -2.2d;
                    MacroV[30] = -2.5d;
                }

                if (Ag >= 10d & Ag < 15d)
                {
                    MacroV[20] = 1.2d;
                    MacroV[21] = 2.4d;
                    MacroV[22] = 1.6d;

                    MacroV[24] = -1.5d;

                    MacroV[25] = -2.0d;
                    MacroV[26] = -2.1d;

                    MacroV[28] = -2.1d;
                    MacroV[29] = -2.6d;
                    MacroV[30] = -2.7d;
                }

                if (Ag >= 15d & Ag < 20d)
                {
                    MacroV[20] = 1.4d;
                    MacroV[21] = 2.7d;
                    MacroV[22] = 1.8d;

                    MacroV[24] = -1.8d;

                    MacroV[25] = -2.4d;
                    MacroV[26] = -2.5d;

                    MacroV[28] = -1.6d;
                    MacroV[29] = -2.9d;
                    MacroV[30] = -3.0d;
                }

                if (Ag >= 20d & Ag < 25d)
                {
                    MacroV[20] = 1.7d;
                    MacroV[21] = 2.9d;
                    MacroV[22] = 2.1d;

                    MacroV[24] = -2.2d;

                    MacroV[25] = -2.8d;
                    MacroV[26] = -2.9d;

                    MacroV[28] = -1.6d;
                    MacroV[29] = -2.9d;
                    MacroV[30] = -3.0d;
                }

                if (Ag >= 25d & Ag < 30d)
                {
                    MacroV[20] = 2.0d;
                    MacroV[21] = 3.1d;
                    MacroV[22] = 2.3d;

                    MacroV[24] = -2.6d;

                    MacroV[25] = -3.2d;
                    MacroV[26] = -3.2d;

                    MacroV[28] = -1.5d;
                    MacroV[29] = -2.5d;
                    MacroV[30] = -2.8d;
                }

                if (Ag >= 30d)
                {
                    MacroV[20] = 2.2d;
                    MacroV[21] = 3.2d;
                    MacroV[22] = 2.4d;

                    MacroV[24] = -3.0d;

                    MacroV[25] = -3.8d;
                    MacroV[26] = -3.6d;

                    MacroV[28] = -1.5d;
                    MacroV[29] = -2.2d;
                    MacroV[30] = -2.7d;
                }
            }


            // CALCUL DES COEFS Cpe10 - 2 Versants - Pentes en degré

            if (Operators.CompareString(TypeBatV, "2 VERSANTS", false) == 0)
            {
                // The sign of the angle is kept here (no Abs), and the helper routines run after
                // Ag is already in degrees.
                Ag = System.Math.Round(Ag * 180 / System.Math.PI, 1);

                if (VentLgpPig == 1d)
                {
                    // Selector 1 runs DeuxVersFaH and then DeuxVersIaJ, and all ten F–J values go
                    // to slots 25–26 and 29–36, with twins at 55–56 and 59–66; slots 27 and 28
                    // keep 10.
                    DeuxVersFaH();
                    DeuxVersIaJ();
                    MacroV[25] = Cpe10F1;
                    MacroV[26] = Cpe10F2;
                    MacroV[29] = Cpe10G1;
                    MacroV[30] = Cpe10G2;
                    MacroV[31] = Cpe10H1;
                    MacroV[32] = Cpe10H2;
                    MacroV[33] = Cpe10I1;
                    MacroV[34] = Cpe10I2;
                    MacroV[35] = Cpe10J1;
                    MacroV[36] = Cpe10J2;

                    MacroV[55] = Cpe1F1;
                    MacroV[56] = Cpe1F2;
                    MacroV[59] = Cpe1G1;
                    MacroV[60] = Cpe1G2;
                    MacroV[61] = Cpe1H1;
                    MacroV[62] = Cpe1H2;
                    MacroV[63] = Cpe1I1;
                    MacroV[64] = Cpe1I2;
                    MacroV[65] = Cpe1J1;
                    MacroV[66] = Cpe1J2;
                }
                if (VentLgpPig == 2d)
                {
                    // Selector 2 takes only F1, G1, H1 and I1 from DeuxVersFaI_90, into slots 25,
                    // 29, 31 and 33 and their twins.
                    DeuxVersFaI_90();
                    MacroV[25] = Cpe10F1;
                    MacroV[29] = Cpe10G1;
                    MacroV[31] = Cpe10H1;
                    MacroV[33] = Cpe10I1;

                    MacroV[55] = Cpe1F1;
                    MacroV[59] = Cpe1G1;
                    MacroV[61] = Cpe1H1;
                    MacroV[63] = Cpe1I1;
                }
            }


            // CALCUL DES COEFS Cpe10 - 2 Versants Isolés - Pentes en degré

            if (Operators.CompareString(TypeBatV, "2 VERSANTS isolés", false) == 0)
            {
                // Signed angle in degrees. The bands below run from below -15° to 25° and above in
                // half-open 5° steps, so each real angle hits exactly one. Example: -0.1 rad is
                // -5.729°, rounded to -5.7, which lands in [-10, -5).
                Ag = System.Math.Round(Ag * 180 / System.Math.PI, 1);

                if (Ag < -15d)
                {
                    // Each band writes all of slots 20–31 from its table; slots 32–36 and all Cpe1
                    // slots 50–66 keep 10 for this type.
                    MacroV[20] = 0.8d;
                    MacroV[21] = 1.6d;
                    MacroV[22] = 0.6d;

                    MacroV[23] = 1.7d;
                    MacroV[24] = -0.9d;

                    MacroV[25] = -1.3d;
                    MacroV[26] = -1.6d;

                    MacroV[27] = -0.6d;
                    MacroV[28] = -1.5d;

                    MacroV[29] = -2.4d;
                    MacroV[30] = -2.4d;

                    MacroV[31] = -0.6d;
                }

                if (Ag >= -15d & Ag < -10d)
                {
                    MacroV[20] = 0.6d;
                    MacroV[21] = 1.5d;
                    MacroV[22] = 0.7d;

                    MacroV[23] = 1.4d;
                    MacroV[24] = -0.8d;

                    MacroV[25] = -1.3d;
                    MacroV[26] = -1.6d;

                    MacroV[27] = -0.6d;
                    MacroV[28] = -1.6d;

                    MacroV[29] = -2.7d;
                    MacroV[30] = -2.6d;

                    MacroV[31] = -0.6d;
                }

                if (Ag >= -10d & Ag < -5d)
                {
                    MacroV[20] = 0.6d;
                    MacroV[21] = 1.4d;
                    MacroV[22] = 0.8d;

                    MacroV[23] = 1.1d;
                    MacroV[24] = -0.8d;

                    MacroV[25] = -1.3d;
                    MacroV[26] = -1.5d;

                    MacroV[27] = -0.6d;
                    MacroV[28] = -1.6d;

                    MacroV[29] = -2.7d;
                    MacroV[30] = -2.6d;

                    MacroV[31] = -0.6d;
                }

                if (Ag >= -5d & Ag < 0d)
                {
                    MacroV[20] = 0.5d;
                    MacroV[21] = 1.5d;
                    MacroV[22] = 0.8d;

                    MacroV[23] = 0.8d;
                    MacroV[24] = -0.7d;

                    MacroV[25] = -1.3d;
                    MacroV[26] = -1.6d;

                    MacroV[27] = -0.6d;
                    MacroV[28] = -1.5d;

                    MacroV[29] = -2.4d;
                    MacroV[30] = -2.4d;

                    MacroV[31] = -0.6d;
                }

                if (Ag >= 0d & Ag < 5d)
                {
                    MacroV[20] = 0.6d;
                    MacroV[21] = 1.8d;
                    MacroV[22] = 1.3d;

                    MacroV[23] = 0.4d;
                    MacroV[24] = -0.6d;

                    MacroV[25] = -1.4d;
                    MacroV[26] = -1.4d;

                    MacroV[27] = -1.1d;
                    MacroV[28] = -1.3d;

                    MacroV[29] = -2.0d;
                    MacroV[30] = -1.8d;

                    MacroV[31] = -1.5d;
                }

                if (Ag >= 5d & Ag < 10d)
                {
                    MacroV[20] = 0.7d;
                    MacroV[21] = 1.8d;
                    MacroV[22] = 1.4d;

                    MacroV[23] = 0.4d;
                    MacroV[24] = -0.7d;

                    MacroV[25] = -1.5d;
                    MacroV[26] = -1.4d;

                    MacroV[27] = -1.4d;
                    MacroV[28] = -1.3d;

                    MacroV[29] = -2.0d;
                    MacroV[30] = -1.8d;

                    MacroV[31] = -1.8d;
                }

                if (Ag >= 10d & Ag < 15d)
                {
                    MacroV[20] = 0.9d;
                    MacroV[21] = 1.9d;
                    MacroV[22] = 1.4d;

                    MacroV[23] = 0.4d;
                    MacroV[24] = -0.9d;

                    MacroV[25] = -1.7d;
                    MacroV[26] = -1.4d;

                    MacroV[27] = -1.8d;
                    MacroV[28] = -1.3d;

                    MacroV[29] = -2.2d;
                    MacroV[30] = -1.6d;

                    MacroV[31] = -2.1d;
                }

                if (Ag >= 15d & Ag < 20d)
                {
                    MacroV[20] = 1.1d;
                    MacroV[21] = 1.9d;
                    MacroV[22] = 1.5d;

                    MacroV[23] = 0.4d;
                    MacroV[24] = -1.2d;

                    MacroV[25] = -1.8d;
                    MacroV[26] = -1.4d;

                    MacroV[27] = -2.0d;
                    MacroV[28] = -1.4d;

                    MacroV[29] = -2.2d;
                    MacroV[30] = -1.6d;

                    MacroV[31] = -2.1d;
                }

                if (Ag >= 20d & Ag < 25d)
                {
                    MacroV[20] = 1.2d;
                    MacroV[21] = 1.9d;
                    MacroV[22] = 1.6d;

                    MacroV[23] = 0.5d;
                    MacroV[24] = -1.4d;

                    MacroV[25] = -1.9d;
                    MacroV[26] = -1.4d;

                    MacroV[27] = -2.0d;
                    MacroV[28] = -1.4d;

                    MacroV[29] = -2.0d;
                    MacroV[30] = -1.5d;

                    MacroV[31] = -2.0d;
                }

                if (Ag >= 25d)
                {
                    MacroV[20] = 1.3d;
                    MacroV[21] = 1.9d;
                    MacroV[22] = 1.6d;

                    MacroV[23] = 0.7d;
                    MacroV[24] = -1.4d;

                    MacroV[25] = -1.9d;
                    MacroV[26] = -1.4d;

                    MacroV[27] = -2.0d;
                    MacroV[28] = -1.4d;

                    MacroV[29] = -1.8d;
                    MacroV[30] = -1.4d;

                    MacroV[31] = -2.0d;
                }
            }


            // CALCUL DES COEFS Cpe10 Terrasse

            if (Operators.CompareString(TypeBatV, "TERRASSE", false) == 0)
            {
                // q is the rise of MacroV[5] over MacroV[4], relative to MacroV[4]. Below 0.05,
                // negative q included, F and G keep the defaults set next.
                q = (MacroV[5] - MacroV[4]) / MacroV[4];
                Cpe10F1 = -1.6d;
                Cpe10G1 = -1.1d;

                Cpe1F1 = -2.2d;
                Cpe1G1 = -1.8d;

                if (q >= 0.05d & q <= 0.1d)
                {
                    // Linear interpolation between the values at q=0.05 and q=0.1, rounded to one
                    // decimal; at q=0.1 it reaches -1.2, the same value the q > 0.1 branch uses.
                    // Example: q=0.075 gives -1.4 + 0.2·0.025/0.05 = -1.3 for F and -2.0 + 0.1 =
                    // -1.9 for Cpe1F1.
                    Cpe10F1 = System.Math.Round((-1.4d) + (((-1.2d) - (-1.4d)) * (q - 0.05d) / 0.05d), 1);
                    Cpe10G1 = System.Math.Round((-0.9d) + (((-0.8d) - (-0.9d)) * (q - 0.05d) / 0.05d), 1);

                    Cpe1F1 = System.Math.Round((-2.0d) + (((-1.8d) - (-2.0d)) * (q - 0.05d) / 0.05d), 1);
                    Cpe1G1 = System.Math.Round((-1.6d) + (((-1.4d) - (-1.6d)) * (q - 0.05d) / 0.05d), 1);
                }

                if (q > 0.1d)
                {
                    Cpe10F1 = -1.2d;
                    Cpe10G1 = -0.8d;

                    Cpe1F1 = -1.8d;
                    Cpe1G1 = -1.4d;
                }

                Cpe10H1 = -0.7d;
                Cpe10I1 = 0.2d;
                Cpe10I2 = -0.2d;

                Cpe1H1 = -1.2d;
                Cpe1I1 = 0.2d;
                Cpe1I2 = -0.2d;

                // TERRASSE also went through the D/E and A/B/C block, so slots 20–24 already hold
                // A to E; F, G, H, I1 and I2 are added here at 25, 29, 31, 33 and 34 and their
                // twins.
                MacroV[25] = Cpe10F1;
                MacroV[29] = Cpe10G1;
                MacroV[31] = Cpe10H1;
                MacroV[33] = Cpe10I1;
                MacroV[34] = Cpe10I2;

                MacroV[55] = Cpe1F1;
                MacroV[59] = Cpe1G1;
                MacroV[61] = Cpe1H1;
                MacroV[63] = Cpe1I1;
                MacroV[64] = Cpe1I2;
            }

            // Qdo is rebuilt from scratch on each call.
            Qdo = "";

            // Only the two non-isolated pitched types report the angle, which by this point is in
            // degrees.
            if (Operators.CompareString(TypeBatV, "1 VERSANT", false) == 0 | Operators.CompareString(TypeBatV, "2 VERSANTS", false) == 0)
                Qdo = Qdo + "Angle versant= " + Conversions.ToString(Ag) + "° ";

            i = 20;
            do
            {
                // Only the Cpe10 slots 20–36 are listed, each as " index=value"; the Cpe1 slots
                // 50–66 are never added to Qdo.
                if (MacroV[i] != 10d)
                    Qdo = Qdo + " " + Conversions.ToString(i) + "=" + Conversions.ToString(MacroV[i]);
                i = i + 1;
            }
            while (i <= 36);
        }
    }
}
