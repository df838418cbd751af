/*
 * Fills the form's shared pressure-coefficient fields, the Cpe10… and Cpe1… families, from an
 * angle in Ag or the magnitude of AgVG, plus one case split on eB2Hpig against bEC. Each angle
 * routine works in half-open bands of 5 to 15, 15 to 30, 30 to 45, 45 to 60 and 60 to 75 degrees
 * and interpolates inside a band as start + step * (Ag - bandStart) / bandWidth, rounded to two
 * decimals. UnVersFaH and DeuxVersFaH reset the F, G and H fields and then hand off to SR1_FaH or
 * SR2_FaH, which write only what their band covers, so those two depend on that reset. No method
 * returns a value: every result is left in the fields.
 */
using System;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.VisualBasic;

namespace DravaVia
{
    public partial class Form1 : Form
    {

        /// <summary>
        /// Picks which of Cpe10A, Cpe10B and Cpe10C are non-zero by comparing eB2Hpig with bEC; all
        /// three are zeroed first so any left unset read 0.0. With bEC = 2: eB2Hpig = 1 sets all
        /// three, eB2Hpig = 10 (at least 5 * bEC) sets only A, and eB2Hpig = 4 sets A and B.
        /// </summary>
        private void ABC_90()
        {
            Cpe10A = 0.0;
            Cpe10B = 0.0;
            Cpe10C = 0.0;
            if (eB2Hpig < bEC)
            {
                Cpe10A = -1.2;
                Cpe10B = -0.8;
                Cpe10C = -0.5;
            }
            else if (eB2Hpig >= bEC * 5.0)
                Cpe10A = -1.2;
            else
            {
                Cpe10A = -1.2;
                Cpe10B = -0.8;
            }
        }

        private void DeuxVersFaI_90()
        {
            Cpe10F1 = 0.0;
            Cpe10G1 = 0.0;
            Cpe10H1 = 0.0;
            Cpe10I1 = 0.0;
            Cpe1F1 = 0.0;
            Cpe1G1 = 0.0;
            Cpe1H1 = 0.0;
            Cpe1I1 = 0.0;
            // Interaction.MsgBox is modal, so the calculation waits until the user presses OK; a
            // negative Ag in this range then matches no band and the fields stay zero.
            if (Ag <= -5.0 & Ag > -45.0)
                Interaction.MsgBox((object)"Angle de -5° à -45° à faire !", MsgBoxStyle.OkOnly, (object)"Dorvivel");
            if (Ag >= 5.0 & Ag < 15.0)
            {
                // Math.Round(value, 2) rounds to two decimals, using banker's rounding at exact
                // midpoints. At Ag = 10: -1.6 + 0.3 * 5 / 10 = -1.45; at the band's upper end the
                // line reaches -1.3, where the next band starts, so the value is continuous across
                // 15.
                Cpe10F1 = Math.Round(-1.6 + 0.3 * (Ag - 5.0) / 10.0, 2);
                Cpe10G1 = -1.3;
                Cpe10H1 = Math.Round(-0.7 + 0.1 * (Ag - 5.0) / 10.0, 2);
                Cpe10I1 = Math.Round(-0.6 + 0.1 * (Ag - 5.0) / 10.0, 2);
                Cpe1F1 = Math.Round(-2.2 + 0.2 * (Ag - 5.0) / 10.0, 2);
                Cpe1G1 = -2.0;
                Cpe1H1 = -1.2;
                Cpe1I1 = Math.Round(-0.6 + 0.1 * (Ag - 5.0) / 10.0, 2);
            }
            if (Ag >= 15.0 & Ag < 30.0)
            {
                Cpe10F1 = Math.Round(-1.3 + 0.2 * (Ag - 15.0) / 15.0, 2);
                Cpe10G1 = Math.Round(-1.3 + -0.1 * (Ag - 15.0) / 15.0, 2);
                Cpe10H1 = Math.Round(-0.6 + -0.2 * (Ag - 15.0) / 15.0, 2);
                Cpe10I1 = -0.5;
                Cpe1F1 = Math.Round(-2.0 + 0.5 * (Ag - 15.0) / 15.0, 2);
                Cpe1G1 = -2.0;
                Cpe1H1 = -1.2;
                Cpe1I1 = -0.5;
            }
            if (Ag >= 30.0 & Ag < 45.0)
            {
                Cpe10F1 = -1.1;
                Cpe10G1 = -1.4;
                // At Ag = 36: -0.8 + -0.1 * 6 / 15 = -0.84.
                Cpe10H1 = Math.Round(-0.8 + -0.1 * (Ag - 30.0) / 15.0, 2);
                Cpe10I1 = -0.5;
                Cpe1F1 = -1.5;
                Cpe1G1 = -2.0;
                Cpe1H1 = -1.2;
                Cpe1I1 = -0.5;
            }
            if (Ag >= 45.0 & Ag < 60.0)
            {
                Cpe10F1 = -1.1;
                // At Ag = 50: -1.4 + 0.2 * 5 / 15 = -1.3333, stored as -1.33.
                Cpe10G1 = Math.Round(-1.4 + 0.2 * (Ag - 45.0) / 15.0, 2);
                Cpe10H1 = Math.Round(-0.9 + 0.1 * (Ag - 45.0) / 15.0, 2);
                Cpe10I1 = -0.5;
                Cpe1F1 = -1.5;
                Cpe1G1 = -2.0;
                Cpe1H1 = Math.Round(-1.2 + 0.2 * (Ag - 45.0) / 15.0, 2);
                Cpe1I1 = -0.5;
            }
            if (Ag >= 60.0 & Ag < 75.0)
            {
                Cpe10F1 = -1.1;
                Cpe10G1 = -1.2;
                Cpe10H1 = -0.8;
                Cpe10I1 = -0.5;
                Cpe1F1 = -1.5;
                Cpe1G1 = -2.0;
                Cpe1H1 = -1.0;
                Cpe1I1 = -0.5;
            }
        }

