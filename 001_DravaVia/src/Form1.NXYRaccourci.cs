/*
 * Marks entries of CcRacc with 1.0 for the case codes that govern at a support and at mid-span. It
 * finds a block of C2i consecutive rows in Mef (matched on NbTab and NTab) and in Mdp (matched on
 * NTab). From each block it picks the case codes with the largest value or the largest absolute X
 * and Y, then maps those codes to CcRacc indices through the first C5i rows of CB1. It works
 * through shared Form1 fields and never clears flags set earlier.
 */
using System;
using System.Windows.Forms;
namespace DravaVia
{
    public partial class Form1 : Form
    {
        /// <summary>
        /// Number of CB1 rows scanned, starting at 1; each row pairs a case code in column 1 with a
        /// CcRacc index in column 2.
        /// </summary>
        private int C5i;
        private double Ned2;
        private double Ved2;
        private double[] CcRacc;
        private void NXY_racc()
        {
            //  recherche du rayon de courbure minimal aux appuis
            for (j = 1; j <= checked(B1i * 2 * C2i); j = checked(j + 1))
            {
                // Stops at the first row whose columns 1 and 2 equal NbTab and NTab, so j marks
                // the start of the C2i-row block read below.
                if(Mef[j, 1] == NbTab & Mef[j, 2] == NTab)
                    break;
            }
            Nfi = 0.0;
            for (jj = 1; jj <= C2i; jj = checked(jj + 1))
            {
                if(Mef[checked(j - 1 + jj), 10] == 1.0)
                {
                    Ec3 = 1.0;
                    CoVed = Mef[checked(j - 1 + jj), 11];
                    Ved2 = Mef[checked(j - 1 + jj), 12];
                    CoNed = Mef[checked(j - 1 + jj), 13];
                    Ned2 = Mef[checked(j - 1 + jj), 14];
                    CoMed = Mef[checked(j - 1 + jj), 15];
                    // The row's candidate is the largest of columns 11, 13 and 15; the strict <
                    // keeps the first row on ties, and Mef1 is updated only for rows of this kind.
                    q = Math.Max(CoVed, CoNed);
                    qq = Math.Max(q, CoMed);
                    if(Nfi < qq)
                    {
                        Nfi = qq;
                        Cbnfi = Mef[checked(j - 1 + jj), 3];
                        Mef1 = checked(j - 1 + jj);
                    }
                }
                else
                {
                    Ec3 = 0.0;
                    // Rows without 1.0 in column 10 compete on column 9 instead.
                    if(Nfi < Mef[checked(j - 1 + jj), 9])
                    {
                        Nfi = Mef[checked(j - 1 + jj), 9];
                        Cbnfi = Mef[checked(j - 1 + jj), 3];
                    }
                }
            }
            for (j = 1; j <= C5i; j = checked(j + 1))
            {
                if(CB1[j, 1] == Cbnfi)
                    CcRacc[checked((int)Math.Round(CB1[j, 2]))] = 1.0;
            }
            //  recherche du rayon de courbure minimal en milieu de travée
            for (j = 1; j <= checked(N1i * C2i); j = checked(j + 1))
            {
                if(Mdp[j, 1] == NTab)
                    break;
            }
            // The extremes start at zero, so a block with no negative X leaves Xmi at 0 and Cxmi
            // unchanged from earlier calls.
            Xmi = 0.0;
            Xma = 0.0;
            Ymi = 0.0;
            Yma = 0.0;
            for (jj = 1; jj <= C2i; jj = checked(jj + 1))
            {
                if(Xmi > Mdp[checked(j - 1 + jj), 3])
                {
                    Xmi = Mdp[checked(j - 1 + jj), 3];
                    Cxmi = Mdp[checked(j - 1 + jj), 2];
                }
                if(Xma < Mdp[checked(j - 1 + jj), 3])
                {
                    Xma = Mdp[checked(j - 1 + jj), 3];
                    Cxma = Mdp[checked(j - 1 + jj), 2];
                }
                if(Ymi > Mdp[checked(j - 1 + jj), 4])
                {
                    Ymi = Mdp[checked(j - 1 + jj), 4];
                    Cymi = Mdp[checked(j - 1 + jj), 2];
                }
                if(Yma < Mdp[checked(j - 1 + jj), 4])
                {
                    Yma = Mdp[checked(j - 1 + jj), 4];
                    Cyma = Mdp[checked(j - 1 + jj), 2];
                }
            }
            // Keeps the extreme with the larger magnitude and gives ties to the maximum: Xmi = -2
            // and Xma = 2 give Xmax = 2, while Xmi = -3 gives -3.
            if(Math.Abs(Xmi) > Math.Abs(Xma))
            {
                Xmax = Xmi;
                Cbx = Cxmi;
            }
            else
            {
                Xmax = Xma;
                Cbx = Cxma;
            }
            if(Math.Abs(Ymi) > Math.Abs(Yma))
            {
                Ymax = Ymi;
                Cby = Cymi;
            }
            else
            {
                Ymax = Yma;
                Cby = Cyma;
            }
            for (j = 1; j <= C5i; j = checked(j + 1))
            {
                if(CB1[j, 1] == Cbx)
                    CcRacc[checked((int)Math.Round(CB1[j, 2]))] = 1.0;
            }
            for (j = 1; j <= C5i; j = checked(j + 1))
            {
                if(CB1[j, 1] == Cby)
                    CcRacc[checked((int)Math.Round(CB1[j, 2]))] = 1.0;
            }
        }
    }
}
