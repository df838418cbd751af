/*
 * Builds a text check report for a framed structure and prepares the data behind it: load-case
 * tables, crane inputs and loads, and geometry rows. SRsyntheseAppentis drives the report. For
 * each member it picks a node by its Rn1 code and sets Bmac, runs the shared calculation routines,
 * then appends lines to Qdo judged against limits held in Macro. DefiniCCmacros fills Cs, Csdo and
 * Ccdo with numbered load cases whose count depends on Macro flags. SRmacroSaisiePont1 collects
 * crane values into Macro[70] to Macro[74], which SRmacroChargesPont then reads. The other helpers
 * add rows to the shared NN3d, epu and Pex tables by bumping a counter and writing the new row
 * from form fields such as x1..z2 and q.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.VisualBasic.Devices;
using System;
using System.Windows.Forms;

namespace DravaVia
{
    public partial class Form1 : Form
    {
















        /// <summary>
        /// Footprint sizes along x and y of the box drawn by MassifsBatiment2pentes; each is split
        /// in half on either side of x10 and y10.
        /// </summary>
        private double Lg1;

        private double Lg2;


        /// <summary>
        /// Centre (x10, y10) of that box, with its top face at z10. SRrailTRANS also uses x10..z10
        /// as the first end point of a rail.
        /// </summary>
        private double x10;

        private double y10;

        private double z10;

        /// <summary>
        /// Second rail end point, which SRrailTRANS stores in Pex columns 18 to 20.
        /// </summary>
        private double x20;

        private double y20;

        private double z20;


        /// <summary>
        /// Set by SRrailTRANS to the Pex row it has just filled, before ContourPex runs.
        /// </summary>
        private int Npex;

        /// <summary>
        /// Colour values that SRcoulPLUSrep copies into Pex columns 8, 9 and 11 (GammeCoul goes
        /// into column 10).
        /// </summary>
        private int Teinte8;

        private int Teinte9;

        private int Teinte11;

        private int GammeCoul;


        /// <summary>
        /// Written into Pex column 7 of each rail row.
        /// </summary>
        private double Agpex;


        /// <summary>
        /// Up to three characters of this label are stored as character codes in Pex columns 98 to
        /// 100, passing through RepNum, which is used from index 1.
        /// </summary>
        private string Repdo;

        private double[] RepNum;



















        /// <summary>
        /// Current category row of Cs and Csdo while DefiniCCmacros builds the load cases. It ends
        /// at the last category filled, 3 or 4.
        /// </summary>
        private int Ncat;











        /// <summary>
        /// Crane reactions copied from Macro[71] to Macro[74] by SRmacroChargesPont, in the order
        /// of the SRmacroSaisiePont1 prompts: vertical max, horizontal max, vertical min,
        /// horizontal min.
        /// </summary>
        private double Pontvmaxi;

        private double Ponthmaxi;

        private double Pontvmini;

        private double Ponthmini;


        /// <summary>
        /// Writes the check report into Qdo one section at a time: TRAVERSES, POTEAU BAS, POTEAU
        /// HAUT, then optional BAIONNETTE and AUVENT parts. Each step scans Rn1 for a node code and
        /// sets Bmac, runs SRmacroCalcuDep and/or SRmacroCalcuNf, then compares Maxnf, Maxiy or
        /// Maxix with a Macro limit. Qdo is only appended to, and results pass between steps
        /// through form fields, so the order of calls decides which node each figure belongs to.
        /// </summary>
        private void SRsyntheseAppentis()
        {
            // Bmac picks the member whose section is reported: TB1[Bmac] gives a CR1 row, and
            // column 5 of that row indexes TableauDeStruct for the profile name.
            Bmac = 3;
            j = 1;
            int num = N1i;
            checked
            {
                // Each scan keeps the last index whose Rn1 equals the code, because later matches
                // overwrite Nmac. If no node has the code, Nmac keeps its previous value.
                for (; j <= num; j++)
                {
                    if (Rn1[j] == 5.0)
                    {
                        Nmac = j;
                    }
                }
                // The displacement routine runs before the stress routine here, so the Maxiy used
                // below belongs to this node.
                SRmacroCalcuDep();
                SRmacroCalcuNf();
                // q is reused throughout: first as a profile index here, then as a span ratio a
                // few lines further down.
                q = CR1[(int)Math.Round(TB1[Bmac]), 5];
                NomProfil = Module1.TableauDeStruct[(int)Math.Round(q)].nom;
                Qdo = "TRAVERSES  " + NomProfil + "\r\n";
                Qdo = Qdo + "Contrainte au milieu  " + Conversions.ToString(Maxnf) + " kg/mm²";
                // The comparison is strict, so a stress exactly equal to Macro[26] is reported as
                // PAS BON.
                if (Maxnf < Macro[26])
                {
                    Qdo += "   OK !\r\n";
                }
                else
                {
                    Qdo += "  PAS BON !\r\n";
                }
                // Span-to-deflection ratio, rounded down and made positive. Example: Macro[1] =
                // 6000 and Maxiy = 20 give q = 300, which passes the test against 200; Maxiy = 40
                // gives 150 and is reported as DEPASSE.
                q = Math.Abs(Microsoft.VisualBasic.Conversion.Int(Macro[1] / Maxiy));
                Form1 form = this;
                string[] array = new string[6];
                array[0] = Qdo;
                array[1] = "Flèche verticale  ";
                array[2] = Conversions.ToString(Maxiy);
                array[3] = " mm  1/";
                array[4] = Conversions.ToString(q);
                array[5] = "ème";
                form.Qdo = string.Concat(array);
                if (q > 200.0)
                {
                    Qdo += "   OK !\r\n";
                }
                else
                {
                    Qdo += "  DEPASSE !\r\n";
                }
                // Code-6 node on the same member (Bmac is still 3). Only the stress routine runs,
                // with no new displacement run.
                j = 1;
                int num3 = N1i;
                while (j <= num3)
                {
                    if (Rn1[j] == 6.0)
                    {
                        Nmac = j;
                    }
                    j++;
                }
                SRmacroCalcuNf();
                Qdo = Qdo + "Contrainte au jarret HAUT  " + Conversions.ToString(Maxnf) + " kg/mm²";
                if (Maxnf < Macro[26])
                {
                    Qdo += "   OK !\r\n";
                }
                else
                {
                    Qdo += "  PAS BON !\r\n";
                }
                // Bmac 4 with node code 7 gives the lower knee check.
                Bmac = 4;
                j = 1;
                int num4 = N1i;
                while (j <= num4)
                {
                    if (Rn1[j] == 7.0)
                    {
                        Nmac = j;
                    }
                    j++;
                }
                SRmacroCalcuNf();
                SRmacroCalcuNf();
                Qdo = Qdo + "Contrainte au jarret BAS  " + Conversions.ToString(Maxnf) + " kg/mm²";
                if (Maxnf < Macro[26])
                {
                    Qdo += "   OK !\r\n";
                }
                else
                {
                    Qdo += "  PAS BON !\r\n";
                }
                Qdo += "\n";
                // Macro[40] sets the member numbering for the POTEAU BAS section: 0 selects Bmac
                // 2, and any other value selects 8. The node code is 4 in both cases.
                if (Macro[40] == 0.0)
                {
                    Bmac = 2;
                    j = 1;
                    int num5 = N1i;
                    while (j <= num5)
                    {
                        if (Rn1[j] == 4.0)
                        {
                            Nmac = j;
                        }
                        j++;
                    }
                }
                else
                {
                    Bmac = 8;
                    j = 1;
                    int num6 = N1i;
                    while (j <= num6)
                    {
                        if (Rn1[j] == 4.0)
                        {
                            Nmac = j;
                        }
                        j++;
                    }
                }
                SRmacroCalcuDep();
                SRmacroCalcuNf();
                q = CR1[(int)Math.Round(TB1[Bmac]), 5];
                NomProfil = Module1.TableauDeStruct[(int)Math.Round(q)].nom;
                // Q1do holds the base fixity text. It is reused unchanged in the POTEAU HAUT
                // header.
                if (Macro[27] == 0.0)
                {
                    Q1do = "  Articulé";
                }
                else
                {
                    Q1do = "  Encastré";
                }
                Form1 form2 = this;
                array = new string[5];
                array[0] = Qdo;
                array[1] = "POTEAU  BAS  ";
                array[2] = NomProfil;
                array[3] = Q1do;
                array[4] = "\r\n";
                form2.Qdo = string.Concat(array);
                Qdo = Qdo + "Contrainte en tête  " + Conversions.ToString(Maxnf) + " kg/mm²";
                if (Maxnf < Macro[26])
                {
                    Qdo += "  OK hors flambement !\r\n";
                }
                else
                {
                    Qdo += "  PAS BON !\r\n";
                }
                // Horizontal drift ratio over the height Macro[3] - Macro[2], which must exceed
                // 150. Example: a height of 4500 with Maxix = 25 gives 180, which passes.
                q = Math.Abs(Microsoft.VisualBasic.Conversion.Int((Macro[3] - Macro[2]) / Maxix));
                Form1 form3 = this;
                array = new string[6];
                array[0] = Qdo;
                array[1] = "Déplacement horizontal  ";
                array[2] = Conversions.ToString(Maxix);
                array[3] = " mm  1/";
                array[4] = Conversions.ToString(q);
                array[5] = "ème";
                form3.Qdo = string.Concat(array);
                if (q > 150.0)
                {
                    Qdo += "   OK !\r\n";
                }
                else
                {
                    Qdo += "   DEPASSE !\r\n";
                }
                // Only an exact 1.0 adds the corbeau-level stress line. Other nonzero Macro[40]
                // values still change the member numbering above but skip this line.
                if (Macro[40] == 1.0)
                {
                    Bmac = 2;
                    j = 1;
                    int num8 = N1i;
                    while (j <= num8)
                    {
                        if (Rn1[j] == 9.0)
                        {
                            Nmac = j;
                        }
                        j++;
                    }
                    SRmacroCalcuNf();
                    Qdo = Qdo + "(contrainte niveau corbeau " + Conversions.ToString(Maxnf) + " kg/mm²)\r\n";
                }
                SRmacroCalculDev1();
                // Sets the inputs read by FlambeDeverse: J1isi at code 2, J2isi at code 4, Jinw at
                // code 3, Nbetu = 2 and Nbnw = 3. The two branches differ only in Dev2, which is
                // the code-4 node when Macro[40] is 0 and the code-9 node otherwise.
                if (Macro[40] == 0.0)
                {
                    j = 1;
                    int num9 = N1i;
                    while (j <= num9)
                    {
                        if (Rn1[j] == 2.0)
                        {
                            J1isi = j;
                        }
                        j++;
                    }
                    j = 1;
                    int num10 = N1i;
                    while (j <= num10)
                    {
                        if (Rn1[j] == 4.0)
                        {
                            J2isi = j;
                        }
                        j++;
                    }
                    Nbetu = 2;
                    j = 1;
                    int num11 = N1i;
                    while (j <= num11)
                    {
                        if (Rn1[j] == 3.0)
                        {
                            Jinw = j;
                        }
                        j++;
                    }
                    Nbnw = 3.0;
                    Dev1 = J1isi;
                    Dev2 = J2isi;
                }
                else
                {
                    j = 1;
                    int num12 = N1i;
                    while (j <= num12)
                    {
                        if (Rn1[j] == 2.0)
                        {
                            J1isi = j;
                        }
                        j++;
                    }
                    j = 1;
                    int num13 = N1i;
                    while (j <= num13)
                    {
                        if (Rn1[j] == 4.0)
                        {
                            J2isi = j;
                        }
                        j++;
                    }
                    Nbetu = 2;
                    j = 1;
                    int num14 = N1i;
                    while (j <= num14)
                    {
                        if (Rn1[j] == 3.0)
                        {
                            Jinw = j;
                        }
                        j++;
                    }
                    Nbnw = 3.0;
                    Dev1 = J1isi;
                    j = 1;
                    int num15 = N1i;
                    while (j <= num15)
                    {
                        if (Rn1[j] == 9.0)
                        {
                            Dev2 = j;
                        }
                        j++;
                    }
                }
                // MacroFlambe is 1 only while FlambeDeverse runs and is set back to 0 straight
                // after.
                MacroFlambe = 1.0;
                FlambeDeverse();
                MacroFlambe = 0.0;
                // Below 1.3 for Mux, only the text FlambeDeverse left in Q2do is shown; otherwise
                // Nflambe is also compared with Macro[26].
                if (Mux < 1.3)
                {
                    Qdo = Qdo + Q2do + "\r\n";
                }
                else
                {
                    Qdo += Q2do;
                    if (Nflambe < Macro[26])
                    {
                        Qdo += "   OK !\r\n";
                    }
                    else
                    {
                        Qdo += "   DANGER !\r\n";
                    }
                }
                Qdo += "\n";
                // Same pattern as the POTEAU BAS section, using node code 3 with Bmac 1 when
                // Macro[40] is 0 and Bmac 7 otherwise.
                if (Macro[40] == 0.0)
                {
                    Bmac = 1;
                    j = 1;
                    int num16 = N1i;
                    while (j <= num16)
                    {
                        if (Rn1[j] == 3.0)
                        {
                            Nmac = j;
                        }
                        j++;
                    }
                }
                else
                {
                    Bmac = 7;
                    j = 1;
                    int num17 = N1i;
                    while (j <= num17)
                    {
                        if (Rn1[j] == 3.0)
                        {
                            Nmac = j;
                        }
                        j++;
                    }
                }
                SRmacroCalcuDep();
                SRmacroCalcuNf();
                q = CR1[(int)Math.Round(TB1[Bmac]), 5];
                NomProfil = Module1.TableauDeStruct[(int)Math.Round(q)].nom;
                Form1 form4 = this;
                array = new string[5];
                array[0] = Qdo;
                array[1] = "POTEAU  HAUT  ";
                array[2] = NomProfil;
                array[3] = Q1do;
                array[4] = "\r\n";
                form4.Qdo = string.Concat(array);
                Qdo = Qdo + "Contrainte en tête  " + Conversions.ToString(Maxnf) + " kg/mm²";
                if (Maxnf < Macro[26])
                {
                    Qdo += "  OK hors flambement !\r\n";
                }
                else
                {
                    Qdo += "  PAS BON !\r\n";
                }
                // The drift ratio here uses the height Macro[4] - Macro[2] instead of Macro[3] -
                // Macro[2].
                q = Math.Abs(Microsoft.VisualBasic.Conversion.Int((Macro[4] - Macro[2]) / Maxix));
                Form1 form5 = this;
                array = new string[6];
                array[0] = Qdo;
                array[1] = "Déplacement horizontal  ";
                array[2] = Conversions.ToString(Maxix);
                array[3] = " mm  1/";
                array[4] = Conversions.ToString(q);
                array[5] = "ème";
                form5.Qdo = string.Concat(array);
                if (q > 150.0)
                {
                    Qdo += "   OK !\r\n";
                }
                else
                {
                    Qdo += "   DEPASSE !\r\n";
                }
                if (Macro[40] == 1.0)
                {
                    Bmac = 1;
                    j = 1;
                    int num19 = N1i;
                    while (j <= num19)
                    {
                        if (Rn1[j] == 8.0)
                        {
                            Nmac = j;
                        }
                        j++;
                    }
                    SRmacroCalcuNf();
                    Qdo = Qdo + "(contrainte niveau corbeau " + Conversions.ToString(Maxnf) + " kg/mm²)\r\n";
                }
                SRmacroCalculDev1();
                // Mirrors the earlier buckling setup with other codes: ends at codes 1 and 3, Jine
                // at code 4 with Nbetu = 1 and Nbne = 3, and Dev2 at code 8 when Macro[40] is
                // nonzero.
                if (Macro[40] == 0.0)
                {
                    j = 1;
                    int num20 = N1i;
                    while (j <= num20)
                    {
                        if (Rn1[j] == 1.0)
                        {
                            J1isi = j;
                        }
                        j++;
                    }
                    j = 1;
                    int num21 = N1i;
                    while (j <= num21)
                    {
                        if (Rn1[j] == 3.0)
                        {
                            J2isi = j;
                        }
                        j++;
                    }
                    Nbetu = 1;
                    j = 1;
                    int num22 = N1i;
                    while (j <= num22)
                    {
                        if (Rn1[j] == 4.0)
                        {
                            Jine = j;
                        }
                        j++;
                    }
                    Nbne = 3.0;
                    Dev1 = J1isi;
                    Dev2 = J2isi;
                }
                else
                {
                    j = 1;
                    int num84 = N1i;
                    while (j <= num84)
                    {
                        if (Rn1[j] == 1.0)
                        {
                            J1isi = j;
                        }
                        j++;
                    }
                    j = 1;
                    int num88 = N1i;
                    while (j <= num88)
                    {
                        if (Rn1[j] == 3.0)
                        {
                            J2isi = j;
                        }
                        j++;
                    }
                    Nbetu = 1;
                    j = 1;
                    int num92 = N1i;
                    while (j <= num92)
                    {
                        if (Rn1[j] == 4.0)
                        {
                            Jine = j;
                        }
                        j++;
                    }
                    Nbne = 3.0;
                    Dev1 = J1isi;
                    j = 1;
                    int num96 = N1i;
                    while (j <= num96)
                    {
                        if (Rn1[j] == 8.0)
                        {
                            Dev2 = j;
                        }
                        j++;
                    }
                }
                MacroFlambe = 1.0;
                FlambeDeverse();
                MacroFlambe = 0.0;
                if (Mux < 1.3)
                {
                    Qdo = Qdo + Q2do + "\r\n";
                }
                else
                {
                    Qdo += Q2do;
                    if (Nflambe < Macro[26])
                    {
                        Qdo += "   OK !\r\n";
                    }
                    else
                    {
                        Qdo += "   DANGER !\r\n";
                    }
                }
                Qdo += "\n";
                // Appears only when Macro[50] is exactly 1. Only the stress routine runs, so Maxnf
                // comes from this node while the displacement fields keep their earlier values.
                if (Macro[50] == 1.0)
                {
                    if (Macro[40] == 0.0)
                    {
                        Bmac = 7;
                        j = 1;
                        int num102 = N1i;
                        while (j <= num102)
                        {
                            if (Rn1[j] == 4.0)
                            {
                                Nmac = j;
                            }
                            j++;
                        }
                    }
                    else
                    {
                        Bmac = 11;
                        j = 1;
                        int num106 = N1i;
                        while (j <= num106)
                        {
                            if (Rn1[j] == 4.0)
                            {
                                Nmac = j;
                            }
                            j++;
                        }
                    }
                    SRmacroCalcuNf();
                    q = CR1[(int)Math.Round(TB1[Bmac]), 5];
                    NomProfil = Module1.TableauDeStruct[(int)Math.Round(q)].nom;
                    Qdo = Qdo + "BAIONNETTE acrotère  " + NomProfil + "\r\n";
                    Qdo = Qdo + "Contrainte  " + Conversions.ToString(Maxnf) + " kg/mm²";
                    if (Maxnf < Macro[26])
                    {
                        Qdo += "   OK !\r\n";
                    }
                    else
                    {
                        Qdo += "   PAS BON !\r\n";
                    }
                    Qdo += "Il faudra aller mettre la neige accumulée !";
                }
                // Appears only when Macro[55] is exactly 1. Bmac stays 7 for both checks: stress
                // at the code-9 node, then deflection at the code-8 node.
                if (Macro[55] == 1.0)
                {
                    Bmac = 7;
                    j = 1;
                    int num110 = N1i;
                    while (j <= num110)
                    {
                        if (Rn1[j] == 9.0)
                        {
                            Nmac = j;
                        }
                        j++;
                    }
                    SRmacroCalcuNf();
                    q = CR1[(int)Math.Round(TB1[Bmac]), 5];
                    NomProfil = Module1.TableauDeStruct[(int)Math.Round(q)].nom;
                    Qdo = Qdo + "AUVENT  " + NomProfil + "\r\n";
                    Qdo = Qdo + "Contrainte au jarret  " + Conversions.ToString(Maxnf) + " kg/mm²";
                    if (Maxnf < Macro[26])
                    {
                        Qdo += "   OK !\r\n";
                    }
                    else
                    {
                        Qdo += "   PAS BON !\r\n";
                    }
                    j = 1;
                    int num114 = N1i;
                    while (j <= num114)
                    {
                        if (Rn1[j] == 8.0)
                        {
                            Nmac = j;
                        }
                        j++;
                    }
                    SRmacroCalcuDep();
                    // Tip deflection is judged against twice Macro[56]. Example: Macro[56] = 1500
                    // and Maxiy = 12 give 3000 / 12 = 250, which passes the test against 200.
                    q = Math.Abs(Microsoft.VisualBasic.Conversion.Int(Macro[56] * 2.0 / Maxiy));
                    Form1 form6 = this;
                    array = new string[6];
                    array[0] = Qdo;
                    array[1] = "Flèche extrémité auvent  ";
                    array[2] = Conversions.ToString(Maxiy);
                    array[3] = " mm  1/";
                    array[4] = Conversions.ToString(q);
                    array[5] = "ème";
                    form6.Qdo = string.Concat(array);
                    if (q > 200.0)
                    {
                        Qdo += "   OK !\r\n";
                    }
                    else
                    {
                        Qdo += "   DEPASSE !\r\n";
                    }
                }
            }
        }

        /// <summary>
        /// Clears the load-case tables and numbers the cases again from the Macro flags.
        /// Cs[category, slot] holds a case number and Csdo its label; Ncc counts the cases and ends
        /// up in C1i. Category 1 always holds case 1, and category 2 holds one or two cases.
        /// Category 3 gets four cases when Macro[90] is 0 and two otherwise, and four crane cases
        /// are added as category 4 when Macro[40] is 1 and Macro[70] is nonzero. Example: Macro[50]
        /// = 1 and Macro[90] = 0 with no crane give cases 1 to 7.
        /// </summary>
        private void DefiniCCmacros()
        {
            checked
            {
                // Hypodo entries 1 to 10 are left untouched; only 11 to 100 are cleared.
                i = 11;
                do
                {
                    Module1.Hypodo[i] = "";
                    i++;
                }
                while (i <= 100);
                i = 1;
                do
                {
                    Ccdo[i] = "";
                    i++;
                }
                while (i <= 30);
                // Clears all 10 categories by 12 slots, so cases left from an earlier run cannot
                // be picked up by the numbering loop below.
                i = 1;
                do
                {
                    j = 1;
                    do
                    {
                        Cs[i, j] = 0.0;
                        Csdo[i, j] = "";
                        j++;
                    }
                    while (j <= 12);
                    i++;
                }
                while (i <= 10);
                TypCal = 1;
                Ncat = 1;
                Ncc = 1;
                Cs[Ncat, 1] = 1.0;
                Csdo[Ncat, 1] = "PERMAN.";
                Ncat = 2;
                Ncc++;
                Cs[Ncat, 1] = Ncc;
                Csdo[Ncat, 1] = "NEIGE  ";
                if (Macro[50] == 1.0)
                {
                    Ncc++;
                    Cs[Ncat, 2] = Ncc;
                    Csdo[Ncat, 2] = "NGaccu1";
                }
                if (Macro[90] == 0.0)
                {
                    Ncat = 3;
                    Ncc++;
                    Cs[Ncat, 1] = Ncc;
                    Csdo[Ncat, 1] = "VG.depr";
                    Ncc++;
                    Cs[Ncat, 2] = Ncc;
                    Csdo[Ncat, 2] = "VG.surp";
                    Ncc++;
                    Cs[Ncat, 3] = Ncc;
                    Csdo[Ncat, 3] = "VD.depr";
                    Ncc++;
                    Cs[Ncat, 4] = Ncc;
                    Csdo[Ncat, 4] = "VD.surp";
                }
                else
                {
                    Ncat = 3;
                    Ncc++;
                    Cs[Ncat, 1] = Ncc;
                    Csdo[Ncat, 1] = "VG.ouv.";
                    Ncc++;
                    Cs[Ncat, 2] = Ncc;
                    Csdo[Ncat, 2] = "VD.ouv.";
                }
                // The & operator evaluates both sides. The crane category follows category 3, so
                // Ncat becomes 4.
                if (Macro[40] == 1.0 & Macro[70] != 0.0)
                {
                    Ncat++;
                    Ncc++;
                    Cs[Ncat, 1] = Ncc;
                    Csdo[Ncat, 1] = "Pont>CG";
                    Ncc++;
                    Cs[Ncat, 2] = Ncc;
                    Csdo[Ncat, 2] = "Pont>CD";
                    Ncc++;
                    Cs[Ncat, 3] = Ncc;
                    Csdo[Ncat, 3] = "Pont<CG";
                    Ncc++;
                    Cs[Ncat, 4] = Ncc;
                    Csdo[Ncat, 4] = "Pont<CD";
                }
                // Copies the labels into Ccdo in case-number order. It finds the cell holding q,
                // stores that cell's label at Ccdo[q], then searches again from the start for q +
                // 1. Because the numbers run consecutively, it stops at Ncc + 1, and q keeps that
                // value afterwards.
                C1i = Ncc;
                C4i = 0;
                q = 1.0;
                bool found;
                do
                {
                    found = false;
                    i = 1;
                    do
                    {
                        j = 1;
                        do
                        {
                            // Case numbers are whole values written from Ncc, so an exact double
                            // comparison matches them.
                            if (Cs[i, j] == q)
                            {
                                Ccdo[(int)Math.Round(q)] = Csdo[i, j];
                                q += 1.0;
                                found = true;
                                break;
                            }
                            j++;
                        } while (j <= 12);
                        if (found)
                        {
                            break;
                        }
                        i++;
                    } while (i <= 10);
                }
                while (found);
            }
        }

        /// <summary>
        /// Copies the crane reactions from Macro into Pontvmaxi..Ponthmini, then calls Pontauto
        /// with a node pair in J1isi and J2isi. The pair is (9, 11) or (12, 6) when
        /// Module1.MacroCHA is 1, chosen by Macro[7] being 0 or 1, and (10, 11) when MacroCHA is 2.
        /// With any other values Pontauto is not called, but QC4 still grows by 16.
        /// </summary>
        private void SRmacroChargesPont()
        {
            Pontvmaxi = Macro[71];
            Ponthmaxi = Macro[72];
            Pontvmini = Macro[73];
            Ponthmini = Macro[74];
            checked
            {
                if (Module1.MacroCHA == 1)
                {
                    if (Macro[7] == 0.0)
                    {
                        J1isi = 9;
                        J2isi = 11;
                        Pontauto();
                    }
                    if (Macro[7] == 1.0)
                    {
                        J1isi = 12;
                        J2isi = 6;
                        Pontauto();
                    }
                }
                if (Module1.MacroCHA == 2)
                {
                    J1isi = 10;
                    J2isi = 11;
                    Pontauto();
                }
                QC4 += 16;
            }
        }

        /// <summary>
        /// Asks through MyMsgBox whether to accept a crane, then prompts for five values stored in
        /// Macro[70] to Macro[74]. If MsBtResu comes back as 2 or 0, the method returns and Macro
        /// is left unchanged.
        /// </summary>
        private void SRmacroSaisiePont1()
        {
            Module1.MsStyle = Conversions.ToString(0);
            Module1.MsQuest = "Cette structure reçoit normalement un PONT ROULANT...\n ... vous acceptez ?";
            checked
            {
                Module1.MsNBt = 2;
                Module1.MsBtLab[1] = "OUI";
                Module1.MsBtLab[2] = "Non";
                Module1.MsBtFocus = 1;
                Module1.MsBtResu = 0;
                My.MyProject.Forms.MyMsgBox.ShowDialog();
                if (Module1.MsBtResu == 2 | Module1.MsBtResu == 0)
                {
                    return;
                }
                // Each prompt repeats until the dialog returns a nonzero MsBtResu together with a
                // valid value; cancelling does not leave the loop. The force must be nonzero and
                // not above 100, so a negative value passes this test.
                while (true)
                {
                    Module1.MsStyle = Conversions.ToString(11);
                    Module1.MsQuest = "Force du PONT en Tonnes ? ";
                    Module1.MsBtResu = 0;
                    Module1.MsInput = 0.0;
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                    if (Module1.MsBtResu != 0)
                    {
                        Macro[70] = Module1.MsInput;
                        if (Macro[70] != 0.0 && !(Macro[70] > 100.0))
                        {
                            break;
                        }
                    }
                }
                // Each of the four reactions must be strictly positive; entering 0 or a negative
                // value asks again.
                while (true)
                {
                    Module1.MsStyle = Conversions.ToString(11);
                    Module1.MsQuest = "Réaction VERTICALE MAXI ?\n( non pondérée, en Kg et > 0 )";
                    Module1.MsBtResu = 0;
                    Module1.MsInput = 0.0;
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                    if (Module1.MsBtResu != 0)
                    {
                        Macro[71] = Module1.MsInput;
                        if (!(Macro[71] <= 0.0))
                        {
                            break;
                        }
                    }
                }
                while (true)
                {
                    Module1.MsStyle = Conversions.ToString(11);
                    Module1.MsQuest = "Réaction HORIZONTALE MAXI ?";
                    Module1.MsBtResu = 0;
                    Module1.MsInput = 0.0;
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                    if (Module1.MsBtResu != 0)
                    {
                        Macro[72] = Module1.MsInput;
                        if (!(Macro[72] <= 0.0))
                        {
                            break;
                        }
                    }
                }
                while (true)
                {
                    Module1.MsStyle = Conversions.ToString(11);
                    Module1.MsQuest = "Réaction verticale MINI ?";
                    Module1.MsBtResu = 0;
                    Module1.MsInput = 0.0;
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                    if (Module1.MsBtResu != 0)
                    {
                        Macro[73] = Module1.MsInput;
                        if (!(Macro[73] <= 0.0))
                        {
                            break;
                        }
                    }
                }
                while (true)
                {
                    Module1.MsStyle = Conversions.ToString(11);
                    Module1.MsQuest = "Réaction horizontale MINI ?";
                    Module1.MsBtResu = 0;
                    Module1.MsInput = 0.0;
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                    if (Module1.MsBtResu != 0)
                    {
                        Macro[74] = Module1.MsInput;
                        if (!(Macro[74] <= 0.0))
                        {
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Adds a node. N1i is incremented first, so rows start at 1 when N1i starts at 0.
        /// Coordinates are rounded to 3 decimals using Math.Round's default to-even midpoint rule,
        /// and the checked block makes an int overflow of N1i throw.
        /// </summary>
        private void SRpointsISI()
        {
            checked
            {
                N1i++;
                NN3d[N1i, 1] = Math.Round(x1, 3);
                NN3d[N1i, 2] = Math.Round(y1, 3);
                NN3d[N1i, 3] = Math.Round(z1, 3);
            }
        }

        /// <summary>
        /// Adds the 12 edges of a box centred on (x10, y10): four at the top level z10, four at the
        /// bottom level z10 - h, then four vertical corner edges. Every edge goes through
        /// SRmacroLigne, so it carries whatever q held before the call. Example: Lg1 = 2, Lg2 = 1,
        /// centre (0, 0), z10 = 0 and h = 0.5 give corners at (±1, ±0.5), with z at 0 and -0.5.
        /// </summary>
        private void MassifsBatiment2pentes()
        {
            z1 = z10;
            z2 = z1;
            x1 = x10 - Lg1 / 2.0;
            x2 = x1 + Lg1;
            y1 = y10 - Lg2 / 2.0;
            y2 = y1;
            SRmacroLigne();
            // Reuses the end point as the new start and moves y, so this edge runs from (x10 +
            // Lg1/2, y10 + Lg2/2) back to the end of the first edge.
            x1 = x2;
            y1 = y2 + Lg2;
            SRmacroLigne();
            x1 = x10 + Lg1 / 2.0;
            x2 = x1 - Lg1;
            y1 = y10 + Lg2 / 2.0;
            y2 = y1;
            SRmacroLigne();
            // Runs from (x10 - Lg1/2, y10 - Lg2/2) to (x10 - Lg1/2, y10 + Lg2/2), which closes the
            // rectangle.
            x1 = x2;
            y1 = y2 - Lg2;
            SRmacroLigne();
            z1 = z10 - h;
            z2 = z1;
            x1 = x10 - Lg1 / 2.0;
            x2 = x1 + Lg1;
            y1 = y10 - Lg2 / 2.0;
            y2 = y1;
            SRmacroLigne();
            x1 = x2;
            y1 = y2 + Lg2;
            SRmacroLigne();
            x1 = x10 + Lg1 / 2.0;
            x2 = x1 - Lg1;
            y1 = y10 + Lg2 / 2.0;
            y2 = y1;
            SRmacroLigne();
            x1 = x2;
            y1 = y2 - Lg2;
            SRmacroLigne();
            // z1 still holds the bottom level, and x1, y1 hold the corner (x10 - Lg1/2, y10 -
            // Lg2/2), so this edge rises by h to z10. The next three edges keep z1 and z2 and only
            // move the corner.
            x2 = x1;
            y2 = y1;
            z2 = z1 + h;
            SRmacroLigne();
            x1 = x10 + Lg1 / 2.0;
            y1 = y10 - Lg2 / 2.0;
            x2 = x1;
            y2 = y1;
            SRmacroLigne();
            x1 = x10 + Lg1 / 2.0;
            y1 = y10 + Lg2 / 2.0;
            x2 = x1;
            y2 = y1;
            SRmacroLigne();
            x1 = x10 - Lg1 / 2.0;
            y1 = y10 + Lg2 / 2.0;
            x2 = x1;
            y2 = y1;
            SRmacroLigne();
        }

        /// <summary>
        /// Adds a segment row to epu: columns 1 to 6 hold the two end points, column 7 holds 1.0
        /// and column 8 the current q. SRmacroAxe writes the same layout with 2.0 in column 7, and
        /// that is the only difference.
        /// </summary>
        private void SRmacroLigne()
        {
            checked
            {
                epu1++;
                epu[epu1, 1] = x1;
                epu[epu1, 2] = y1;
                epu[epu1, 3] = z1;
                epu[epu1, 4] = x2;
                epu[epu1, 5] = y2;
                epu[epu1, 6] = z2;
                epu[epu1, 7] = 1.0;
                epu[epu1, 8] = q;
            }
        }

        private void SRmacroAxe()
        {
            checked
            {
                epu1++;
                epu[epu1, 1] = x1;
                epu[epu1, 2] = y1;
                epu[epu1, 3] = z1;
                epu[epu1, 4] = x2;
                epu[epu1, 5] = y2;
                epu[epu1, 6] = z2;
                epu[epu1, 7] = 2.0;
                epu[epu1, 8] = q;
            }
        }

        /// <summary>
        /// Tags the Pex row at index Pex1 with colour values in columns 8 to 11 and with the
        /// character codes of Repdo in columns 98 to 100.
        /// </summary>
        private void SRcoulPLUSrep()
        {
            checked
            {
                Pex[Pex1, 8] = Teinte8;
                Pex[Pex1, 9] = Teinte9;
                Pex[Pex1, 10] = GammeCoul;
                Pex[Pex1, 11] = Teinte11;
                // RepNum 1 to 3 are zeroed first, so a label shorter than three characters leaves
                // 0 in the unused columns. A null Repdo has Len 0 and gives three zeros. Example:
                // "A1" gives 65, 49, 0.
                j = 1;
                do
                {
                    RepNum[j] = 0.0;
                    j++;
                }
                while (j <= 3);
                j = 1;
                int num = Strings.Len(Repdo);
                while (j <= num)
                {
                    // Strings.Asc returns the character's code in the current ANSI code page.
                    // Repdo is indexed from 0, while RepNum is filled from 1.
                    RepNum[j] = Strings.Asc(Repdo[j - 1]);
                    j++;
                }
                Pex[Pex1, 98] = RepNum[1];
                Pex[Pex1, 99] = RepNum[2];
                Pex[Pex1, 100] = RepNum[3];
            }
        }

        /// <summary>
        /// Adds a rail row to Pex. All 100 columns are zeroed before the fixed values are set, then
        /// ContourPex runs with Npex pointing at the row, and SRcoulPLUSrep writes the colour and
        /// label codes last. Macro[45] fills both columns 4 and 5, and the end points come from
        /// x10..z20.
        /// </summary>
        private void SRrailTRANS()
        {
            checked
            {
                Pex1++;
                j = 1;
                do
                {
                    Pex[Pex1, j] = 0.0;
                    j++;
                }
                while (j <= 100);
                Pex[Pex1, 1] = 2.0;
                Pex[Pex1, 2] = 1000.0;
                Pex[Pex1, 3] = 1.0;
                Pex[Pex1, 4] = Macro[45];
                Pex[Pex1, 5] = Macro[45];
                Pex[Pex1, 6] = 7.85;
                Pex[Pex1, 7] = Agpex;
                Pex[Pex1, 15] = x10;
                Pex[Pex1, 16] = y10;
                Pex[Pex1, 17] = z10;
                Pex[Pex1, 18] = x20;
                Pex[Pex1, 19] = y20;
                Pex[Pex1, 20] = z20;
                // Npex has to be set before ContourPex is called. SRcoulPLUSrep then tags row Pex1
                // as it stands after ContourPex returns.
                Npex = Pex1;
                ContourPex();
                SRcoulPLUSrep();
            }
        }
    }
}