        private void UnVersFaH()
        {
            // Both the Cpe10 and the Cpe1 fields are reset here, so a later Ag outside 5 to 75
            // leaves the reset values.
            Cpe10F1 = 0.0;
            Cpe10G1 = 0.0;
            Cpe10H1 = 0.0;
            Cpe1F1 = 0.0;
            Cpe1G1 = 0.0;
            Cpe1H1 = 0.0;
            // The "2" fields start at 10.0, not 0.0; SR2_FaH never writes them, so after that path
            // they still hold 10.0.
            Cpe10F2 = 10.0;
            Cpe10G2 = 10.0;
            Cpe10H2 = 10.0;
            Cpe1F2 = 10.0;
            Cpe1G2 = 10.0;
            Cpe1H2 = 10.0;
            // Taking the magnitude lets SR1_FaH and SR2_FaH test only positive bands, while the
            // sign stays in AgVG for the choice below.
            Ag = Math.Abs(AgVG);
            // CompareString with textCompare false does a binary, case-sensitive comparison and
            // returns 0 on a match; the non-short-circuit | evaluates all four comparisons.
            if (Operators.CompareString(Ccdo[Ncc], "VG.depr", false) == 0 | Operators.CompareString(Ccdo[Ncc], "VG.surp", false) == 0 | Operators.CompareString(Ccdo[Ncc], "VG2depr", false) == 0 | Operators.CompareString(Ccdo[Ncc], "VG2surp", false) == 0)
            {
                if (AgVG > 0.0)
                    SR1_FaH();
                if (AgVG < 0.0)
                    SR2_FaH();
            }
            if (Operators.CompareString(Ccdo[Ncc], "VD.depr", false) == 0 | Operators.CompareString(Ccdo[Ncc], "VD.surp", false) == 0 | Operators.CompareString(Ccdo[Ncc], "VD2depr", false) == 0 | Operators.CompareString(Ccdo[Ncc], "VD2surp", false) == 0)
            {
                if (AgVG > 0.0)
                    SR2_FaH();
                if (AgVG < 0.0)
                    SR1_FaH();
            }
        }

