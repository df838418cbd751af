/*
 * Runs a combined buckling and lateral-torsional check on one bar between two nodes, in the style
 * of Eurocode 3, and draws the result table on the form. DeversTraEc3 locates the bar, reads
 * section properties from CR1 and the profile catalogue, and stores its inputs in Fi. It then
 * walks the C2i result rows of Mef for both bar ends and calls CoYY_CoZYtra on each row whose
 * start-end axial force is negative, keeping the row with the largest interaction ratio.
 * CoYY_CoZYtra reads and writes only shared form fields, so every input it uses must be set by the
 * caller before the loop. FacteurKa separately derives Ka and eta2, either from the support data
 * of node J1isi or from the stiffness of the members meeting there.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using Microsoft.VisualBasic;

namespace DravaVia
{
    public partial class Form1 : Form
    {

        //* ********** EC3 FLAMBEMENT/DEVERSEMENT ************

        private void DeversTraEc3()
        {
            // Both bar numbers are cleared before NbJ1aJ2, so a zero afterwards means no bar was
            // found for that node rather than a stale value from an earlier run.
            Nbj1 = 0;
            Nbj2 = 0;
            NbJ1aJ2();
            if (Nbj1 == 0 | Nbj2 == 0)
            {
                // When either bar is missing, the check is abandoned: the message names both
                // nodes, entries 1 to 40 of Ana for table Ftab at row Ana1 - 1 are cleared,
                // regenere is called, and the input mode and status text are reset.
                Microsoft.VisualBasic.Interaction.MsgBox("Noeud Dep=" + J1isi + " barre " + Nbj1 + "  -  Noeud Ariv=" + J2isi + " barre " + Nbj2 + "   PAS TROUVE !", Microsoft.VisualBasic.MsgBoxStyle.OkOnly, null);
                for (jjj = 1; jjj <= 40; jjj++)    // PB numérotation Ftab
                {
                    Ana[Ftab, Ana1 - 1, jjj] = 0;
                }
                regenere();
                TypSaisie = "";
                StatusBarPanel1.Text = "";
                Panel50.Visible = true;
            }
            else
            {
                // L0 is the planar distance between the two nodes, taken from columns 1 and 2 of
                // NN1.
                L0 = Math.Sqrt(Math.Pow((NN1[J2isi, 1] - NN1[J1isi, 1]), 2) + Math.Pow((NN1[J2isi, 2] - NN1[J1isi, 2]), 2));
                Cara = TB1[Nbetu];
                // Buckling lengths are stored scaled by 1000 and truncated by Int. LcrY always
                // follows the bar length, while a nonzero TLcrZ or TLcrLT overrides the length for
                // that axis; for example, TLcrZ = 2.5 gives LcrZ = 2500.
                LcrY = Microsoft.VisualBasic.Conversion.Int(L0 * 1000);
                if (TLcrZ == 0)
                    LcrZ = Microsoft.VisualBasic.Conversion.Int(L0 * 1000);
                else
                    LcrZ = TLcrZ * 1000;
                if (TLcrLT == 0)
                    LcrLT = Microsoft.VisualBasic.Conversion.Int(L0 * 1000);
                else
                    LcrLT = TLcrLT * 1000;
                // The torsional length LcrT is tied to LcrZ, so changing the weak-axis override
                // also changes NcrT.
                LcrT = LcrZ;

                // The section row is chosen by rounding Cara. Columns 2 and 10 give the two second
                // moments, 4 and 11 the elastic moduli, and 3 the area. Ele is column 1 divided by
                // 10, while the shear modulus Gle is fixed at 81000 for every section.
                Iy = CR1[(int)Math.Round(Cara), 2];
                Iz = CR1[(int)Math.Round(Cara), 10];
                Wely = CR1[(int)Math.Round(Cara), 4];
                Welz = CR1[(int)Math.Round(Cara), 11];
                Se = CR1[(int)Math.Round(Cara), 3];
                Ele = CR1[(int)Math.Round(Cara), 1] / 10;
                Gle = 81000;
                // Column 12 may hold either a short grade code or the yield strength itself; both
                // map to 235, 275 or 355. Any other value leaves fyEc3 at whatever it held from
                // the previous run.
                if (CR1[(int)Math.Round(Cara), 12] == 24 | CR1[(int)Math.Round(Cara), 12] == 235)
                    fyEc3 = 235;
                if (CR1[(int)Math.Round(Cara), 12] == 28 | CR1[(int)Math.Round(Cara), 12] == 275)
                    fyEc3 = 275;
                if (CR1[(int)Math.Round(Cara), 12] == 36 | CR1[(int)Math.Round(Cara), 12] == 355)
                    fyEc3 = 355;
                // Only rows with column 7 equal to 1 go through the catalogue. Otherwise Wply,
                // Wplz, It, Iw and the alpha factors are not set here and keep their previous
                // values.
                if (CR1[(int)Math.Round(Cara), 7] == 1)
                {
                    NomProfil = Module1.TableauDeStruct[(int)Math.Round(CR1[(int)Math.Round(Cara), 5])].nom;
                    // The family is the first three characters of the catalogue name, so the name
                    // needs at least three characters. Only IPE and HEA with column 13 equal to
                    // zero continue; every other case shows a message and returns without drawing
                    // anything.
                    Qdo = NomProfil[0].ToString() + NomProfil[1].ToString() + NomProfil[2].ToString();
                    if (Strings.StrComp(Qdo, "IPE", Microsoft.VisualBasic.CompareMethod.Binary) == 0 | Strings.StrComp(Qdo, "HEA", Microsoft.VisualBasic.CompareMethod.Binary) == 0)
                    {
                        if (CR1[(int)Math.Round(Cara), 13] == 0)
                        {
                            hEc3 = Module1.TableauDeStruct[(int)Math.Round(CR1[(int)Math.Round(Cara), 5])].hauteur;
                            bEc3 = Module1.TableauDeStruct[(int)Math.Round(CR1[(int)Math.Round(Cara), 5])].largeur;
                            // A zero Wply after CataloCOMPLEMENT is treated as the profile not
                            // being found, and the check stops.
                            CataloCOMPLEMENT();
                            if (Wply == 0)
                            {
                                Microsoft.VisualBasic.Interaction.MsgBox("Pas trouvé pour profil " + NomProfil, Microsoft.VisualBasic.MsgBoxStyle.OkOnly, "Draleria");
                                return;
                            }
                            // Imperfection factors follow the h/b ratio. For h = 300 and b = 150
                            // the ratio is 2: it is above 1.2, so alphaY = 0.21 and alphaZ = 0.34,
                            // but not above 2, so alphaLTd = 0.21. CouFl is set to 1 only in the
                            // tall case and is left unchanged otherwise.
                            if (hEc3 / bEc3 > 1.2)
                            {
                                CouFl = 1;
                                alphaY = 0.21;
                                alphaZ = 0.34;
                            }
                            else
                            {
                                alphaY = 0.34;
                                alphaZ = 0.49;
                            }
                            if (hEc3 / bEc3 > 2)
                                alphaLTd = 0.34;
                            else
                                alphaLTd = 0.21;
                        }
                        else
                        {
                            Microsoft.VisualBasic.Interaction.MsgBox("Profils IPE ou HEA, pour l'instant uniquement !", Microsoft.VisualBasic.MsgBoxStyle.OkOnly, "Draleria");
                            return;
                        }
                    }
                    else
                    {
                        Microsoft.VisualBasic.Interaction.MsgBox("Profils IPE ou HEA, pour l'instant uniquement !", Microsoft.VisualBasic.MsgBoxStyle.OkOnly, "Draleria");
                        return;
                    }
                }

                // ***** ETUDE FLAMBEMENT

                Fi[11] = Iy;
                // Fi slots 11 to 27 hold the section data and lengths used, and slots 38 and 39
                // the partial factor and resistance, so the report reads from Fi rather than from
                // the live fields.
                Fi[12] = Wely;
                Fi[13] = Wply;
                Fi[14] = Iz;
                Fi[15] = Welz;
                Fi[16] = Wplz;
                Fi[18] = It;
                Fi[19] = Iw;
                Fi[20] = Se;
                Fi[21] = fyEc3;
                Fi[22] = Ele;
                Fi[23] = Gle;
                Fi[24] = LcrY;
                Fi[25] = LcrZ;
                Fi[26] = LcrLT;
                Fi[27] = LcrT;
                // With gammaM1 at 1, Nrk = Se * 100 * fyEc3 enters every ratio unreduced.
                // CoYY_CoZYtra reads both values, so they must be set before the loop below.
                gammaM1 = 1;
                Nrk = Se * 100 * fyEc3;
                Fi[38] = gammaM1;
                Fi[39] = Nrk;
                // Mef is searched for the row whose column 1 is the bar and column 2 the node.
                // Njj2 is one less than that row, so Njj2 + jj, for jj from 1 to C2i, walks the
                // C2i consecutive rows starting at the match. If no row matches, Njj2 keeps its
                // earlier value.
                for (j = 1; j <= B1i * 2 * C2i; j++)
                {
                    if (Mef[j, 1] == Nbj2 & Mef[j, 2] == J2isi)
                    {
                        Njj2 = j - 1;
                        break;
                    }
                }
                // The same search for the start node gives the base row of the start end.
                for (j = 1; j <= B1i * 2 * C2i; j++)
                {
                    if (Mef[j, 1] == Nbj1 & Mef[j, 2] == J1isi)
                    {
                        Njj1 = j - 1;
                        break;
                    }
                }
                // The running maxima start at zero, so a case whose ratio is zero or less is never
                // recorded. If no row qualifies, Fi keeps its earlier contents while CoYY and CoZY
                // stay 0.
                CoYY = 0;
                CoZY = 0;
                CoYYi = 0;
                CoZYi = 0;
                NedD = 0;
                MedD = 0;
                NedA = 0;
                MedA = 0;
                for (jj = 1; jj <= C2i; jj++)
                {
                    // Column 19 gives the axial force and column 17 the moment at each end. Ned
                    // and Myed take the larger absolute value of the two ends, and the class is
                    // read from the end row.
                    NedD = Mef[(int)Math.Round(Njj1 + jj), 19];
                    MedD = Mef[(int)Math.Round(Njj1 + jj), 17];
                    NedA = Mef[(int)Math.Round(Njj2 + jj), 19];
                    MedA = Mef[(int)Math.Round(Njj2 + jj), 17];
                    Ned = Math.Max(Math.Abs(NedD), Math.Abs(NedA));
                    Myed = Math.Max(Math.Abs(MedD), Math.Abs(MedA));
                    ClasseEc3 = Mef[(int)Math.Round(Njj2 + jj), 16];
                    // Only rows where the start-end axial force is negative are checked. Since Ned
                    // is at least |NedD|, it is then positive, which keeps the divisions by Ned in
                    // CoYY_CoZYtra defined.
                    if (NedD < 0)
                    {
                        CoYY_CoZYtra();

                        // When a row gives a larger strong-axis ratio, its case number, forces and
                        // every intermediate value are copied into Fi, so the drawn table matches
                        // that one case. Fi[51] to Fi[54] keep the three terms shown on the
                        // summary line.
                        if (CoYY < CoYYi)
                        {
                            CoYY = CoYYi;
                            Fi[1] = jj;
                            Fi[2] = Ned;
                            Fi[4] = ClasseEc3;
                            Fi[3] = NedD;
                            Fi[6] = MedD;
                            Fi[7] = NedA;
                            Fi[8] = MedA;
                            Fi[9] = Myed;
                            Fi[60] = Myrk;
                            Fi[61] = Ncry;
                            Fi[62] = psiY;
                            Fi[63] = Cmy0;
                            Fi[64] = epsilonY;
                            Fi[65] = alphaLT;
                            Fi[66] = lambdaY;
                            Fi[67] = phiY;
                            Fi[68] = khiY;
                            Fi[69] = muY;
                            Fi[70] = Ncrz;
                            Fi[71] = NcrT;
                            Fi[72] = Ncr;
                            Fi[73] = lambdaZ;
                            Fi[74] = phiZ;
                            Fi[75] = khiZ;
                            Fi[76] = muZ;
                            Fi[77] = C1ec3;
                            Fi[78] = Mcr;
                            Fi[79] = gammaLT;
                            Fi[80] = phiLT;
                            Fi[81] = khiLT;
                            Fi[82] = Cmy;
                            Fi[83] = CmLT;
                            Fi[84] = Wy;
                            Fi[85] = Npl;
                            Fi[86] = Cyy;
                            Fi[87] = Kyy;
                            Fi[88] = Wz;
                            Fi[89] = Czy;
                            Fi[90] = Kzy;
                            Fi[51] = Kyy;
                            Fi[52] = CoYY1;
                            Fi[53] = CoYY2;
                            Fi[54] = CoYYi;
                        }
                        // The weak-axis maximum is tracked independently, so Fi[5] may name a
                        // different row than Fi[1].
                        if (CoZY < CoZYi)
                        {
                            CoZY = CoZYi;
                            Fi[5] = jj;
                            Fi[55] = Kzy;
                            Fi[56] = CoZY1;
                            Fi[57] = CoZY2;
                            Fi[58] = CoZYi;
                        }
                    }
                }
                // Each report line is drawn at ipx, ipy. When Imprime is 1, it is also queued in
                // LigneS with "14", a style of "2" for headings or "1" for values, the text, "0"
                // and the position. LigneS1 is the shared row counter and advances before each
                // write.
                ipx = x1p + Lc;
                ipy = y1p + Hc1;
                // The heading shows only the case number of the governing strong-axis row.
                Qdo = "Ec3: Déversement traverse       Cb" + Fi[1];
                graph.DrawString(Qdo, FontTab, EcriTab2, ipx, ipy);
                if (Imprime == 1)
                {
                    LigneS1 += 1;
                    LigneS[(int)Math.Round(LigneS1), 1] = "14";
                    LigneS[(int)Math.Round(LigneS1), 2] = "2";
                    LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
                    LigneS[(int)Math.Round(LigneS1), 4] = "0";
                    LigneS[(int)Math.Round(LigneS1), 5] = ipx.ToString();
                    LigneS[(int)Math.Round(LigneS1), 6] = ipy.ToString();
                }
                ipy = y1p + Hc1 + Hc * 1;
                // Forces and moments are multiplied by 100 for display in kg and mkg.
                Qdo = "NedD= " + (Fi[3] * 100) + " kg   MyedD= " + (Fi[6] * 100) + " mkg";
                graph.DrawString(Qdo, FontTab, EcriTab1, ipx, ipy);
                if (Imprime == 1)    // impression du tableau de sollicitations
                {
                    LigneS1 += 1;
                    LigneS[(int)Math.Round(LigneS1), 1] = "14";
                    LigneS[(int)Math.Round(LigneS1), 2] = "1";
                    LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
                    LigneS[(int)Math.Round(LigneS1), 4] = "0";
                    LigneS[(int)Math.Round(LigneS1), 5] = ipx.ToString();
                    LigneS[(int)Math.Round(LigneS1), 6] = ipy.ToString();
                }
                ipy = y1p + Hc1 + Hc * 2;
                Qdo = "NedA= " + (Fi[7] * 100) + " kg   MyedA= " + (Fi[8] * 100) + " mkg";
                graph.DrawString(Qdo, FontTab, EcriTab1, ipx, ipy);
                if (Imprime == 1)
                {
                    LigneS1 += 1;
                    LigneS[(int)Math.Round(LigneS1), 1] = "14";
                    LigneS[(int)Math.Round(LigneS1), 2] = "1";
                    LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
                    LigneS[(int)Math.Round(LigneS1), 4] = "0";
                    LigneS[(int)Math.Round(LigneS1), 5] = ipx.ToString();
                    LigneS[(int)Math.Round(LigneS1), 6] = ipy.ToString();
                }
                ipy = y1p + Hc1 + Hc * 3;
                // Lengths are divided back by 1000 and shown with two decimals.
                Qdo = "L.Fl.Y=" + Strings.Format(Fi[24] / 1000, "#0.00") + " L.Fl.Z=" + Strings.Format(Fi[25] / 1000, "#0.00") + " L.Dev.=" + Strings.Format(Fi[26] / 1000, "#0.00");
                graph.DrawString(Qdo, FontTab, EcriTab1, ipx, ipy);
                if (Imprime == 1)
                {
                    LigneS1 += 1;
                    LigneS[(int)Math.Round(LigneS1), 1] = "14";
                    LigneS[(int)Math.Round(LigneS1), 2] = "1";
                    LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
                    LigneS[(int)Math.Round(LigneS1), 4] = "0";
                    LigneS[(int)Math.Round(LigneS1), 5] = ipx.ToString();
                    LigneS[(int)Math.Round(LigneS1), 6] = ipy.ToString();
                }
                ipy = y1p + Hc1 + Hc * 4;
                Qdo = "   Compression + Kyy * Flexion";
                graph.DrawString(Qdo, FontTab, EcriTab2, ipx, ipy);
                if (Imprime == 1)
                {
                    LigneS1 += 1;
                    LigneS[(int)Math.Round(LigneS1), 1] = "14";
                    LigneS[(int)Math.Round(LigneS1), 2] = "2";
                    LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
                    LigneS[(int)Math.Round(LigneS1), 4] = "0";
                    LigneS[(int)Math.Round(LigneS1), 5] = ipx.ToString();
                    LigneS[(int)Math.Round(LigneS1), 6] = ipy.ToString();
                }
                ipy = y1p + Hc1 + Hc * 5;
                // The line reads axial term + Kyy * bending term = total. A total of exactly 1 is
                // reported as failing, because only values below 1 pass.
                Qdo = Math.Round(Fi[52], 3) + " + " + Math.Round(Fi[51], 3) + "*" + Math.Round(Fi[53], 3) + " = " + Math.Round(CoYY, 2);
                if (CoYY < 1)
                    Qdo = Qdo + " < 1  OK !";
                else
                    Qdo = Qdo + " > 1 NON !";
                graph.DrawString(Qdo, FontTab, EcriTab1, ipx, ipy);
                if (Imprime == 1)
                {
                    LigneS1 += 1;
                    LigneS[(int)Math.Round(LigneS1), 1] = "14";
                    LigneS[(int)Math.Round(LigneS1), 2] = "1";
                    LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
                    LigneS[(int)Math.Round(LigneS1), 4] = "0";
                    LigneS[(int)Math.Round(LigneS1), 5] = ipx.ToString();
                    LigneS[(int)Math.Round(LigneS1), 6] = ipy.ToString();
                }
                ipy = y1p + Hc1 + Hc * 6;
                Qdo = "   Compression + Kzy * Flexion";
                graph.DrawString(Qdo, FontTab, EcriTab2, ipx, ipy);
                if (Imprime == 1)
                {
                    LigneS1 += 1;
                    LigneS[(int)Math.Round(LigneS1), 1] = "14";
                    LigneS[(int)Math.Round(LigneS1), 2] = "2";
                    LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
                    LigneS[(int)Math.Round(LigneS1), 4] = "0";
                    LigneS[(int)Math.Round(LigneS1), 5] = ipx.ToString();
                    LigneS[(int)Math.Round(LigneS1), 6] = ipy.ToString();
                }
                ipy = y1p + Hc1 + Hc * 7;
                // Same layout with the weak-axis factor Kzy; the bending term Fi[57] is computed
                // by the same formula as Fi[53].
                Qdo = Math.Round(Fi[56], 3) + " + " + Math.Round(Fi[55], 3) + "*" + Math.Round(Fi[57], 3) + " = " + Math.Round(CoZY, 2);
                if (CoZY < 1)
                    Qdo = Qdo + " < 1  OK !";
                else
                    Qdo = Qdo + " > 1 NON !";
                graph.DrawString(Qdo, FontTab, EcriTab1, ipx, ipy);
                if (Imprime == 1)    // impression du tableau de sollicitations
                {
                    LigneS1 += 1;
                    LigneS[(int)Math.Round(LigneS1), 1] = "14";
                    LigneS[(int)Math.Round(LigneS1), 2] = "1";
                    LigneS[(int)Math.Round(LigneS1), 3] = Qdo;
                    LigneS[(int)Math.Round(LigneS1), 4] = "0";
                    LigneS[(int)Math.Round(LigneS1), 5] = ipx.ToString();
                    LigneS[(int)Math.Round(LigneS1), 6] = ipy.ToString();
                }
            }
        }

        // *****---Sous-routine : CoYY_CoZYtra
        private void CoYY_CoZYtra()
        {
            // Computes both interaction ratios for the current Ned, Myed, MedD, MedA and
            // ClasseEc3, leaving every intermediate result in form fields that the caller copies
            // into Fi. 9.8696044010893586 is pi squared, so Ncry, Ncrz and Mcr are Euler-type
            // critical values, with the factors of 1000 and 10000 scaling the stored quantities.
            Myrk = Wply * 1000 * fyEc3;
            Ncry = 9.8696044010893586 * (Ele * Iy * 10000) / (Math.Pow(LcrY, 2) * 1000);
            // psiY is the smaller end moment divided by the larger one, keeping the sign, and is
            // zero if either end moment is zero. For MedD = -20 and MedA = 10, psiY = 10 / -20 =
            // -0.5.
            if (MedD == 0 | MedA == 0)
                psiY = 0;
            else
            {
                if (Math.Abs(MedD) > Math.Abs(MedA))
                    psiY = MedA / MedD;
                else
                    psiY = MedD / MedA;
            }

            // With psiY = -0.5 and Ned / Ncry = 0.1, Cmy0 = 0.79 - 0.105 - 0.36 * 0.83 * 0.1 ≈
            // 0.655.
            Cmy0 = 0.79 + 0.21 * psiY + 0.36 * (psiY - 0.33) * (Ned / Ncry);
            epsilonY = Myed / Ned * (Se / Wely) * 100;
            alphaLT = 1 - It / Iy;   // Ec3 pour Iy de la barre  prise en compte de Eurocode 3 : conseil, non obligatoire
            // lambdaY compares the squash load with Ncry; Ncry is scaled by 1000 to match Se * 100
            // * fyEc3.
            lambdaY = Math.Sqrt(Se * 100 * fyEc3 / (Ncry * 1000));
            phiY = 0.5 * (1 + alphaY * (lambdaY - 0.2) + Math.Pow(lambdaY, 2));
            // Reduction factors are capped at 1. For lambda = 0.2, phi = 0.5 * (1 + 0 + 0.04) =
            // 0.52 and sqrt(0.2704 - 0.04) = 0.48, so khi = 1 / 1.0 = 1 whatever the alpha.
            khiY = Math.Min(1, 1 / (phiY + Math.Sqrt(Math.Pow(phiY, 2) - Math.Pow(lambdaY, 2))));
            muY = (1 - Ned / Ncry) / (1 - khiY * Ned / Ncry);
            Ncrz = 9.8696044010893586 * (Ele * Iz * 10000) / (Math.Pow(LcrZ, 2) * 1000);
            NcrT = Se * 100 / ((Iy + Iz) * 10000 * 1000) * (Gle * It * 10000 + 9.8696044010893586 * (Ele * Iw * 1000000) / Math.Pow(LcrT, 2));
            // The weak-axis slenderness uses the smaller of the flexural and torsional critical
            // loads, while muZ below still uses Ncrz alone.
            Ncr = Math.Min(Ncrz, NcrT);
            lambdaZ = Math.Sqrt(Se * 100 * fyEc3 / (Ncr * 1000));
            phiZ = 0.5 * (1 + alphaZ * (lambdaZ - 0.2) + Math.Pow(lambdaZ, 2));
            khiZ = Math.Min(1, 1 / (phiZ + Math.Sqrt(Math.Pow(phiZ, 2) - Math.Pow(lambdaZ, 2))));
            muZ = (1 - Ned / Ncrz) / (1 - khiZ * Ned / Ncrz);
            // C1ec3 depends only on psiY: psiY = 1 gives 1, and psiY = 0 gives 1 / sqrt(0.325) ≈
            // 1.75, so unequal end moments raise Mcr.
            C1ec3 = 1 / Math.Sqrt(0.325 + 0.423 * psiY + 0.252 * Math.Pow(psiY, 2));
            Mcr = C1ec3 * (9.8696044010893586 * Ele * Iz * 10000) / (Math.Pow(LcrLT, 2) * 1000000) * Math.Sqrt(Iw * 1000000 / (Iz * 10000) + Math.Pow(LcrLT, 2) * Gle * It * 10000 / (9.8696044010893586 * Ele * Iz * 10000));
            // gammaLT is the lateral-torsional slenderness from Wply and Mcr, reduced with the
            // alphaLTd that the caller chose from the h/b ratio.
            gammaLT = Math.Sqrt(Wply * fyEc3 * 1000 / (Mcr * 1000000));
            phiLT = 0.5 * (1 + alphaLTd * (gammaLT - 0.2) + Math.Pow(gammaLT, 2));
            khiLT = Math.Min(1, 1 / (phiLT + Math.Sqrt(Math.Pow(phiLT, 2) - Math.Pow(gammaLT, 2))));
            Cmy = Cmy0 + (1 - Cmy0) * (Math.Sqrt(epsilonY) * alphaLT) / (1 + Math.Sqrt(epsilonY) * alphaLT);
            CmLT = Math.Pow(Cmy, 2) * (alphaLT / Math.Sqrt((1 - Ned / Ncrz) * (1 - Ned / NcrT)));
            // CmLT is floored at 1, so it can only increase Kyy and Kzy.
            if (CmLT < 1)
                CmLT = 1;
            // In the class-above-2 branch, Cyy and Czy are fixed at 1.1 and do not enter Kyy or
            // Kzy; both factors divide by (1 - Ned / Ncry).
            if (ClasseEc3 > 2)   // Annexe-B (Interation-B1 et B2)
            {
                Cyy = 1.1;
                Kyy = Cmy * CmLT * (muY / ((1 - Ned / Ncry)));
                Czy = 1.1;
                Kzy = Cmy * CmLT * (muZ / ((1 - Ned / Ncry)));
            }
            else  // Annexe-A (Interation-A1 et A2)
            {
                // Wy and Wz are plastic over elastic moduli, capped at 1.5. Npl holds the axial
                // force over the design squash load, for example 0.2 when Ned uses a fifth of Nrk.
                Wy = Wply / Wely;
                if (Wy > 1.5)
                    Wy = 1.5;
                Npl = Ned * 1000 / ((Nrk / gammaM1));
                Cyy = 1 + (Wy - 1) * ((2 - 1.6 * Math.Pow(Cmy, 2) * lambdaZ / Wy - 1.6 * Math.Pow(Cmy, 2) * Math.Pow(lambdaZ, 2) / Wy) * Npl);
                // Cyy cannot fall below Wely / Wply, which bounds Kyy from above.
                if (Cyy < Wely / Wply)
                    Cyy = Wely / Wply;
                Kyy = Cmy * CmLT * (muY / (1 - Ned / Ncry)) * 1 / Cyy;
                Wz = Wplz / Welz;
                if (Wz > 1.5)
                    Wz = 1.5;
                Czy = 1 + (Wy - 1) * ((2 - (14 * Math.Pow(Cmy, 2) * Math.Pow(lambdaZ, 2)) / Math.Pow(Wy, 5)) * Npl);
                // Czy is floored at 0.6 * sqrt(Wy/Wz) * Wely/Wply.
                if (Czy < 0.6 * Math.Sqrt(Wy / Wz) * Wely / Wply)
                    Czy = 0.6 * Math.Sqrt(Wy / Wz) * Wely / Wply;
                Kzy = Cmy * CmLT * (muZ / (1 - Ned / Ncry)) * (1 / Czy) * 0.6 * Math.Sqrt(Wy / Wz);
            }
            // Each total is the axial ratio plus the factor times the bending ratio. CoZY2 equals
            // CoYY2 by construction, so the two totals differ only through khiZ and Kzy.
            CoYY1 = Ned * 1000 / (khiY * Nrk) / gammaM1;
            CoYY2 = Myed * 1000000 / (khiLT * Myrk / gammaM1);
            CoYYi = CoYY1 + Kyy * CoYY2;
            CoZY1 = Ned * 1000 / (khiZ * Nrk) / gammaM1;
            CoZY2 = Myed * 1000000 / (khiLT * Myrk / gammaM1);
            CoZYi = CoZY1 + Kzy * CoZY2;
        }

        // ************** KA = %APPLIQUEE SUR CHAQUE SEMELLE
        private void FacteurKa()
        {
            // If node J1isi is listed in NS1, Ka and eta2 come from the support fixity in AR1 at
            // row Nbj1, column Cotej1, and the method returns at the first match. Otherwise they
            // are derived from member stiffnesses below.
            for (j = 1; j <= S1i; j++)
            {
                if (NS1[j] == J1isi)
                {
                    if (AR1[(int)Math.Round(Nbj1), (int)Math.Round(Cotej1)] == 0)
                    {
                        Ka = 0.05;   // 5% sur semelle PAS encastrée
                        eta2 = 1;   //  portique déplaçable
                    }
                    else
                    {
                        Ka = 1;      // semelle encastrée  <=> normal, piron, kanban, triplex arti-double-pente
                        eta2 = 0;    // abs leFlambage Largeur   =0 : BP portique fixe, =1 : BP portique deplaçable
                    }
                    return;
                }
            }
            // A neighbour index of zero means there is no member on that side: its length is set
            // to 1 and its inertia to 0, so its stiffness is 0 and the divisions in Ka stay
            // defined. The vertical neighbour Jis uses coordinate 2 for its length, and the side
            // neighbours use coordinate 1.
            Kc = IO / Lo;
            if (Jis == 0)
            {
                Ls = 1;
                Iss = 0;
                K2c = 0;
            }
            else
            {
                Ls = Math.Abs(NN1[J1isi, 2] - NN1[(int)Math.Round(Jis), 2]);
                Iss = CR1[(int)Math.Round(TB1[(int)Math.Round(Nbs)]), 2];
                K2c = Iss / Ls;
            }
            if (Jisw == 0)
            {
                Lw = 1;
                Isw = 0;
                K21 = 0;
            }
            else
            {
                Lw = Math.Abs(NN1[J1isi, 1] - NN1[(int)Math.Round(Jisw), 1]);
                Isw = CR1[(int)Math.Round(TB1[(int)Math.Round(Nbsw)]), 2];
                K21 = Isw / Lw;
            }
            if (Jise == 0)
            {
                Le = 1;
                Ise = 0;
                K22 = 0;
            }
            else
            {
                Le = Math.Abs(NN1[J1isi, 1] - NN1[(int)Math.Round(Jise), 1]);
                Ise = CR1[(int)Math.Round(TB1[(int)Math.Round(Nbse)]), 2];
                K22 = Ise / Le;
            }
            // Ka's numerator is K21 + K22, and it shares the denominator Kc + K2c + K21 + K22 with
            // eta2, so Ka + eta2 = 1. For IO / Lo = 2, no Jis, and 1 on each side, Ka = 2 / 4 =
            // 0.5 and eta2 = 0.5.
            Ka = (Isw / Lw + Ise / Le) / (Iss / Ls + IO / Lo + Isw / Lw + Ise / Le);
            eta2 = (Kc + K2c) / (Kc + K2c + K21 + K22);
        }

    }
}
