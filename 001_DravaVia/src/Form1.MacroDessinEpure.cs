/*
 * Turns the numbers in Macro and the step widths in Macro1 into a series of SRepuresISICAL calls,
 * and runs the print and 3D-viewer steps that follow. SRmacroDessinEpure2p and
 * SRmacroDessinEpure1p follow one pattern: they assign the form fields x1, x2, y1, y2, z1, z2 and
 * EpuN7 to EpuN9, call SRepuresISICAL, then repeat the call after stepping x1 back by each Macro1
 * entry. Every input to a call is shared state, so it must be assigned before that call.
 * SRfinMACROmodelise shows help, runs PexTri2, previews PrintDocument3 and then calls SRDynaMacro.
 * SRDynaMacro runs prepapoutres, epure and regenere under the DynaMacro flag, closes poutxt and
 * launches Dyna3D.exe. ImprimeMacroDraleria prints PrintDocument10 with OptimiMacro and
 * PrintCouleur2 set while it runs.
 */
using System;
using System.Diagnostics;
using System.Drawing.Printing;
using System.IO;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using DravaVia.My;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
    public partial class Form1 : Form
    {

        /// <summary>
        /// Step values subtracted from x1 in every repeat loop. The loops read
        /// Macro1[round(Macro[9])] down to Macro1[1], so the array needs more than round(Macro[9])
        /// entries; index 0 is not read by these loops.
        /// </summary>
        private double[] Macro1;

        /// <summary>
        /// Set to 1.0 only while SRDynaMacro runs prepapoutres, epure and regenere, and set back to
        /// 0.0 before Dyna3D.exe is launched.
        /// </summary>
        private double DynaMacro;
        /// <summary>
        /// Set to 1.0 by ImprimeMacroDraleria before its print dialog opens and set back to 0.0 at
        /// the end, whether or not the user printed.
        /// </summary>
        private double OptimiMacro;
        /// <summary>
        /// 1.0 when RadioButton128 is checked at the start of ImprimeMacroDraleria, otherwise 0.0;
        /// it is read once, before the print dialog is shown.
        /// </summary>
        private double PrintCouleur2;
        /// <summary>
        /// opx, opy and opz are filled by SRDynaMacro before prepapoutres runs: the middles of the
        /// Macro[12]..Macro[12]+Macro[11] and Macro[13]..Macro[13]+Macro[1] spans, and Macro[2].
        /// </summary>
        private double opx;
        private double opy;
        private double opz;
        /// <summary>
        /// SRDynaMacro closes this writer after epure. Closing flushes its buffered text, and the
        /// writer cannot be written to again until a new one is assigned.
        /// </summary>
        private StreamWriter poutxt;
        /// <summary>
        /// 1 only around SRDynaMacro's epure call, a narrower window than DynaMacro, which also
        /// covers prepapoutres and regenere.
        /// </summary>
        private int Opgl;

        [AccessedThroughProperty("PictureBox68")]
        private PictureBox _PictureBox68;

        [AccessedThroughProperty("PrintDocument3")]
        private PrintDocument _PrintDocument3;

        [AccessedThroughProperty("RadioButton128")]
        private RadioButton _RadioButton128;

        [AccessedThroughProperty("PrintDocument10")]
        private PrintDocument _PrintDocument10;





        /// <summary>
        /// The preview dialog is modal, so SRDynaMacro runs only after the user closes it. Its
        /// result is not checked, so the 3D step follows however the preview is closed.
        /// </summary>
        private void SRfinMACROmodelise()
        {
            AideDO = "Aide_FinMACROmodelise.bmp";
            Aide();
            PexTri2();
            // Page is set to 1 and Reprendre and Rp to 0 before the preview is attached, so each
            // run of this routine starts its preview from the same values.
            Page = 1;
            Reprendre = 0;
            Rp = 0;
            PrintDocument3.DefaultPageSettings.Landscape = false;
            // Size is fixed at 750 wide by 1030 high. StartPosition.Manual places the window by
            // its Location property instead of centring it.
            var val = new PrintPreviewDialog();
            val.Height = 1030;
            val.Width = 750;
            val.StartPosition = FormStartPosition.Manual;
            //Impression
            val.Document = PrintDocument3;
            DialogResult dialogResult = val.ShowDialog();
            // PictureBox68 is hidden only after the modal preview returns, and before the 3D
            // export starts.
            PictureBox68.Visible = false;
            SRDynaMacro();
        }

        /// <summary>
        /// Blanks part of Module1.Hypodo, records the colour choice, asks for a printer and prints
        /// PrintDocument10 in portrait only when the dialog returns OK.
        /// </summary>
        private void ImprimeMacroDraleria()
        {
            // Clears entries 41 through 60 of Module1.Hypodo, twenty in all. The do-while runs its
            // body before the test, and the loop ends with j at 61.
            j = 41;
            do
            {
                Module1.Hypodo[j] = "";
                j = checked(j + 1);
            } while (j <= 60);

            // The colour choice is read before the dialog, so changing RadioButton128 while the
            // dialog is open has no effect on this print.
            bool @checked = RadioButton128.Checked;
            //RadioButton128 "Impression couleur"
            if (@checked)
            {
                PrintCouleur2 = 1.0;
            }
            else
            {
                PrintCouleur2 = 0.0;
            }

            // OptimiMacro stays at 1.0 across both ShowDialog and Print. A cancelled dialog skips
            // Print, but the flag still returns to 0.0 below.
            OptimiMacro = 1.0;
            var printDialog = new PrintDialog();
            printDialog.Document = PrintDocument10;
            DialogResult dialogResult = printDialog.ShowDialog();
            @checked = (dialogResult == DialogResult.OK);
            if (@checked)
            {
                //Impresion Macro publie sur la feuille DRALERIA 050550
                PrintDocument10.DefaultPageSettings.Landscape = false;
                // Landscape is set to false after the user confirms and just before printing.
                // Print raises PrintDocument10's page events for each page before it returns.
                PrintDocument10.Print();
            }

            OptimiMacro = 0.0;
        }

        /// <summary>
        /// Computes the opx, opy and opz values, runs the export sequence under the DynaMacro flag,
        /// closes poutxt and starts the external viewer; the order of these steps matters.
        /// </summary>
        private void SRDynaMacro()
        {
            // Example: with Macro[12]=50, Macro[11]=300, Macro[13]=0, Macro[1]=200 and
            // Macro[2]=10, this gives opx=200, opy=100 and opz=10.
            opx = Macro[12] + (Macro[11]/2.0);
            opy = Macro[13] + (Macro[1]/2.0);
            opz = Macro[2];
            // DynaMacro is raised before prepapoutres, Opgl is raised only around epure, and both
            // are lowered before Dyna3D.exe starts.
            DynaMacro = 1.0;
            prepapoutres();
            Opgl = 1;
            epure();
            Opgl = 0;
            // Close comes after epure and before regenere, so whatever was buffered in poutxt is
            // written out before regenere and the viewer run.
            poutxt.Close();
            regenere();
            DynaMacro = 0.0;
            // Starts Dyna3D.exe from the folder in Module1.dossinstal without waiting for it to
            // exit. A missing file raises a Win32Exception from Process.Start.
            Process.Start(Module1.dossinstal + "\\Dyna3D.exe");
        }

        //Epure DRALERIA
        //Dessin de l'epure avec paramétres de la macro
        //Epure deux plans EP
        private void SRmacroDessinEpure2p()
        {
            //Pente de la fenette ouverte 
            Ag = Math.Atan((Macro[4] - Macro[3])/(Macro[1]/2.0));

            //|\
            //--\
            //|__|\
            //----\
            //|___|_\
            //|
            EpuN7 = 2; //paroi transparente sans carreaux
            // Ag, set just above, is the arctangent of (Macro[4]-Macro[3]) over half of Macro[1].
            // With Macro[1]=200, Macro[3]=100 and Macro[4]=150 it is atan(0.5), about 0.4636 rad
            // (26.6°). If Macro[1] is 0 the ratio is infinite (±π/2), or NaN when Macro[4] equals
            // Macro[3].
            EpuN8 = 252; //paroi transparente sans carreaux
            EpuN9 = 0;
            //Mur tranparent
            //Mur a partir des cotes de la macro: Epaisseur: Macro[5]
            z1 = Macro[5];
            // First segment: z1 and z2 both Macro[5], x fixed at Macro[11]+Macro[12], y from
            // Macro[13] to Macro[13]+Macro[1].
            z2 = Macro[5];
            x1 = Macro[11] + Macro[12];
            x2 = x1;
            y1 = Macro[13];
            y2 = Macro[13] + Macro[1];

            //plan de face transparent
            //Droite limite ouverture Est
            SRepuresISICAL();
            // Repeat pattern used throughout: one call at the starting x1, then the loop subtracts
            // Macro1[n], Macro1[n-1] … Macro1[1] (n = round(Macro[9])) and calls again each time.
            // Example: start 100, n=3, Macro1[3]=10, Macro1[2]=20, Macro1[1]=30 gives calls at
            // 100, 90, 70 and 40. With n ≤ 0 only the first call happens.
            i = 1;
            // Math.Round rounds halves to even, so Macro[9]=2.5 gives 2 steps and 3.5 gives 4. The
            // checked cast throws OverflowException for NaN or values outside int range.
            int num = checked ((int) System.Math.Round(Macro[9]));
            for (; i <= num; i++)
            {
                // The index Macro[9]+1-i is rounded on its own. For a whole-number Macro[9] it
                // runs from n down to 1, and the y and z fields stay as they are.
                x1 -= Macro1[checked ((int) System.Math.Round(Macro[9] + 1.0 - i))];
                x2 = x1;
                SRepuresISICAL();
            }

            // Two x-direction segments from Macro[12] to Macro[12]+Macro[11], one at each y limit.
            // z1 and z2 still hold Macro[5] from the first group because they are not reassigned.
            x1 = Macro[12];
            x2 = Macro[12] + Macro[11];
            y1 = Macro[13] + Macro[1];
            y2 = y1;
            SRepuresISICAL();
            y1 = Macro[13];
            y2 = y1;
            SRepuresISICAL();

            //Horizontle du mur 
            if (Macro[7] == 1.0)
            {
                // Drawn only when Macro[7] is exactly 1.0: a third x-direction segment at the
                // middle y, Macro[13]+Macro[1]/2.
                y1 = Macro[13] + (Macro[1]/2.0);
                y2 = y1;
                SRepuresISICAL();
            }

            // EpuN7, EpuN8 and EpuN9 are read by SRepuresDRALERIA as style codes, so they must be
            // set before the group of lines they apply to.
            EpuN7 = 1; //paroi transparente avec madrier
            // With the new EpuN values, z takes Macro[3] at both y limits and Macro[4] at the
            // middle y. x1 and x2 keep the Macro[12] to Macro[12]+Macro[11] span from the previous
            // group.
            EpuN8 = 251; //paroi transparente avec madrier
            z1 = Macro[3];
            z2 = z1;
            y1 = Macro[13] + Macro[1];
            y2 = y1;
            SRepuresISICAL();
            y1 = Macro[13];
            y2 = y1;
            SRepuresISICAL();
            z1 = Macro[4];
            z2 = z1;
            y1 = Macro[13] + (Macro[1]/2.0);
            y2 = y1;
            SRepuresISICAL();
            if (Macro[55] == 1.0)
            {
                // Continues the line from (y=Macro[13], z=Macro[3]) back by Macro[56] at rate
                // tan(Ag). With tan(Ag)=0.5 and Macro[56]=40, y1 is Macro[13]-40 and z1 is
                // Macro[3]-20.
                z1 = Macro[3] - (Macro[56]*Math.Tan(Ag));
                z2 = z1;
                y1 = Macro[13] - Macro[56];
                y2 = y1;
                SRepuresISICAL();
            }

            // Macro[40], Macro[50], Macro[55] and Macro[7] act as switches: a block runs only on
            // an exact 1.0.
            if (Macro[40] == 1.0)
            {
                //volet
                z1 = Macro[41];
                z2 = z1;
                x1 = Macro[12];
                x2 = Macro[12] + Macro[11];
                // Two segments at height Macro[41], each inset by Macro[42] from a y limit. With
                // Macro[13]=0, Macro[1]=200 and Macro[42]=15 they sit at y=185 and y=15.
                y1 = Macro[1] + Macro[13] - Macro[42];
                y2 = y1;
                //Droite limite volet Sud
                SRepuresISICAL();
                y1 = Macro[13] + Macro[42];
                y2 = y1;
                SRepuresISICAL();
            }

            //tableau
            if (Macro[50] == 1.0)
            {
                // Both segments sit at z = Macro[52], one at each y limit, spanning the same x
                // range as the groups above.
                z1 = Macro[52];
                z2 = z1;
                x1 = Macro[12];
                x2 = Macro[12] + Macro[11];
                y1 = Macro[1] + Macro[13];
                y2 = y1;
                //Droite limite tableau Nord
                SRepuresISICAL();
                y1 = Macro[13];
                y2 = y1;
                SRepuresISICAL();
            }


            EpuN7 = 1;  //paroi opaque avec madrier      HORIZONTALE
            EpuN8 = 12; //paroi opaque avec madrier NORMAL
            // From here every segment has a fixed x. Each is drawn once at x = Macro[11]+Macro[12]
            // and once more for each Macro1 step.
            EpuN9 = 1; //paroi des montants
            //Montants
            //Montant de gauche(si versant au nord:vitrage exposé au nord)
            z1 = Macro[2];
            // This segment spans z from Macro[2] to Macro[3], with x and y the same at both ends.
            z2 = Macro[3];
            x1 = Macro[11] + Macro[12];
            x2 = x1;
            y1 = Macro[13];
            y2 = y1;

            SRepuresISICAL();
            i = 1;
            num = checked ((int) System.Math.Round(Macro[9]));
            for (; i <= num; i++)
            {
                x1 -= Macro1[checked((int) System.Math.Round(Macro[9] + 1.0 - i))];
                x2 = x1;
                SRepuresISICAL();
            }

            // x1 is reset because the previous loop left it reduced by the sum of all Macro1
            // steps. Every later group repeats this reset; without it each group would start where
            // the last one ended.
            x1 = Macro[11] + Macro[12];
            x2 = x1;
            y1 = Macro[13] + Macro[1];
            y2 = y1;
            SRepuresISICAL();
            i = 1;
            num = checked ((int) System.Math.Round(Macro[9]));
            for (; i <= num; i++)
            {
                x1 -= Macro1[checked ((int) System.Math.Round(Macro[9] + 1.0 - i))];
                x2 = x1;

                SRepuresISICAL();
            }

            if (Macro[7] == 1.0)
            {
                //traverse
                z1 = Macro[2];
                // Spans z from Macro[2] to Macro[4] at the middle y. It is drawn only when
                // Macro[7] is 1.0.
                z2 = Macro[4];
                x1 = Macro[11] + Macro[12];
                x2 = x1;
                y1 = Macro[13] + (Macro[1]/2.0);
                y2 = y1;
                SRepuresISICAL();
                i = 1;
                num = checked ((int) System.Math.Round(Macro[9]));
                for (; i <= num; i++)
                {
                    x1 -= Macro1[checked ((int) System.Math.Round(Macro[9] + 1.0 - i))];
                    x2 = x1;
                    SRepuresISICAL();
                }
            }
            //Montant de droite
            z1 = Macro[3];
            // Runs from (y=Macro[13]+Macro[1], z=Macro[3]) to (middle y, z=Macro[4]). The next
            // group mirrors it from y=Macro[13], and the two follow the halves whose angle is Ag.
            z2 = Macro[4];
            x1 = Macro[11] + Macro[12];
            x2 = x1;
            y1 = Macro[13] + Macro[1];
            y2 = Macro[13] + (Macro[1]/2.0);

            SRepuresISICAL();
            i = 1;
            num = checked ((int) System.Math.Round(Macro[9]));

            for (; i <= num; i++)
            {
                x1 -= Macro1[checked ((int) System.Math.Round(Macro[9] + 1.0 - i))];
                x2 = x1;
                SRepuresISICAL();
            }

            x1 = Macro[11] + Macro[12];
            x2 = x1;
            y1 = Macro[13];
            y2 = Macro[13] + (Macro[1]/2.0);

            SRepuresISICAL();

            i = 1;
            int num2 = checked ((int) System.Math.Round(Macro[9]));

            for (; i <= num2; i++)
            {
                x1 -= Macro1[checked ((int) System.Math.Round(Macro[9] + 1.0 - i))];
                x2 = x1;
                SRepuresISICAL();
            }

            if (Macro[55] == 1.0)
            {
                //Cloison de raidissement
                z1 = Macro[3];
                // Joins the Macro[3] point at y=Macro[13] to the point built earlier under the
                // same switch: Macro[56] further back and Macro[56]·tan(Ag) lower.
                z2 = Macro[3] - (Macro[56]*Math.Tan(Ag));
                x1 = Macro[11] + Macro[12];
                x2 = x1;
                y1 = Macro[13];
                y2 = Macro[13] - Macro[56];

                SRepuresISICAL();
                i = 1;
                int num3 = checked ((int) System.Math.Round(Macro[9]));
                for (; i <= num3; i++)
                {
                    x1 -= Macro1[checked ((int) System.Math.Round(Macro[9] + 1.0 - i))];
                    x2 = x1;
                    SRepuresISICAL();
                }
            }

            if (Macro[40] == 1.0)
            {
                //volet
                z1 = Macro[41];
                z2 = z1;
                x1 = Macro[11] + Macro[12];
                x2 = x1;
                // z is held at Macro[41]; each of these segments covers Macro[42] inward from one
                // y limit.
                y1 = Macro[13] + Macro[1];
                y2 = y1 - Macro[42];
                SRepuresISICAL();
                i = 1;
                int num4 = checked ((int) System.Math.Round(Macro[9]));
                for (; i <= num4; i++)
                {
                    x1 -= Macro1[checked ((int) System.Math.Round(Macro[9] + 1.0 - i))];
                    x2 = x1;
                    SRepuresISICAL();
                }

                //volet
                x1 = Macro[11] + Macro[12];
                x2 = x1;
                y1 = Macro[13];
                y2 = Macro[13] + Macro[42];
                SRepuresISICAL();
                i = 1;
                int num5 = checked ((int) System.Math.Round(Macro[9]));
                for (; i <= num5; i++)
                {
                    x1 -= Macro1[checked ((int) System.Math.Round(Macro[9] + 1.0 - i))];
                    x2 = x1;
                    SRepuresISICAL();
                }

                // Runs only when both Macro[40] and Macro[7] are 1.0. The two segments reach
                // Macro[42] either side of the middle y.
                if (Macro[7] == 1.0)
                {
                    //volet central
                    x1 = Macro[11] + Macro[12];
                    x2 = x1;
                    y1 = Macro[13] + (Macro[1]/2.0);
                    y2 = y1 - Macro[42];
                    SRepuresISICAL();
                    i = 1;
                    int num6 = checked ((int) System.Math.Round(Macro[9]));
                    for (; i <= num6; i++)
                    {
                        x1 -= Macro1[checked ((int) System.Math.Round(Macro[9] + 1.0 - i))];
                        x2 = x1;
                        SRepuresISICAL();
                    }

                    //volet central
                    x1 = Macro[11] + Macro[12];
                    x2 = x1;
                    y1 = Macro[13] + (Macro[1]/2.0);
                    y2 = y1 + Macro[42];
                    SRepuresISICAL();
                    i = 1;
                    int num7 = checked ((int) System.Math.Round(Macro[9]));
                    for (; i <= num7; i++)
                    {
                        x1 -= Macro1[checked ((int) System.Math.Round(Macro[9] + 1.0 - i))];
                        x2 = x1;
                        SRepuresISICAL();
                    }
                }
            }

            //tableau
            if (Macro[50] == 1.0)
            {
                // Spans z from Macro[3] to Macro[52] at y=Macro[13]; the second group repeats it
                // at the far y limit.
                z1 = Macro[3];
                z2 = Macro[52];
                x1 = Macro[11] + Macro[12];
                x2 = x1;
                y1 = Macro[13];
                y2 = y1;
                //Droite limite tableau Nord
                SRepuresISICAL();
                i = 1;
                int num8 = checked ((int) System.Math.Round(Macro[9]));
                for (; i <= num8; i++)
                {
                    x1 -= Macro1[checked ((int) System.Math.Round(Macro[9] + 1.0 - i))];
                    x2 = x1;
                    SRepuresISICAL();
                }

                x1 = Macro[11] + Macro[12];
                x2 = x1;
                y1 = Macro[13] + Macro[1];
                y2 = y1;
                SRepuresISICAL();
                i = 1;
                int num9 = checked ((int) System.Math.Round(Macro[9]));
                for (; i <= num9; i++)
                {
                    x1 -= Macro1[checked ((int) System.Math.Round(Macro[9] + 1.0 - i))];
                    x2 = x1;
                    SRepuresISICAL();
                }
            }

            //RAYON DE CONDENSATION - Pas d'isolation
            EpuN7 = 0;
            // All three EpuN values and x2, y2, z2 are zeroed here. From now on only x1, y1 and z1
            // are assigned before each first call, while the loops still copy x1 into x2.
            EpuN8 = 0;
            EpuN9 = 0;
            z2 = 0.0;
            y2 = 0.0;
            x2 = 0.0;
            x1 = Macro[11] + Macro[12];
            // A point Macro[6] along the Ag line from (y=Macro[13]+Macro[1], z=Macro[3]) toward
            // the middle: y drops by Macro[6]·cos(Ag) and z rises by Macro[6]·sin(Ag). With
            // Ag≈0.4636 and Macro[6]=10 that is y−8.94 and z+4.47.
            y1 = (Macro[13] + Macro[1]) - (Macro[6]*Math.Cos(Ag));
            z1 = Macro[3] + (Macro[6]*Math.Sin(Ag));
            SRepuresISICAL();
            i = 1;
            int num10 = checked ((int) System.Math.Round(Macro[9]));
            for (; i <= num10; i++)
            {
                x1 -= Macro1[checked ((int) System.Math.Round(Macro[9] + 1.0 - i))];
                x2 = x1;
                SRepuresISICAL();
            }

            x1 = Macro[11] + Macro[12];
            // Same distance in from the other y limit. z1 keeps the value set just above, since
            // the two halves rise equally.
            y1 = Macro[13] + (Macro[6]*Math.Cos(Ag));
            SRepuresISICAL();
            i = 1;
            int num11 = checked ((int) System.Math.Round(Macro[9]));
            for (; i <= num11; i++)
            {
                x1 -= Macro1[checked ((int) System.Math.Round(Macro[9] + 1.0 - i))];
                x2 = x1;
                SRepuresISICAL();
            }

            if (Macro[7] == 1.0)
            {
                //traverse
                x1 = Macro[11] + Macro[12];
                // From the middle point (middle y, Macro[4]), Macro[6] down the Ag line on the
                // lower-y side. The next group uses the same z1 on the higher-y side.
                y1 = (Macro[13] + (Macro[1]/2.0)) - (Macro[6]*Math.Cos(Ag));
                z1 = Macro[4] - (Macro[6]*Math.Sin(Ag));
                SRepuresISICAL();
                i = 1;
                int num12 = checked ((int) System.Math.Round(Macro[9]));
                for (; i <= num12; i++)
                {
                    x1 -= Macro1[checked ((int) System.Math.Round(Macro[9] + 1.0 - i))];
                    x2 = x1;
                    SRepuresISICAL();
                }

                x1 = Macro[11] + Macro[12];
                y1 = (Macro[13] + (Macro[1]/2.0)) + (Macro[6]*Math.Cos(Ag));
                SRepuresISICAL();
                i = 1;
                int num13 = checked ((int) System.Math.Round(Macro[9]));
                for (; i <= num13; i++)
                {
                    x1 -= Macro1[checked ((int) System.Math.Round(Macro[9] + 1.0 - i))];
                    x2 = x1;
                    SRepuresISICAL();
                }

                x1 = Macro[11] + Macro[12];
                // Since tan(Ag) = (Macro[4]-Macro[3])/(Macro[1]/2), z1 works out to the average of
                // Macro[3] and Macro[4]. Macro[3]=100 and Macro[4]=150 give 125, placed three
                // quarters of the way across y.
                y1 = Macro[13] + (Macro[1]*(3.0/4.0));
                z1 = Macro[3] + (Macro[1]/4.0)*Math.Tan(Ag);
                SRepuresISICAL();
                i = 1;
                int num14 = checked ((int) System.Math.Round(Macro[9]));
                for (; i <= num14; i++)
                {
                    x1 -= Macro1[checked ((int) System.Math.Round(Macro[9] + 1.0 - i))];
                    x2 = x1;
                    SRepuresISICAL();
                }

                x1 = Macro[11] + Macro[12];
                // Reuses the z1 from just above, placed a quarter of the way across y.
                y1 = Macro[13] + (Macro[1]/4.0);

                SRepuresISICAL();
                i = 1;
                int num15 = checked ((int) System.Math.Round(Macro[9]));
                for (; i <= num15; i++)
                {
                    x1 -= Macro1[checked ((int) System.Math.Round(Macro[9] + 1.0 - i))];
                    x2 = x1;
                    SRepuresISICAL();
                }
            }


            if (Macro[55] == 1.0)
            {
                //Cloison de raidissement
                x1 = Macro[11] + Macro[12];
                // A point Macro[57] beyond y=Macro[13] along the Ag line, lower by
                // Macro[57]·sin(Ag).
                y1 = Macro[13] - (Macro[57]*Math.Cos(Ag));
                z1 = Macro[3] - (Macro[57]*Math.Sin(Ag));

                SRepuresISICAL();
                i = 1;
                int num16 = checked ((int) System.Math.Round(Macro[9]));
                for (; i <= num16; i++)
                {
                    x1 -= Macro1[checked ((int) System.Math.Round(Macro[9] + 1.0 - i))];
                    x2 = x1;
                    SRepuresISICAL();
                }
            }
        }

        /// <summary>
        /// Single-plane variant: the rise Macro[4]-Macro[3] spans the whole of Macro[1], so Ag =
        /// atan((Macro[4]-Macro[3])/Macro[1]). For example, 50 over 200 gives about 0.245 rad
        /// (14.0°). It has no Macro[7] middle branch, and its Macro[55] parts lie beyond
        /// y=Macro[13]+Macro[1].
        /// </summary>
        private void SRmacroDessinEpure1p()
        {
            //Pente de la fenette ouverte 
            Ag = Math.Atan((Macro[4] - Macro[3])/Macro[1]);

            EpuN7 = 2; //paroi transparente sans carreaux
            EpuN8 = 252; //paroi transparente sans carreaux
            EpuN9 = 0;

            //Mur tranparent
            //Mur a partir des cotes de la macro: Epaisseur: Macro[5]
            z1 = Macro[5];
            // Same first segment as the two-plane version: z fixed at Macro[5], y across the full
            // Macro[1] span.
            z2 = Macro[5];
            x1 = Macro[11] + Macro[12];
            x2 = x1;
            y1 = Macro[13];
            y2 = Macro[13] + Macro[1];
            //plan de face transparent

            //Droite limite ouverture Est
            SRepuresISICAL();
            i = 1;
            int num = checked ((int) System.Math.Round(Macro[9]));
            for (; i <= num; i++)
            {
                x1 -= Macro1[checked ((int) System.Math.Round(Macro[9] + 1.0 - i))];
                x2 = x1;
                SRepuresISICAL();
            }

            x1 = Macro[12];
            x2 = Macro[12] + Macro[11];
            y1 = Macro[13] + Macro[1];
            y2 = y1;
            SRepuresISICAL();
            y1 = Macro[13];
            y2 = y1;
            SRepuresISICAL();

            EpuN7 = 1; //paroi transparente avec madrier
            EpuN8 = 251; //paroi transparente avec madrier

            // z is Macro[4] at the far y limit and Macro[3] at y=Macro[13], matching the ends from
            // which Ag is computed.
            z1 = Macro[4];
            z2 = z1;
            y1 = Macro[13] + Macro[1];
            y2 = y1;
            SRepuresISICAL();
            z1 = Macro[3];
            z2 = z1;
            y1 = Macro[13];
            y2 = y1;
            SRepuresISICAL();
            if (Macro[55] == 1.0)
            {
                // When Macro[58] is 0.0, the point rises Macro[56]·tan(Ag) above Macro[4].
                // Otherwise Macro[58]/100 is used directly as the ratio (tan(atan(s)) = s) and z
                // falls: Macro[58]=10 with Macro[56]=40 gives Macro[4]-4.
                if (Macro[58] == 0.0)
                {
                    z1 = Macro[4] + (Macro[56]*Math.Tan(Ag));
                }
                else
                {
                    z1 = Macro[4] - (Macro[56]*Math.Tan(Math.Atan(Macro[58]/100.0)));
                }

                z2 = z1;
                // The point lies Macro[56] beyond the far y limit, Macro[13]+Macro[1].
                y1 = (Macro[13] + Macro[1]) + Macro[56];
                y2 = y1;
                SRepuresISICAL();
            }
            //volet
            if (Macro[40] == 1.0)
            {
                //volet
                z1 = Macro[41];
                z2 = z1;
                x1 = Macro[12];
                x2 = Macro[12] + Macro[11];
                y1 = Macro[1] + Macro[13] - Macro[42];
                y2 = y1;
                //Droite limite volet Sud
                SRepuresISICAL();
                y1 = Macro[13] + Macro[42];
                y2 = y1;
                SRepuresISICAL();
            }
            //tableau
            if (Macro[50] == 1.0)
            {
                // Unlike the two-plane version, only the y=Macro[13] segment is drawn at z =
                // Macro[52].
                z1 = Macro[52];
                z2 = z1;
                x1 = Macro[12];
                x2 = Macro[12] + Macro[11];
                y1 = Macro[13];
                y2 = y1;
                SRepuresISICAL();
            }
            EpuN7 = 1; //paroi opaque avec madrier      HORIZONTALE
            EpuN8 = 12; //paroi opaque avec madrier NORMAL
            EpuN9 = 1; //paroi des montants

            //Montants
            //Montant de gauche
            z1 = Macro[2];
            z2 = Macro[3];
            x1 = Macro[11] + Macro[12];
            x2 = x1;
            y1 = Macro[13];
            y2 = y1;
            SRepuresISICAL();

            i = 1;
            int num2 = checked ((int) System.Math.Round(Macro[9]));
            for (; i <= num2; i++)
            {
                x1 -= Macro1[checked ((int) System.Math.Round(Macro[9] + 1.0 - i))];
                x2 = x1;
                SRepuresISICAL();
            }

            //Montant de droite
            //raidisseur collés sur l'epure avec la rotation
            z1 = Macro[2];
            // Spans z from Macro[2] to Macro[4] at the far y limit.
            z2 = Macro[4];
            x1 = Macro[11] + Macro[12];
            x2 = x1;
            y1 = Macro[13] + Macro[1];
            y2 = y1;
            SRepuresISICAL();

            i = 1;
            int num3 = checked ((int) System.Math.Round(Macro[9]));
            for (; i <= num3; i++)
            {
                x1 -= Macro1[checked ((int) System.Math.Round(Macro[9] + 1.0 - i))];
                x2 = x1;

                SRepuresISICAL();
            }

            //Montant de droite
            //raidisseur décolés sur l'epure avec la rotation
            z1 = Macro[3];
            // Runs from (Macro[13], Macro[3]) to (Macro[13]+Macro[1], Macro[4]), the full line
            // whose angle is Ag.
            z2 = Macro[4];
            x1 = Macro[11] + Macro[12];
            x2 = x1;
            y1 = Macro[13];
            y2 = Macro[13] + Macro[1];
            SRepuresISICAL();

            i = 1;
            int num4 = checked ((int) System.Math.Round(Macro[9]));
            for (; i <= num4; i++)
            {
                x1 -= Macro1[checked ((int) System.Math.Round(Macro[9] + 1.0 - i))];
                x2 = x1;
                SRepuresISICAL();
            }

            if (Macro[55] == 1.0)
            {
                //Cloison de raidissement
                z1 = Macro[4];
                // The same Macro[58] choice as the earlier Macro[55] block gives the outer end of
                // this segment, so the two meet.
                if (Macro[58] == 0.0)
                {
                    z2 = Macro[4] + (Macro[56]*Math.Tan(Ag));
                }
                else
                {
                    z2 = Macro[4] - (Macro[56]*Math.Tan(Math.Atan(Macro[58]/100.0)));
                }

                x1 = Macro[11] + Macro[12];
                x2 = x1;
                y1 = Macro[13] + Macro[1];
                y2 = (Macro[13] + Macro[1]) + Macro[56];
                SRepuresISICAL();

                i = 1;
                int num5 = checked ((int) System.Math.Round(Macro[9]));
                for (; i <= num5; i++)
                {
                    x1 -= Macro1[checked ((int) System.Math.Round(Macro[9] + 1.0 - i))];
                    x2 = x1;
                    SRepuresISICAL();
                }
            }

            if (Macro[40] == 1.0)
            {
                //volet
                z1 = Macro[41];
                z2 = z1;
                x1 = Macro[11] + Macro[12];
                x2 = x1;
                y1 = Macro[13] + Macro[1];
                // The pair of segments inset by Macro[42] from each y limit at height Macro[41],
                // as in the two-plane version but without a middle pair.
                y2 = y1 - Macro[42];
                SRepuresISICAL();
                i = 1;
                int num7 = checked ((int) System.Math.Round(Macro[9]));
                for (; i <= num7; i++)
                {
                    x1 -= Macro1[checked ((int) System.Math.Round(Macro[9] + 1.0 - i))];
                    x2 = x1;
                    SRepuresISICAL();
                }

                //volet
                x1 = Macro[11] + Macro[12];
                x2 = x1;
                y1 = Macro[13];
                y2 = Macro[13] + Macro[42];
                SRepuresISICAL();
                i = 1;
                int num8 = checked ((int) System.Math.Round(Macro[9]));
                for (; i <= num8; i++)
                {
                    x1 -= Macro1[checked ((int) System.Math.Round(Macro[9] + 1.0 - i))];
                    x2 = x1;
                    SRepuresISICAL();
                }
            }

            //tableau
            if (Macro[50] == 1.0)
            {
                z1 = Macro[3];
                z2 = Macro[52];
                x1 = Macro[11] + Macro[12];
                x2 = x1;
                y1 = Macro[13];
                y2 = y1;
                SRepuresISICAL();
                i = 1;
                int num9 = checked ((int) System.Math.Round(Macro[9]));
                for (; i <= num9; i++)
                {
                    x1 -= Macro1[checked ((int) System.Math.Round(Macro[9] + 1.0 - i))];
                    x2 = x1;
                    SRepuresISICAL();
                }
            }

            //RAYON DE CONDENSATION - Pas d'isolation
            EpuN7 = 0;
            EpuN8 = 0;
            EpuN9 = 0;
            z2 = 0.0;
            y2 = 0.0;
            x2 = 0.0;
            x1 = Macro[11] + Macro[12];
            // From (far y, Macro[4]), Macro[6] back down the Ag line: y drops by Macro[6]·cos(Ag)
            // and z by Macro[6]·sin(Ag).
            y1 = (Macro[13] + Macro[1]) - (Macro[6]*Math.Cos(Ag));
            z1 = Macro[4] - (Macro[6]*Math.Sin(Ag));
            SRepuresISICAL();
            i = 1;
            int num10 = checked ((int) System.Math.Round(Macro[9]));
            for (; i <= num10; i++)
            {
                x1 -= Macro1[checked ((int) System.Math.Round(Macro[9] + 1.0 - i))];
                x2 = x1;
                SRepuresISICAL();
            }

            x1 = Macro[11] + Macro[12];
            y1 = Macro[13] + (Macro[6]*Math.Cos(Ag));
            // From (Macro[13], Macro[3]), Macro[6] up the same line.
            z1 = Macro[3] + (Macro[6]*Math.Sin(Ag));
            SRepuresISICAL();
            i = 1;
            int num11 = checked ((int) System.Math.Round(Macro[9]));
            for (; i <= num11; i++)
            {
                x1 -= Macro1[checked ((int) System.Math.Round(Macro[9] + 1.0 - i))];
                x2 = x1;
                SRepuresISICAL();
            }

            x1 = Macro[11] + Macro[12];
            y1 = Macro[13] + (Macro[1]/2.0);
            // Since tan(Ag) = (Macro[4]-Macro[3])/Macro[1], z1 is the average of Macro[3] and
            // Macro[4], placed at the middle y. 100 and 150 give 125.
            z1 = Macro[3] + (Macro[1]/2.0)*Math.Tan(Ag);
            SRepuresISICAL();
            i = 1;
            int num12 = checked ((int) System.Math.Round(Macro[9]));
            for (; i <= num12; i++)
            {
                x1 -= Macro1[checked ((int) System.Math.Round(Macro[9] + 1.0 - i))];
                x2 = x1;
                SRepuresISICAL();
            }

            if (Macro[55] == 1.0)
            {
                //Cloison de raidissement
                x1 = Macro[11] + Macro[12];
                // A point Macro[57] beyond the far limit. With Macro[58] at 0.0 it follows Ag
                // upward; otherwise it descends at atan(Macro[58]/100), which is about 0.0997 rad
                // when Macro[58]=10.
                if (Macro[58] == 0.0)
                {
                    z1 = Macro[4] + (Macro[57]*Math.Sin(Ag));
                    y1 = (Macro[13] + Macro[1]) + (Macro[57]*Math.Cos(Ag));
                }
                else
                {
                    z1 = Macro[4] - (Macro[57]*Math.Sin(Math.Atan(Macro[58]/100.0)));
                    y1 = (Macro[13] + Macro[1]) + (Macro[57]*Math.Cos(Math.Atan(Macro[58]/100.0)));
                }

                SRepuresISICAL();
                i = 1;
                int num6 = checked ((int) System.Math.Round(Macro[9]));
                for (; i <= num6; i++)
                {
                    x1 -= Macro1[checked ((int) System.Math.Round(Macro[9] + 1.0 - i))];
                    x2 = x1;
                    SRepuresISICAL();
                }
            }
        }
    }
}