        /// <summary>
        /// Sets Ag from the magnitude of AgVG and writes the F1, F2, G1, H1 and I1 coefficients of
        /// both families for the band Ag falls in. Nothing is reset here: for Ag below 5 or from 75
        /// every field keeps what an earlier call left, and G2 and H2 are never written, so the
        /// fields hold defined values only if a caller reset them before.
        /// </summary>
        private void UnVersFGHI()
        {
            Ag = Math.Abs(AgVG);
            if (Ag >= 5.0 & Ag < 15.0)
            {
                // F1 and F2 both start at -2.1 at Ag = 5 and diverge, reaching -2.4 and -1.6 at
                // 15, the values the next band begins with.
                Cpe10F1 = Math.Round(-2.1 + -0.3 * (Ag - 5.0) / 10.0, 2);
                Cpe10F2 = Math.Round(-2.1 + 0.5 * (Ag - 5.0) / 10.0, 2);
                Cpe10G1 = Math.Round(-1.8 + -0.1 * (Ag - 5.0) / 10.0, 2);
                Cpe10H1 = Math.Round(-0.6 + -0.2 * (Ag - 5.0) / 10.0, 2);
                Cpe10I1 = Math.Round(-0.5 + -0.2 * (Ag - 5.0) / 10.0, 2);
                // At Ag = 12: -2.6 + -0.3 * 7 / 10 = -2.81.
                Cpe1F1 = Math.Round(-2.6 + -0.3 * (Ag - 5.0) / 10.0, 2);
                Cpe1F2 = -2.4;
                Cpe1G1 = Math.Round(-2.0 + -0.5 * (Ag - 5.0) / 10.0, 2);
                Cpe1H1 = -1.2;
                Cpe1I1 = Math.Round(-0.5 + -0.7 * (Ag - 5.0) / 10.0, 2);
            }
            if (Ag >= 15.0 & Ag < 30.0)
            {
                Cpe10F1 = Math.Round(-2.4 + 0.3 * (Ag - 15.0) / 15.0, 2);
                Cpe10F2 = Math.Round(-1.6 + 0.3 * (Ag - 15.0) / 15.0, 2);
                Cpe10G1 = Math.Round(-1.9 + 0.4 * (Ag - 15.0) / 15.0, 2);
                Cpe10H1 = Math.Round(-0.8 + -0.2 * (Ag - 15.0) / 15.0, 2);
                Cpe10I1 = Math.Round(-0.7 + -0.1 * (Ag - 15.0) / 15.0, 2);
                Cpe1F1 = -2.9;
                Cpe1F2 = Math.Round(-2.4 + 0.4 * (Ag - 15.0) / 15.0, 2);
                Cpe1G1 = Math.Round(-2.5 + 0.5 * (Ag - 15.0) / 15.0, 2);
                Cpe1H1 = Math.Round(-1.2 + -0.1 * (Ag - 15.0) / 15.0, 2);
                Cpe1I1 = -1.2;
            }
            if (Ag >= 30.0 & Ag < 45.0)
            {
                Cpe10F1 = Math.Round(-2.1 + 0.6 * (Ag - 30.0) / 15.0, 2);
                Cpe10F2 = -1.3;
                Cpe10G1 = Math.Round(-1.5 + 0.1 * (Ag - 30.0) / 15.0, 2);
                Cpe10H1 = -1.0;
                Cpe10I1 = Math.Round(-0.8 + -0.1 * (Ag - 30.0) / 15.0, 2);
                Cpe1F1 = Math.Round(-2.9 + 0.5 * (Ag - 30.0) / 15.0, 2);
                Cpe1F2 = -2.0;
                Cpe1G1 = -2.0;
                Cpe1H1 = -1.3;
                Cpe1I1 = -1.2;
            }
            if (Ag >= 45.0 & Ag < 60.0)
            {
                Cpe10F1 = Math.Round(-1.5 + 0.3 * (Ag - 45.0) / 15.0, 2);
                Cpe10F2 = Math.Round(-1.3 + 0.1 * (Ag - 45.0) / 15.0, 2);
                Cpe10G1 = Math.Round(-1.4 + 0.2 * (Ag - 45.0) / 15.0, 2);
                Cpe10H1 = -1.0;
                Cpe10I1 = Math.Round(-0.9 + 0.2 * (Ag - 45.0) / 15.0, 2);
                Cpe1F1 = Math.Round(-2.4 + 0.4 * (Ag - 45.0) / 15.0, 2);
                Cpe1F2 = -2.0;
                Cpe1G1 = -2.0;
                Cpe1H1 = -1.3;
                Cpe1I1 = -1.2;
            }
            if (Ag >= 60.0 & Ag < 75.0)
            {
                Cpe10F1 = -1.2;
                Cpe10F2 = -1.2;
                Cpe10G1 = -1.2;
                Cpe10H1 = -1.0;
                Cpe10I1 = Math.Round(-0.7 + 0.2 * (Ag - 60.0) / 15.0, 2);
                Cpe1F1 = -2.0;
                Cpe1F2 = -2.0;
                Cpe1G1 = -2.0;
                Cpe1H1 = -1.3;
                // At Ag = 70: -1.2 + 0.7 * 10 / 15 = -0.7333, stored as -0.73.
                Cpe1I1 = Math.Round(-1.2 + 0.7 * (Ag - 60.0) / 15.0, 2);
            }
        }

