/*
 * Builds section-property rows for frame profiles and appends load records for a macro-generated
 * structure. SRmacroProfil fills the 30-slot CR2 row from Module1.TableauDeStruct for CodeProfil.
 * When MacroJarr is 1, it replaces the inertia, area, modulus and weight with those of the profile
 * stiffened by an extra web strip and flange. It then stores the row in CR1 only if no identical
 * row exists there, leaving the row's index in QC3. The load routines set Qisi and call
 * SRmacroCharges, which copies Ncc, TypCC, Qisi, Qcha, Cee and Ci into CH1 as one six-value
 * record, so callers must set those fields first.
 */
using System;
using System.Windows.Forms;

namespace DravaVia
{
    public partial class Form1 : Form
    {
    /// <summary>
    /// When 1, the next SRmacroProfil call builds the stiffened section; that call resets it to 0,
    /// so the flag covers one profile only.
    /// </summary>
    private double MacroJarr;
        private int CodeProfil;
        private double Htpex;
        private double Lgpex;
        private double Aipex;
        private double Ampex;
        /// <summary>
        /// Row of CR1 that matches the last profile built, whether that row was found or newly
        /// added.
        /// </summary>
        private int QC3;
    private int QC4;
               private int Ncc;
    private int TypCC;
    private int Qcha;
    private double Qisi;
    /// <summary>
    /// Uses slots 1 to 30 and leaves slot 0 unused, so it needs at least 31 elements.
    /// </summary>
    private double[] CR2;
    private double Poids;
    private double Iv;
    private double Iez;
    private double Ivz;
    private double Hti;
    private double hi;
    private double B6i;
    private double B4i;
    private double H1i;
    private double I5i;
     private double S5i;
    private double x1i;
    private double H2i;
    private double iRenf;
    private double vi;
    private double xi;
    private double Ci;
    private double Cee;
private void SRmacroProfil()
    {
    // Clears every slot so that rows compare equal in the duplicate search below only when all the
    // values they set match.
    j = 1;
        do
        {
        CR2[j] = 0;
        j = j + 1;
        }
        while (j <= 30);
    CR2[1] = 2100000.00f;
    CR2[12] = Macro[26 + 0];
    CR2[7] = 1;
    CR2[5] = CodeProfil;
CR2[9] = Module1.TableauDeStruct[(int)Math.Round(CR2[5])].poid;
CR2[3] = Module1.TableauDeStruct[(int)Math.Round(CR2[5])].section;
CR2[2] = Module1.TableauDeStruct[(int)Math.Round(CR2[5])].Ix;
CR2[4] = Module1.TableauDeStruct[(int)Math.Round(CR2[5])].IxV;
CR2[10] = Module1.TableauDeStruct[(int)Math.Round(CR2[5])].Yx;
CR2[11] = Module1.TableauDeStruct[(int)Math.Round(CR2[5])].YxV;
    CR2[13] = 0;
    if (MacroJarr == 1)
        {
        Ie = CR2[2];
        Iv = CR2[4];
Iez = CR2[10];
Ivz = CR2[11];
        Se = CR2[3];
        Poids = CR2[9];
Htpex = Module1.TableauDeStruct[(int)Math.Round(CR2[5])].hauteur;
Lgpex = Module1.TableauDeStruct[(int)Math.Round(CR2[5])].largeur;
Ampex = Module1.TableauDeStruct[(int)Math.Round(CR2[5])].ame;
Aipex = Module1.TableauDeStruct[(int)Math.Round(CR2[5])].aile;
        // The added web strip is the integer part of two thirds of the height; for example, 300
        // gives 199.8, which becomes 199.
        Hti = Microsoft.VisualBasic.Conversion.Int(Htpex * 0.666);
        CR2[14] = Htpex;
        hi = Htpex / 10;
        B6i = Lgpex / 10;
        B4i = Ampex / 10;
        H1i = Aipex / 10;
        I5i = Ie;
        S5i = Se;
        x1i = hi / 2;
        H2i = Hti / 10;
        // This is the centroid of three stacked parts: the original section centred at x1i, the
        // web strip above it, then the flange on top, each weighted by its area.
        xi = (S5i * x1i + B4i * H2i * (x1i * 2 + H2i / 2) + B6i * H1i * (x1i * 2 + H2i + H1i / 2)) / (S5i + B4i * H2i + B6i * H1i);
        // Applies the parallel-axis rule to each part about the combined centroid xi.
        iRenf = I5i + S5i * Math.Pow(xi - x1i, 2) + B4i * Math.Pow(H2i, 3) / 12 + B4i * H2i * Math.Pow(x1i * 2 + H2i / 2 - xi, 2) + B6i * Math.Pow(H1i, 3) / 12 + B6i * H1i * Math.Pow(x1i * 2 + H2i + H1i / 2 - xi, 2);
        // Divides by the larger of the two distances from the centroid to an outer edge, which
        // gives the smaller, governing modulus.
        if (x1i * 2 + H2i + H1i - xi > xi)
            vi = iRenf / (x1i * 2 + H2i + H1i - xi);else
            {
            vi = iRenf / xi;
            }
        Ie = iRenf;
        Se = S5i + B6i * H1i + B4i * H2i;
        Iv = vi;
        // Adds the mass of the extra flange and web strip: their areas are divided by 1,000,000
        // and the result is scaled by 7850.
        Poids = Poids + (Lgpex * Aipex / 1000000 + Hti * Ampex / 1000000) * 7850;
        CR2[2] = Math.Round(Ie, 0);
        CR2[3] = Math.Round(Se, 1);
        CR2[4] = Math.Round(Iv, 1);
        CR2[9] = Math.Round(Poids, 1);
            CR2[6] = Hti;
        }
    if (C3i == 0)
        {
        C3i = C3i + 1;
        j = 1;
            do
            {
            CR1[C3i, j] = CR2[j];
            j = j + 1;
            }
            while (j <= 30);
        QC3 = C3i;
        }
    else
        {
        // If no stored row matches, the loop ends with j equal to C3i + 1. For example, with C3i
        // at 2, j reaches 3 and CR2 is appended as row 3.
        for (j = 1; j <= C3i; j++)
            {
            bool same = true;
            for (jj = 1; jj <= 30; jj++)
            {
                if (CR1[j, jj] != CR2[jj])
                {
                    same = false;
                    break;
                }
            }
            if (same)
            {
                QC3 = j;
                break;
            }
            }
        if(j == C3i + 1)
            {
            C3i = C3i + 1;
            j = 1;
                do
                {
                CR1[C3i, j] = CR2[j];
                j = j + 1;
                }
                while (j <= 30);
            QC3 = C3i;
            }
        }
    MacroJarr = 0;
    }
private void SRmacroCharges()
    {
    // QC4 and C4i both advance by one per record; the record starts at CH1[C4i * 6 + 1], so the
    // first record fills slots 1 to 6.
    QC4 = QC4 + 1;
    CH1[C4i * 6 + 1] = Ncc;
    CH1[C4i * 6 + 2] = TypCC;
    CH1[C4i * 6 + 3] = Qisi;
    CH1[C4i * 6 + 4] = Qcha;
    CH1[C4i * 6 + 5] = Cee;
    CH1[C4i * 6 + 6] = Ci;
    C4i = C4i + 1;
    }
private void SRmacroChargesVent()
    {
    // Columns 1 and 2 of row Qisi in BB1 give two node indices, and NN2d supplies each node's two
    // coordinates, rounded to 3 decimals. These coordinates must be in place before CalcuChaVent
    // is called.
    Rx1 = Math.Round(NN2d[(int)Math.Round(BB1[(int)Math.Round(Qisi), 1]), 1], 3);
    Ry1 = Math.Round(NN2d[(int)Math.Round(BB1[(int)Math.Round(Qisi), 1]), 2], 3);
    Rx2 = Math.Round(NN2d[(int)Math.Round(BB1[(int)Math.Round(Qisi), 2]), 1], 3);
    Ry2 = Math.Round(NN2d[(int)Math.Round(BB1[(int)Math.Round(Qisi), 2]), 2], 3);
    CalcuChaVent();
    SRmacroCharges();
    }
private void SRmacroChargesV2p()
    {
    // Each pair of 0/1 values of Macro[7] and Macro[40] selects a fixed list of Qisi values, each
    // recorded in turn. Any other value pair records nothing.
    if (Macro[7] == 0 & Macro[40] == 0)
        {
        Qisi = 3;
        SRmacroCharges();
        Qisi = 4;
        SRmacroCharges();
        Qisi = 5;
        SRmacroCharges();
        Qisi = 6;
        SRmacroCharges();
        // The extra Qisi values 7 and 8 depend on Macro[55] only in this branch.
        if (Macro[55] == 1)
            {
            Qisi = 7;
            SRmacroCharges();
            Qisi = 8;
            SRmacroCharges();
            }
        }
    else
        {
        if (Macro[7] == 0 & Macro[40] == 1)
            {
            Qisi = 5;
            SRmacroCharges();
            Qisi = 6;
            SRmacroCharges();
            Qisi = 7;
            SRmacroCharges();
            Qisi = 8;
            SRmacroCharges();
            }
        else
            {
            if (Macro[7] == 1 & Macro[40] == 0)
                {
                Qisi = 4;
                SRmacroCharges();
                Qisi = 5;
                SRmacroCharges();
                Qisi = 6;
                SRmacroCharges();
                Qisi = 7;
                SRmacroCharges();
                Qisi = 8;
                SRmacroCharges();
                Qisi = 9;
                SRmacroCharges();
                Qisi = 10;
                SRmacroCharges();
                Qisi = 11;
                SRmacroCharges();
                }
            else
                {
                if (Macro[7] == 1 & Macro[40] == 1)
                    {
                    Qisi = 7;
                    SRmacroCharges();
                    Qisi = 8;
                    SRmacroCharges();
                    Qisi = 17;
                    SRmacroCharges();
                    Qisi = 18;
                    SRmacroCharges();
                    Qisi = 9;
                    SRmacroCharges();
                    Qisi = 10;
                    SRmacroCharges();
                    Qisi = 11;
                    SRmacroCharges();
                    Qisi = 12;
                    SRmacroCharges();
                    }
                }
            }
        }
    }
private void SRmacroChargesV1p()
    {
    // With Macro[40] at 0, Qisi values 3 to 6 are recorded, plus 7 and 8 when Macro[55] is 1. With
    // Macro[40] at 1, only 3 to 6 are recorded.
    if (Macro[40] == 0)
        {
        Qisi = 3;
        SRmacroCharges();
        Qisi = 4;
        SRmacroCharges();
        Qisi = 5;
        SRmacroCharges();
        Qisi = 6;
        SRmacroCharges();
        if (Macro[55] == 1)
            {
            Qisi = 7;
            SRmacroCharges();
            Qisi = 8;
            SRmacroCharges();
            }
        }
    else
        {
        if (Macro[40] == 1)
            {
            Qisi = 3;
            SRmacroCharges();
            Qisi = 4;
            SRmacroCharges();
            Qisi = 5;
            SRmacroCharges();
            Qisi = 6;
            SRmacroCharges();
            }
        }
    }
    }
}
