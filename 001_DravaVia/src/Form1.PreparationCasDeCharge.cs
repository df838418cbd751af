/*
 * Sets up the form and shared fields for the current load case, which is picked by comparing the
 * code string Ccdo[Ncc] with fixed codes; each group of codes has its own block (crane, seismic,
 * floor, permanent, snow, wind, gable wind, open building). Input values come from Module1.Hypodo,
 * and the results go into fields such as QchaM2, TypCC, Nlab, Ventdo and the Cpe10 zone
 * coefficients. Most blocks end by calling Question, which the status text ties to clicking bars
 * or slopes. With AutoVent = 1, the VG.surp and VD.surp cases instead reload every bar recorded in
 * Vg and Vgd, write the loads into CH1 and move Ncc to the next case at once. The blocks test
 * distinct codes, so only one main setup block applies to a given code; the VG.depr correlation
 * step and the wind-arrow placement run before it.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Windows.Forms;

namespace DravaVia
{
    public partial class Form1 : Form
    {
        /// <summary>
        /// Returns nothing: all results go into form fields and controls. The code Ccdo[Ncc] is
        /// compared case-sensitively (Operators.CompareString with false) against every block in
        /// turn, and no block returns except the two automatic surp paths.
        /// </summary>
        private void B339()
        {
            // Rows 1 to 8 of Nlab are blanked on every case, so the wind blocks below read only
            // what Vent, Vent2 or Vent3 leave in them. The snow block writes only Nlab[1,3]
            // itself.
            jj = 1;
            do
            {
                Nlab[jj, 1] = "";
                Nlab[jj, 2] = "";
                Nlab[jj, 3] = "";
                jj = checked(jj + 1);
            }
            while (jj <= 8);
            // Hypodo[66] is set to "1" only when all three conditions hold. Otherwise it keeps
            // whatever it held before.
            if (TypCal == 2 & RadioButton136.Checked & Module1.SismiqEnCours == 0)
            {
                Module1.Hypodo[66] = Conversions.ToString(1);
            }
            // The correlation factor is settled only on the VG.depr case. RacLab slots 1 to 8 go
            // back to 1. Cdc = 0 and Kdc = 1 are the values saved in Hypodo[64] and [65] whenever
            // the dialog below does not run.
            if (Operators.CompareString(Ccdo[Ncc], "VG.depr", false) == 0)
            {
                jj = 1;
                do
                {
                    RacLab[jj] = 1.0;
                    jj = checked(jj + 1);
                }
                while (jj <= 8);
                RacLab1 = 0.0;
                Cdc = 0.0;
                Kdc = 1.0;
                if (TypCal == 2 & RadioButton137.Checked & Module1.SismiqEnCours == 0)
                {
                    hEC = Conversion.Val(Module1.Hypodo[61]);
                    dEC = Conversion.Val(Module1.Hypodo[62]);
                    // q is the ratio h/d of Hypodo[61] over Hypodo[62]. A zero depth with a
                    // nonzero height gives positive infinity from the double division instead of
                    // an exception, and that takes the q >= 5 branch.
                    q = hEC / dEC;
                    if (q >= 5.0)
                    {
                        Kdc = 1.0;
                    }
                    else
                    {
                        // The correlation help image is shown only when a reduction applies, that
                        // is, when q < 5.
                        AideDO = "EIsical_correlation.bmp";
                        Aide();
                        if (q < 1.0)
                        {
                            Kdc = 0.85;
                        }
                        else
                        {
                            // Between ratios 1 and 5, Kdc rises linearly from 0.85 to 1.0. For q =
                            // 1.8 this gives 0.85 + 0.15 × 0.8 / 4 = 0.88. Below 1 it stays at
                            // 0.85.
                            Kdc = Math.Round(0.85 + ((0.15 * (q - 1.0)) / 4.0), 2);
                        }
                        Qdo = "Ce bâtiment bénéficie d'un coefficient de réduction pour défaut de corrélation 'au vent' et 'sous le vent' =  " + Conversions.ToString(Kdc) + "  à appliquer sur Cpe faces D et E";
                        Interaction.MsgBox(Qdo, MsgBoxStyle.OkOnly, "Défaut de corrélation");
                        while (true)
                        {
                            int errorLine = 0xa40;
                            Cdc = 1.0;
                            try
                            {
                                Cdc = Conversions.ToDouble(Interaction.InputBox("On applique ce coefficient réducteur " + Conversions.ToString(Kdc) + " sur les poteaux : \r\n    0 = NON\r\n    1 = OUI à tous les poteaux\r\n    2 = à certains poteaux seulement", " Coeff. réducteur :", Conversions.ToString(Cdc), -1, -1));
                                if ((Cdc != 0.0) & (Cdc != 1.0) & (Cdc != 2.0))
                                {
                                    continue;
                                }
                            }
                            catch (Exception exception1)
                            {
                                // The conversion error is recorded and cleared at once, so no VB
                                // error state is left after a failed entry.
                                ProjectData.SetProjectError(exception1, errorLine);
                                ProjectData.ClearProjectError();
                                continue;
                            }
                            break;
                        }
                        // PictureBox68 is hidden only on this reduction path. When q >= 5 it keeps
                        // its current visibility.
                        PictureBox68.Visible = false;
                    }
                }
                // Both Hypodo slots are written on every VG.depr case, whether or not the dialog
                // ran.
                Module1.Hypodo[64] = Conversions.ToString(Cdc);
                Module1.Hypodo[65] = Conversions.ToString(Kdc);
            }
            // The banner shows height, width and length from Hypodo[61], [62] and [63], each
            // passed through Conversion.Val, so non-numeric text shows as 0.
            Label284.Text = "BATIMENT  Hauteur " + Conversions.ToString(Conversion.Val(Module1.Hypodo[61])) + " m  -  Largeur " + Conversions.ToString(Conversion.Val(Module1.Hypodo[62])) + " m  -  Longueur " + Conversions.ToString(Conversion.Val(Module1.Hypodo[63])) + " m";
            Ventdo = "";
            VentGD = 0;
            // VentGD is 1 for the left-wind family and 2 for the right-wind family. It stays 0 for
            // every other code, VP included. The arrow is placed at half of Module1.Ytotpix
            // vertically, e.g. 300 for a height of 600.
            bool isCase = (Operators.CompareString(Ccdo[Ncc], "VG.depr", false) == 0) | (Operators.CompareString(Ccdo[Ncc], "VG.surp", false) == 0) | (Operators.CompareString(Ccdo[Ncc], "VG.ouv.", false) == 0) | (Operators.CompareString(Ccdo[Ncc], "VG2depr", false) == 0) | (Operators.CompareString(Ccdo[Ncc], "VG2surp", false) == 0);
            if (isCase)
            {
                VentGD = 1;
                Ventdo = "docu17.bmp";
                VentX = 20;
                VentY = checked((int)Math.Round(Module1.Ytotpix / 2.0));
            }
            isCase = (Operators.CompareString(Ccdo[Ncc], "VD.depr", false) == 0) | (Operators.CompareString(Ccdo[Ncc], "VD.surp", false) == 0) | (Operators.CompareString(Ccdo[Ncc], "VD.ouv.", false) == 0) | (Operators.CompareString(Ccdo[Ncc], "VD2depr", false) == 0) | (Operators.CompareString(Ccdo[Ncc], "VD2surp", false) == 0);
            if (isCase)
            {
                VentGD = 2;
                Ventdo = "docu18.bmp";
                // The right-hand arrow sits 154 + 20 pixels left of Module1.Xtotpix. For example,
                // Xtotpix = 1000 puts it at x = 826. The checked arithmetic throws on overflow.
                VentX = checked(Module1.Xtotpix - 154 - 20);
                VentY = checked((int)Math.Round(Module1.Ytotpix / 2.0));
            }
            isCase = (Operators.CompareString(Ccdo[Ncc], "VP.depr", false) == 0) | (Operators.CompareString(Ccdo[Ncc], "VP.surp", false) == 0);
            if (isCase)
            {
                Ventdo = "docu1718.bmp";
                // VP cases centre the arrow on (Xtotpix − 20) / 2, e.g. 490 for Xtotpix = 1000,
                // and leave VentGD at 0.
                VentX = checked((int)Math.Round((Module1.Xtotpix - 20) / 2.0));
                VentY = checked((int)Math.Round(Module1.Ytotpix / 2.0));
            }
            // regenere runs only after Ventdo, VentX and VentY have been set for this case.
            regenere();
            // QC4 counts the loads added in this case and starts at 0. ChargesFini goes back to 0
            // here, and in this method only the last automatic VD.surp path sets it to 1.
            QC4 = 0;
            ChargesFini = 0.0;
            Lgtra = Conversion.Val(Module1.Hypodo[29]);
            Ccont = Conversion.Val(Module1.Hypodo[30]);
            // Qdo held the correlation message above; from here it holds the bare case code.
            Qdo = Ccdo[Ncc];
            // The crane, seismic and floor-type blocks share one setup: Panel48 is hidden, Panel39
            // is shown, RajManu and FaireManu are set to 1, the code field is locked and Button294
            // is enabled. Only the status text changes with the code. Unlike the blocks further
            // down, these three do not call Question.
            isCase = (Operators.CompareString(Ccdo[Ncc], "Pont>CG", false) == 0) | (Operators.CompareString(Ccdo[Ncc], "Pont>CD", false) == 0) | (Operators.CompareString(Ccdo[Ncc], "Pont<CG", false) == 0) | (Operators.CompareString(Ccdo[Ncc], "Pont<CD", false) == 0);
            if (isCase)
            {
                Panel48.Visible = false;
                RajManu = 1.0;
                FaireManu = 1.0;
                Label190.Text = "Cas de charges N° " + Conversions.ToString(Ncc);
                TextBox17.Text = Ccdo[Ncc];
                Label227.Visible = false;
                TextBox17.Enabled = false;
                Label192.Visible = false;
                NumericUpDown74.Visible = false;
                Label193.Visible = false;
                Button296.Visible = false;
                Button294.Enabled = true;
                Panel39.Visible = true;
                // NomCasCharges is called before NomCcDo is copied into Label302, so the label
                // shows the value it leaves.
                NomCasCharges();
                Label302.Text = NomCcDo;
                // Each of the four crane codes maps to one status line. The > or < after Pont
                // gives the braking direction and the final G or D gives the trolley side, as the
                // messages spell out.
                if (Operators.CompareString(Ccdo[Ncc], "Pont>CG", false) == 0)
                {
                    StatusBarPanel2.Text = "Cas de charge N° " + Conversions.ToString(Ncc) + " - " + Ccdo[Ncc] + " - Chariot à gauche, freinage vers droite";
                }
                if (Operators.CompareString(Ccdo[Ncc], "Pont>CD", false) == 0)
                {
                    StatusBarPanel2.Text = "Cas de charge N° " + Conversions.ToString(Ncc) + " - " + Ccdo[Ncc] + " - Chariot à droite, freinage vers droite";
                }
                if (Operators.CompareString(Ccdo[Ncc], "Pont<CG", false) == 0)
                {
                    StatusBarPanel2.Text = "Cas de charge N° " + Conversions.ToString(Ncc) + " - " + Ccdo[Ncc] + " - Chariot à gauche, freinage vers gauche";
                }
                if (Operators.CompareString(Ccdo[Ncc], "Pont<CD", false) == 0)
                {
                    StatusBarPanel2.Text = "Cas de charge N° " + Conversions.ToString(Ncc) + " - " + Ccdo[Ncc] + " - Chariot à droite, freinage vers gauche";
                }
            }
            isCase = (Operators.CompareString(Ccdo[Ncc], "Sismiq.", false) == 0) | (Operators.CompareString(Ccdo[Ncc], "PontSis", false) == 0);
            if (isCase)
            {
                Panel48.Visible = false;
                RajManu = 1.0;
                FaireManu = 1.0;
                Label190.Text = "Cas de charges N° " + Conversions.ToString(Ncc);
                TextBox17.Text = Ccdo[Ncc];
                Label227.Visible = false;
                TextBox17.Enabled = false;
                Label192.Visible = false;
                NumericUpDown74.Visible = false;
                Label193.Visible = false;
                Button296.Visible = false;
                Button294.Enabled = true;
                Panel39.Visible = true;
                NomCasCharges();
                Label302.Text = NomCcDo;
                if (Operators.CompareString(Ccdo[Ncc], "Sismiq.", false) == 0)
                {
                    StatusBarPanel2.Text = "Cas de charge N° " + Conversions.ToString(Ncc) + " - " + Ccdo[Ncc] + " - Charges sismiques latérales";
                }
                if (Operators.CompareString(Ccdo[Ncc], "PontSis", false) == 0)
                {
                    StatusBarPanel2.Text = "Cas de charge N° " + Conversions.ToString(Ncc) + " - " + Ccdo[Ncc] + " - PONT chargé spécial sismique";
                }
            }
            // Besides the three floor codes, this block also takes any code starting with D and
            // any starting with "Ve". Reading characters 0 and 1 needs Ccdo[Ncc] to hold at least
            // two characters, or an IndexOutOfRangeException is thrown. Because | does not
            // short-circuit, this holds even when an earlier test in the expression already
            // matched.
            isCase = (Operators.CompareString(Ccdo[Ncc], "PLANCH.", false) == 0) | (Operators.CompareString(Ccdo[Ncc], "Planch2", false) == 0) | (Operators.CompareString(Ccdo[Ncc], "Planch3", false) == 0) | (Operators.CompareString(Conversions.ToString(Ccdo[Ncc][0]), "D", false) == 0) | (Operators.CompareString(Conversions.ToString(Ccdo[Ncc][0]) + Conversions.ToString(Ccdo[Ncc][1]), "Ve", false) == 0);
            if (isCase)
            {
                Panel48.Visible = false;
                RajManu = 1.0;
                FaireManu = 1.0;
                Label190.Text = "Cas de charges N° " + Conversions.ToString(Ncc);
                TextBox17.Text = Ccdo[Ncc];
                Label227.Visible = false;
                TextBox17.Enabled = false;
                Label192.Visible = false;
                NumericUpDown74.Visible = false;
                Label193.Visible = false;
                Button296.Visible = false;
                Button294.Enabled = true;
                Panel39.Visible = true;
                NomCasCharges();
                Label302.Text = NomCcDo;
                // Only the floor codes get the floor description. Codes starting with D or "Ve"
                // show just the case number and code.
                isCase = (Operators.CompareString(Ccdo[Ncc], "PLANCH.", false) == 0) | (Operators.CompareString(Ccdo[Ncc], "Planch2", false) == 0) | (Operators.CompareString(Ccdo[Ncc], "Planch3", false) == 0);
                if (isCase)
                {
                    StatusBarPanel2.Text = "Cas de charge N° " + Conversions.ToString(Ncc) + " - " + Ccdo[Ncc] + " - Surcharges d'exploitations sur PLANCHER";
                }
                else
                {
                    StatusBarPanel2.Text = "Cas de charge N° " + Conversions.ToString(Ncc) + " - " + Ccdo[Ncc];
                }
            }
            if (Operators.CompareString(Ccdo[Ncc], "PERMAN.", false) == 0)
            {
                // The permanent load per m² is the sum of Hypodo[12], [13], [15] and [17], rounded
                // to an integer. For example, 10 + 15.4 + 0 + 5 = 30.4 gives 30. TypCC = 9 and
                // TypModif "CHABARREISI" are set before Question, and the status line asks the
                // user to click the beams.
                QchaM2 = checked((int)Math.Round(Conversion.Val(Module1.Hypodo[12]) + Conversion.Val(Module1.Hypodo[13]) + Conversion.Val(Module1.Hypodo[15]) + Conversion.Val(Module1.Hypodo[17])));
                TypCC = 9;
                Nlab1 = 1;
                Qlab = 1;
                TypModif = "CHABARREISI";
                StatusBarPanel1.Text = Ccdo[Ncc] + " : Cliquer les POUTRES recevant des CHARGES PERMANENTES";
                StatusBarPanel2.Text = "Cas de charge N° " + Conversions.ToString(Ncc) + " - " + Ccdo[Ncc] + " - Charge totale=" + Conversions.ToString(QchaM2) + " kg/m2";
                Question();
            }
            // Any code whose first character is N is a snow case; an empty code throws here. The
            // cursor is built from the file named in Nlab[1,3], and a missing file makes the
            // Cursor constructor throw.
            if (Operators.CompareString(Conversions.ToString(Ccdo[Ncc][0]), "N", false) == 0)
            {
                TypCC = 9;
                Nlab1 = 1;
                Qlab = 1;
                Nlab[1, 3] = "Neige.cur";
                PictureBox1.Cursor = new Cursor(Nlab[1, 3]);
                TypModif = "CHABARREISI";
                StatusBarPanel1.Text = Ccdo[Ncc] + " : Cliquer les VERSANTS recevant de la NEIGE";
                // TypCal 1 and 2 are tested separately. Any other value skips both and goes
                // straight to Question with only the common snow setup done.
                if (TypCal == 1)
                {
                    // With NeigeAccu = 3, the accumulation help is shown and NaccuN is reset to 0
                    // before the load is read.
                    if (NeigeAccu == 3)
                    {
                        AideDO = "Aide_isical_accuneige2.bmp";
                        Aide();
                        NaccuN = 0;
                    }
                    QchaM2 = checked((int)Math.Round(Conversion.Val(Module1.Hypodo[20])));
                    if (Conversions.ToDouble(Module1.Hypodo[22]) == 2000.0)
                    {
                        StatusBarPanel2.Text = "Cas charge N° " + Conversions.ToString(Ncc) + " - " + Ccdo[Ncc] + "  - Neige imposée " + Conversions.ToString(QchaM2) + " kg/m2";
                    }
                    else
                    {
                        StatusBarPanel2.Text = "Cas charge N° " + Conversions.ToString(Ncc) + " - " + Ccdo[Ncc] + "  - Reg." + Module1.Hypodo[18] + "  Alti." + Module1.Hypodo[19] + "  " + Conversions.ToString(QchaM2) + " kg/m2";
                    }
                }
                if (TypCal == 2)
                {
                    PictureBox68.Visible = false;
                    // The snow load is the rounded product of Hypodo[21], [23] and [25]. For
                    // example, 45 × 0.8 × 1 gives 36. The status line later labels it as the Sk
                    // base.
                    QchaM2 = checked((int)Math.Round(Conversion.Val(Module1.Hypodo[0x15]) * Conversion.Val(Module1.Hypodo[0x17]) * Conversion.Val(Module1.Hypodo[0x19])));
                    Panel58.Visible = true;
                    Panel48.Visible = false;
                    Label294.Text = Ccdo[Ncc];
                    Label285.Text = "";
                    Label287.Text = "";
                    Label288.Text = "";
                    Label289.Text = "";
                    GroupBox119.Visible = false;
                    GroupBox120.Visible = false;
                    GroupBox121.Visible = false;
                    Button453.Text = "";
                    Button454.Text = "";
                    Button458.Text = "";
                    Button459.Text = "";
                    Button454.Visible = false;
                    Button458.Visible = false;
                    Button459.Visible = false;
                    mu1G = Conversions.ToDouble(Module1.Hypodo[0x49]);
                    mu1D = Conversions.ToDouble(Module1.Hypodo[0x4b]);
                    mu2N = Conversions.ToDouble(Module1.Hypodo[0x4c]);
                    mu2A = Conversions.ToDouble(Module1.Hypodo[0x4f]);
                    muQQ = 1.0;
                    Button452.Text = "Autre = " + Conversions.ToString(muQQ);
                    NumericUpDown109.Value = new decimal(muQQ);
                    // Each snow code below fills and shows only the buttons it needs; any button
                    // hidden above and not named by the matching code stays hidden. Each help
                    // image name follows its code. A code starting with N that matches none of
                    // these leaves all four labels empty.
                    if (Operators.CompareString(Ccdo[Ncc], "N1vers.", false) == 0)
                    {
                        Label285.Text = "NEIGE bâtiment 1 versant";
                        Button453.Text = "versant = " + Conversions.ToString(mu1G);
                        AideDO = "EIsical_N1vers.bmp";
                        Aide();
                    }
                    if (Operators.CompareString(Ccdo[Ncc], "N1verAc", false) == 0)
                    {
                        Label285.Text = "NEIGE bâtiment 1 versant + acrotère";
                        Button453.Text = "versant = " + Conversions.ToString(mu1G);
                        Button458.Text = "Maxi acro=" + Conversions.ToString(mu2A);
                        Button458.Visible = true;
                        AideDO = "EIsical_N1verAc.bmp";
                        Aide();
                    }
                    if (Operators.CompareString(Ccdo[Ncc], "N2vers.", false) == 0)
                    {
                        Label285.Text = "NEIGE bâtiment 2 versants";
                        Button453.Text = "versant gauche= " + Conversions.ToString(mu1G);
                        Button454.Text = "versant droite= " + Conversions.ToString(mu1D);
                        Button454.Visible = true;
                        AideDO = "EIsical_N2vers.bmp";
                        Aide();
                    }
                    if (Operators.CompareString(Ccdo[Ncc], "N2verVg", false) == 0)
                    {
                        Label285.Text = "NEIGE bâtiment 2 versants, balayé à gauche";
                        // For the case swept on the left, the left-slope button shows half of mu1G
                        // (0.8 shows as 0.4). mu1G itself is not changed.
                        Button453.Text = "versant gauche= " + Conversions.ToString(mu1G / 2.0);
                        Button454.Text = "versant droite= " + Conversions.ToString(mu1D);
                        Button454.Visible = true;
                        AideDO = "EIsical_N2verVg.bmp";
                        Aide();
                    }
                    if (Operators.CompareString(Ccdo[Ncc], "N2verVd", false) == 0)
                    {
                        Label285.Text = "NEIGE bâtiment 2 versants, balayé à droite";
                        Button453.Text = "versant gauche= " + Conversions.ToString(mu1G);
                        // The mirror case halves only the right-slope value shown, mu1D / 2; the
                        // field keeps its full value.
                        Button454.Text = "versant droite= " + Conversions.ToString(mu1D / 2.0);
                        Button454.Visible = true;
                        AideDO = "EIsical_N2verVd.bmp";
                        Aide();
                    }
                    if (Operators.CompareString(Ccdo[Ncc], "N2verAc", false) == 0)
                    {
                        Label285.Text = "NEIGE bâtiment 2 versants + acrotères";
                        Button453.Text = "versant gauche= " + Conversions.ToString(mu1G);
                        Button454.Text = "versant droite= " + Conversions.ToString(mu1D);
                        Button454.Visible = true;
                        Button458.Text = "Maxi acro=" + Conversions.ToString(mu2A);
                        Button458.Visible = true;
                        AideDO = "EIsical_N2verAc.bmp";
                        Aide();
                    }
                    if (Operators.CompareString(Ccdo[Ncc], "NMvers.", false) == 0)
                    {
                        Label285.Text = "NEIGE bâtiment multiversants";
                        Button453.Text = "versant / = " + Conversions.ToString(mu1G);
                        Button454.Text = "versant \\ = " + Conversions.ToString(mu1D);
                        Button454.Visible = true;
                        AideDO = "EIsical_NMvers.bmp";
                        Aide();
                    }
                    if (Operators.CompareString(Ccdo[Ncc], "NMverAn", false) == 0)
                    {
                        Label285.Text = "NEIGE bâtiment multiversants + accum. noue";
                        Button453.Text = "versant / = " + Conversions.ToString(mu1G);
                        Button454.Text = "versant \\ = " + Conversions.ToString(mu1D);
                        Button454.Visible = true;
                        Button459.Text = "Maxi noue=" + Conversions.ToString(mu2N);
                        Button459.Visible = true;
                        AideDO = "EIsical_NMverAn.bmp";
                        Aide();
                    }
                    if (Operators.CompareString(Ccdo[Ncc], "NMvAnAc", false) == 0)
                    {
                        Label285.Text = "NEIGE multiversants + accum. noue + acrotères";
                        Button453.Text = "versant / = " + Conversions.ToString(mu1G);
                        Button454.Text = "versant \\ = " + Conversions.ToString(mu1D);
                        Button454.Visible = true;
                        Button458.Text = "Maxi acro=" + Conversions.ToString(mu2A);
                        Button458.Visible = true;
                        Button459.Text = "Maxi noue=" + Conversions.ToString(mu2N);
                        Button459.Visible = true;
                        AideDO = "EIsical_NMvAnAc.bmp";
                        Aide();
                    }
                    GroupBox122.Visible = true;
                    // muNeige is set to 10 after the buttons are filled and before the status line
                    // and Question.
                    muNeige = 10.0;
                    StatusBarPanel2.Text = "Cas charge N° " + Conversions.ToString(Ncc) + " - " + Ccdo[Ncc] + "  - Reg." + Module1.Hypodo[18] + "  Alti." + Module1.Hypodo[19] + "  " + Conversions.ToString(QchaM2) + " kg/m2 (base Sk)";
                }
                // Question is called for every snow case after the TypCal-specific setup.
                Question();
            }
            // The eight pressure and suction codes for left and right wind share this block. The
            // .ouv. codes have their own block further down, and the VP codes have theirs.
            isCase = (Operators.CompareString(Ccdo[Ncc], "VG.depr", false) == 0) | (Operators.CompareString(Ccdo[Ncc], "VG.surp", false) == 0) | (Operators.CompareString(Ccdo[Ncc], "VD.depr", false) == 0) | (Operators.CompareString(Ccdo[Ncc], "VD.surp", false) == 0) | (Operators.CompareString(Ccdo[Ncc], "VG2depr", false) == 0) | (Operators.CompareString(Ccdo[Ncc], "VG2surp", false) == 0) | (Operators.CompareString(Ccdo[Ncc], "VD2depr", false) == 0) | (Operators.CompareString(Ccdo[Ncc], "VD2surp", false) == 0);
            bool isLeftCase;
            bool isRightCase;
            if (isCase)
            {
                PictureBox68.Visible = false;
                // With AutoVent = 1, VG.depr and VD.depr set the counts Vgd1 and Vg1 to 0 and then
                // continue to the interactive setup below. The matching surp case is handled
                // entirely here and returns: it walks the Vg1 bars listed in Vg and Vgd and loads
                // each one without asking the user.
                if (AutoVent == 1)
                {
                    if (Operators.CompareString(Ccdo[Ncc], "VG.depr", false) == 0)
                    {
                        Vgd1 = 0;
                        Vg1 = 0;
                    }
                    if (Operators.CompareString(Ccdo[Ncc], "VG.surp", false) == 0)
                    {
                        Vgs1 = 0;
                        // The upper bound is taken before the loop starts. Row Ivg of Vg and row
                        // Ivg of Vgd must describe the same bar, because the bar number comes from
                        // Vg while its type and coefficient come from Vgd.
                        int lastVg = Vg1;
                        Ivg = 1;
                        while (Ivg <= lastVg)
                        {
                            Qisi = Vg[Ivg, 1];
                            Qlab = checked((int)Math.Round(Vg[Ivg, 2]));
                            // The bar's end nodes are BB1[bar,1] and BB1[bar,2]. Their coordinates
                            // in NN2d, rounded to 3 decimals, go into Rx1, Ry1, Rx2 and Ry2 before
                            // VGsurp is called.
                            Rx1 = Math.Round(NN2d[checked((int)Math.Round(BB1[(int)Math.Round(Qisi), 1])), 1], 3);
                            Ry1 = Math.Round(NN2d[checked((int)Math.Round(BB1[(int)Math.Round(Qisi), 1])), 2], 3);
                            Rx2 = Math.Round(NN2d[checked((int)Math.Round(BB1[(int)Math.Round(Qisi), 2])), 1], 3);
                            Ry2 = Math.Round(NN2d[checked((int)Math.Round(BB1[(int)Math.Round(Qisi), 2])), 2], 3);
                            TypCC = checked((int)Math.Round(Vgd[Ivg, 2]));
                            // A roof bar keeps the zone chosen for it in the depression case
                            // (its Ce = -Cpe10FGHIJ, kept in Vgd).
                            Cpe10FGHIJ = -Vgd[Ivg, 4];
                            // Qcha, Cee and Ci are read straight after VGsurp, so they hold what
                            // it leaves for this bar.
                            VGsurp();
                            QC4 = checked(QC4 + 1);
                            // Each load takes six consecutive CH1 slots starting at C4i × 6 + 1:
                            // case, type, bar, load, Cee, Ci. With C4i = 3 the record fills slots
                            // 19 to 24, and C4i then becomes 4.
                            CH1[checked(C4i * 6 + 1)] = Ncc;
                            CH1[checked(C4i * 6 + 2)] = TypCC;
                            CH1[checked(C4i * 6 + 3)] = Qisi;
                            CH1[checked(C4i * 6 + 4)] = Qcha;
                            CH1[checked(C4i * 6 + 5)] = Cee;
                            CH1[checked(C4i * 6 + 6)] = Ci;
                            C4i = checked(C4i + 1);
                            // Vgs keeps a five-column copy of each load for VG.surp, numbered from
                            // 1 through Vgs1, which was set to 0 before the loop.
                            Vgs1 = checked(Vgs1 + 1);
                            Vgs[Vgs1, 1] = Qisi;
                            Vgs[Vgs1, 2] = TypCC;
                            Vgs[Vgs1, 3] = Qcha;
                            Vgs[Vgs1, 4] = Cee;
                            Vgs[Vgs1, 5] = Ci;
                            Ivg = checked(Ivg + 1);
                        }
                        // After the loop the case is closed without calling Question. Ncc moves
                        // on, Button339 names the next case, and Button348 and Button349 refer
                        // back to the case just finished as Ncc − 1. The early return skips the
                        // last line of the method, so GroupBox104 stays enabled.
                        Qec1 = 0;
                        regenere();
                        Ncc = checked(Ncc + 1);
                        TypModif = "";
                        StatusBarPanel1.Text = "";
                        StatusBarPanel2.Text = "";
                        Button339.Text = " Passe au Cc N° " + Conversions.ToString(Ncc) + " - " + Ccdo[Ncc];
                        NomCasCharges();
                        Label301.Text = NomCcDo;
                        GroupBox104.Enabled = true;
                        Button348.Text = "Refaire Cc N° " + Conversions.ToString(checked(Ncc - 1));
                        Button349.Text = "Rajoute charges au Cc N° " + Conversions.ToString(checked(Ncc - 1));
                        Button348.Enabled = true;
                        Button349.Enabled = true;
                        return;
                    }
                    if (Operators.CompareString(Ccdo[Ncc], "VD.depr", false) == 0)
                    {
                        Vgd1 = 0;
                        Vg1 = 0;
                    }
                    if (Operators.CompareString(Ccdo[Ncc], "VD.surp", false) == 0)
                    {
                        // This is the same loop as for VG.surp, calling VDsurp, but no copy is
                        // kept in Vgs.
                        int lastVg = Vg1;
                        Ivg = 1;
                        while (Ivg <= lastVg)
                        {
                            Qisi = Vg[Ivg, 1];
                            Qlab = checked((int)Math.Round(Vg[Ivg, 2]));
                            Rx1 = Math.Round(NN2d[checked((int)Math.Round(BB1[(int)Math.Round(Qisi), 1])), 1], 3);
                            Ry1 = Math.Round(NN2d[checked((int)Math.Round(BB1[(int)Math.Round(Qisi), 1])), 2], 3);
                            Rx2 = Math.Round(NN2d[checked((int)Math.Round(BB1[(int)Math.Round(Qisi), 2])), 1], 3);
                            Ry2 = Math.Round(NN2d[checked((int)Math.Round(BB1[(int)Math.Round(Qisi), 2])), 2], 3);
                            TypCC = checked((int)Math.Round(Vgd[Ivg, 2]));
                            // A roof bar keeps the zone chosen for it in the depression case
                            // (its Ce = -Cpe10FGHIJ, kept in Vgd).
                            Cpe10FGHIJ = -Vgd[Ivg, 4];
                            VDsurp();
                            QC4 = checked(QC4 + 1);
                            CH1[checked(C4i * 6 + 1)] = Ncc;
                            CH1[checked(C4i * 6 + 2)] = TypCC;
                            CH1[checked(C4i * 6 + 3)] = Qisi;
                            CH1[checked(C4i * 6 + 4)] = Qcha;
                            CH1[checked(C4i * 6 + 5)] = Cee;
                            CH1[checked(C4i * 6 + 6)] = Ci;
                            C4i = checked(C4i + 1);
                            Ivg = checked(Ivg + 1);
                        }
                        // When this VD.surp is the last case (Ncc equals C1i), load input ends.
                        // ChargesFini becomes 1, Button339 switches to the combinations step, and
                        // Ventdo and the status texts are cleared. Ncc is still advanced so that
                        // the redo buttons point at Ncc − 1. Otherwise the method moves on exactly
                        // as for VG.surp.
                        if (Ncc == C1i)
                        {
                            regenere();
                            Button339.Text = "FIN... passe aux combinaisons";
                            Label301.Text = "";
                            ChargesFini = 1.0;
                            Ncc = checked(Ncc + 1);
                            Button348.Text = "Refaire Cc N° " + Conversions.ToString(checked(Ncc - 1));
                            Button349.Text = "Rajoute charges au Cc N° " + Conversions.ToString(checked(Ncc - 1));
                            GroupBox104.Enabled = true;
                            TypModif = "";
                            StatusBarPanel1.Text = "";
                            StatusBarPanel2.Text = "";
                            Ventdo = "";
                            Qec1 = 0;
                        }
                        else
                        {
                            Qec1 = 0;
                            regenere();
                            Ncc = checked(Ncc + 1);
                            TypModif = "";
                            StatusBarPanel1.Text = "";
                            StatusBarPanel2.Text = "";
                            Button339.Text = " Passe au Cc N° " + Conversions.ToString(Ncc) + " - " + Ccdo[Ncc];
                            NomCasCharges();
                            Label301.Text = NomCcDo;
                            GroupBox104.Enabled = true;
                            Button348.Text = "Refaire Cc N° " + Conversions.ToString(checked(Ncc - 1));
                            Button349.Text = "Rajoute charges au Cc N° " + Conversions.ToString(checked(Ncc - 1));
                            Button348.Enabled = true;
                            Button349.Enabled = true;
                        }
                        return;
                    }
                }
                // TypCC, the cursor file and the prompt all come from Nlab row 1, which was
                // blanked at the top, so they depend on what Vent has put there. ToInteger throws
                // if Nlab[1,1] is still empty.
                Vent();
                Qlab = 1;
                TypCC = Conversions.ToInteger(Nlab[Qlab, 1]);
                PictureBox1.Cursor = new Cursor(Nlab[1, 3]);
                TypModif = "CHABARREISI";
                StatusBarPanel1.Text = Ccdo[Ncc] + " : Cliquer les " + Nlab[Qlab, 2];
                if (TypCal == 1)
                {
                    // For TypCal 1, the load is Hypodo[26], and the status line also shows region
                    // Hypodo[24] and site Hypodo[25].
                    QchaM2 = checked((int)Math.Round(Conversion.Val(Module1.Hypodo[0x1a])));
                    StatusBarPanel2.Text = "Cas de charge N° " + Conversions.ToString(Ncc) + " - " + Ccdo[Ncc] + " - Reg." + Module1.Hypodo[0x18] + " Site=" + Module1.Hypodo[0x19] + " Press.Base*Site=" + Module1.Hypodo[0x1a] + " kg/m2";
                }
                if (TypCal == 2)
                {
                    Label295.Visible = false;
                    PictureBox68.Visible = false;
                    // For TypCal 2, the inputs are read from Hypodo: the pressure Hypodo[38]
                    // (shown as Qp in the status line), CsCd [67], h, d and b at [61] to [63], the
                    // slope angles [72] and [74], and Hacro [77].
                    QchaM2 = checked((int)Math.Round(Conversion.Val(Module1.Hypodo[0x26])));
                    CsCd = Conversions.ToDouble(Module1.Hypodo[0x43]);
                    hEC = Conversion.Val(Module1.Hypodo[0x3d]);
                    dEC = Conversion.Val(Module1.Hypodo[0x3e]);
                    bEC = Conversion.Val(Module1.Hypodo[0x3f]);
                    AgVG = Conversion.Val(Module1.Hypodo[0x48]);
                    AgVD = Conversion.Val(Module1.Hypodo[0x4a]);
                    Hacro = Conversion.Val(Module1.Hypodo[0x4d]);
                    // For these cases e = min(2h, b). For example, h = 6 and b = 30 give e = 12,
                    // so e/4 = 3, e/10 = 1.2 and e/2 = 6. HsurD is h/d to two decimals, and d = 0
                    // gives infinity instead of an exception.
                    HsurD = Math.Round(hEC / dEC, 2);
                    eB2H = Math.Min(hEC * 2.0, bEC);
                    Esur4 = Math.Round(eB2H / 4.0, 1);
                    Esur10 = Math.Round(eB2H / 10.0, 1);
                    Esur2 = Math.Round(eB2H / 2.0, 1);
                    // The first coefficient of each zone F to J starts at 0 and the second at 10,
                    // while CpeQQ, CpnetAuv and CpeAcro get fixed values. The roof-type branches
                    // below overwrite some of these. Any TypVersantV other than 1.0, 1.1, 2.0 or
                    // 2.1 leaves them at these starting values.
                    Cpe10F1 = 0.0;
                    Cpe10G1 = 0.0;
                    Cpe10H1 = 0.0;
                    Cpe10I1 = 0.0;
                    Cpe10J1 = 0.0;
                    Cpe10F2 = 10.0;
                    Cpe10G2 = 10.0;
                    Cpe10H2 = 10.0;
                    Cpe10I2 = 10.0;
                    Cpe10J2 = 10.0;
                    CpeQQ = -1.0;
                    CpnetAuv = 1.6;
                    CpeAcro = 1.5;
                    // TypVersantV 1.0 and 1.1 take the same path: both call UnVersFaH.
                    if ((TypVersantV == 1.0) | (TypVersantV == 1.1))
                    {
                        if (TypVersantV == 1.0)
                        {
                            UnVersFaH();
                        }
                        if (TypVersantV == 1.1)
                        {
                            UnVersFaH();
                        }
                    }
                    if ((TypVersantV == 2.0) | (TypVersantV == 2.1))
                    {
                        // A left slope under 5° uses fixed coefficients. The warning about a right
                        // slope of 5° or more appears only in VG.depr and VG2depr.
                        if (AgVG < 5.0)
                        {
                            isLeftCase = (Operators.CompareString(Ccdo[Ncc], "VG.depr", false) == 0) | (Operators.CompareString(Ccdo[Ncc], "VG2depr", false) == 0);
                            if (isLeftCase)
                            {
                                if (AgVD >= 5.0)
                                {
                                    Interaction.MsgBox("Le versant gauche est à moins de 5°, on pouvait supposer que le versant droite soit aussi à moins de 5° !", MsgBoxStyle.OkOnly, "Dorvivel");
                                    Interaction.MsgBox("Ce n'est pas le cas, il faut vérifier tout ça !", MsgBoxStyle.OkOnly, "Dorvivel");
                                }
                            }
                            if (TypVersantV == 2.0)
                            {
                                Cpe10F1 = -1.8;
                                Cpe10G1 = -1.2;
                                Cpe10H1 = -0.7;
                                Cpe10I1 = 0.2;
                                Cpe10I2 = -0.2;
                            }
                            if (TypVersantV == 2.1)
                            {
                                // q = Hacro / (h − Hacro) is recomputed only for VG.depr and
                                // VG2depr. The other codes reach the tests below with whatever
                                // value q already holds, such as the h/d ratio from the
                                // correlation step.
                                isLeftCase = (Operators.CompareString(Ccdo[Ncc], "VG.depr", false) == 0) | (Operators.CompareString(Ccdo[Ncc], "VG2depr", false) == 0);
                                if (isLeftCase)
                                {
                                    q = Hacro / (hEC - Hacro);
                                    if (q < 0.05)
                                    {
                                        Interaction.MsgBox("Il y a peu de chances d'un si petit acrotère !", MsgBoxStyle.OkOnly, "Dorvivel");
                                    }
                                }
                                Cpe10F1 = -1.6;
                                Cpe10G1 = -1.1;
                                // Ratios from 0.05 to 0.1 interpolate F from −1.4 to −1.2 and G
                                // from −0.9 to −0.8. For Hacro = 0.6 and h = 8.6, q = 0.075, which
                                // gives F = −1.3 and G = −0.85. Below 0.05 the values −1.6 and
                                // −1.1 set just above remain; above 0.1 they become −1.2 and −0.8.
                                if ((q >= 0.05) & (q <= 0.1))
                                {
                                    Cpe10F1 = Math.Round(-1.4 + ((0.19999999999999996 * (q - 0.05)) / 0.05), 2);
                                    Cpe10G1 = Math.Round(-0.9 + ((0.09999999999999998 * (q - 0.05)) / 0.05), 2);
                                }
                                if (q > 0.1)
                                {
                                    Cpe10F1 = -1.2;
                                    Cpe10G1 = -0.8;
                                }
                                Cpe10H1 = -0.7;
                                Cpe10I1 = 0.2;
                                Cpe10I2 = -0.2;
                            }
                        }
                        // At 5° or more, DeuxVersFaH and DeuxVersIaJ take the angle from the
                        // shared field Ag, so Ag must be set before each call. Left cases pass
                        // AgVG to DeuxVersFaH and then AgVD to DeuxVersIaJ; right cases swap the
                        // two. Ag ends up holding the second angle.
                        if (AgVG >= 5.0)
                        {
                            isLeftCase = (Operators.CompareString(Ccdo[Ncc], "VG.depr", false) == 0) | (Operators.CompareString(Ccdo[Ncc], "VG2depr", false) == 0);
                            if (isLeftCase)
                            {
                                if (AgVD < 5.0)
                                {
                                    Interaction.MsgBox("Le versant gauche est à plus de 5°, on pouvait supposer que le versant droite soit aussi à plus de 5° !", MsgBoxStyle.OkOnly, "Dorvivel");
                                    Interaction.MsgBox("Ce n'est pas le cas, il faut vérifier tout ça !", MsgBoxStyle.OkOnly, "Dorvivel");
                                }
                            }
                            if (TypVersantV == 2.0)
                            {
                                isLeftCase = (Operators.CompareString(Ccdo[Ncc], "VG.depr", false) == 0) | (Operators.CompareString(Ccdo[Ncc], "VG.surp", false) == 0) | (Operators.CompareString(Ccdo[Ncc], "VG2depr", false) == 0) | (Operators.CompareString(Ccdo[Ncc], "VG2surp", false) == 0);
                                if (isLeftCase)
                                {
                                    Ag = AgVG;
                                    DeuxVersFaH();
                                    Ag = AgVD;
                                    DeuxVersIaJ();
                                }
                                isRightCase = (Operators.CompareString(Ccdo[Ncc], "VD.depr", false) == 0) | (Operators.CompareString(Ccdo[Ncc], "VD.surp", false) == 0) | (Operators.CompareString(Ccdo[Ncc], "VD2depr", false) == 0) | (Operators.CompareString(Ccdo[Ncc], "VD2surp", false) == 0);
                                if (isRightCase)
                                {
                                    Ag = AgVD;
                                    DeuxVersFaH();
                                    Ag = AgVG;
                                    DeuxVersIaJ();
                                }
                            }
                            // TypVersantV 2.1 makes the same calls as 2.0 for slopes of 5° or
                            // more.
                            if (TypVersantV == 2.1)
                            {
                                isLeftCase = (Operators.CompareString(Ccdo[Ncc], "VG.depr", false) == 0) | (Operators.CompareString(Ccdo[Ncc], "VG.surp", false) == 0) | (Operators.CompareString(Ccdo[Ncc], "VG2depr", false) == 0) | (Operators.CompareString(Ccdo[Ncc], "VG2surp", false) == 0);
                                if (isLeftCase)
                                {
                                    Ag = AgVG;
                                    DeuxVersFaH();
                                    Ag = AgVD;
                                    DeuxVersIaJ();
                                }
                                isRightCase = (Operators.CompareString(Ccdo[Ncc], "VD.depr", false) == 0) | (Operators.CompareString(Ccdo[Ncc], "VD.surp", false) == 0) | (Operators.CompareString(Ccdo[Ncc], "VD2depr", false) == 0) | (Operators.CompareString(Ccdo[Ncc], "VD2surp", false) == 0);
                                if (isRightCase)
                                {
                                    Ag = AgVD;
                                    DeuxVersFaH();
                                    Ag = AgVG;
                                    DeuxVersIaJ();
                                }
                            }
                        }
                    }
                    // Panel58 replaces Panel48 and opens on face D. Cpe10FGHIJ is set to 10 after
                    // the zone coefficients are computed and before Question.
                    Panel58.Visible = true;
                    Panel48.Visible = false;
                    Label294.Text = Ccdo[Ncc];
                    Label285.Text = "Face verticale EXPOSEE au VENT (face D)";
                    Label287.Text = "";
                    Label288.Text = "";
                    Label289.Text = "";
                    GroupBox119.Visible = false;
                    GroupBox120.Visible = false;
                    GroupBox121.Visible = false;
                    GroupBox122.Visible = false;
                    Cpe10FGHIJ = 10.0;
                    StatusBarPanel2.Text = "CC N° " + Conversions.ToString(Ncc) + "  " + Ccdo[Ncc] + "   Region " + Module1.Hypodo[0x18] + "   Pression Qp à " + Module1.Hypodo[0x22] + "m=" + Module1.Hypodo[0x26] + " kg/m2";
                }
                // Question runs for every interactive wind case in this block. With AutoVent off,
                // that includes VG.surp and VD.surp.
                Question();
            }
            isCase = (Operators.CompareString(Ccdo[Ncc], "VP.depr", false) == 0) | (Operators.CompareString(Ccdo[Ncc], "VP.surp", false) == 0);
            if (isCase)
            {
                // The gable-wind cases read Nlab row 1 after Vent2, with the same rule as above
                // about an empty Nlab[1,1].
                Vent2();
                Qlab = 1;
                TypCC = Conversions.ToInteger(Nlab[Qlab, 1]);
                PictureBox1.Cursor = new Cursor(Nlab[1, 3]);
                TypModif = "CHABARREISI";
                StatusBarPanel1.Text = Ccdo[Ncc] + " : Cliquer les " + Nlab[Qlab, 2];
                if (TypCal == 1)
                {
                    QchaM2 = checked((int)Math.Round(Conversion.Val(Module1.Hypodo[0x1a])));
                    StatusBarPanel2.Text = "Cas de charge N° " + Conversions.ToString(Ncc) + " - " + Ccdo[Ncc] + " - Reg." + Module1.Hypodo[0x18] + " Site=" + Module1.Hypodo[0x19] + " Press.Base*Site=" + Module1.Hypodo[0x1a] + " kg/m2";
                }
                if (TypCal == 2)
                {
                    PictureBox68.Visible = false;
                    QchaM2 = checked((int)Math.Round(Conversion.Val(Module1.Hypodo[0x26])));
                    CsCd = Conversions.ToDouble(Module1.Hypodo[0x43]);
                    hEC = Conversion.Val(Module1.Hypodo[0x3d]);
                    dEC = Conversion.Val(Module1.Hypodo[0x3e]);
                    bEC = Conversion.Val(Module1.Hypodo[0x3f]);
                    AgVG = Conversion.Val(Module1.Hypodo[0x48]);
                    AgVD = Conversion.Val(Module1.Hypodo[0x4a]);
                    // Gable wind uses e = min(2h, d) for the walls and the roof. For example, h=8 and
                    // d=20 give 16, so e/5=3.2 and e/4=4.
                    eB2Hpig = Math.Min(hEC * 2.0, dEC);
                    Esur5 = Math.Round(eB2Hpig / 5.0, 1);
                    Cpe10A = 0.0;
                    Cpe10B = 0.0;
                    Cpe10C = 0.0;
                    // Unlike the left and right cases, e here is bounded by d rather than b, and
                    // F2 starts at 0 instead of 10. Hacro is not read from Hypodo in this block,
                    // so the check below uses the value the field already holds.
                    eB2H = Math.Min(hEC * 2.0, dEC);
                    Esur4 = Math.Round(eB2H / 4.0, 1);
                    Esur10 = Math.Round(eB2H / 10.0, 1);
                    Esur2 = Math.Round(eB2H / 2.0, 1);
                    Cpe10F1 = 0.0;
                    Cpe10F2 = 0.0;
                    Cpe10G1 = 0.0;
                    Cpe10H1 = 0.0;
                    Cpe10I1 = 0.0;
                    Cpe10I2 = 0.0;
                    CpeQQ = -1.0;
                    if ((TypVersantV == 1.0) | (TypVersantV == 1.1))
                    {
                        if (TypVersantV == 1.0)
                        {
                            // Both one-slope roof types call UnVersFGHI.
                            UnVersFGHI();
                        }
                        if (TypVersantV == 1.1)
                        {
                            UnVersFGHI();
                        }
                    }
                    if ((TypVersantV == 2.0) | (TypVersantV == 2.1))
                    {
                        if (AgVG < 5.0)
                        {
                            if (TypVersantV == 2.0)
                            {
                                Cpe10F1 = -1.8;
                                Cpe10G1 = -1.2;
                                Cpe10H1 = -0.7;
                                Cpe10I1 = 0.2;
                                Cpe10I2 = -0.2;
                            }
                            // With a parapet on a slope under 5°, the gable case keeps F = −1.2
                            // and G = −0.8 whatever the ratio. Its warning threshold is 0.1, and q
                            // is not updated here.
                            if (TypVersantV == 2.1)
                            {
                                if (Operators.CompareString(Ccdo[Ncc], "VP.depr", false) == 0)
                                {
                                    if (Hacro / (hEC - Hacro) < 0.1)
                                    {
                                        Interaction.MsgBox("Il y a peu de chances d'un si petit acrotère !", MsgBoxStyle.OkOnly, "Dorvivel");
                                    }
                                }
                                Cpe10F1 = -1.2;
                                Cpe10G1 = -0.8;
                                Cpe10H1 = -0.7;
                                Cpe10I1 = 0.2;
                                Cpe10I2 = -0.2;
                            }
                        }
                        // At 5° or more, both VP codes and both roof types call DeuxVersFaI_90
                        // with the left angle only. The two messages about a different right angle
                        // show only in VP.depr.
                        if (AgVG >= 5.0)
                        {
                            if (Operators.CompareString(Ccdo[Ncc], "VP.depr", false) == 0)
                            {
                                if (AgVD != AgVG)
                                {
                                    Interaction.MsgBox("Le versant droite est de pente différente du versant gauche !", MsgBoxStyle.OkOnly, "Dorvivel");
                                    Interaction.MsgBox("Pour l'instant on fait comme si les 2 versants sont de même pente !", MsgBoxStyle.OkOnly, "Dorvivel");
                                }
                            }
                            if (TypVersantV == 2.0)
                            {
                                if (Operators.CompareString(Ccdo[Ncc], "VP.depr", false) == 0)
                                {
                                    Ag = AgVG;
                                    DeuxVersFaI_90();
                                }
                                if (Operators.CompareString(Ccdo[Ncc], "VP.surp", false) == 0)
                                {
                                    Ag = AgVG;
                                    DeuxVersFaI_90();
                                }
                            }
                            if (TypVersantV == 2.1)
                            {
                                if (Operators.CompareString(Ccdo[Ncc], "VP.depr", false) == 0)
                                {
                                    Ag = AgVG;
                                    DeuxVersFaI_90();
                                }
                                if (Operators.CompareString(Ccdo[Ncc], "VP.surp", false) == 0)
                                {
                                    Ag = AgVG;
                                    DeuxVersFaI_90();
                                }
                            }
                        }
                    }
                    Cpe10FGHIJ = 10.0;
                    // HsurD and Cpe10ABC are set before ABC_90 is called, so it runs with this
                    // case's h/d.
                    HsurD = Math.Round(hEC / dEC, 2);
                    Cpe10ABC = 10.0;
                    ABC_90();
                    Panel58.Visible = true;
                    Panel48.Visible = false;
                    Label294.Text = Ccdo[Ncc];
                    Label285.Text = "MONTANTS de GAUCHE";
                    Label287.Text = "";
                    Label288.Text = "";
                    Label289.Text = "";
                    // The gable case opens on the left uprights with GroupBox119 shown, and then
                    // GB119a121 is called.
                    GroupBox119.Visible = true;
                    GroupBox120.Visible = false;
                    GroupBox121.Visible = false;
                    GroupBox122.Visible = false;
                    GB119a121();
                    StatusBarPanel2.Text = "CC N° " + Conversions.ToString(Ncc) + " - " + Ccdo[Ncc] + " - Reg." + Module1.Hypodo[0x18] + " Pression Qp à " + Module1.Hypodo[0x22] + "m=" + Module1.Hypodo[0x26] + " kg/m2";
                }
                Question();
            }
            // VG.ouv. and VD.ouv. get the same row-1 setup after Vent3. For TypCal 2, only the
            // pressure and the three dimensions are loaded; this method computes no zone
            // coefficient for them.
            isCase = (Operators.CompareString(Ccdo[Ncc], "VG.ouv.", false) == 0) | (Operators.CompareString(Ccdo[Ncc], "VD.ouv.", false) == 0);
            if (isCase)
            {
                PictureBox68.Visible = false;
                Vent3();
                Qlab = 1;
                TypCC = Conversions.ToInteger(Nlab[Qlab, 1]);
                PictureBox1.Cursor = new Cursor(Nlab[1, 3]);
                TypModif = "CHABARREISI";
                StatusBarPanel1.Text = Ccdo[Ncc] + " : Cliquer les " + Nlab[Qlab, 2];
                if (TypCal == 1)
                {
                    QchaM2 = checked((int)Math.Round(Conversion.Val(Module1.Hypodo[0x1a])));
                    StatusBarPanel2.Text = "Cas de charge N° " + Conversions.ToString(Ncc) + " - " + Ccdo[Ncc] + " - Reg." + Module1.Hypodo[0x18] + " Site=" + Module1.Hypodo[0x19] + " Press.Base*Site=" + Module1.Hypodo[0x1a] + " kg/m2";
                }
                if (TypCal == 2)
                {
                    QchaM2 = checked((int)Math.Round(Conversion.Val(Module1.Hypodo[0x26])));
                    hEC = Conversion.Val(Module1.Hypodo[0x3d]);
                    dEC = Conversion.Val(Module1.Hypodo[0x3e]);
                    bEC = Conversion.Val(Module1.Hypodo[0x3f]);
                    StatusBarPanel2.Text = "CC N° " + Conversions.ToString(Ncc) + " - " + Ccdo[Ncc] + " - Reg." + Module1.Hypodo[0x18] + " Pression Qp à " + Module1.Hypodo[0x22] + "m=" + Module1.Hypodo[0x26] + " kg/m2";
                }
                Question();
            }
            // Every path that reaches this line disables GroupBox104; only the two automatic surp
            // returns leave it enabled. A code matching no block still gets the banner, arrow and
            // reset steps above, but no call to Question.
            GroupBox104.Enabled = false;
        }
    }
}