        /// <summary>
        /// Writes only the F1, G1 and H1 fields of both families from Ag, which arrives
        /// non-negative because UnVersFaH passes the magnitude of AgVG. The F2, G2 and H2 fields
        /// keep the values set before the call, and outside 5 to 75 nothing is written.
        /// </summary>
        private void SR2_FaH()
        {
            if (Ag >= 5.0 & Ag < 15.0)
            {
                Cpe10F1 = Math.Round(-2.3 + -0.2 * (Ag - 5.0) / 10.0, 2);
                Cpe10G1 = -1.3;
                Cpe10H1 = Math.Round(-0.8 + -0.1 * (Ag - 5.0) / 10.0, 2);
                Cpe1F1 = Math.Round(-2.5 + -0.3 * (Ag - 5.0) / 10.0, 2);
                Cpe1G1 = -2.0;
                Cpe1H1 = -1.2;
            }
            if (Ag >= 15.0 & Ag < 30.0)
            {
                // At Ag = 21: -2.5 + 1.4 * 6 / 15 = -1.94.
                Cpe10F1 = Math.Round(-2.5 + 1.4 * (Ag - 15.0) / 15.0, 2);
                Cpe10G1 = Math.Round(-1.3 + 0.5 * (Ag - 15.0) / 15.0, 2);
                Cpe10H1 = Math.Round(-0.9 + 0.1 * (Ag - 15.0) / 15.0, 2);
                Cpe1F1 = Math.Round(-2.8 + 0.5 * (Ag - 15.0) / 15.0, 2);
                Cpe1G1 = Math.Round(-2.0 + 0.5 * (Ag - 15.0) / 15.0, 2);
                Cpe1H1 = Math.Round(-1.2 + 0.4 * (Ag - 15.0) / 15.0, 2);
            }
            if (Ag >= 30.0 & Ag < 45.0)
            {
                // At Ag = 39: -1.1 + 0.5 * 9 / 15 = -0.8.
                Cpe10F1 = Math.Round(-1.1 + 0.5 * (Ag - 30.0) / 15.0, 2);
                Cpe10G1 = Math.Round(-0.8 + 0.3 * (Ag - 30.0) / 15.0, 2);
                Cpe10H1 = Math.Round(-0.8 + 0.1 * (Ag - 30.0) / 15.0, 2);
                Cpe1F1 = Math.Round(-2.3 + 1.0 * (Ag - 30.0) / 15.0, 2);
                Cpe1G1 = Math.Round(-1.5 + 1.0 * (Ag - 30.0) / 15.0, 2);
                Cpe1H1 = Math.Round(-0.8 + 0.1 * (Ag - 30.0) / 15.0, 2);
            }
            if (Ag >= 45.0 & Ag < 60.0)
            {
                Cpe10F1 = Math.Round(-0.6 + 0.1 * (Ag - 45.0) / 15.0, 2);
                Cpe10G1 = -0.5;
                Cpe10H1 = Math.Round(-0.7 + 0.2 * (Ag - 45.0) / 15.0, 2);
                Cpe1F1 = Math.Round(-1.3 + 0.3 * (Ag - 45.0) / 15.0, 2);
                Cpe1G1 = -0.5;
                Cpe1H1 = Math.Round(-0.7 + 0.2 * (Ag - 45.0) / 15.0, 2);
            }
            if (Ag >= 60.0 & Ag < 75.0)
            {
                Cpe10F1 = -0.5;
                Cpe10G1 = -0.5;
                Cpe10H1 = -0.5;
                Cpe1F1 = -1.0;
                Cpe1G1 = -0.5;
                Cpe1H1 = -0.5;
            }
        }

