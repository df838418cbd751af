/*
 * Sets up the wind-load side of the form, working entirely through shared form fields. GB119a121
 * rebuilds a bank of coefficient buttons and labels and picks a help image for the current
 * element, using its code in Ccdo[Ncc], the position Qlab and the roof shape TypVersantV. Vent,
 * Vent2 and Vent3 each fill the shared Nlab table with rows of a number, a heading and a ".cur"
 * file name, and set the row count Nlab1. CalcuChaVent turns a segment's geometry, its heights and
 * several coefficients into an integer load Qcha. None of these methods calls another here, so
 * callers must set the fields each one reads beforehand.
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
        /// Hides and re-enables the ten choice buttons (447–451 and 463–467) and clears the labels.
        /// It then shows and titles only the buttons that fit the element code, Qlab, TypVersantV
        /// and AgVG, using the Cpe10 fields, greys some of them out and sets AideDO before each
        /// Aide() call. Because every call starts from hidden buttons, nothing shown by an earlier
        /// element carries over.
        /// </summary>
        private void GB119a121()
        {
            // The double-to-decimal cast throws OverflowException if CpeQQ is NaN, infinite or
            // beyond decimal range, and it does so before any button is reset.
            Button444.Text = "Autre " + Conversions.ToString(CpeQQ);
            NumericUpDown105.Value = (decimal)CpeQQ;
            // All ten buttons are hidden here and re-enabled just below, so their visibility and
            // Enabled state come only from the branches that follow; without this, buttons from a
            // previous element would stay visible or greyed.
            Button447.Visible = false;
            Button448.Visible = false;
            Button449.Visible = false;
            Button450.Visible = false;
            Button451.Visible = false;
            Button463.Visible = false;
            Button464.Visible = false;
            Button465.Visible = false;
            Button466.Visible = false;
            Button467.Visible = false;
            Button447.Enabled = true;
            Button448.Enabled = true;
            Button449.Enabled = true;
            Button450.Enabled = true;
            Button451.Enabled = true;
            Button463.Enabled = true;
            Button464.Enabled = true;
            Button465.Enabled = true;
            Button466.Enabled = true;
            Button467.Enabled = true;
            // Labels left untouched by a branch stay empty, and Label295 (the "ou" separator)
            // stays hidden unless a branch shows it.
            Label296.Text = "";
            Label297.Text = "";
            Label298.Text = "";
            Label295.Visible = false;
            // The codes are compared exactly and case-sensitively, and `|` evaluates every
            // comparison. Ncc must be a valid index into Ccdo. Any code outside the VP, VG and VD
            // families leaves every button hidden, although the Qlab 5–7 step at the end still
            // runs.
            if (Operators.CompareString(Ccdo[Ncc], "VP.depr", false) == 0 | Operators.CompareString(Ccdo[Ncc], "VP.surp", false) == 0)
            {
                if (Qlab == 1 | Qlab == 2)
                {
                    // The three tests split eB2Hpig into disjoint ranges around bEC. With bEC = 4,
                    // a value of 3 shows A, B and C; 10 shows A and B; 20 shows only A, labelled
                    // "sur 4m".
                    if (eB2Hpig < bEC)
                    {
                        Button449.Visible = true;
                        Button449.Text = "A " + Conversions.ToString(Cpe10A);
                        Button450.Visible = true;
                        Button450.Text = "B " + Conversions.ToString(Cpe10B);
                        Button451.Visible = true;
                        Button451.Text = "C " + Conversions.ToString(Cpe10C);
                        Label296.Text = "A sur " + Conversions.ToString(Esur5) + " m";
                        // The middle band runs from Esur5 to five times Esur5, so Esur5 = 2 gives
                        // "B de 2 à 10 m".
                        Label297.Text = "B de " + Conversions.ToString(Esur5) + " à " + Conversions.ToString(Esur5 * 5.0) + " m";
                        Label298.Text = "C sur le reste";
                    }

                    if (eB2Hpig >= bEC & eB2Hpig < bEC * 5.0)
                    {
                        Button449.Visible = true;
                        Button449.Text = "A " + Conversions.ToString(Cpe10A);
                        Button450.Visible = true;
                        Button450.Text = "B " + Conversions.ToString(Cpe10B);
                        Label296.Text = "A sur " + Conversions.ToString(Esur5) + " m";
                        Label297.Text = "B sur le reste";
                    }

                    if (eB2Hpig >= bEC * 5.0)
                    {
                        Button449.Visible = true;
                        Button449.Text = "A " + Conversions.ToString(Cpe10A);
                        Label296.Text = "sur " + Conversions.ToString(bEC) + "m";
                    }

                    // Qlab 1 and 2 use the same help image whichever range matched above.
                    AideDO = "EIsical_2M_PIGNON.bmp";
                    Aide();
                }
                else if (Qlab == 3)
                {
                    // TypVersantV is a double compared for exact equality with 1.0, 1.1, 2.0 and
                    // 2.1. Any other value shows no buttons here, yet the three e/ labels below
                    // are still written.
                    if (TypVersantV == 1.0 | TypVersantV == 1.1)
                    {
                        Button447.Visible = true;
                        Button447.Text = "Fs " + Conversions.ToString(Cpe10F1);
                        Button448.Visible = true;
                        Button448.Text = "Fi " + Conversions.ToString(Cpe10F2);
                        Button449.Visible = true;
                        Button449.Text = "G " + Conversions.ToString(Cpe10G1);
                        Button450.Visible = true;
                        Button450.Text = "H " + Conversions.ToString(Cpe10H1);
                        Button451.Visible = true;
                        Button451.Text = "I " + Conversions.ToString(Cpe10I1);
                        AideDO = "EIsical_1V_PIGNON.bmp";
                        Aide();
                    }

                    if (TypVersantV == 2.0 | TypVersantV == 2.1)
                    {
                        Button448.Visible = true;
                        Button448.Text = "F " + Conversions.ToString(Cpe10F1);
                        Button449.Visible = true;
                        Button449.Text = "G " + Conversions.ToString(Cpe10G1);
                        Button450.Visible = true;
                        Button450.Text = "H " + Conversions.ToString(Cpe10H1);
                        Button451.Visible = true;
                        Button451.Text = "I " + Conversions.ToString(Cpe10I1);
                        if (AgVG < 5.0)
                        {
                            Button467.Visible = true;
                            Button467.Text = "I " + Conversions.ToString(Cpe10I2);
                            AideDO = "EIsical_T_PIGNON.bmp";
                            Aide();
                        }

                        if (AgVG >= 5.0)
                        {
                            AideDO = "EIsical_2V_PIGNON.bmp";
                            Aide();
                        }
                    }

                    // These three labels are written for every Qlab 3 case of the VP branch,
                    // whatever TypVersantV is.
                    Label296.Text = "e/4 = " + Conversions.ToString(Esur4);
                    Label297.Text = "e/10 = " + Conversions.ToString(Esur10);
                    Label298.Text = "e/2 = " + Conversions.ToString(Esur2);
                }

            }
            else if (Operators.CompareString(Ccdo[Ncc], "VG.depr", false) == 0 | Operators.CompareString(Ccdo[Ncc], "VG.surp", false) == 0 | Operators.CompareString(Ccdo[Ncc], "VG2depr", false) == 0 | Operators.CompareString(Ccdo[Ncc], "VG2surp", false) == 0)
            {
                // Qlab 1 and 2 do nothing for VG codes. For TypVersantV 1.0/1.1, Qlab 3 and 4
                // behave the same; they only diverge for 2.0/2.1 with AgVG of 5 or more.
                if (Qlab == 3 | Qlab == 4)
                {
                    if (TypVersantV == 1.0 | TypVersantV == 1.1)
                    {
                        // The help image depends on the sign of AgVG: strictly positive gives the
                        // "p" image, while zero or negative gives the "n" image.
                        if (AgVG > 0.0)
                        {
                            AideDO = "EIsical_1V_VG_FGHp.bmp";
                            Aide();
                        }
                        else
                        {
                            AideDO = "EIsical_1V_VG_FGHn.bmp";
                            Aide();
                        }

                        Label295.Visible = true;
                        Button447.Visible = true;
                        Button447.Text = "F " + Conversions.ToString(Cpe10F1);
                        Button448.Visible = true;
                        Button448.Text = "G " + Conversions.ToString(Cpe10G1);
                        Button449.Visible = true;
                        Button449.Text = "H " + Conversions.ToString(Cpe10H1);
                        Label295.Text = "ou";
                        Label295.Visible = true;
                        // Each alternative button appears only when its second value differs from
                        // exactly 10.0. For example, Cpe10F2 = -0.5 shows "ou -0.5" beside F,
                        // while 10.0 leaves Button463 hidden.
                        if (!(Cpe10F2 == 10.0))
                        {
                            Button463.Visible = true;
                            Button463.Text = "ou " + Conversions.ToString(Cpe10F2);
                        }

                        if (!(Cpe10G2 == 10.0))
                        {
                            Button464.Visible = true;
                            Button464.Text = "ou " + Conversions.ToString(Cpe10G2);
                        }

                        if (!(Cpe10H2 == 10.0))
                        {
                            Button465.Visible = true;
                            Button465.Text = "ou " + Conversions.ToString(Cpe10H2);
                        }

                        Label296.Text = "e/4 = " + Conversions.ToString(Esur4);
                        Label297.Text = "e/10 = " + Conversions.ToString(Esur10);
                    }
                    else if (TypVersantV == 2.0 | TypVersantV == 2.1)
                    {
                        if (AgVG < 5.0)
                        {
                            Label295.Visible = true;
                            Button447.Visible = true;
                            Button447.Text = "F " + Conversions.ToString(Cpe10F1);
                            Button448.Visible = true;
                            Button448.Text = "G " + Conversions.ToString(Cpe10G1);
                            Button449.Visible = true;
                            Button449.Text = "H " + Conversions.ToString(Cpe10H1);
                            Button450.Visible = true;
                            Button450.Text = "I " + Conversions.ToString(Cpe10I1);
                            Label295.Text = "ou";
                            Label295.Visible = true;
                            if (!(Cpe10I2 == 10.0))
                            {
                                Button466.Visible = true;
                                Button466.Text = "ou " + Conversions.ToString(Cpe10I2);
                            }

                            Label296.Text = "e/4 = " + Conversions.ToString(Esur4);
                            Label297.Text = "e/10 = " + Conversions.ToString(Esur10);
                            Label298.Text = "e/2 = " + Conversions.ToString(Esur2);
                            AideDO = "EIsical_T_VG_FGHI.bmp";
                            Aide();
                        }

                        if (AgVG >= 5.0)
                        {
                            if (Qlab == 3)
                            {
                                Label295.Visible = true;
                                Button447.Visible = true;
                                Button447.Text = "F " + Conversions.ToString(Cpe10F1);
                                Button448.Visible = true;
                                Button448.Text = "G " + Conversions.ToString(Cpe10G1);
                                Button449.Visible = true;
                                Button449.Text = "H " + Conversions.ToString(Cpe10H1);
                                // For VG.depr, VG2depr and VG2surp, the primary F, G and H buttons
                                // are greyed and the alternatives stay usable. For VG.surp the
                                // test further down does the reverse, so exactly one column is
                                // clickable for each of these four codes.
                                if (Operators.CompareString(Ccdo[Ncc], "VG.depr", false) == 0 | Operators.CompareString(Ccdo[Ncc], "VG2depr", false) == 0 | Operators.CompareString(Ccdo[Ncc], "VG2surp", false) == 0)
                                {
                                    Button447.Enabled = false;
                                    Button448.Enabled = false;
                                    Button449.Enabled = false;
                                }

                                Label295.Text = "ou";
                                Label295.Visible = true;
                                if (!(Cpe10F2 == 10.0))
                                {
                                    Button463.Visible = true;
                                    // In this layout the alternative buttons carry the letter
                                    // instead of "ou", because they sit in their own column.
                                    Button463.Text = "F " + Conversions.ToString(Cpe10F2);
                                }

                                if (!(Cpe10G2 == 10.0))
                                {
                                    Button464.Visible = true;
                                    Button464.Text = "G " + Conversions.ToString(Cpe10G2);
                                }

                                if (!(Cpe10H2 == 10.0))
                                {
                                    Button465.Visible = true;
                                    Button465.Text = "H " + Conversions.ToString(Cpe10H2);
                                }

                                if (Operators.CompareString(Ccdo[Ncc], "VG.surp", false) == 0)
                                {
                                    Button463.Enabled = false;
                                    Button464.Enabled = false;
                                    Button465.Enabled = false;
                                }

                                Label296.Text = "e/4 = " + Conversions.ToString(Esur4);
                                Label297.Text = "e/10 = " + Conversions.ToString(Esur10);
                                AideDO = "EIsical_2V_VG_FGH.bmp";
                                Aide();
                            }
                            else if (Qlab == 4)
                            {
                                Button450.Visible = true;
                                Button450.Text = "I " + Conversions.ToString(Cpe10I1);
                                Button451.Visible = true;
                                Button451.Text = "J " + Conversions.ToString(Cpe10J1);
                                if (Operators.CompareString(Ccdo[Ncc], "VG.depr", false) == 0)
                                {
                                    Button450.Enabled = false;
                                    Button451.Enabled = false;
                                }

                                if (!(Cpe10I2 == 10.0))
                                {
                                    Button466.Visible = true;
                                    Button466.Text = "I " + Conversions.ToString(Cpe10I2);
                                }

                                if (!(Cpe10J2 == 10.0))
                                {
                                    Button467.Visible = true;
                                    Button467.Text = "J " + Conversions.ToString(Cpe10J2);
                                }

                                if (Operators.CompareString(Ccdo[Ncc], "VG.surp", false) == 0 | Operators.CompareString(Ccdo[Ncc], "VG2surp", false) == 0 | Operators.CompareString(Ccdo[Ncc], "VG2depr", false) == 0)
                                {
                                    Button466.Enabled = false;
                                    Button467.Enabled = false;
                                }

                                Label297.Text = "e/10 = " + Conversions.ToString(Esur10);
                                AideDO = "EIsical_2V_VG_IJ.bmp";
                                Aide();
                            }
                        }
                    }
                }
            }
            else if (Operators.CompareString(Ccdo[Ncc], "VD.depr", false) == 0 | Operators.CompareString(Ccdo[Ncc], "VD.surp", false) == 0 | Operators.CompareString(Ccdo[Ncc], "VD2depr", false) == 0 | Operators.CompareString(Ccdo[Ncc], "VD2surp", false) == 0)
            {
                if (Qlab == 3 | Qlab == 4)
                {
                    if (TypVersantV == 1.0 | TypVersantV == 1.1)
                    {
                        if (AgVG > 0.0)
                        {
                            AideDO = "EIsical_1V_VD_FGHp.bmp";
                            Aide();
                        }
                        else
                        {
                            AideDO = "EIsical_1V_VD_FGHn.bmp";
                            Aide();
                        }

                        Label295.Visible = true;
                        Button447.Visible = true;
                        Button447.Text = "F " + Conversions.ToString(Cpe10F1);
                        Button448.Visible = true;
                        Button448.Text = "G " + Conversions.ToString(Cpe10G1);
                        Button449.Visible = true;
                        Button449.Text = "H " + Conversions.ToString(Cpe10H1);
                        Label295.Text = "ou";
                        Label295.Visible = true;
                        if (!(Cpe10F2 == 10.0))
                        {
                            Button463.Visible = true;
                            Button463.Text = "ou " + Conversions.ToString(Cpe10F2);
                        }

                        if (!(Cpe10G2 == 10.0))
                        {
                            Button464.Visible = true;
                            Button464.Text = "ou " + Conversions.ToString(Cpe10G2);
                        }

                        if (!(Cpe10H2 == 10.0))
                        {
                            Button465.Visible = true;
                            Button465.Text = "ou " + Conversions.ToString(Cpe10H2);
                        }

                        Label296.Text = "e/4 = " + Conversions.ToString(Esur4);
                        Label297.Text = "e/10 = " + Conversions.ToString(Esur10);
                    }
                    else if (TypVersantV == 2.0 | TypVersantV == 2.1)
                    {
                        if (AgVG < 5.0)
                        {
                            Label295.Visible = true;
                            Button447.Visible = true;
                            Button447.Text = "F " + Conversions.ToString(Cpe10F1);
                            Button448.Visible = true;
                            Button448.Text = "G " + Conversions.ToString(Cpe10G1);
                            Button449.Visible = true;
                            Button449.Text = "H " + Conversions.ToString(Cpe10H1);
                            Button450.Visible = true;
                            Button450.Text = "I " + Conversions.ToString(Cpe10I1);
                            Label295.Text = "ou";
                            Label295.Visible = true;
                            if (!(Cpe10I2 == 10.0))
                            {
                                Button466.Visible = true;
                                Button466.Text = "ou " + Conversions.ToString(Cpe10I2);
                            }

                            Label296.Text = "e/4 = " + Conversions.ToString(Esur4);
                            Label297.Text = "e/10 = " + Conversions.ToString(Esur10);
                            Label298.Text = "e/2 = " + Conversions.ToString(Esur2);
                            AideDO = "EIsical_T_VD_FGHI.bmp";
                            Aide();
                        }

                        if (AgVG >= 5.0)
                        {
                            if (Qlab == 3)
                            {
                                Label295.Visible = true;
                                Button447.Visible = true;
                                Button447.Text = "F " + Conversions.ToString(Cpe10F1);
                                Button448.Visible = true;
                                Button448.Text = "G " + Conversions.ToString(Cpe10G1);
                                Button449.Visible = true;
                                Button449.Text = "H " + Conversions.ToString(Cpe10H1);
                                // This matches the VG Qlab 3 rule: VD.depr and both VD2 codes grey
                                // the primaries, and VD.surp greys the alternatives further down.
                                if (Operators.CompareString(Ccdo[Ncc], "VD.depr", false) == 0 | Operators.CompareString(Ccdo[Ncc], "VD2depr", false) == 0 | Operators.CompareString(Ccdo[Ncc], "VD2surp", false) == 0)
                                {
                                    Button447.Enabled = false;
                                    Button448.Enabled = false;
                                    Button449.Enabled = false;
                                }

                                Label295.Text = "ou";
                                Label295.Visible = true;
                                if (!(Cpe10F2 == 10.0))
                                {
                                    Button463.Visible = true;
                                    Button463.Text = "F " + Conversions.ToString(Cpe10F2);
                                }

                                if (!(Cpe10G2 == 10.0))
                                {
                                    Button464.Visible = true;
                                    Button464.Text = "G " + Conversions.ToString(Cpe10G2);
                                }

                                if (!(Cpe10H2 == 10.0))
                                {
                                    Button465.Visible = true;
                                    Button465.Text = "H " + Conversions.ToString(Cpe10H2);
                                }

                                if (Operators.CompareString(Ccdo[Ncc], "VD.surp", false) == 0)
                                {
                                    Button463.Enabled = false;
                                    Button464.Enabled = false;
                                    Button465.Enabled = false;
                                }

                                Label296.Text = "e/4 = " + Conversions.ToString(Esur4);
                                Label297.Text = "e/10 = " + Conversions.ToString(Esur10);
                                AideDO = "EIsical_2V_VD_FGH.bmp";
                                Aide();
                            }
                            else if (Qlab == 4)
                            {
                                Button450.Visible = true;
                                Button450.Text = "I " + Conversions.ToString(Cpe10I1);
                                Button451.Visible = true;
                                Button451.Text = "J " + Conversions.ToString(Cpe10J1);
                                if (Operators.CompareString(Ccdo[Ncc], "VD.depr", false) == 0)
                                {
                                    Button450.Enabled = false;
                                    Button451.Enabled = false;
                                }

                                if (!(Cpe10I2 == 10.0))
                                {
                                    Button466.Visible = true;
                                    Button466.Text = "I " + Conversions.ToString(Cpe10I2);
                                }

                                if (!(Cpe10J2 == 10.0))
                                {
                                    Button467.Visible = true;
                                    Button467.Text = "J " + Conversions.ToString(Cpe10J2);
                                }

                                if (Operators.CompareString(Ccdo[Ncc], "VD.surp", false) == 0 | Operators.CompareString(Ccdo[Ncc], "VD2depr", false) == 0 | Operators.CompareString(Ccdo[Ncc], "VD2surp", false) == 0)
                                {
                                    Button466.Enabled = false;
                                    Button467.Enabled = false;
                                }

                                Label297.Text = "e/10 = " + Conversions.ToString(Esur10);
                                AideDO = "EIsical_2V_VD_IJ.bmp";
                                Aide();
                            }
                        }
                    }
                }
            }

            // This step runs after and independently of the code branches. Since those branches
            // only act on Qlab 1–4, it is the only help choice for Qlab 5–7. The decimal casts
            // throw for NaN or out-of-range values.
            if (Qlab == 5 | Qlab == 6)
            {
                NumericUpDown106.Value = (decimal)CpnetAuv;
                AideDO = "EIsical_2V_AUV.bmp";
                Aide();
            }
            else if (Qlab == 7)
            {
                NumericUpDown108.Value = (decimal)CpeAcro;
                AideDO = "EIsical_2V_AC.bmp";
                Aide();
            }
        }

        /// <summary>
        /// Fills rows 1–7 of Nlab: column 1 holds a number as text (8 for the montant rows, 10 for
        /// the versant and auvent rows), column 2 a heading and column 3 a ".cur" file name, and
        /// Nlab1 records seven rows. Entries past row Nlab1 are not cleared, so Nlab1 is the only
        /// marker of how many rows this call filled.
        /// </summary>
        private void Vent()
        {
            Nlab1 = 7;
            Nlab[1, 1] = Conversions.ToString(8);
            Nlab[1, 2] = "MONTANTS AU VENT";
            Nlab[2, 1] = Conversions.ToString(8);
            Nlab[2, 2] = "MONTANTS SOUS LE VENT";
            Nlab[3, 1] = Conversions.ToString(10);
            Nlab[3, 2] = "VERSANTS AU VENT";
            Nlab[4, 1] = Conversions.ToString(10);
            Nlab[4, 2] = "VERSANTS SOUS LE VENT";
            Nlab[5, 1] = Conversions.ToString(10);
            Nlab[5, 2] = "Auvents AU VENT";
            Nlab[6, 1] = Conversions.ToString(10);
            Nlab[6, 2] = "Auvents SOUS LE VENT";
            Nlab[7, 1] = Conversions.ToString(8);
            Nlab[7, 2] = "MONTANTS D'ACROTERES";
            Nlab[7, 3] = "Ac.cur";
            // VentGD 1 puts the "g" files on the windward rows and VentGD 2 swaps each pair, so
            // row 1 gets "Mg.cur" or "Md.cur". Any other value leaves column 3 of rows 1–6 holding
            // whatever an earlier fill wrote. Row 7 is fixed either way.
            if (VentGD == 1)
            {
                Nlab[1, 3] = "Mg.cur";
                Nlab[2, 3] = "Md.cur";
                Nlab[3, 3] = "Vg.cur";
                Nlab[4, 3] = "Vd.cur";
                Nlab[5, 3] = "Ag.cur";
                Nlab[6, 3] = "Ad.cur";
            }

            if (VentGD == 2)
            {
                Nlab[1, 3] = "Md.cur";
                Nlab[2, 3] = "Mg.cur";
                Nlab[3, 3] = "Vd.cur";
                Nlab[4, 3] = "Vg.cur";
                Nlab[5, 3] = "Ad.cur";
                Nlab[6, 3] = "Ag.cur";
            }

            // When TypCal is 2, the headings of rows 3 and 4 drop the windward/leeward wording;
            // any TypVersantV other than the four listed values keeps the original headings.
            if (TypCal == 2)
            {
                if (TypVersantV == 1.0 | TypVersantV == 1.1)
                {
                    Nlab[3, 2] = "VERSANTS";
                    Nlab[4, 2] = "VERSANTS";
                }

                if (TypVersantV == 2.0 | TypVersantV == 2.1)
                {
                    // Conversion.Val reads the leading number of the text and returns 0 when there
                    // is none, so an empty or non-numeric Hypodo[72] counts as below 5 and gives
                    // "TERRASSE". For example, "4.5" gives TERRASSE, while "12" keeps the windward
                    // heading.
                    if (Conversion.Val(Module1.Hypodo[72]) < 5.0)
                    {
                        Nlab[3, 2] = "TERRASSE";
                        Nlab[4, 2] = "TERRASSE";
                    }
                }
            }
        }

        /// <summary>
        /// Fills three rows with fixed left and right montant rows and a single versant row; unlike
        /// Vent and Vent3, nothing here depends on VentGD. Rows 4 and beyond keep earlier contents,
        /// and Nlab1 = 3 bounds them.
        /// </summary>
        private void Vent2()
        {
            Nlab1 = 3;
            Nlab[1, 1] = Conversions.ToString(8);
            Nlab[1, 2] = "MONTANTS de GAUCHE";
            Nlab[2, 1] = Conversions.ToString(8);
            Nlab[2, 2] = "MONTANTS de DROITE";
            Nlab[3, 1] = Conversions.ToString(10);
            Nlab[3, 2] = "VERSANTS (sauf auvents)";
            Nlab[1, 3] = "Mg.cur";
            Nlab[2, 3] = "Md.cur";
            Nlab[3, 3] = "Vgd.cur";
        }

        /// <summary>
        /// Fills six rows: one combined montant row ("Mgd.cur"), four versant/auvent rows whose
        /// file names swap on VentGD as in Vent, and the acrotère row last. Row 7 and beyond are
        /// left as they were.
        /// </summary>
        private void Vent3()
        {
            Nlab1 = 6;
            Nlab[1, 1] = Conversions.ToString(8);
            Nlab[1, 2] = "MONTANTS FRAPPES PAR LE VENT";
            Nlab[2, 1] = Conversions.ToString(10);
            Nlab[2, 2] = "VERSANTS AU VENT";
            Nlab[3, 1] = Conversions.ToString(10);
            Nlab[3, 2] = "VERSANTS SOUS LE VENT";
            Nlab[4, 1] = Conversions.ToString(10);
            Nlab[4, 2] = "Auvents AU VENT";
            Nlab[5, 1] = Conversions.ToString(10);
            Nlab[5, 2] = "Auvents SOUS LE VENT";
            Nlab[6, 1] = Conversions.ToString(8);
            Nlab[6, 2] = "MONTANTS D'ACROTERES";
            Nlab[1, 3] = "Mgd.cur";
            Nlab[6, 3] = "Ac.cur";
            if (VentGD == 1)
            {
                Nlab[2, 3] = "Vg.cur";
                Nlab[3, 3] = "Vd.cur";
                Nlab[4, 3] = "Ag.cur";
                Nlab[5, 3] = "Ad.cur";
            }

            if (VentGD == 2)
            {
                Nlab[2, 3] = "Vd.cur";
                Nlab[3, 3] = "Vg.cur";
                Nlab[4, 3] = "Ad.cur";
                Nlab[5, 3] = "Ag.cur";
            }
        }

        /// <summary>
        /// Produces the integer load Qcha from an external coefficient (Cee, derived from Ce), Ci,
        /// the segment (Rx1,Ry1)–(Rx2,Ry2), Lgtra, two heights looked up through BB1 row Qisi,
        /// QchaM2 and Continu1. It also leaves Ag, Cee, L, Cdim, Hred, Hred1 and Cred in fields as
        /// by-products.
        /// </summary>
        private void CalcuChaVent()
        {
            // Only a Ce of exactly 1 or -1 triggers the slope-dependent coefficient; any other Ce
            // is copied unchanged into Cee, and Ag then keeps its previous value.
            if (Ce == 1.0 | Ce == -1.0)
            {
                Ag = 0.0;
                try
                {
                    // Gives the slope angle in degrees, from 0 to 90, because of the absolute
                    // value. A run of 1000 and a rise of 1000 give 45°. Dividing by a zero run
                    // yields infinity for doubles, so a vertical segment gives 90 instead of
                    // throwing. Ag is zeroed first so it reads 0 if anything here fails.
                    Ag = Math.Abs(Math.Atan((Ry2 - Ry1) / (Rx2 - Rx1)));
                    Ag = Ag * 180.0 / 3.141592653589793;
                }
                catch (Exception ex)
                {
                    ProjectData.SetProjectError(ex);
                    ProjectData.ClearProjectError();
                }

                // For Ce = 1, Ag = 5 gives 2 × 0.30 = 0.6, and Ag = 30 gives 2 × 0.15 = 0.3. Both
                // formulas give 0.7 at 10°, so the switch is continuous, and 45° gives 0.
                if (Ce == 1.0)
                {
                    if (Ag < 10.0)
                        Cee = 2.0 * (0.25 + Ag / 100.0);
                    else
                    {
                        Cee = 2.0 * (0.45 - Ag / 100.0);
                    }
                }
                else if (Ag < 10.0)
                    Cee = 1.5 * (0.333 - Ag / 100.0);
                else
                {
                    // For Ce = -1, Ag = 5 gives 1.5 × 0.283 = 0.4245, and Ag = 30 gives 0.5 × 0.9
                    // = 0.45. Near 10° the two sides give 0.3495 and 0.35.
                    Cee = 0.5 * (0.6 + Ag / 100.0);
                }
            }
            else
            {
                Cee = Ce;
            }

            // The segment length is divided by 1000 and then raised to Lgtra if Lgtra is larger. A
            // run of 3000 and a rise of 4000 give L = 5 and Cdim 0.87, but with Lgtra = 6.5, L
            // becomes 6.5 and Cdim 0.86.
            L = Math.Sqrt(Math.Pow(Rx2 - Rx1, 2.0) + Math.Pow(Ry2 - Ry1, 2.0));
            L /= 1000.0;
            if (Lgtra > L)
                L = Lgtra;
            // The bands are half-open [a, b), so each L falls in exactly one of them; Cdim falls
            // from 0.95 below 2 to 0.84 at 8 and above.
            if (L < 2.0)
                Cdim = 0.95;
            if (L >= 2.0 & L < 3.0)
                Cdim = 0.92;
            if (L >= 3.0 & L < 4.0)
                Cdim = 0.9;
            if (L >= 4.0 & L < 5.0)
                Cdim = 0.88;
            if (L >= 5.0 & L < 6.0)
                Cdim = 0.87;
            if (L >= 6.0 & L < 8.0)
                Cdim = 0.86;
            if (L >= 8.0)
                Cdim = 0.84;
            // Hred is the larger of 0 and the NN1 column-2 values for the two entries named in BB1
            // row Qisi, so negative heights clamp to 0. Math.Round rounds halves to even, the
            // checked cast throws OverflowException outside int range, and a bad index throws
            // IndexOutOfRangeException.
            Hred = 0.0;
            Hred1 = NN1[checked((int)Math.Round(BB1[(int)Math.Round(Qisi), 1])), 2];
            if (Hred < Hred1)
                Hred = Hred1;
            Hred1 = NN1[checked((int)Math.Round(BB1[(int)Math.Round(Qisi), 2])), 2];
            if (Hred < Hred1)
                Hred = Hred1;
            // Hred = 0 gives 2.5 × 18 / 60 = 0.75, and Hred = 10 gives 2.5 × 28 / 70 = 1.0.
            // Results are rounded to three places, so Hred = 20 gives 1.1875, which becomes 1.188.
            Cred = 2.5 * (Hred + 18.0) / (Hred + 60.0);
            Cred = Math.Round(Cred, 3);
            // The product is rounded to the nearest integer with halves going to even. For
            // example, 50 × 5 × (0.6 + 0.3) × 0.87 × 1 × 1.0 = 195.75 gives Qcha = 196.
            Qcha = (int)Math.Round(QchaM2 * Lgtra * (Cee + Ci) * Cdim * Continu1 * Cred);
            Qcha = Convert.ToInt32(Math.Round((decimal)Qcha, 0));
        }
    }
}
