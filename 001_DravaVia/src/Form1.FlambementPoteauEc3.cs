/*
 * Checks a steel column between two nodes for flexural buckling about both axes and for
 * lateral-torsional buckling, then draws the results and, when printing, queues them as LigneS
 * rows. FlambePotEc3 finds the bars at the two nodes and derives buckling lengths from the node
 * distance and the eta1/eta2 factors. It reads the section's properties from the CR1 row picked by
 * TB1[Nbetu] and computes the whole column's critical loads, slendernesses and reduction factors.
 * It then walks the C2i stored sections of the bar in Mef, calls CoYY_CoZY for each compressed
 * one, and keeps the worst Y and Z interaction ratios in Fi. The two methods pass every value
 * through Form1 fields, so CoYY_CoZY gives meaningful results only after FlambePotEc3 has set the
 * section and slenderness fields.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
    public partial class Form1 : Form
    {
        private int jjj;
        private double L;
        private string TypSaisie;
        private int Draleria;
        /// <summary>
        /// Three-index table; when a node's bar cannot be found, the entries at [Ftab, Ana1 - 1,
        /// 1..40] are zeroed before leaving.
        /// </summary>
        private double[,,] Ana;
        private double Se;
        private int Ftab;
        private int Ana1;
        private double L0;
        private double Cara;
        private double Lo;
        private double IO;
        private double bEc3;
        private double hEc3;
        private double fyEc3;
        private double ClasseEc3;
        private double Ned;
        private double Ved;
        private double Med;
        private double CouFl;
        private double gammaM1;
        private double Ele;
        private double Ncry;
        private double LcrY;
        private double lambdaY;
        private double phiY;
        private double khiY;
        private double muY;
        private double psiY;
        private double Cmy0;
        private double Cmy;
        private double CmLT;
        private double epsilonY;
        private double alphaLT;
        private double Kyy;
        private double khiLT;
        /// <summary>
        /// Running maximum of the Y interaction ratio over the compressed sections; CoZY plays the
        /// same role for Z.
        /// </summary>
        private double CoYY;
        private double CoZY;
        private double CoYYi;
        private double CoYY1;
        private double CoYY2;
        private double CoZYi;
        private double CoZY1;
        private double CoZY2;
        private double Nrk;
        private double Myrk;
        private double Myed;
        private double MedB;
        private double Wply;
        private double Wely;
        /// <summary>
        /// Row offset into Mef: rows Njj2 + 1 to Njj2 + C2i hold the sections of the bar found at
        /// node J2isi, and Njj1 does the same for J1isi.
        /// </summary>
        private double Njj2;
        private double Njj1;
        /// <summary>
        /// Result table read back by the drawn text. Slots 11 to 39 hold section and column values.
        /// Slots 1 to 5 and 40 to 65 hold the values of the governing section.
        /// </summary>
        private double[] Fi;
        private double LcrLT;
        private double ModeInsta;
        private double eta1;
        private double eta2;
        private double Gle;
        private double alphaLTd;
        private double C1ec3;
        private double Mcr;
        private double Iz;
        private double It;
        private double Iw;
        private double gammaLT;
        private double phiLT;
        private double Kzy;
        private double muZ;
        private double Cyy;
        private double Czy;
        private double Wy;
        private double Wz;
        private double LcrZ;
        private double Iy;
        private double alphaY;
        private double alphaZ;
        private double Ncrz;
        private double lambdaZ;
        private double phiZ;
        private double khiZ;
        private double Welz;
        private double Wplz;
        /// <summary>
        /// When zero, LcrZ falls back to the node distance; otherwise this value is scaled by 1000
        /// like L0. TLcrLT does the same for LcrLT.
        /// </summary>
        private double TLcrZ;
        private double TLcrLT;
        private double Npl;
        private double NcrT;
        private double LcrT;

        /// <summary>
        /// Runs the whole check in order: bar lookup, buckling lengths, section data, column-wide
        /// buckling factors, section-by-section search for the worst ratios, and drawing. Any
        /// failed lookup shows a message and returns before anything is drawn.
        /// </summary>
        private void FlambePotEc3()
        {
            // Both are zeroed before NbJ1aJ2, so a value that is still zero afterwards means no
            // bar was found at that node.
            Nbj1 = 0.0;
            Nbj2 = 0.0;
            NbJ1aJ2();
            if ((Nbj1 == 0.0) | (Nbj2 == 0.0))
            {
                // On a failed lookup, 40 Ana entries are cleared, the view is regenerated, input
                // mode and status text are emptied and Panel50 is shown. The return comes before
                // any buckling value is computed.
                Interaction.MsgBox("Noeud Dep=" + Conversions.ToString(J1isi) + " barre " + Conversions.ToString(Nbj1) + "  -  Noeud Ariv=" + Conversions.ToString(J2isi) + " barre " + Conversions.ToString(Nbj2) + "   PAS TROUVE !", MsgBoxStyle.OkOnly, null);
                {
                    var withBlock = this;
                    int loopTo = 40;
                    for (jjj = 1; jjj <= loopTo; jjj++)
                        withBlock.Ana[withBlock.Ftab, checked(withBlock.Ana1 - 1), jjj] = 0.0;
                    withBlock.regenere();
                    withBlock.TypSaisie = "";
                    withBlock.StatusBarPanel1.Text = "";
                    withBlock.Panel50.Visible = true;
                    return;
                }
            }

            // LO=Hauteur prof
            // IO=Iy

            L0 = Math.Abs(NN1[J2isi, 3 - 1] - NN1[J1isi, 3 - 1]);
            // L0 is the absolute difference of NN1 column index 2 between the two nodes, so the
            // order of J1isi and J2isi does not matter.
            Lo = L0;
            Cara = TB1[Nbetu];
            // Cara is rounded to an int for every CR1 lookup; column index 2 of that row is read
            // as the stiffness here and again as Iy below.
            IO = CR1[checked((int)Math.Round(Cara)), 3 - 1];
            // mm4
            FacteurKa();
            // The Lcr factor below uses eta1 and eta2 as they stand after FacteurKa and FacteurKb.
            FacteurKb();

            // Attention à Lcr
            if (ModeInsta == 0.0)
            {
                // coef Lfky Tableau Ky -  Annexe Nationale Française
                L10 = Math.Pow((1f - 0.2 * (eta1 + eta2) - 0.12 * eta1 * eta2) / (1f - 0.8 * (eta1 + eta2) + 0.6 * eta1 * eta2), 0.5);
            }
            else
            {
                // With ModeInsta zero, the square-root form above applies: eta1 = eta2 = 0.5 gives
                // sqrt(0.77 / 0.35) ≈ 1.483. Any other ModeInsta uses this ratio instead, where
                // the same etas give 1.07875 / 1.57425 ≈ 0.685 and both etas at zero give 0.5.
                L10 = (1f + 0.145 * (eta1 + eta2) - 0.265 * eta1 * eta2) / (2f - 0.364 * (eta1 + eta2) - 0.247 * eta1 * eta2);
            }

            // Int drops the fraction: L0 = 3 with a factor of 1.483 gives 4449.6, stored as 4449.
            LcrY = Microsoft.VisualBasic.Conversion.Int(L10 * L0 * 1000d);
            if (TLcrZ == 0.0)
                LcrZ = Microsoft.VisualBasic.Conversion.Int(L0 * 1000d); // mm
            else
            {
                LcrZ = TLcrZ * 1000.0;
            }

            if (TLcrLT == 0.0)
                LcrLT = Microsoft.VisualBasic.Conversion.Int(L0 * 1000d); // mm

            else
            {
                LcrLT = TLcrLT * 1000.0;
            }

            // LcrT feeds only NcrT in CoYY_CoZY and always uses the node distance, with no
            // override.
            LcrT = Microsoft.VisualBasic.Conversion.Int(L0 * 1000d); // mm
            {
                var withBlock1 = this;
                // All section properties come from the same CR1 row, by column index: Iy from 2,
                // Iz from 10, Wely from 4, Welz from 11, Se from 3, and Ele from column 1 divided
                // by 10.
                Iy = CR1[checked((int)Math.Round(Cara)), 3 - 1]; // mm4
                Iz = CR1[checked((int)Math.Round(Cara)), 11 - 1]; // mm4

                Wely = CR1[checked((int)Math.Round(Cara)), 5 - 1]; // mm3
                Welz = CR1[checked((int)Math.Round(Cara)), 12 - 1];

                Se = CR1[checked((int)Math.Round(Cara)), 4 - 1]; // mm2
                Ele = CR1[checked((int)Math.Round(Cara)), 2 - 1] / 10.0;
                // Gle is fixed for every section. The three tests that follow accept column 12 in
                // either of two forms per grade. A value matching none of them leaves fyEc3 as it
                // was.
                Gle = 81000.0;

                // Limite d'elatisticité
                if ((CR1[checked((int)Math.Round(Cara)), 13 - 1] == 24.0) | (CR1[checked((int)Math.Round(Cara)), 13 - 1] == 235.0))
                    withBlock1.fyEc3 = 235.0;
                if ((CR1[checked((int)Math.Round(Cara)), 13 - 1] == 28.0) | (CR1[checked((int)Math.Round(Cara)), 13 - 1] == 275.0))
                    withBlock1.fyEc3 = 275.0;
                if ((CR1[checked((int)Math.Round(Cara)), 13 - 1] == 36.0) | (CR1[checked((int)Math.Round(Cara)), 13 - 1] == 355.0))
                    withBlock1.fyEc3 = 355.0;

                // PROFILS IPE ou HEA
                if (CR1[checked((int)Math.Round(Cara)), 8 - 1] == 1.0)
                {
                    // This block runs only when CR1 column 7 equals 1. Column 5 indexes
                    // TableauDeStruct, and only the first three characters of the name are
                    // compared, so any name starting with IPE or HEA passes.
                    NomProfil = Module1.TableauDeStruct[checked((int)Math.Round(CR1[checked((int)Math.Round(Cara)), 6 - 1]))].nom;
                    Qdo = Conversions.ToString(NomProfil[0]) + Conversions.ToString(NomProfil[1]) + Conversions.ToString(NomProfil[2]); // pour IPE et HEA
                    if ((Operators.CompareString(Qdo, "IPE", false) == 0) | (Operators.CompareString(Qdo, "HEA", false) == 0))
                    {
                        // Only a zero in column 13 continues; any other value, like any other name
                        // prefix, ends the check with a message.
                        if (CR1[checked((int)Math.Round(Cara)), 14 - 1] == 0.0)
                        {
                            withBlock1.hEc3 = Module1.TableauDeStruct[checked((int)Math.Round(CR1[checked((int)Math.Round(Cara)), 6 - 1]))].hauteur; // hauteur
                            withBlock1.bEc3 = Module1.TableauDeStruct[checked((int)Math.Round(CR1[checked((int)Math.Round(Cara)), 6 - 1]))].largeur; // Largeur

                            CataloCOMPLEMENT();

                            // A Wply still zero after CataloCOMPLEMENT stops the check with a
                            // message naming the profile.
                            if (withBlock1.Wply == 0.0)
                            {
                                Interaction.MsgBox("Pas trouvé pour profil " + NomProfil, MsgBoxStyle.OkOnly, "Draleria");
                                return;
                            }

                            // Imperfection factors follow the h/b ratio. For h = 300 and b = 150,
                            // the ratio 2.0 exceeds 1.2, giving 0.21 about Y and 0.34 about Z. For
                            // h = 290 and b = 300, the ratio 0.97 gives 0.34 and 0.49.
                            if (withBlock1.hEc3 / withBlock1.bEc3 > 1.2)
                            {
                                CouFl = 1.0;
                                withBlock1.alphaY = 0.21;
                                withBlock1.alphaZ = 0.34;
                            }
                            else
                            {
                                withBlock1.alphaY = 0.34;
                                withBlock1.alphaZ = 0.49;
                            }

                            // Only a ratio strictly above 2 takes 0.34, so h = 300 and b = 150
                            // (exactly 2.0) gets 0.21.
                            if (withBlock1.hEc3 / withBlock1.bEc3 > 2.0)
                                withBlock1.alphaLTd = 0.34;
                            else
                            {
                                withBlock1.alphaLTd = 0.21;
                            }
                        }
                        else
                        {
                            Interaction.MsgBox("Profils IPE ou HEA, pour l'instant uniquement !", MsgBoxStyle.OkOnly, "Draleria");
                            return;
                        }
                    }
                    else
                    {
                        Interaction.MsgBox("Profils IPE ou HEA, pour l'instant uniquement !", MsgBoxStyle.OkOnly, "Draleria");
                        return;
                    }
                }


                // Envoi des valeurs pour tableau complet
                withBlock1.Fi[11] = Iy;
                // Slots 11 to 26 carry the section data and the three buckling lengths; slot 17 is
                // not written here.
                withBlock1.Fi[12] = withBlock1.Wely;
                withBlock1.Fi[13] = withBlock1.Wply;
                withBlock1.Fi[14] = Iz;
                withBlock1.Fi[15] = withBlock1.Welz;
                withBlock1.Fi[16] = withBlock1.Wplz;
                withBlock1.Fi[18] = withBlock1.It;
                withBlock1.Fi[19] = withBlock1.Iw;
                withBlock1.Fi[20] = withBlock1.Se;
                withBlock1.Fi[21] = withBlock1.fyEc3;
                withBlock1.Fi[22] = withBlock1.Ele;
                withBlock1.Fi[23] = withBlock1.Gle;

                withBlock1.Fi[24] = withBlock1.LcrY;
                withBlock1.Fi[25] = withBlock1.LcrZ;
                withBlock1.Fi[26] = withBlock1.LcrLT;

                // Euler critical load about Y. The relative slenderness is then the square root of
                // squash load over Ncry, with the area times fy divided by 10 to match Ncry's
                // scale.
                withBlock1.Ncry = Math.PI * Math.PI * (withBlock1.Ele * Iy * 10000.0) / (Math.Pow(LcrY, 2.0) * 1000.0);
                withBlock1.lambdaY = Math.Sqrt(withBlock1.Se * withBlock1.fyEc3 / 10.0 / withBlock1.Ncry);
                // Example: lambda = 1.0 with alpha = 0.34 gives phi = 0.5 × (1 + 0.272 + 1) =
                // 1.136 and khi = 1 / (1.136 + sqrt(1.2905 − 1)) ≈ 0.597.
                withBlock1.phiY = 0.5 * (1 + withBlock1.alphaY * (withBlock1.lambdaY - 0.2) + Math.Pow(withBlock1.lambdaY, 2));
                // The buckling reduction factor from phi and lambda, capped at 1 for lambda below
                // 0.2.
                withBlock1.khiY = Math.Min(1, 1 / (withBlock1.phiY + Math.Sqrt(Math.Pow(withBlock1.phiY, 2) - Math.Pow(withBlock1.lambdaY, 2))));

                withBlock1.Fi[27] = withBlock1.alphaY;
                withBlock1.Fi[28] = withBlock1.Ncry;
                withBlock1.Fi[29] = withBlock1.lambdaY;
                withBlock1.Fi[30] = withBlock1.phiY;
                withBlock1.Fi[31] = withBlock1.khiY;

                // The same chain about Z, using Iz, LcrZ and alphaZ.
                withBlock1.Ncrz = Math.PI * Math.PI * (withBlock1.Ele * Iz * 10000.0) / (Math.Pow(LcrZ, 2.0) * 1000.0);
                withBlock1.lambdaZ = Math.Sqrt(withBlock1.Se * withBlock1.fyEc3 / 10.0 / withBlock1.Ncrz);
                withBlock1.phiZ = 0.5 * (1 + withBlock1.alphaZ * (withBlock1.lambdaZ - 0.2) + Math.Pow(withBlock1.lambdaZ, 2));
                withBlock1.khiZ = Math.Min(1, 1 / (withBlock1.phiZ + Math.Sqrt(Math.Pow(withBlock1.phiZ, 2) - Math.Pow(withBlock1.lambdaZ, 2))));

                withBlock1.Fi[32] = withBlock1.alphaZ;
                withBlock1.Fi[33] = withBlock1.Ncrz;
                withBlock1.Fi[34] = withBlock1.lambdaZ;
                withBlock1.Fi[35] = withBlock1.phiZ;
                withBlock1.Fi[36] = withBlock1.khiZ;
                withBlock1.Fi[37] = withBlock1.alphaLTd;

                // With gammaM1 at 1, every division by it below leaves values unchanged; Nrk is
                // the area times fy, scaled by 100.
                withBlock1.gammaM1 = 1.0; // Coef gammaM=1
                withBlock1.Nrk = withBlock1.Se * 100.0 * withBlock1.fyEc3;
                withBlock1.Fi[38] = withBlock1.gammaM1;
                withBlock1.Fi[39] = withBlock1.Nrk;
                // Correction trancon moitié
                for (j = 1; j <= checked(B1i * 2 * C2i); j++)
                {
                    // Finds the first Mef row whose bar and node columns match. Njj2 = j − 1 makes
                    // the next C2i rows the bar's sections. If nothing matches, Njj2 keeps its
                    // earlier value.
                    if (Mef[j, 2 - 1] == Nbj2 & Mef[j, 3 - 1] == J2isi)
                    {
                        Njj2 = checked(j - 1);
                        break;
                    }
                }

                for (j = 1; j <= checked(B1i * 2 * C2i); j++)
                {
                    if (Mef[j, 2 - 1] == Nbj1 & Mef[j, 3 - 1] == J1isi)
                    {
                        Njj1 = checked(j - 1);
                        break;
                    }
                }

                // Recherche max de CoYYi et CoZYi
                CoYY = 0.0;
                // Starting the maxima at zero means only a section with a positive ratio is
                // recorded, and the moment and force fields start clean.
                CoZY = 0.0;
                CoYYi = 0.0;
                CoZYi = 0.0;
                Ned = 0.0;
                Ved = 0.0;
                Med = 0.0;
                MedB = 0.0;
                Myed = 0.0;
                // For trancon moitié
                for (jj = 1; jj <= C2i; jj++)
                {
                    // Axial force, moment and class come from row Njj2 + jj. The other end moment
                    // MedB comes from the row at the same position of the bar found at J1isi.
                    Ned = Mef[checked((int)Math.Round(Njj2 + jj)), 20 - 1]; // Compression
                    Med = Mef[checked((int)Math.Round(Njj2 + jj)), 18 - 1]; // m.deg
                    MedB = Mef[checked((int)Math.Round(Njj1 + jj)), 18 - 1]; // m.gauche
                    ClasseEc3 = Mef[checked((int)Math.Round(Njj2 + jj)), 17 - 1];
                    // Only negative axial force counts as compression. If no section is
                    // compressed, CoYY stays 0 and Fi slots 1 to 5 and 40 to 65 keep their earlier
                    // contents.
                    if (Ned < 0.0)
                    {
                        CoYY_CoZY();
                        // A strict comparison keeps the earlier section when two ratios tie. Fi[2]
                        // receives Ned after CoYY_CoZY has made it positive.
                        if (CoYY < CoYYi)
                        {
                            CoYY = CoYYi;
                            withBlock1.Fi[1] = jj;
                            withBlock1.Fi[2] = Ned;
                            withBlock1.Fi[3] = Myed;
                            withBlock1.Fi[4] = ClasseEc3;

                            withBlock1.Fi[40] = Math.Round(withBlock1.Cyy, 3);
                            withBlock1.Fi[41] = Math.Round(withBlock1.Czy, 3);
                            withBlock1.Fi[42] = withBlock1.Mcr;
                            withBlock1.Fi[43] = withBlock1.Myrk;
                            withBlock1.Fi[44] = withBlock1.muY;
                            withBlock1.Fi[45] = withBlock1.psiY;
                            withBlock1.Fi[46] = withBlock1.Cmy0;
                            withBlock1.Fi[47] = withBlock1.epsilonY;
                            withBlock1.Fi[48] = withBlock1.alphaLT;

                            withBlock1.Fi[49] = withBlock1.muZ;
                            withBlock1.Fi[50] = withBlock1.C1ec3;

                            withBlock1.Fi[60] = withBlock1.gammaLT;
                            withBlock1.Fi[61] = withBlock1.phiLT;
                            withBlock1.Fi[62] = withBlock1.khiLT;
                            withBlock1.Fi[63] = withBlock1.Cmy;
                            withBlock1.Fi[64] = withBlock1.NcrT;
                            withBlock1.Fi[65] = withBlock1.CmLT;
                            withBlock1.Fi[51] = withBlock1.Kyy;
                            withBlock1.Fi[52] = withBlock1.CoYY1;
                            withBlock1.Fi[53] = withBlock1.CoYY2;
                            withBlock1.Fi[54] = withBlock1.CoYYi;
                        }

                        // Z is tracked on its own, so Fi[5] may name a different section than
                        // Fi[1].
                        if (CoZY < CoZYi)
                        {
                            CoZY = CoZYi;
                            withBlock1.Fi[5] = jj;
                            withBlock1.Fi[55] = withBlock1.Kzy;
                            withBlock1.Fi[56] = withBlock1.CoZY1;
                            withBlock1.Fi[57] = withBlock1.CoZY2;
                            withBlock1.Fi[58] = withBlock1.CoZYi;
                        }
                    }
                }


                // All text starts at x1p + Lc; each later line is placed Hc lower, for eight lines
                // in total.
                ipx = checked(x1p + Lc);
                ipy = checked(y1p + Hc1);
                // The heading shows the section index of the governing Y ratio.
                Qdo = "Ec3: Flambement+Déversement      Cb" + Conversions.ToString(withBlock1.Fi[1]);
                graph.DrawString(Qdo, FontTab, EcriTab2, ipx, ipy);
                // Each LigneS row stores 14, a style flag (2 for lines drawn with EcriTab2, 1 for
                // EcriTab1), the text, 0 and the x and y position. LigneS1 is advanced before
                // writing.
                if (Imprime == 1.0)
                {
                    LigneS1 += 1.0;
                    LigneS[checked((int)Math.Round(LigneS1)), 1] = Conversions.ToString(14);
                    LigneS[checked((int)Math.Round(LigneS1)), 2] = Conversions.ToString(2);
                    LigneS[checked((int)Math.Round(LigneS1)), 3] = Qdo;
                    LigneS[checked((int)Math.Round(LigneS1)), 4] = Conversions.ToString(0);
                    LigneS[checked((int)Math.Round(LigneS1)), 5] = Conversions.ToString(ipx);
                    LigneS[checked((int)Math.Round(LigneS1)), 6] = Conversions.ToString(ipy);
                }

                ipy = checked(y1p + Hc1 + Hc * 1);
                // Force and moment are scaled by 100 for display only; Fi keeps the unscaled
                // values.
                Qdo = "Ned= " + Conversions.ToString(withBlock1.Fi[2] * 100.0) + " kg   Myed= " + Conversions.ToString(withBlock1.Fi[3] * 100.0) + " mkg";
                graph.DrawString(Qdo, FontTab, EcriTab1, ipx, ipy);
                if (Imprime == 1.0)
                {
                    LigneS1 += 1.0;
                    LigneS[checked((int)Math.Round(LigneS1)), 1] = Conversions.ToString(14);
                    LigneS[checked((int)Math.Round(LigneS1)), 2] = Conversions.ToString(1);
                    LigneS[checked((int)Math.Round(LigneS1)), 3] = Qdo;
                    LigneS[checked((int)Math.Round(LigneS1)), 4] = Conversions.ToString(0);
                    LigneS[checked((int)Math.Round(LigneS1)), 5] = Conversions.ToString(ipx);
                    LigneS[checked((int)Math.Round(LigneS1)), 6] = Conversions.ToString(ipy);
                }

                ipy = checked(y1p + Hc1 + Hc * 2);
                // Lengths are divided back by 1000 and shown with two decimals, so a LcrY of 4449
                // displays as 4.45.
                Qdo = "L.Fl.Y=" + Strings.Format(withBlock1.Fi[24] / 1000.0, "#0.00") + " L.Fl.Z=" + Strings.Format(withBlock1.Fi[25] / 1000.0, "#0.00") + " L.Dev.=" + Strings.Format(withBlock1.Fi[26] / 1000.0, "#0.00");
                graph.DrawString(Qdo, FontTab, EcriTab1, ipx, ipy);
                if (Imprime == 1.0)
                {
                    LigneS1 += 1.0;
                    LigneS[checked((int)Math.Round(LigneS1)), 1] = Conversions.ToString(14);
                    LigneS[checked((int)Math.Round(LigneS1)), 2] = Conversions.ToString(1);
                    LigneS[checked((int)Math.Round(LigneS1)), 3] = Qdo;
                    LigneS[checked((int)Math.Round(LigneS1)), 4] = Conversions.ToString(0);
                    LigneS[checked((int)Math.Round(LigneS1)), 5] = Conversions.ToString(ipx);
                    LigneS[checked((int)Math.Round(LigneS1)), 6] = Conversions.ToString(ipy);
                }

                // verification Bleich
                ipy = checked(y1p + Hc1 + Hc * 3);
                Qdo = "   Compression Y  + Kyy * Flexion";
                graph.DrawString(Qdo, FontTab, EcriTab2, ipx, ipy);
                if (Imprime == 1.0)
                {
                    LigneS1 += 1.0;
                    LigneS[checked((int)Math.Round(LigneS1)), 1] = Conversions.ToString(14);
                    LigneS[checked((int)Math.Round(LigneS1)), 2] = Conversions.ToString(2);
                    LigneS[checked((int)Math.Round(LigneS1)), 3] = Qdo;
                    LigneS[checked((int)Math.Round(LigneS1)), 4] = Conversions.ToString(0);
                    LigneS[checked((int)Math.Round(LigneS1)), 5] = Conversions.ToString(ipx);
                    LigneS[checked((int)Math.Round(LigneS1)), 6] = Conversions.ToString(ipy);
                }

                ipy = checked(y1p + Hc1 + Hc * 4);
                // Shows the axial term, Kyy and the bending term of the governing section, each
                // rounded, with the total. For example, 0.4 + 1.2 × 0.5 gives 1.0.
                Qdo = Conversions.ToString(Math.Round(withBlock1.Fi[52], 3)) + " + " + Conversions.ToString(Math.Round(withBlock1.Fi[51], 3)) + "*" + Conversions.ToString(Math.Round(withBlock1.Fi[53], 3)) + " = " + Conversions.ToString(Math.Round(CoYY, 2));
                // Any total not below 1, including exactly 1.0, takes the NON verdict.
                if (CoYY < 1.0)
                    Qdo = Qdo + " < 1  OK !";
                else
                {
                    Qdo = Qdo + " > 1 NON !";
                }

                graph.DrawString(Qdo, FontTab, EcriTab1, ipx, ipy);
                if (Imprime == 1.0)
                {
                    LigneS1 += 1.0;
                    LigneS[checked((int)Math.Round(LigneS1)), 1] = Conversions.ToString(14);
                    LigneS[checked((int)Math.Round(LigneS1)), 2] = Conversions.ToString(1);
                    LigneS[checked((int)Math.Round(LigneS1)), 3] = Qdo;
                    LigneS[checked((int)Math.Round(LigneS1)), 4] = Conversions.ToString(0);
                    LigneS[checked((int)Math.Round(LigneS1)), 5] = Conversions.ToString(ipx);
                    LigneS[checked((int)Math.Round(LigneS1)), 6] = Conversions.ToString(ipy);
                }

                // verification EC3
                ipy = checked(y1p + Hc1 + Hc * 5);
                Qdo = "   Compression Z  + Kzy * Flexion";
                graph.DrawString(Qdo, FontTab, EcriTab2, ipx, ipy);
                if (Imprime == 1.0)
                {
                    LigneS1 += 1.0;
                    LigneS[checked((int)Math.Round(LigneS1)), 1] = Conversions.ToString(14);
                    LigneS[checked((int)Math.Round(LigneS1)), 2] = Conversions.ToString(2);
                    LigneS[checked((int)Math.Round(LigneS1)), 3] = Qdo;
                    LigneS[checked((int)Math.Round(LigneS1)), 4] = Conversions.ToString(0);
                    LigneS[checked((int)Math.Round(LigneS1)), 5] = Conversions.ToString(ipx);
                    LigneS[checked((int)Math.Round(LigneS1)), 6] = Conversions.ToString(ipy);
                }

                ipy = checked(y1p + Hc1 + Hc * 6);
                // Same display for Z, using Fi slots 55 to 57 and CoZY.
                Qdo = Conversions.ToString(Math.Round(withBlock1.Fi[56], 3)) + " + " + Conversions.ToString(Math.Round(withBlock1.Fi[55], 3)) + "*" + Conversions.ToString(Math.Round(withBlock1.Fi[57], 3)) + " = " + Conversions.ToString(Math.Round(CoZY, 2));
                if (CoZY < 1.0)
                    Qdo = Qdo + " < 1  OK !";
                else
                {
                    Qdo = Qdo + " > 1 NON !";
                }

                graph.DrawString(Qdo, FontTab, EcriTab1, ipx, ipy);
                if (Imprime == 1.0)
                {
                    LigneS1 += 1.0;
                    LigneS[checked((int)Math.Round(LigneS1)), 1] = Conversions.ToString(14);
                    LigneS[checked((int)Math.Round(LigneS1)), 2] = Conversions.ToString(1);
                    LigneS[checked((int)Math.Round(LigneS1)), 3] = Qdo;
                    LigneS[checked((int)Math.Round(LigneS1)), 4] = Conversions.ToString(0);
                    LigneS[checked((int)Math.Round(LigneS1)), 5] = Conversions.ToString(ipx);
                    LigneS[checked((int)Math.Round(LigneS1)), 6] = Conversions.ToString(ipy);
                }

                ipy = checked(y1p + Hc1 + Hc * 7);
                // Compares Mcr with the design moment, both from the governing Y section and both
                // truncated by Int for display.
                if (withBlock1.Fi[42] > withBlock1.Fi[3])
                    Qdo = "Moment crit. dévers.= " + Conversions.ToString(Conversion.Int(withBlock1.Fi[42])) + " > " + Conversions.ToString(Conversion.Int(withBlock1.Fi[3])) + " OK !";
                else
                {
                    Qdo = "ATTENTION Mt crit. dév.= " + Conversions.ToString(Conversion.Int(withBlock1.Fi[42])) + " < " + Conversions.ToString(Conversion.Int(withBlock1.Fi[3]));
                }

                graph.DrawString(Qdo, FontTab, EcriTab2, ipx, ipy);
                if (Imprime == 1.0)
                {
                    LigneS1 += 1.0;
                    LigneS[checked((int)Math.Round(LigneS1)), 1] = Conversions.ToString(14);
                    LigneS[checked((int)Math.Round(LigneS1)), 2] = Conversions.ToString(2);
                    LigneS[checked((int)Math.Round(LigneS1)), 3] = Qdo;
                    LigneS[checked((int)Math.Round(LigneS1)), 4] = Conversions.ToString(0);
                    LigneS[checked((int)Math.Round(LigneS1)), 5] = Conversions.ToString(ipx);
                    LigneS[checked((int)Math.Round(LigneS1)), 6] = Conversions.ToString(ipy);
                }
            }
        }

        /// <summary>
        /// Computes one section's interaction ratios from Ned, Med, MedB and ClasseEc3 set by the
        /// caller, together with the column fields set earlier by FlambePotEc3. Every result goes
        /// into fields read by the caller's loop.
        /// </summary>
        private void CoYY_CoZY()
        {
            // Classe IPE et HEA  (Ec3-avril 2005)

            Myrk = Wply * 1000.0 * fyEc3; // Moment plt
            // Myrk above is the plastic moment. Ned is made positive in place, so every ratio
            // below assumes positive compression.
            Ned = Math.Abs(Ned);

            // calcul approximatif de kyy
            muY = (1 - Ned / Ncry) / (1 - khiY * Ned / Ncry); // par definition
            // psiY is the smaller end moment over the larger, keeping sign. Med = −20 with MedB =
            // 10 gives 10 / −20 = −0.5. Either moment at zero gives 0.
            if (MedB == 0.0 | Med == 0.0)
                psiY = 0.0;
            else if (Math.Abs(Med) > Math.Abs(MedB))
                psiY = MedB / Med;
            else
            {
                psiY = Med / MedB;
            }

            // With psiY = −0.5 and Ned / Ncry = 0.2: 0.79 − 0.105 − 0.0598 ≈ 0.625.
            Cmy0 = 0.79 + 0.21 * psiY + 0.36 * (psiY - 0.33) * (Ned / Ncry);
            Myed = Math.Abs(Med);
            // epsilonY grows with moment over axial force, weighted by area over elastic modulus;
            // it drives the Cmy blend below.
            epsilonY = Myed / Ned * (Se / Wely) * 100.0;
            alphaLT = 1 - It / Iy;
            muZ = (1 - Ned / Ncrz) / (1 - khiZ * Ned / Ncrz);
            // psiY = 0 gives 1 / sqrt(0.325) ≈ 1.754, and psiY = 1 gives exactly 1.0. Mcr is then
            // C1ec3 times the elastic lateral-torsional value over LcrLT, combining warping (Iw)
            // and torsion (It).
            C1ec3 = 1 / Math.Sqrt(0.325 + 0.423 * psiY + 0.252 * Math.Pow(psiY, 2));
            Mcr = C1ec3 * (Math.PI * Math.PI * Ele * Iz * 10000.0) / (Math.Pow(LcrLT, 2.0) * 1000000.0) * Math.Sqrt(Iw * 1000000.0 / (Iz * 10000.0) + Math.Pow(LcrLT, 2) * Gle * It * 10000.0 / (Math.PI * Math.PI * Ele * Iz * 10000.0));
            // Lateral-torsional slenderness from the plastic moment over Mcr. The phi and khi that
            // follow have the same shape as the flexural ones, using alphaLTd.
            gammaLT = Math.Sqrt(Wply * fyEc3 * 1000.0 / (Mcr * 1000000.0));
            phiLT = 0.5 * (1 + alphaLTd * (gammaLT - 0.2) + Math.Pow(gammaLT, 2));
            khiLT = Math.Min(1, 1 / (phiLT + Math.Sqrt(Math.Pow(phiLT, 2) - Math.Pow(gammaLT, 2))));
            // epsilonY = 0 leaves Cmy equal to Cmy0. A large epsilonY pushes Cmy toward 1.
            Cmy = Cmy0 + (1 - Cmy0) * (Math.Sqrt(epsilonY) * alphaLT) / (1 + Math.Sqrt(epsilonY) * alphaLT);
            // NcrT = AISC LRFD
            NcrT = Se * 100.0 / ((Iy + Iz) * 10000.0 * 1000.0) * (Gle * It * 10000.0 + Math.PI * Math.PI * (Ele * Iw * 1000000.0) / Math.Pow(LcrT, 2.0));
            // CmLT is floored at 1, so it can only raise Kyy and Kzy.
            CmLT = Math.Pow(Cmy, 2) * (alphaLT / Math.Sqrt((1 - Ned / Ncrz) * (1 - Ned / NcrT)));
            if (CmLT < 1.0)
                CmLT = 1.0;

            // classe 3
            if (ClasseEc3 > 2.0)
            {
                // For class above 2, Cyy and Czy are set to 1.1 only for display in Fi[40] and
                // Fi[41]; Kyy and Kzy here do not use them.
                Cyy = 1.1;
                Kyy = Cmy * CmLT * (muY / (1 - Ned / Ncry));

                Czy = 1.1;
                Kzy = Cmy * CmLT * (muZ / (1 - Ned / Ncry));
            }

            // classe 1 ou 2
            else
            {
                // Plastic-to-elastic modulus ratio capped at 1.5: a ratio of 1.14 stays, 1.7
                // becomes 1.5. Wz below is capped the same way.
                Wy = Wply / Wely;
                if (Wy > 1.5)
                    Wy = 1.5;
                // Npl is the design force over the axial resistance; with gammaM1 at 1 it is Ned
                // over Nrk, scaled by 1000.
                Npl = Ned * 1000.0 / (Nrk / gammaM1);
                Cyy = 1 + (Wy - 1) * ((2 - 1.6 * Math.Pow(Cmy, 2) * lambdaZ / Wy - 1.6 * Math.Pow(Cmy, 2) * Math.Pow(lambdaZ, 2) / Wy) * Npl);
                // Cyy is not allowed below Wely / Wply.
                if (Cyy < Wely / Wply)
                    Cyy = Wely / Wply;
                Kyy = Cmy * CmLT * (muY / (1 - Ned / Ncry)) * 1 / Cyy;
                Wz = Wplz / Welz;
                if (Wz > 1.5)
                    Wz = 1.5;
                // Czy has its own floor, 0.6 × sqrt(Wy / Wz) × Wely / Wply, and that same factor
                // multiplies Kzy.
                Czy = 1 + (Wy - 1) * ((2 - 14 * Math.Pow(Cmy, 2) * Math.Pow(lambdaZ, 2) / Math.Pow(Wy, 5)) * Npl);
                if (Czy < 0.6 * Math.Sqrt(Wy / Wz) * Wely / Wply)
                    Czy = 0.6 * Math.Sqrt(Wy / Wz) * Wely / Wply;
                Kzy = Cmy * CmLT * (muZ / (1 - Ned / Ncry)) * (1 / Czy) * 0.6 * Math.Sqrt(Wy / Wz);
            }

            // methode2(Bleich)
            CoYY1 = Ned * 1000.0 / (khiY * Nrk) / gammaM1;
            // CoYY1 above and CoZY1 differ only through khiY versus khiZ. CoYY2 and CoZY2 are the
            // same expression, so the two totals differ by the axial term and by Kyy versus Kzy.
            CoYY2 = Myed * 1000000.0 / (khiLT * Myrk / gammaM1);
            CoYYi = CoYY1 + Kyy * CoYY2;
            CoZY1 = Ned * 1000.0 / (khiZ * Nrk) / gammaM1;
            CoZY2 = Myed * 1000000.0 / (khiLT * Myrk / gammaM1);
            CoZYi = CoZY1 + Kzy * CoZY2;
        }
    }
}
