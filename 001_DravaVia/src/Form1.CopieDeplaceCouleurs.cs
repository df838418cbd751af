/*
 * Edits the drawing's shared tables in place. epu holds one 13-column record per point or line,
 * and Pex holds 100-column records; both use the form field i as the source row. Copy routines
 * write a transformed record at a running counter (Epucop, Pex1cop or epu1). Move routines add the
 * offsets Ex1, Ey1, Ez1 to row i. Removal routines shift later rows up and decrement epu1. Most
 * toolbar handlers store a mode in TypGlobe, set TypSaisie to "RECELA" and call Question, and
 * modifligne checks that mode. Palette handlers set PlumeEnCours and call ChercheCoul, which reads
 * rgbstand and routes the chosen pen. Loop counters i, j, jj, ii and jjj are form fields, so each
 * routine here overwrites them.
 */
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.Drawing.Text;
using System.Windows.Forms;
using Microsoft.Win32;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
    public partial class Form1 : Form
    {
        /// <summary>
        /// Moves the start point of row i in place by the offsets, since columns 1 to 3 hold x, y
        /// and z. A point at (2, 0, 0) with Ex1 = 3 ends at (5, 0, 0). No mirror flag is read.
        /// </summary>
        private void Element1()
        {
            // L57372:
            epu[i, 1] = epu[i, 1] + Ex1;
            epu[i, 2] = epu[i, 2] + Ey1;
            epu[i, 3] = epu[i, 3] + Ez1;
            return;
        }

        // COPIE EPU (plan) APRES (JJ)
        //              
        // ligne 4700      (plans EP U 
        //                           1234567890123
        //                           xxxxxy1pz1uvwe..............
        //                             1 = point x           mx=miroir x   xxxx = index ligne "o" ligne plan
        //                             2 = point y           my=miroir y
        //                             3 = point z           mz=miroir z   y1....z1....
        //                             4 = ligne x           u=type ligne
        //                             5 = ligne y           v=couleur lig
        //                             6 = ligne z          w: soudure (0 non 1 =drt % g 2=% d 3=% 2cotes
        //                             7 = type de ligne avec "u" idem ????
        //                             8=couleurligne 3= 1 coul lig+plume coul+eparbo allonge      4: seul non def 14980
        //                             m=miroirligne  11=(eparbo) 100120200 (alloneparbo) 050 080120 14481       ???  0.8
        //                             10=décalligne            
        //                             11=décalligne 
        //                             12=décalligne
        //                             13=numero plume (ou eparbo.10) ou eparbo.5
        //                             14=couleuretplumecourbe
        //
        // ligne 4740 197910

        //pour les points                              
        //                           1234567890123
        //                           xxxxxxy1pz1uvwe0    000000   00000 
        //                             7 = point 
        //                            

        //EN SORTIE avec exemple 
        //                           1234567890123
        //                           (1000000 x1 xor 0r0gsz6


        private void Copiepoint()
        {
            // Pre-increments Epucop so it names the row about to be written. The decimal round
            // trip yields the same value as Epucop + 1 for any int, so when Epucop is 0, as
            // MenuItem7_Click leaves it, the copy goes to row 1.
            Epucop = (int)Math.Round(Convert.ToDouble(decimal.Add((decimal)Epucop, new decimal(1))));
            // Clears all 13 columns of the target row first, so nothing left from an earlier use
            // of that row survives in columns the copy does not set.
            jjj = 1;
            while (true)
            {
                double num;
                checked
                {
                    num = (double)jjj;
                }
                double num2 = 13.0;
                if (num > num2)
                {
                    break;
                }
                epu[Epucop, jjj] = 0.0;
                checked
                {
                    jjj++;
                }
            }
            // Without mirroring the copy is offset by (Ex1, Ey1, Ez1). With a flag set, the
            // coordinate is reflected about the offset value instead, giving 2*Ex1 - x. Example: x
            // = 3 and Ex1 = 10 give 13 when MirX is 0 and 17 otherwise. Each axis is decided on
            // its own, and any nonzero flag value counts as mirrored.
            if (MirX == 0)
            {
                epu[Epucop, 1] = epu[i, 1] + Ex1;
            }
            else
            {
                epu[Epucop, 1] = Ex1 + (Ex1 - epu[i, 1]);
            }
            if (MirY == 0)
            {
                epu[Epucop, 2] = epu[i, 2] + Ey1;
            }
            else
            {
                epu[Epucop, 2] = Ey1 + (Ey1 - epu[i, 2]);
            }
            if (MirZ == 0)
            {
                epu[Epucop, 3] = epu[i, 3] + Ez1;
            }
            else
            {
                epu[Epucop, 3] = Ez1 + (Ez1 - epu[i, 3]);
            }
            // Column 7 of 0 is what bt505SR treats as a point record, so the copy is marked as a
            // point whatever the source row held.
            epu[Epucop, 7] = 0.0;
        }
        /// <summary>
        /// Does the same in-place shift as Element1, but for the end point in columns 4 to 6.
        /// Calling both moves a whole line without changing its length.
        /// </summary>
        private void Element2()
        {
            // L57376:
            epu[i, 4] = epu[i, 4] + Ex1;
            epu[i, 5] = epu[i, 5] + Ey1;
            epu[i, 6] = epu[i, 6] + Ez1;
            return;
        }

        // copie_de_ligne avec modif
        private void Copieligne()
        {
            // Builds a copy of the line in row i at the next Epucop row, pre-incrementing the
            // counter and clearing the row first just as Copiepoint does.
            Epucop = (int)Math.Round(Convert.ToDouble(decimal.Add((decimal)Epucop, new decimal(1))));
            jjj = 1;
            while (true)
            {
                double num;
                checked
                {
                    num = (double)jjj;
                }
                double num2 = 13.0;
                if (num > num2)
                {
                    break;
                }
                epu[Epucop, jjj] = 0.0;
                checked
                {
                    jjj++;
                }
            }
            // Both end points follow the same rule per axis, so a mirrored line keeps its length.
            // A line from x = 2 to x = 5 with Ex1 = 10 and MirX = 1 becomes x = 18 to x = 15:
            // still 3 long, but running the other way.
            if (MirX == 0)
            {
                epu[Epucop, 1] = epu[i, 1] + Ex1;
                epu[Epucop, 4] = epu[i, 4] + Ex1;
            }
            else
            {
                epu[Epucop, 1] = Ex1 + (Ex1 - epu[i, 1]);
                epu[Epucop, 4] = Ex1 + (Ex1 - epu[i, 4]);
            }
            if (MirY == 0)
            {
                epu[Epucop, 2] = epu[i, 2] + Ey1;
                epu[Epucop, 5] = epu[i, 5] + Ey1;
            }
            else
            {
                epu[Epucop, 2] = Ey1 + (Ey1 - epu[i, 2]);
                epu[Epucop, 5] = Ey1 + (Ey1 - epu[i, 5]);
            }
            if (MirZ == 0)
            {
                epu[Epucop, 3] = epu[i, 3] + Ez1;
                epu[Epucop, 6] = epu[i, 6] + Ez1;
            }
            else
            {
                epu[Epucop, 3] = Ez1 + (Ez1 - epu[i, 3]);
                epu[Epucop, 6] = Ez1 + (Ez1 - epu[i, 6]);
            }
            // Columns 7 to 9 are taken unchanged, so the copy keeps the source's type and its
            // column 8 and 9 values. These are the same three columns modifligne overwrites with
            // LigneEnCours, PlumeEnCours and EpEnCours.
            epu[Epucop, 7] = epu[i, 7];
            epu[Epucop, 8] = epu[i, 8];
            epu[Epucop, 9] = epu[i, 9];
            // When column 7 equals 5, columns 10 to 12 are offset by adding Ex1, Ey1 and Ez1, with
            // no mirror test. For every other type they are copied as stored.
            if (epu[i, 7] == 5.0)
            {
                epu[Epucop, 10] = epu[i, 10] + Ex1;
                epu[Epucop, 11] = epu[i, 11] + Ey1;
                epu[Epucop, 12] = epu[i, 12] + Ez1;
            }
            else
            {
                epu[Epucop, 10] = epu[i, 10];
                epu[Epucop, 11] = epu[i, 11];
                epu[Epucop, 12] = epu[i, 12];
            }
            epu[Epucop, 13] = epu[i, 13];
        }
        /// <summary>
        /// Appends a copy of Pex row i at the next Pex1cop row. Columns 1 to 14, 51 to 54 and 97 to
        /// 100 are copied as stored. Columns 15 to 50 are handled as 12 x, y, z triples and offset.
        /// Columns 55 to 78 hold 8 more triples, offset only when column 3 equals 9. Columns 79 to
        /// 96 stay 0 in the copy, and so do 55 to 78 for other types.
        /// </summary>
        private void CopiePex()
        {
            // When any mirror flag equals exactly 1, no Pex copy is made and Pex1cop is left
            // unchanged.
            if (MirX == 1 | MirY == 1 | MirZ == 1)
            {
                return;
            }
            // Pre-increments as in Copiepoint, so the counter names the row written below.
            Pex1cop = (int)Math.Round(Convert.ToDouble(decimal.Add((decimal)Pex1cop, new decimal(1))));
            jjj = 1;
            while (true)
            {
                double num;
                checked
                {
                    num = (double)jjj;
                }
                double num2 = 100.0;
                if (num > num2)
                {
                    break;
                }
                // All 100 columns are cleared first because the loops below fill only some of
                // them.
                Pex[Pex1cop, jjj] = 0.0;
                checked
                {
                    jjj++;
                }
            }
            jjj = 1;
            while (true)
            {
                double num;
                checked
                {
                    num = (double)jjj;
                }
                double num2 = 14.0;
                if (num > num2)
                {
                    break;
                }
                Pex[Pex1cop, jjj] = Pex[i, jjj];
                checked
                {
                    jjj++;
                }
            }
            // Columns 51 to 54 sit between the first block of triples and the optional second
            // block, and they are copied without any offset.
            jjj = 51;
            while (true)
            {
                double num;
                checked
                {
                    num = (double)jjj;
                }
                double num2 = 54.0;
                if (num > num2)
                {
                    break;
                }
                Pex[Pex1cop, jjj] = Pex[i, jjj];
                checked
                {
                    jjj++;
                }
            }
            // Stepping by 3 from 15 visits 15, 18, ..., 48, the x of each of the 12 triples. The
            // next two loops start at 16 and 17, so they visit the matching y and z columns and
            // end at 49 and 50.
            jjj = 15;
            while (true)
            {
                double num;
                checked
                {
                    num = (double)jjj;
                }
                double num2 = 48.0;
                if (num > num2)
                {
                    break;
                }
                if (MirX == 0)
                {
                    Pex[Pex1cop, jjj] = Pex[i, jjj] + Ex1;
                }
                else
                {
                    Pex[Pex1cop, jjj] = Ex1 + (Ex1 - Pex[i, jjj]);
                }
                checked
                {
                    jjj += 3;
                }
            }
            jjj = 16;
            while (true)
            {
                double num;
                checked
                {
                    num = (double)jjj;
                }
                double num2 = 49.0;
                if (num > num2)
                {
                    break;
                }
                if (MirY == 0)
                {
                    Pex[Pex1cop, jjj] = Pex[i, jjj] + Ey1;
                }
                else
                {
                    Pex[Pex1cop, jjj] = Ey1 + (Ey1 - Pex[i, jjj]);
                }
                checked
                {
                    jjj += 3;
                }
            }
            jjj = 17;
            while (true)
            {
                double num;
                checked
                {
                    num = (double)jjj;
                }
                double num2 = 50.0;
                if (num > num2)
                {
                    break;
                }
                if (MirZ == 0)
                {
                    Pex[Pex1cop, jjj] = Pex[i, jjj] + Ez1;
                }
                else
                {
                    Pex[Pex1cop, jjj] = Ez1 + (Ez1 - Pex[i, jjj]);
                }
                checked
                {
                    jjj += 3;
                }
            }
            // The second block of triples (x at 55, 58, ..., 76, with y and z one and two columns
            // further) is filled only for rows whose column 3 is 9. It is offset but never
            // mirrored.
            if (Pex[i, 3] == 9.0)
            {
                jjj = 55;
                while (true)
                {
                    double num;
                    checked
                    {
                        num = (double)jjj;
                    }
                    double num2 = 76.0;
                    if (num > num2)
                    {
                        break;
                    }
                    Pex[Pex1cop, jjj] = Pex[i, jjj] + Ex1;
                    checked
                    {
                        jjj += 3;
                    }
                }
                jjj = 56;
                while (true)
                {
                    double num;
                    checked
                    {
                        num = (double)jjj;
                    }
                    double num2 = 77.0;
                    if (num > num2)
                    {
                        break;
                    }
                    Pex[Pex1cop, jjj] = Pex[i, jjj] + Ey1;
                    checked
                    {
                        jjj += 3;
                    }
                }
                jjj = 57;
                while (true)
                {
                    double num;
                    checked
                    {
                        num = (double)jjj;
                    }
                    double num2 = 78.0;
                    if (num > num2)
                    {
                        break;
                    }
                    Pex[Pex1cop, jjj] = Pex[i, jjj] + Ez1;
                    checked
                    {
                        jjj += 3;
                    }
                }
            }
            // Columns 97 to 100 are copied unchanged after the coordinate blocks.
            jjj = 97;
            while (true)
            {
                double num;
                checked
                {
                    num = (double)jjj;
                }
                double num2 = 100.0;
                if (num > num2)
                {
                    break;
                }
                Pex[Pex1cop, jjj] = Pex[i, jjj];
                checked
                {
                    jjj++;
                }
            }
        }
        /// <summary>
        /// Moves Pex row i in place by the offsets, using the same triple layout as CopiePex. That
        /// covers 12 triples in columns 15 to 50 and, when column 3 equals 9, 8 more in columns 55
        /// to 78. No mirror flag is read and no other column changes.
        /// </summary>
        private void DeplaPex()
        {
            jjj = 15;
            while (true)
            {
                double num;
                checked
                {
                    num = (double)jjj;
                }
                double num2 = 48.0;
                if (num > num2)
                {
                    break;
                }
                Pex[i, jjj] = Pex[i, jjj] + Ex1;
                checked
                {
                    jjj += 3;
                }
            }
            jjj = 16;
            while (true)
            {
                double num;
                checked
                {
                    num = (double)jjj;
                }
                double num2 = 49.0;
                if (num > num2)
                {
                    break;
                }
                Pex[i, jjj] = Pex[i, jjj] + Ey1;
                checked
                {
                    jjj += 3;
                }
            }
            jjj = 17;
            while (true)
            {
                double num;
                checked
                {
                    num = (double)jjj;
                }
                double num2 = 50.0;
                if (num > num2)
                {
                    break;
                }
                Pex[i, jjj] = Pex[i, jjj] + Ez1;
                checked
                {
                    jjj += 3;
                }
            }
            // Rows with any other column 3 value keep columns 55 to 78 untouched.
            if (Pex[i, 3] == 9.0)
            {
                jjj = 55;
                while (true)
                {
                    double num;
                    checked
                    {
                        num = (double)jjj;
                    }
                    double num2 = 76.0;
                    if (num > num2)
                    {
                        break;
                    }
                    Pex[i, jjj] = Pex[i, jjj] + Ex1;
                    checked
                    {
                        jjj += 3;
                    }
                }
                jjj = 56;
                while (true)
                {
                    double num;
                    checked
                    {
                        num = (double)jjj;
                    }
                    double num2 = 77.0;
                    if (num > num2)
                    {
                        break;
                    }
                    Pex[i, jjj] = Pex[i, jjj] + Ey1;
                    checked
                    {
                        jjj += 3;
                    }
                }
                jjj = 57;
                while (true)
                {
                    double num;
                    checked
                    {
                        num = (double)jjj;
                    }
                    double num2 = 78.0;
                    if (num > num2)
                    {
                        break;
                    }
                    Pex[i, jjj] = Pex[i, jjj] + Ez1;
                    checked
                    {
                        jjj += 3;
                    }
                }
            }
        }
        /// <summary>
        /// Deletes epu row i by shifting every later row up one place and decrementing epu1.
        /// Example: with epu1 = 5 and i = 2, rows 3, 4 and 5 move to 2, 3 and 4 and epu1 becomes 4.
        /// The old row 5 keeps its values but lies past the new count. When i equals epu1 the loop
        /// does not run and only the count drops.
        /// </summary>
        private void modifpour3D2()
        {
            // L56911:
            jj = i;
            int num;
            while (true)
            {
                checked
                {
                    num = epu1 - 1;
                }
                int num2 = jj;
                int num3 = num;
                if (num2 > num3)
                {
                    break;
                }
                j = 1;
                int num4;
                while (true)
                {
                    double num5;
                    checked
                    {
                        num4 = j;
                        num5 = (double)num4;
                    }
                    double num6 = 13.0;
                    if (num5 > num6)
                    {
                        break;
                    }
                    // All 13 columns move together, so each record shifts as a whole.
                    epu[jj, j] = epu[(int)checked(jj + 1L), j];
                    checked
                    {
                        j++;
                    }
                }
                checked
                {
                    jj++;
                }
            }
            // The decimal round trip gives exactly epu1 - 1.
            epu1 = (int)Math.Round(Convert.ToDouble(decimal.Subtract((decimal)epu1, new decimal(1))));
            return;
        }
        /// <summary>
        /// Writes the current line settings into columns 7 to 9 of row i only in mode 5 or 6, the
        /// modes set by Button94_Click and Button95_Click. In any other mode the row is left as it
        /// is.
        /// </summary>
        private void modifligne()
        {
            // L57130:
            if (TypGlobe == 5 | TypGlobe == 6)
            {
                epu[i, 7] = (double)LigneEnCours;
                epu[i, 8] = (double)PlumeEnCours;
                epu[i, 9] = (double)EpEnCours;
            }
            return;
        }

        // corrige ordre de saisie BGxyz  HDxyz
        private void corrigefenetre()
        {
            // Saves all four corners before any swap, so each swap reads the original values
            // rather than one already overwritten. Afterwards BGx is the smaller x and BGy the
            // larger y. For example, BGx = 50, HDx = 10 becomes BGx = 10, HDx = 50, and BGy = 20,
            // HDy = 80 becomes BGy = 80, HDy = 20. Equal values stay as they are.
            int bGx = BGx;
            int bGy = BGy;
            int hDx = HDx;
            int hDy = HDy;
            if (HDx < BGx)
            {
                BGx = hDx;
                HDx = bGx;
            }
            if (BGy < HDy)
            {
                BGy = hDy;
                HDy = bGy;
            }
        }
        /// <summary>
        /// Closes Panel10, redraws through regenere and clears the status text.
        /// </summary>
        private void Button242_Click(object sender, EventArgs e)
        {
            Panel10.Visible = false;
            regenere();
            StatusBarPanel1.Text = "";
        }
        private void Button91_Click(object sender, EventArgs e)
        {
        }
        private void Button92_Click(object sender, EventArgs e)
        {
        }
        /// <summary>
        /// Mode 5 makes modifligne write LigneEnCours, PlumeEnCours and EpEnCours into the records
        /// handled afterwards. Button95_Click sets mode 6, which modifligne treats the same way.
        /// </summary>
        private void Button94_Click(object sender, EventArgs e)
        {
            TypGlobe = 5;
            TypSaisie = "RECELA";
            Question();
            StatusBarPanel1.Text = " APPLIQUER couleur et type ligne en cours ... ";
        }
        private void Button95_Click(object sender, EventArgs e)
        {
            TypGlobe = 6;
            TypSaisie = "RECELA";
            Question();
            StatusBarPanel1.Text = " APPLIQUER couleur et type ligne en cours ... ";
        }
        private void Button96_Click(object sender, EventArgs e)
        {
        }
        private void Button97_Click(object sender, EventArgs e)
        {
        }
        private void Button98_Click(object sender, EventArgs e)
        {
            // This handler and the four that follow set modes 9, 240, 10, 241 and 11 for the erase
            // variants named in their status messages. Only the mode number and the message differ
            // between them.
            TypGlobe = 9;
            TypSaisie = "RECELA";
            Question();
            StatusBarPanel1.Text = " OUVRIR FENETRE pour EFFACER des POINTS et LIGNES ENTIERES ... ";
        }
        private void Button240_Click(object sender, EventArgs e)
        {
            TypGlobe = 240;
            TypSaisie = "RECELA";
            Question();
            StatusBarPanel1.Text = " FENETRE pour EFFACER des LIGNES ENTIERES couleur en cours ... ";
        }
        private void Button99_Click(object sender, EventArgs e)
        {
            TypGlobe = 10;
            TypSaisie = "RECELA";
            Question();
            StatusBarPanel1.Text = " OUVRIR FENETRE pour EFFACER des POINTS et LIGNES (par extrémités) ... ";
        }
        private void Button241_Click(object sender, EventArgs e)
        {
            TypGlobe = 241;
            TypSaisie = "RECELA";
            Question();
            StatusBarPanel1.Text = " FENETRE pour EFFACER des LIGNES couleur en cours (par extrémités) ... ";
        }
        private void Button100_Click(object sender, EventArgs e)
        {
            TypGlobe = 11;
            TypSaisie = "RECELA";
            Question();
            StatusBarPanel1.Text = " OUVRIR FENETRE pour EFFACER des POINTS ... ";
        }
        /// <summary>
        /// Modes 12, 13 and 14 select the move variants, with Deplacopie = 0 marking a move.
        /// MenuItem7_Click reuses mode 13 with Deplacopie = 1 for a block copy.
        /// </summary>
        private void Button101_Click(object sender, EventArgs e)
        {
            Panel10.Visible = false;
            TypGlobe = 12;
            Deplacopie = 0;
            TypSaisie = "RECELA";
            Question();
            StatusBarPanel1.Text = " OUVRIR FENETRE pour DEPLACER des POINTS ... ";
        }
        private void Button102_Click(object sender, EventArgs e)
        {
            Panel10.Visible = false;
            TypGlobe = 13;
            Deplacopie = 0;
            TypSaisie = "RECELA";
            Question();
            StatusBarPanel1.Text = " OUVRIR FENETRE pour DEPLACER des POINTS et LIGNES ... ";
        }
        private void Button103_Click(object sender, EventArgs e)
        {
            Panel10.Visible = false;
            TypGlobe = 14;
            Deplacopie = 0;
            TypSaisie = "RECELA";
            Question();
            StatusBarPanel1.Text = " OUVRIR FENETRE pour DEPLACER POINTS et EXTREMITES de LIGNES ... ";
        }

        // efface doublons
        private void Button505_Click(object sender, EventArgs e)
        {
            // AnnuReta runs before bt505SR. The message then reports the two counters bt505SR
            // fills: q for removed points and qq for removed lines.
            AnnuReta();
            bt505SR();
            Interaction.MsgBox(Conversions.ToString(q) + " points et " + Conversions.ToString(qq) + " lignes supprimées ! ", MsgBoxStyle.OkOnly, null);
            Panel10.Visible = false;
        }
        /// <summary>
        /// Removes duplicate records from epu in two passes: points (column 7 = 0) first, then
        /// lines (column 7 = 1 or 2). Coordinates are compared after Math.Round to 3 decimals. So
        /// 1.0004 and 0.9996 both become 1 and match, while 1.0004 and 1.0006 become 1 and 1.001
        /// and do not, though they are closer together. After each removal the scan restarts from
        /// row 1, which keeps the captured bounds valid but can take time cubic in the row count.
        /// </summary>
        private void bt505SR()
        {
            // q and qq count removals as doubles and restart from 0 on every call.
            q = 0.0;
            qq = 0.0;
            bool supprime = true;
            while (supprime)
            {
                supprime = false;
                j = 1;
                int num = epu1;
                while (!supprime && j <= num)
                {
                    // Only point rows are compared in this pass, each only with later rows, so
                    // every pair is tested once per scan.
                    if (epu[j, 7] == 0.0)
                    {
                        jj = checked(j + 1);
                        int num4 = epu1;
                        while (jj <= num4)
                        {
                            if (epu[jj, 7] == 0.0 && !(Math.Round(epu[jj, 1], 3) != Math.Round(epu[j, 1], 3) | Math.Round(epu[jj, 2], 3) != Math.Round(epu[j, 2], 3) | Math.Round(epu[jj, 3], 3) != Math.Round(epu[j, 3], 3)))
                            {
                                // The earlier row j is removed by shifting rows j+1 to epu1 up one
                                // place, and the later duplicate survives one row higher. Only
                                // columns 1 to 3 are compared, so the later point is kept whatever
                                // its other columns held.
                                Nepu = j;
                                ii = Nepu;
                                int num7 = checked(epu1 - 1);
                                while (ii <= num7)
                                {
                                    jjj = 1;
                                    while (jjj <= 13)
                                    {
                                        epu[ii, jjj] = epu[checked(ii + 1), jjj];
                                        checked
                                        {
                                            jjj++;
                                        }
                                    }
                                    checked
                                    {
                                        ii++;
                                    }
                                }
                                q += 1.0;
                                epu1 = checked(epu1 - 1);
                                supprime = true;
                                // Leaving the inner loop with supprime set also ends the row loop.
                                // The outer while then starts a fresh scan from row 1 with the
                                // reduced epu1.
                                break;
                            }
                            checked
                            {
                                jj++;
                            }
                        }
                    }
                    if (!supprime)
                    {
                        checked
                        {
                            j++;
                        }
                    }
                }
            }
            supprime = true;
            while (supprime)
            {
                supprime = false;
                j = 1;
                int num12 = epu1;
                while (!supprime && j <= num12)
                {
                    // Type 1 and type 2 lines are compared with each other as well as with their
                    // own type.
                    if (epu[j, 7] == 1.0 | epu[j, 7] == 2.0)
                    {
                        jj = checked(j + 1);
                        int num4 = epu1;
                        while (jj <= num4)
                        {
                            if (epu[jj, 7] == 1.0 | epu[jj, 7] == 2.0)
                            {
                                // Two lines match when their end points agree in the same order or
                                // in swapped order, so (0,0,0)-(1,0,0) and (1,0,0)-(0,0,0) count
                                // as one line. Columns 7 and up play no part, so lines that differ
                                // only in type or pen also match.
                                if (!(Math.Round(epu[jj, 1], 3) != Math.Round(epu[j, 1], 3) | Math.Round(epu[jj, 2], 3) != Math.Round(epu[j, 2], 3) | Math.Round(epu[jj, 3], 3) != Math.Round(epu[j, 3], 3) | Math.Round(epu[jj, 4], 3) != Math.Round(epu[j, 4], 3) | Math.Round(epu[jj, 5], 3) != Math.Round(epu[j, 5], 3) | Math.Round(epu[jj, 6], 3) != Math.Round(epu[j, 6], 3)) || !(Math.Round(epu[jj, 1], 3) != Math.Round(epu[j, 4], 3) | Math.Round(epu[jj, 2], 3) != Math.Round(epu[j, 5], 3) | Math.Round(epu[jj, 3], 3) != Math.Round(epu[j, 6], 3) | Math.Round(epu[jj, 4], 3) != Math.Round(epu[j, 1], 3) | Math.Round(epu[jj, 5], 3) != Math.Round(epu[j, 2], 3) | Math.Round(epu[jj, 6], 3) != Math.Round(epu[j, 3], 3)))
                                {
                                    Nepu = j;
                                    // This shift copies each row ii onto ii - 1 starting from j +
                                    // 1. It has the same effect as the point pass: row j drops out
                                    // and the later rows close the gap.
                                    ii = checked(Nepu + 1);
                                    int num7 = epu1;
                                    while (ii <= num7)
                                    {
                                        jjj = 1;
                                        while (jjj <= 13)
                                        {
                                            epu[checked(ii - 1), jjj] = epu[ii, jjj];
                                            checked
                                            {
                                                jjj++;
                                            }
                                        }
                                        checked
                                        {
                                            ii++;
                                        }
                                    }
                                    qq += 1.0;
                                    epu1 = checked(epu1 - 1);
                                    supprime = true;
                                    break;
                                }
                            }
                            checked
                            {
                                jj++;
                            }
                        }
                    }
                    if (!supprime)
                    {
                        checked
                        {
                            j++;
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Starts a block copy. It saves the current epu1, axy1 and Pex1 in Epu1ori, epu1sos,
        /// Axy1ori, Pex1ori and Pex1sos, and resets both copy counters to 0. It also clears the
        /// three mirror check boxes and flags and sets FaitDeplx, FaitDeply and FaitDeplz to -1.
        /// Mode 13 with Deplacopie = 1 is what tells this apart from the plain move started by
        /// Button102_Click.
        /// </summary>
        private void MenuItem7_Click(object sender, EventArgs e)
        {
            Panel10.Visible = false;
            TypGlobe = 13;
            Deplacopie = 1;
            Epu1ori = epu1;
            epu1sos = epu1;
            Axy1ori = axy1;
            Epucop = 0;
            Pex1ori = Pex1;
            Pex1sos = Pex1;
            Pex1cop = 0;
            Question();
            TypSaisie = "RECELA";
            StatusBarPanel1.Text = " OUVRIR FENETRE pour SAISIR BLOC à COPIER ... ";
            CheckBox53.Checked = false;
            CheckBox54.Checked = false;
            CheckBox55.Checked = false;
            MirX = 0;
            MirY = 0;
            MirZ = 0;
            FaitDeplx = -1.0;
            FaitDeply = -1.0;
            FaitDeplz = -1.0;
            GroupBox110.Visible = true;
            // Shows the block-copy help bitmap through Aide.
            AideDO = "Aide_copiebloc1.bmp";
            Aide();
        }
        /// <summary>
        /// Appends a copy of row i as the new last row, then offsets it by DeplXYZ along the axis
        /// named in SensDupli. Only line rows (column 7 = 1 or 2) also have their end point
        /// shifted; other rows change only in columns 1 to 3. Example: SensDupli = "Y" and DeplXYZ
        /// = 5 turn a line (0,2,0)-(3,2,0) into (0,7,0)-(3,7,0). The comparison is case-sensitive,
        /// and any other SensDupli value leaves an exact duplicate.
        /// </summary>
        private void DupliquePLAN()
        {
            epu1 = (int)Math.Round(Convert.ToDouble(decimal.Add((decimal)epu1, new decimal(1))));
            j = 1;
            while (true)
            {
                double num;
                checked
                {
                    num = (double)j;
                }
                double num2 = 13.0;
                if (num > num2)
                {
                    break;
                }
                epu[epu1, j] = epu[i, j];
                checked
                {
                    j++;
                }
            }
            if (Operators.CompareString(SensDupli, "X", false) == 0)
            {
                epu[epu1, 1] = epu[epu1, 1] + DeplXYZ;
                if (epu[epu1, 7] == 1.0 | epu[epu1, 7] == 2.0)
                {
                    epu[epu1, 4] = epu[epu1, 4] + DeplXYZ;
                }
            }
            if (Operators.CompareString(SensDupli, "Y", false) == 0)
            {
                epu[epu1, 2] = epu[epu1, 2] + DeplXYZ;
                if (epu[epu1, 7] == 1.0 | epu[epu1, 7] == 2.0)
                {
                    epu[epu1, 5] = epu[epu1, 5] + DeplXYZ;
                }
            }
            if (Operators.CompareString(SensDupli, "Z", false) == 0)
            {
                epu[epu1, 3] = epu[epu1, 3] + DeplXYZ;
                if (epu[epu1, 7] == 1.0 | epu[epu1, 7] == 2.0)
                {
                    epu[epu1, 6] = epu[epu1, 6] + DeplXYZ;
                }
            }
        }
        /// <summary>
        /// Cycles Btn22 through three states on each click, setting LigneEnCours and EpEnCours and
        /// loading the matching button image. Going 0 to 1 gives (2, 1), 1 to 2 gives (1, 2), and 2
        /// to 0 gives (1, 1). Any other Btn22 value leaves everything unchanged.
        /// </summary>
        private void Button22_Click(object sender, EventArgs e)
        {
            if (Btn22 == 0)
            {
                Btn22 = 1;
                LigneEnCours = 2;
                EpEnCours = 1;
                // The image path is built under Module1.dossinstal with backslashes turned into
                // forward slashes. Image.FromFile throws if the file cannot be loaded, and by then
                // the state has already changed.
                Button22.Image = Image.FromFile((Module1.dossinstal + "\\aide\\Bt22b.bmp").Replace("\\", "/"));
                return;
            }
            if (Btn22 == 1)
            {
                Btn22 = 2;
                LigneEnCours = 1;
                EpEnCours = 2;
                Button22.Image = Image.FromFile((Module1.dossinstal + "\\aide\\Bt22c.bmp").Replace("\\", "/"));
                return;
            }
            if (Btn22 == 2)
            {
                Btn22 = 0;
                LigneEnCours = 1;
                EpEnCours = 1;
                Button22.Image = Image.FromFile((Module1.dossinstal + "\\aide\\Bt22a.bmp").Replace("\\", "/"));
                return;
            }
        }
        private void NumericUpDown7_ValueChanged(object sender, EventArgs e)
        {
            // Only stores the value. The spin boxes take the new precision when decimales runs.
            Ndecimale = Convert.ToInt32(NumericUpDown7.Value);
        }
        /// <summary>
        /// Applies Ndecimale as the number of shown decimals to six input spin boxes and marks the
        /// drawing as modified through IlyaDesModifs = 1.
        /// </summary>
        private void decimales()
        {
            IlyaDesModifs = 1;
            NumericUpDown1.DecimalPlaces = Ndecimale;
            NumericUpDown3.DecimalPlaces = Ndecimale;
            NumericUpDown4.DecimalPlaces = Ndecimale;
            NumericUpDown5.DecimalPlaces = Ndecimale;
            NumericUpDown6.DecimalPlaces = Ndecimale;
            NumericUpDown18.DecimalPlaces = Ndecimale;
        }
        private void NumericUpDown9_ValueChanged(object sender, EventArgs e)
        {
            Loupe = (double)NumericUpDown9.Value;
        }
        private void ComboBox1_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Conversions.ToInteger throws when the combo text is not numeric.
            CsizeEnCours = Conversions.ToInteger(ComboBox1.Text);
        }
        /// <summary>
        /// Does nothing while ItisBardCou is 1 or 2. Otherwise it toggles the palette Panel8. On
        /// opening, it saves PlumeEnCours in PlumeSOS so the ItisBardCou branches of ChercheCoul
        /// can restore it after a pick.
        /// </summary>
        private void PictureBox4_Click(object sender, EventArgs e)
        {
            if (ItisBardCou == 1 | ItisBardCou == 2)
            {
                return;
            }
            Panel10.Visible = false;
            if (PanelCoul == 0)
            {
                Panel8.Visible = true;
                PanelCoul = 1;
                Button109.Visible = true;
                Button109.Enabled = true;
                PlumeSOS = PlumeEnCours;
                return;
            }
            Panel8.Visible = false;
            PanelCoul = 0;
        }
        /// <summary>
        /// Looks up the RGB triple of pen PlumeEnCours in rgbstand, shows it in PictureBox36 and
        /// Labels 20 to 23, and closes the palette. It then routes the pick. With GenCou = 1 it
        /// paints PictureBox4 and calls Bt129SR. With ItisBardCou not 1 or 2 it only paints
        /// PictureBox4. Otherwise it serves the ItisBardCou request and restores PlumeEnCours from
        /// PlumeSOS, so the picked pen does not stay current.
        /// </summary>
        private void ChercheCoul()
        {
            // Components are rounded to int, and Color.FromArgb throws if any lies outside 0 to
            // 255. The string round trip through Conversion.Val below returns the same integer.
            RR = Convert.ToInt32(Math.Round(rgbstand[PlumeEnCours, 1]));
            VV = Convert.ToInt32(Math.Round(rgbstand[PlumeEnCours, 2]));
            BB = Convert.ToInt32(Math.Round(rgbstand[PlumeEnCours, 3]));
            PictureBox36.BackColor = Color.FromArgb(checked((int)Math.Round(Conversion.Val(Conversions.ToString(RR)))), checked((int)Math.Round(Conversion.Val(Conversions.ToString(VV)))), checked((int)Math.Round(Conversion.Val(Conversions.ToString(BB)))));
            Label20.Text = "N° " + Conversions.ToString(PlumeEnCours);
            Label21.Text = "  R " + Conversions.ToString(RR);
            Label22.Text = "  V " + Conversions.ToString(VV);
            Label23.Text = "  B " + Conversions.ToString(BB);
            Panel8.Visible = false;
            PanelCoul = 0;
            // GenCou is cleared here so the next pick takes one of the other paths.
            if (GenCou == 1)
            {
                PictureBox4.BackColor = Color.FromArgb(checked((int)Math.Round(Conversion.Val(Conversions.ToString(RR)))), checked((int)Math.Round(Conversion.Val(Conversions.ToString(VV)))), checked((int)Math.Round(Conversion.Val(Conversions.ToString(BB)))));
                Button109.Visible = true;
                Panel8.Visible = false;
                GenCou = 0;
                Bt129SR();
                return;
            }
            if (!(ItisBardCou == 1 | ItisBardCou == 2))
            {
                PictureBox4.BackColor = Color.FromArgb(checked((int)Math.Round(Conversion.Val(Conversions.ToString(RR)))), checked((int)Math.Round(Conversion.Val(Conversions.ToString(VV)))), checked((int)Math.Round(Conversion.Val(Conversions.ToString(BB)))));
                return;
            }
            // NoPB selects which swatch receives the colour. Values 61 to 66 are painted and then
            // fall through to the shared ending that shows Panel28. Value 69 also stores the pen
            // in CoulInt and shows Panel25 instead. Any other NoPB paints nothing but still
            // restores the pen and ends the request.
            if (ItisBardCou == 2)
            {
                if (NoPB == 61)
                {
                    PictureBox61.BackColor = Color.FromArgb(checked((int)Math.Round(Conversion.Val(Conversions.ToString(RR)))), checked((int)Math.Round(Conversion.Val(Conversions.ToString(VV)))), checked((int)Math.Round(Conversion.Val(Conversions.ToString(BB)))));
                }
                if (NoPB == 62)
                {
                    PictureBox62.BackColor = Color.FromArgb(checked((int)Math.Round(Conversion.Val(Conversions.ToString(RR)))), checked((int)Math.Round(Conversion.Val(Conversions.ToString(VV)))), checked((int)Math.Round(Conversion.Val(Conversions.ToString(BB)))));
                }
                if (NoPB == 63)
                {
                    PictureBox63.BackColor = Color.FromArgb(checked((int)Math.Round(Conversion.Val(Conversions.ToString(RR)))), checked((int)Math.Round(Conversion.Val(Conversions.ToString(VV)))), checked((int)Math.Round(Conversion.Val(Conversions.ToString(BB)))));
                }
                if (NoPB == 64)
                {
                    PictureBox64.BackColor = Color.FromArgb(checked((int)Math.Round(Conversion.Val(Conversions.ToString(RR)))), checked((int)Math.Round(Conversion.Val(Conversions.ToString(VV)))), checked((int)Math.Round(Conversion.Val(Conversions.ToString(BB)))));
                }
                if (NoPB == 65)
                {
                    PictureBox65.BackColor = Color.FromArgb(checked((int)Math.Round(Conversion.Val(Conversions.ToString(RR)))), checked((int)Math.Round(Conversion.Val(Conversions.ToString(VV)))), checked((int)Math.Round(Conversion.Val(Conversions.ToString(BB)))));
                }
                if (NoPB == 66)
                {
                    PictureBox66.BackColor = Color.FromArgb(checked((int)Math.Round(Conversion.Val(Conversions.ToString(RR)))), checked((int)Math.Round(Conversion.Val(Conversions.ToString(VV)))), checked((int)Math.Round(Conversion.Val(Conversions.ToString(BB)))));
                }
                if (NoPB == 69)
                {
                    PictureBox69.BackColor = Color.FromArgb(checked((int)Math.Round(Conversion.Val(Conversions.ToString(RR)))), checked((int)Math.Round(Conversion.Val(Conversions.ToString(VV)))), checked((int)Math.Round(Conversion.Val(Conversions.ToString(BB)))));
                    CoulInt = PlumeEnCours;
                    PlumeEnCours = PlumeSOS;
                    Panel8.Visible = false;
                    Panel25.Visible = true;
                    ItisBardCou = 0;
                    return;
                }
                Button109.Enabled = true;
                PlumeEnCours = PlumeSOS;
                Panel8.Visible = false;
                Panel28.Visible = true;
                ItisBardCou = 0;
                return;
            }
            else
            {
                // The picked pen goes to PlumeBard, with pen 0 replaced by 7.
                if (ItisBardCou == 1)
                {
                    PlumeBard = PlumeEnCours;
                    PlumeEnCours = PlumeSOS;
                    Panel25.Visible = true;
                    if (PlumeBard == 0)
                    {
                        PlumeBard = 7;
                    }
                    ItisBardCou = 0;
                    // With DunCoup = 1 the pen is applied at once to every Tol row whose column 1
                    // equals NOcalepi. When CacheTole is 1, rows whose column 9 is 0 are skipped.
                    // This loop reuses the form field i as its counter, and regenere redraws
                    // afterwards.
                    if (DunCoup == 1)
                    {
                        i = 1;
                        int num = TOL1;
                        while (true)
                        {
                            int num2 = i;
                            int num3 = num;
                            if (num2 > num3)
                            {
                                break;
                            }
                            if (Tol[i, 1] == (double)NOcalepi && (CacheTole != 1.0 || Tol[i, 9] != 0.0))
                            {
                                Tol[i, 6] = (double)PlumeBard;
                            }
                            checked
                            {
                                i++;
                            }
                        }
                        regenere();
                        return;
                    }
                }
            }
        }
        private void Button109_Click(object sender, EventArgs e)
        {
            // Enters pick mode by closing Panels 2, 3 and 8, calling selectionligne and setting
            // TypModif to "PIPET". The next click then supplies the colour, as the status text
            // asks.
            Panel3.Visible = false;
            Panel2.Visible = false;
            selectionligne();
            Panel8.Visible = false;
            PanelCoul = 0;
            TypModif = "PIPET";
            StatusBarPanel1.Text = " Cliquer sur 1 LIGNE ou 1 COTE pour en PRENDRE la COULEUR ... ";
        }
        private void PictureBox15_Click(object sender, EventArgs e)
        {
            // Each swatch handler fixes one pen number, which indexes rgbstand in ChercheCoul. The
            // numbers reach 254, so that table's first dimension must exceed 254.
            PlumeEnCours = 81;
            ChercheCoul();
        }
        private void PictureBox17_Click(object sender, EventArgs e)
        {
            PlumeEnCours = 41;
            ChercheCoul();
        }
        private void PictureBox18_Click(object sender, EventArgs e)
        {
            PlumeEnCours = 76;
            ChercheCoul();
        }
        private void PictureBox20_Click(object sender, EventArgs e)
        {
            PlumeEnCours = 40;
            ChercheCoul();
        }
        private void PictureBox21_Click(object sender, EventArgs e)
        {
            PlumeEnCours = 51;
            ChercheCoul();
        }
        private void PictureBox22_Click(object sender, EventArgs e)
        {
            PlumeEnCours = 14;
            ChercheCoul();
        }
        private void PictureBox23_Click(object sender, EventArgs e)
        {
            PlumeEnCours = 134;
            ChercheCoul();
        }
        private void PictureBox24_Click(object sender, EventArgs e)
        {
            PlumeEnCours = 131;
            ChercheCoul();
        }
        private void PictureBox25_Click(object sender, EventArgs e)
        {
            PlumeEnCours = 57;
            ChercheCoul();
        }
        private void PictureBox26_Click(object sender, EventArgs e)
        {
            PlumeEnCours = 133;
            ChercheCoul();
        }
        private void PictureBox2_Click(object sender, EventArgs e)
        {
            PlumeEnCours = 7;
            ChercheCoul();
        }
        private void PictureBox3_Click(object sender, EventArgs e)
        {
            PlumeEnCours = 254;
            ChercheCoul();
        }
        private void PictureBox5_Click(object sender, EventArgs e)
        {
            PlumeEnCours = 9;
            ChercheCoul();
        }
        private void PictureBox6_Click(object sender, EventArgs e)
        {
            PlumeEnCours = 253;
            ChercheCoul();
        }
        private void PictureBox7_Click(object sender, EventArgs e)
        {
            PlumeEnCours = 252;
            ChercheCoul();
        }
        private void PictureBox8_Click(object sender, EventArgs e)
        {
            PlumeEnCours = 251;
            ChercheCoul();
        }
        private void PictureBox27_Click(object sender, EventArgs e)
        {
            PlumeEnCours = 250;
            ChercheCoul();
        }
        private void PictureBox9_Click(object sender, EventArgs e)
        {
            PlumeEnCours = 1;
            ChercheCoul();
        }
        private void PictureBox10_Click(object sender, EventArgs e)
        {
            PlumeEnCours = 2;
            ChercheCoul();
        }
        private void PictureBox11_Click(object sender, EventArgs e)
        {
            PlumeEnCours = 3;
            ChercheCoul();
        }
        private void PictureBox12_Click(object sender, EventArgs e)
        {
            PlumeEnCours = 4;
            ChercheCoul();
        }
        private void PictureBox13_Click(object sender, EventArgs e)
        {
            PlumeEnCours = 152;
            ChercheCoul();
        }
        private void PictureBox14_Click(object sender, EventArgs e)
        {
            PlumeEnCours = 6;
            ChercheCoul();
        }
        private void PictureBox34_Click(object sender, EventArgs e)
        {
            PlumeEnCours = 214;
            ChercheCoul();
        }
        private void PictureBox30_Click(object sender, EventArgs e)
        {
            PlumeEnCours = 11;
            ChercheCoul();
        }
        private void PictureBox28_Click(object sender, EventArgs e)
        {
            PlumeEnCours = 12;
            ChercheCoul();
        }
        private void PictureBox29_Click(object sender, EventArgs e)
        {
            PlumeEnCours = 74;
            ChercheCoul();
        }
        private void PictureBox31_Click(object sender, EventArgs e)
        {
            PlumeEnCours = 30;
            ChercheCoul();
        }
        private void PictureBox32_Click(object sender, EventArgs e)
        {
            PlumeEnCours = 32;
            ChercheCoul();
        }
        private void PictureBox33_Click(object sender, EventArgs e)
        {
            PlumeEnCours = 34;
            ChercheCoul();
        }
        private void PictureBox35_Click(object sender, EventArgs e)
        {
            PlumeEnCours = 17;
            ChercheCoul();
        }
        private void Button49_Click(object sender, EventArgs e)
        {
            // EffaceBoutons runs first and hides both sub-button groups, so at most one group is
            // visible after a click.
            EffaceBoutons();
            if (Btn49 == 0)
            {
                Btn49 = 1;
                Button50.Visible = true;
                Button51.Visible = true;
                Button52.Visible = true;
                Button53.Visible = true;
                Button54.Visible = true;
                Button55.Visible = true;
                Button56.Visible = true;
                Button57.Visible = true;
                Button58.Visible = true;
                return;
            }
            Btn49 = 0;
            Button50.Visible = false;
            Button51.Visible = false;
            Button52.Visible = false;
            Button53.Visible = false;
            Button54.Visible = false;
            Button55.Visible = false;
            Button56.Visible = false;
            Button57.Visible = false;
            Button58.Visible = false;
        }
        private void Button85_Click(object sender, EventArgs e)
        {
            EffaceBoutons();
            if (Btn85 == 0)
            {
                Btn85 = 1;
                Button86.Visible = true;
                Button87.Visible = true;
                Button88.Visible = true;
                Button89.Visible = true;
                // Button90 stays hidden even when the rest of this group is shown.
                Button90.Visible = false;
                return;
            }
            Btn85 = 0;
            Button86.Visible = false;
            Button87.Visible = false;
            Button88.Visible = false;
            Button89.Visible = false;
            Button90.Visible = false;
        }
        /// <summary>
        /// Hides sub-buttons 50 to 58 and 86 to 90 and resets both state flags, Btn49 and Btn85, to
        /// 0.
        /// </summary>
        private void EffaceBoutons()
        {
            Btn49 = 0;
            Button50.Visible = false;
            Button51.Visible = false;
            Button52.Visible = false;
            Button53.Visible = false;
            Button54.Visible = false;
            Button55.Visible = false;
            Button56.Visible = false;
            Button57.Visible = false;
            Button58.Visible = false;
            Btn85 = 0;
            Button86.Visible = false;
            Button87.Visible = false;
            Button88.Visible = false;
            Button89.Visible = false;
            Button90.Visible = false;
        }
    }
}