        /// <summary>
        /// Writes the "1" and "2" fields of both families for the band Ag is in, and is called
        /// after a reset by UnVersFaH and DeuxVersFaH. From 5 to 60 all twelve fields get a value;
        /// from 60 to 75 only the six "1" fields are written, and below 5 or from 75 nothing is.
        /// </summary>
        private void SR1_FaH()
        {
            if (Ag >= 5.0 & Ag < 15.0)
            {
                Cpe10F1 = Math.Round(-1.7 + 0.8 * (Ag - 5.0) / 10.0, 2);
                Cpe10G1 = Math.Round(-1.2 + 0.4 * (Ag - 5.0) / 10.0, 2);
                Cpe10H1 = Math.Round(-0.6 + 0.3 * (Ag - 5.0) / 10.0, 2);
                // G2 and H2 copy F2 in this band, so F2 must be assigned first; at Ag = 10, 0.2 *
                // 5 / 10 gives 0.1 for all three, and the Cpe1 lines below follow the same
                // pattern.
                Cpe10F2 = Math.Round(0.0 + 0.2 * (Ag - 5.0) / 10.0, 2);
                Cpe10G2 = Cpe10F2;
                Cpe10H2 = Cpe10F2;
                Cpe1F1 = Math.Round(-2.5 + 0.5 * (Ag - 5.0) / 10.0, 2);
                Cpe1G1 = Math.Round(-2.0 + 0.5 * (Ag - 5.0) / 10.0, 2);
                Cpe1H1 = Math.Round(-1.2 + 0.9 * (Ag - 5.0) / 10.0, 2);
                Cpe1F2 = Math.Round(0.0 + 0.2 * (Ag - 5.0) / 10.0, 2);
                Cpe1G2 = Cpe1F2;
                Cpe1H2 = Cpe1F2;
            }
            if (Ag >= 15.0 & Ag < 30.0)
            {
                Cpe10F1 = Math.Round(-0.9 + 0.4 * (Ag - 15.0) / 15.0, 2);
                Cpe10G1 = Math.Round(-0.8 + 0.3 * (Ag - 15.0) / 15.0, 2);
                Cpe10H1 = Math.Round(-0.3 + 0.1 * (Ag - 15.0) / 15.0, 2);
                Cpe10F2 = Math.Round(0.2 + 0.5 * (Ag - 15.0) / 15.0, 2);
                Cpe10G2 = Math.Round(0.2 + 0.5 * (Ag - 15.0) / 15.0, 2);
                Cpe10H2 = Math.Round(0.2 + 0.2 * (Ag - 15.0) / 15.0, 2);
                Cpe1F1 = Math.Round(-2.0 + 0.5 * (Ag - 15.0) / 15.0, 2);
                Cpe1G1 = -1.5;
                Cpe1H1 = Math.Round(-0.3 + 0.1 * (Ag - 15.0) / 15.0, 2);
                Cpe1F2 = Math.Round(0.2 + 0.5 * (Ag - 15.0) / 15.0, 2);
                Cpe1G2 = Math.Round(0.2 + 0.5 * (Ag - 15.0) / 15.0, 2);
                Cpe1H2 = Math.Round(0.2 + 0.2 * (Ag - 15.0) / 15.0, 2);
            }
            if (Ag >= 30.0 & Ag < 45.0)
            {
                Cpe10F1 = Math.Round(-0.5 + 0.5 * (Ag - 30.0) / 15.0, 2);
                Cpe10G1 = Math.Round(-0.5 + 0.5 * (Ag - 30.0) / 15.0, 2);
                Cpe10H1 = Math.Round(-0.2 + 0.2 * (Ag - 30.0) / 15.0, 2);
                Cpe10F2 = 0.7;
                Cpe10G2 = 0.7;
                Cpe10H2 = Math.Round(0.4 + 0.2 * (Ag - 30.0) / 15.0, 2);
                // At Ag = 40: -1.5 + 1.5 * 10 / 15 = -0.5; the line reaches 0 at 45, where the
                // next band starts from 0.
                Cpe1F1 = Math.Round(-1.5 + 1.5 * (Ag - 30.0) / 15.0, 2);
                Cpe1G1 = Math.Round(-1.5 + 1.5 * (Ag - 30.0) / 15.0, 2);
                Cpe1H1 = Math.Round(-0.2 + 0.2 * (Ag - 30.0) / 15.0, 2);
                Cpe1F2 = 0.7;
                Cpe1G2 = 0.7;
                Cpe1H2 = Math.Round(0.4 + 0.2 * (Ag - 30.0) / 15.0, 2);
            }
            if (Ag >= 45.0 & Ag < 60.0)
            {
                // From 45° the Cpe1 values copy the Cpe10 values, so the copy lines must follow
                // these assignments. F2 and G2 stay at 0.7, the value the previous band ends with.
                Cpe10F1 = Math.Round(0.0 + 0.7 * (Ag - 45.0) / 15.0, 2);
                Cpe10G1 = Math.Round(0.0 + 0.7 * (Ag - 45.0) / 15.0, 2);
                Cpe10H1 = Math.Round(0.0 + 0.7 * (Ag - 45.0) / 15.0, 2);
                Cpe10F2 = 0.7;
                Cpe10G2 = 0.7;
                // At Ag = 54: 0.6 + 0.1 * 9 / 15 = 0.66.
                Cpe10H2 = Math.Round(0.6 + 0.1 * (Ag - 45.0) / 15.0, 2);
                Cpe1F1 = Cpe10F1;
                Cpe1G1 = Cpe10G1;
                Cpe1H1 = Cpe10H1;
                Cpe1F2 = Cpe10F2;
                Cpe1G2 = Cpe10G2;
                Cpe1H2 = Cpe10H2;
            }
            if (Ag >= 60.0 & Ag < 75.0)
            {
                // G1, H1 and all three Cpe1 "1" fields copy this value, so it must be assigned
                // first; at Ag = 66, 0.7 + 0.1 * 6 / 15 = 0.74.
                Cpe10F1 = Math.Round(0.7 + 0.1 * (Ag - 60.0) / 15.0, 2);
                Cpe10G1 = Cpe10F1;
                Cpe10H1 = Cpe10F1;
                Cpe1F1 = Cpe10F1;
                Cpe1G1 = Cpe10G1;
                Cpe1H1 = Cpe10H1;
            }
        }

