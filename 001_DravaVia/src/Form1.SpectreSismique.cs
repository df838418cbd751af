/*
 * Computes points of a seismic design spectrum from shared fields (AgSis, Ssis, EtaSis, TBsis,
 * TCsis, TDsis, T1sis, AvgSis), which must hold values before these methods run, and shows the
 * results as formula text in labels. Pressing Enter in the behaviour-factor box reads q, picks the
 * spectrum branch for the period T1, and stores the result string both in Label325 and in
 * Module1.Hypodo[66]. SpectreHorizontal writes the elastic spectrum values at T=0, on the plateau
 * and at TD. The remaining handlers preview or print PrintDocument11 and open a help image.
 */
using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Drawing.Printing;

namespace DravaVia
{
    public partial class Form1 : System.Windows.Forms.Form
    {
        private string AideDO;
        private double Ag;
        private string pas;
        private double AgSis;
        private double BetaSis;
        private double SdT1;
        private double SdT1g;
        private double Ssis;
        private double TBsis;
        private double TCsis;
        private double TDsis;
        private double AvgSis;
        private double EtaSis;
        private double Tsis;
        private double SeT0sis;
        private double SeTBsis;
        private double SeTDsis;
        private double T1sis;
        private double Qsis;
        private double S;

        internal virtual Label Label326 { get; set; }

        private void NumericUpDown116_KeyPress(object sender, KeyPressEventArgs e)
        {
            // Only the Enter key (character code 13) triggers the calculation, so q can be typed
            // without recomputing on every keystroke.
            int num = Strings.Asc(e.KeyChar);
            if (num == 13)
            {
                Qsis = Convert.ToDouble(NumericUpDown116.Value);
                Button429.Enabled = true;
                // Beta is reset to 0.2 on each run, and the floor Beta·ag applies only in the two
                // descending branches.
                BetaSis = 0.2;
                // Branches are tested in order, so a period exactly on a corner (T1 equal to TB,
                // TC or TD) takes the earlier branch. Example: ag=2, S=1.2, q=2, TB=0.15, TC=0.5,
                // TD=2, T1=0.3 reaches the plateau, giving 2·1.2·2.5/2 = 3.0 m/s².
                if (T1sis >= 0d & T1sis <= TBsis)
                {
                    SdT1 = AgSis * Ssis * (2d / 3d + T1sis / TBsis * (2.5d / Qsis - 2d / 3d));
                    Qdo = "Spectre  Sd(T) = ag.S.[2/3+(T/Tb).(2.5/q-2/3)]";
                }
                else
                {
                    if (T1sis >= TBsis & T1sis <= TCsis)
                    {
                        SdT1 = AgSis * Ssis * 2.5d / Qsis;
                        Qdo = "Spectre  Sd(T) = ag.S.2.5/q";
                    }
                    else
                    {
                        if (T1sis >= TCsis & T1sis <= TDsis)
                        {
                            SdT1 = AgSis * Ssis * (2.5d / Qsis) * (TCsis / T1sis);
                            if (SdT1 < BetaSis * AgSis)
                            {
                                SdT1 = BetaSis * AgSis;
                                Qdo = "Spectre  Sd(T) = Beta.ag";
                            }
                            else
                            {
                                Qdo = "Spectre  Sd(T) = ag.S.(2.5/q).(Tc/T)";
                            }
                        }
                        else
                        {
                            // Any period above TD lands here, where the value falls with the
                            // square of T1.
                            SdT1 = AgSis * Ssis * (2.5d / Qsis) * (TCsis * TDsis / Math.Pow(T1sis, 2d));
                            if (SdT1 < BetaSis * AgSis)
                            {
                                SdT1 = BetaSis * AgSis;
                                Qdo = "Spectre  Sd(T) = Beta.ag";
                            }
                            else
                            {
                                Qdo = "Spectre  Sd(T) = ag.S.(2.5/q).(Tc*Td/T^2)";
                            }
                        }
                    }
                }

                SdT1 = Math.Round(SdT1, 3);
                // The result is converted to a fraction of g by dividing by 9.81. In the example,
                // 3.0/9.81 rounds to 0.306 g.
                SdT1g = Math.Round(SdT1 / 9.81d, 3);
                Qdo = Qdo + "  ---> " + Conversions.ToString(SdT1) + "m/s² ---> " + Conversions.ToString(SdT1g) + "g";
                Module1.Hypodo[66] = Qdo;
                Label325.Text = Qdo;
                // The base-shear hint reuses the rounded g value, so it matches the spectrum line
                // shown above it.
                Qdo = "Effort tranchant à la base = MASSE TOTALE x " + Conversions.ToString(SdT1g) + " x 1 ---> à répartir à chaque niveau.";
                Label326.Text = Qdo;
                PictureBox68.Visible = false;
            }
        }

        private void SpectreHorizontal()
        {
            SeT0sis = Math.Round(AgSis * Ssis, 2);
            Label277.Text = "Se(0)=Ag*S ---> " + Conversions.ToString(SeT0sis) + " m/s²";
            SeTBsis = Math.Round(AgSis * Ssis * EtaSis * 2.5d, 2);
            Label278.Text = "Se(Tb à Tc)=Ag*S*Eta*2.5 ---> " + Conversions.ToString(SeTBsis) + " m/s²";
            // Tsis is set to TD so that Tc/T is evaluated at the end of the constant-displacement
            // range. Example: ag=2, S=1.2, Eta=1, TC=0.5, TD=2 gives 6·0.25 = 1.5 m/s².
            Tsis = TDsis;
            SeTDsis = Math.Round(AgSis * Ssis * EtaSis * 2.5d * (TCsis / Tsis), 2);
            Label279.Text = "Se(Td)=Ag*S*Eta*2.5*(Tc/T) ---> " + Conversions.ToString(SeTDsis) + " m/s²";
            // A vertical acceleration of exactly 2.5 falls into the second message, which asks for
            // the vertical spectrum.
            if (AvgSis < 2.5d)
                Label280.Text = "Avg < 2.5 m/s² : le spectre vertical n'est pas à prendre en compte";
            else
            {
                Label280.Text = "Avg > 2.5 m/s² : Il faut aussi étudier le spectre vertical !";
            }
        }

        private void Button440_Click(object sender, EventArgs e)
        {
            PictureBox68.Visible = false;
            // Preview is forced to portrait, which fits the 750×1030 dialog size set below.
            PrintDocument11.DefaultPageSettings.Landscape = false;
            var f = new PrintPreviewDialog();
            f.Height = 1030;
            f.Width = 750;
            f.StartPosition = FormStartPosition.Manual;
            f.Document = PrintDocument11;
            DialogResult r = f.ShowDialog();
        }

        private void Button439_Click(object sender, EventArgs e)
        {
            var pd = new PrintDialog();
            pd.Document = PrintDocument11;
            DialogResult result = pd.ShowDialog();
            if (result == DialogResult.OK)
            {
                // Portrait is applied only after the user confirms with OK; a cancelled dialog
                // prints nothing.
                PrintDocument11.DefaultPageSettings.Landscape = false;
                PrintDocument11.Print();
            }
        }

        private void Button441_Click(object sender, EventArgs e)
        {
            // The help file name goes through the shared field AideDO instead of an argument, so
            // it has to be assigned before Aide is called.
            AideDO = "AideLogo.bmp";
            Aide();
        }
    }
}