        /// <summary>
        /// Resets the F, G and H fields of both families, the "1" fields to 0.0 and the "2" fields
        /// to 10.0, then uses Ag as it stands. A negative Ag in (-45, -5] only shows the message
        /// box; any other Ag goes to SR1_FaH, which writes nothing below 5, so such angles,
        /// including -45 and below, leave the reset values.
        /// </summary>
        private void DeuxVersFaH()
        {
            Cpe10F1 = 0.0;
            Cpe10G1 = 0.0;
            Cpe10H1 = 0.0;
            Cpe10F2 = 10.0;
            Cpe10G2 = 10.0;
            Cpe10H2 = 10.0;
            Cpe1F1 = 0.0;
            Cpe1G1 = 0.0;
            Cpe1H1 = 0.0;
            Cpe1F2 = 10.0;
            Cpe1G2 = 10.0;
            Cpe1H2 = 10.0;
            if (Ag <= -5.0 & Ag > -45.0)
                Interaction.MsgBox((object)"Angle de -5° à -45° à faire !", MsgBoxStyle.OkOnly, (object)"Dorvivel");
            else
                SR1_FaH();
        }

        private void DeuxVersIaJ()
        {
            Cpe10I1 = 0.0;
            Cpe10J1 = 0.0;
            Cpe10I2 = 10.0;
            Cpe10J2 = 10.0;
            Cpe1I1 = 0.0;
            Cpe1J1 = 0.0;
            Cpe1I2 = 10.0;
            Cpe1J2 = 10.0;
            if (Ag <= -5.0 & Ag > -45.0)
                Interaction.MsgBox((object)"Angle de -5° à -45° à faire !", MsgBoxStyle.OkOnly, (object)"Dorvivel");
            if (Ag >= 5.0 & Ag < 15.0)
            {
                Cpe10I1 = Math.Round(-0.6 + 0.2 * (Ag - 5.0) / 10.0, 2);
                Cpe10J1 = Math.Round(-0.6 + -0.4 * (Ag - 5.0) / 10.0, 2);
                Cpe10I2 = Math.Round(0.2 + -0.2 * (Ag - 5.0) / 10.0, 2);
                Cpe10J2 = Math.Round(0.2 + -0.2 * (Ag - 5.0) / 10.0, 2);
                Cpe1I1 = Math.Round(-0.6 + 0.2 * (Ag - 5.0) / 10.0, 2);
                Cpe1J1 = Math.Round(-0.6 + -0.9 * (Ag - 5.0) / 10.0, 2);
                Cpe1I2 = Math.Round(0.2 + -0.2 * (Ag - 5.0) / 10.0, 2);
                Cpe1J2 = Math.Round(0.2 + -0.2 * (Ag - 5.0) / 10.0, 2);
            }
            if (Ag >= 15.0 & Ag < 30.0)
            {
                Cpe10I1 = -0.4;
                Cpe10J1 = Math.Round(-1.0 + 0.5 * (Ag - 15.0) / 15.0, 2);
                Cpe10I2 = 0.0;
                Cpe10J2 = 0.0;
                Cpe1I1 = -0.4;
                // At Ag = 20: -1.5 + 1.0 * 5 / 15 = -1.1667, stored as -1.17, while Cpe10J1 gives
                // -1.0 + 0.5 * 5 / 15 = -0.83.
                Cpe1J1 = Math.Round(-1.5 + 1.0 * (Ag - 15.0) / 15.0, 2);
                Cpe1I2 = 0.0;
                Cpe1J2 = 0.0;
            }
            if (Ag >= 30.0 & Ag < 45.0)
            {
                Cpe10I1 = Math.Round(-0.4 + 0.2 * (Ag - 30.0) / 15.0, 2);
                Cpe10J1 = Math.Round(-0.5 + 0.2 * (Ag - 30.0) / 15.0, 2);
                Cpe10I2 = 0.0;
                Cpe10J2 = 0.0;
                Cpe1I1 = Math.Round(-0.4 + 0.2 * (Ag - 30.0) / 15.0, 2);
                Cpe1J1 = Math.Round(-0.5 + 0.2 * (Ag - 30.0) / 15.0, 2);
                Cpe1I2 = 0.0;
                Cpe1J2 = 0.0;
            }
            if (Ag >= 45.0 & Ag < 60.0)
            {
                Cpe10I1 = -0.2;
                Cpe10J1 = -0.3;
                // At Ag = 51: 0.0 + -0.2 * 6 / 15 = -0.08.
                Cpe10I2 = Math.Round(0.0 + -0.2 * (Ag - 45.0) / 15.0, 2);
                Cpe10J2 = Math.Round(0.0 + -0.3 * (Ag - 45.0) / 15.0, 2);
                Cpe1I1 = -0.2;
                Cpe1J1 = -0.3;
                Cpe1I2 = Math.Round(0.0 + -0.2 * (Ag - 45.0) / 15.0, 2);
                Cpe1J2 = Math.Round(0.0 + -0.3 * (Ag - 45.0) / 15.0, 2);
            }
            // Only the "1" fields are written in this band, so I2 and J2 of both families keep the
            // 10.0 set at the top.
            if (Ag >= 60.0 & Ag < 75.0)
            {
                Cpe10I1 = -0.2;
                Cpe10J1 = -0.3;
                Cpe1I1 = -0.2;
                Cpe1J1 = -0.3;
            }
        }
    }
}
