/*
 * Prints a multi-page cutting list of sheets or accessories, grouped by pack, profile or accessory
 * reference, tint and length, and edits the project header shown on that list. The print handler
 * reads the shared Tol table and its lookup arrays, copies matching rows into the Nt working
 * table, then moves one tint at a time into Ntt to count pieces per length. Every page is rebuilt
 * from the start. Rp counts logical lines, and only lines after the Reprendre count are drawn,
 * which resumes the listing where the previous page stopped. A header panel is loaded from Module1
 * fields, edited in text boxes chained by Enter, and written back by a button.
 */
using System;
using System.Drawing;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
    public partial class Form1 : System.Windows.Forms.Form
    {
        #region "déclarations"

        /// <summary>
        /// Number of whole-second clock changes that Wait counts before returning.
        /// </summary>
        int WaitSec;
        /// <summary>
        /// MySecond and MySecond1 hold the current and previous second values that Wait compares to
        /// detect each tick.
        /// </summary>
        int MySecond;
        int MySecond1;

        /// <summary>
        /// Number of used rows in Tol. Rows start at 1, so with 101 rows TOL1 can reach at most
        /// 100.
        /// </summary>
        int TOL1 = 0;
        int Bito1 = 0;
        int Ntoles = 0;
        /// <summary>
        /// Page number printed in the header. It is increased each time the print handler requests
        /// another page.
        /// </summary>
        int Page = 0;
        /// <summary>
        /// When 1, the listing is split into packs, and each pack only counts rows whose face
        /// number appears in its row of Lot.
        /// </summary>
        int LotBar = 0;
        int Nt1 = 0;
        int Ntt1 = 0;
        int Lgmin = 0;
        /// <summary>
        /// Number of packs in Lot, the last value LotBar11 may take.
        /// </summary>
        int LotBar1 = 0;
        /// <summary>
        /// Pack currently being printed, starting at 1 on every page.
        /// </summary>
        int LotBar11 = 0;
        /// <summary>
        /// Logical lines already printed on earlier pages. Zero means the first page, which also
        /// carries the uncoloured-item warning.
        /// </summary>
        int Reprendre = 0;
        /// <summary>
        /// Running count of logical lines on the current pass. A line is drawn only once Rp exceeds
        /// Reprendre, and Rp is set back to 0 after every page.
        /// </summary>
        int Rp = 0;

        /// <summary>
        /// Total for the current tint group: square metres for sheets, metres for accessories.
        /// </summary>
        double Stole;
        /// <summary>
        /// Part table indexed [row, column]. Column 1 is the face number, 2 the profile or
        /// accessory index, 6 the tint (0 means no tint), 8 the length, and 9 is 1 for an accessory
        /// row.
        /// </summary>
        double[,] Tol = new double[101, 13];
        /// <summary>
        /// Per-profile value, printed as the usable length and used as the width when computing
        /// sheet area.
        /// </summary>
        double[] Bitolu = new double[51];
        /// <summary>
        /// Nt holds the rows selected for the current profile or accessory. Columns are 1 index, 2
        /// width, 3 tint, 4 length and 5 a taken flag. Ntt is the same layout, limited to one tint.
        /// </summary>
        double[,] Nt = new double[10001, 6];
        double[,] Ntt = new double[10001, 6];
        /// <summary>
        /// Face numbers for each pack, up to 20 per row. A 0 entry is empty and is neither printed
        /// nor matched.
        /// </summary>
        double[,] Lot = new double[501, 21];

        /// <summary>
        /// Tint names indexed by tint code. An empty name prints the label with no value.
        /// </summary>
        string[] Bicodo = new string[51];
        /// <summary>
        /// Profile names indexed by the Tol column 2 value for sheets.
        /// </summary>
        string[] Bitodo = new string[201];

        /// <summary>
        /// Accessory names indexed by accessory reference.
        /// </summary>
        string[] Biacdo = new string[1301];


        /// <summary>
        /// Count of accessory rows skipped in the listing and reported in a closing note.
        /// </summary>
        double Ncompte;



        #endregion
        #region "événements form"


        /// <summary>
        /// Draws one page of the cutting list. The whole list is regenerated on each call, and
        /// lines already printed are skipped by comparing Rp with Reprendre. On overflow it stores
        /// Reprendre, increments Page and sets HasMorePages. TolePuisAccess chooses sheets (0) or
        /// accessories (1). When the final page is done it hides Panel29 and re-enables GroupBox42.
        /// </summary>
        private void PrintDocument2_PrintPage(System.Object sender, System.Drawing.Printing.PrintPageEventArgs e)
        {
            Pen Stylo = new Pen(Color.Black, 1);
            DateTime Maintenant;
            int Interligne;
            // Ligne is the current vertical position in page units. The X constants are column
            // positions, and the number and length columns are right-aligned at their X.
            int Ligne = 210; int XColis = 70; int XTitre = 105; int XLongueur = 460; int XLong = 365; int XNombre = 340; int XSurface = 490; int XValeur = 620; int XUnite = 630;
            Font Police8 = new Font("Lucida Console", 8); Font Police9 = new Font("Lucida Console", 9);
            Font PoliceTitre = new Font("Arial", 10, FontStyle.Bold); Font PoliceColis = new Font("Lucida Console", 10, FontStyle.Bold);
            System.Drawing.StringFormat FormatDroite = new StringFormat();
            // Right-to-left direction makes text drawn at a point end at that x, so numbers of
            // different widths line up on the right.
            FormatDroite.FormatFlags = StringFormatFlags.DirectionRightToLeft;
            // Shifts the title block and client boxes down below the software/date strip at the
            // top.
            int Decalage = 40;
            bool SautPage = false;
            bool VersAccessoires = false;

            // Watermark: move the origin, rotate 55 degrees, draw the large grey text, then undo
            // the rotation and the translation in reverse order so later drawing is not skewed.
            if (Module1.OKbase == 0)  //limité
            {
                e.Graphics.TranslateTransform(90F, 0F);
                e.Graphics.RotateTransform(55F);
                e.Graphics.DrawString("     Limité " + Module1.LIMITcalepi + " plans, " + Module1.LIMITtole + " tôles", new Font("Impact", 75, FontStyle.Bold), Brushes.LightGray, 0, 0);
                e.Graphics.RotateTransform(-55F);
                e.Graphics.TranslateTransform(-90F, 0F);
            }
            DateTime Aujourdhui = DateTime.Now;
            if (Module1.OKbase == 1)  //évaluation
            {
                e.Graphics.TranslateTransform(90F, 0F);
                e.Graphics.RotateTransform(55F);
                e.Graphics.DrawString("   Version d'évaluation ", new Font("Impact", 75, FontStyle.Bold), Brushes.Gray, 0, 0);
                e.Graphics.RotateTransform(-55F);
                e.Graphics.TranslateTransform(-90F, 0F);
            }
            // Two messages can apply in this case: an expired date (now later than OKDATE) and a
            // missing registration. If both hold, both are drawn at the same spot.
            if (Module1.OKbase == 2)  //périmé ou non-inscrit
            {
                e.Graphics.TranslateTransform(90F, 0F);
                e.Graphics.RotateTransform(55F);
                if (DateTime.Compare(Aujourdhui, Module1.OKDATE) > 0) e.Graphics.DrawString("   Version à actualiser ", new Font("Impact", 75, FontStyle.Bold), Brushes.LightGray, 0, 0);
                if (!Module1.InscriptionFaite) e.Graphics.DrawString("   Version non enregistrée ", new Font("Impact", 75, FontStyle.Bold), Brushes.LightGray, 0, 0);
                e.Graphics.RotateTransform(-55F);
                e.Graphics.TranslateTransform(-90F, 0F);
            }
            Maintenant = DateTime.Now;
            Interligne = 16;
            e.Graphics.DrawRectangle(Stylo, 20, 20 + Decalage, 750, 1090 - Decalage);
            e.Graphics.DrawRectangle(Stylo, 20, 20 + Decalage, 750, 40);

            SolidBrush Myfondbleu = new SolidBrush(Color.LightBlue);
            e.Graphics.FillRectangle(Myfondbleu, 20, 20 + Decalage, 750, 40);

            if (TolePuisAccess == 0)
            {
                e.Graphics.DrawString("                                                 Débit  TOLES", new Font("Arial", 14, FontStyle.Bold), Brushes.Black, 35, 30 + Decalage);
            }
            else
            {
                e.Graphics.DrawString("                                              Débit  ACCESSOIRES", new Font("Arial", 14, FontStyle.Bold), Brushes.Black, 35, 30 + Decalage);
            }
            // Page is not changed here. It is incremented when the previous page overflowed,
            // before this call.
            Qdo = "page " + Page;
            e.Graphics.DrawString(Qdo, new Font("Arial", 14, FontStyle.Bold), Brushes.Black, 670, 30 + Decalage);
            // Top strip of three nested boxes holding the software version and the print time.
            e.Graphics.DrawRectangle(Stylo, 20, 25, 750, 20);
            e.Graphics.DrawRectangle(Stylo, 20, 25, 200, 20);
            e.Graphics.DrawRectangle(Stylo, 20, 25, 500, 20);
            Qdo = "Logiciel ATOMCAD v." + Module1.NomVersion;
            e.Graphics.DrawString(Qdo, new Font("Arial", 8), Brushes.Black, 45, 30);
            e.Graphics.DrawString("Le " + Maintenant, new Font("Arial", 9), Brushes.Black, 545, 28);

            //encadrements 
            e.Graphics.DrawRectangle(Stylo, 20, 60 + Decalage, 375, 50);
            e.Graphics.DrawRectangle(Stylo, 20, 60 + Decalage, 750, 50);
            e.Graphics.DrawString("Client : ", new Font("Arial", 12), Brushes.Black, 25, 75 + Decalage);
            e.Graphics.DrawString(Module1.Tnom1, new Font("Arial", 12, FontStyle.Bold), Brushes.Black, 85, 75 + Decalage);
            e.Graphics.DrawString("Ville : ", new Font("Arial", 12), Brushes.Black, 400, 75 + Decalage);
            e.Graphics.DrawString(Module1.Tville1, new Font("Arial", 12, FontStyle.Bold), Brushes.Black, 445, 75 + Decalage);
            e.Graphics.DrawRectangle(Stylo, 20, 110 + Decalage, 375, 50);
            e.Graphics.DrawRectangle(Stylo, 20, 110 + Decalage, 750, 50);
            e.Graphics.DrawString("Ref. : ", new Font("Arial", 12), Brushes.Black, 25, 125 + Decalage);
            e.Graphics.DrawString(Module1.Tref[1], new Font("Arial", 12, FontStyle.Bold), Brushes.Black, 85, 125 + Decalage);
            e.Graphics.DrawString("Aff. : ", new Font("Arial", 12), Brushes.Black, 400, 125 + Decalage);
            e.Graphics.DrawString(Module1.Taff1, new Font("Arial", 12, FontStyle.Bold), Brushes.Black, 445, 125 + Decalage);
            e.Graphics.DrawString(Module1.Tdate1, new Font("Arial", 12), Brushes.Black, 600, 125 + Decalage);

            // Continuation pages start a little lower and skip the warning. The first page checks
            // for untinted rows of the printed kind and draws the warning, or an empty string if
            // there are none, then leaves two blank lines.
            if (Reprendre != 0) Ligne = 220;
            else
            {
                Qdo = "";
                if (TolePuisAccess == 0) for (i1 = 1; i1 <= TOL1; i1++)
                    {
                        if (Tol[i1, 9] == 1) continue;
                        if (Tol[i1, 6] == 0) Qdo = "ATTENTION : Il y a des tôles non colorées, elles ne sont pas comptées.";
                    }
                else for (i1 = 1; i1 <= TOL1; i1++)
                    {
                        if (Tol[i1, 9] == 0) continue;
                        if (Tol[i1, 6] == 0) Qdo = "ATTENTION : Il y a des accessoires non colorés, ils ne sont pas comptés.";
                    }
                e.Graphics.DrawString(Qdo, Police8, Brushes.Black, 30, Ligne);
                Ligne = Ligne + (Interligne * 2);
            }

            // Loops over packs. Without packs, the body runs once and stops at the LotBar check at
            // the bottom.
            LotBar11 = 1;
            while (true)
            {
                if (LotBar == 1) //il y a lotbar
                {
                    Ligne = Ligne + Interligne;
                    Qdo = "COLIS N° " + LotBar11 + " : faces ";
                    // Builds "COLIS N° n : faces a + b + ", listing each non-zero face number in
                    // that pack.
                    for (i = 1; i <= 20; i++) if (Lot[LotBar11, i] != 0) Qdo = Qdo + Lot[LotBar11, i] + " + ";
                    Rp = Rp + 1;
                    // Each logical line first increments Rp and is drawn only if Rp is past
                    // Reprendre. Line positions only advance for drawn lines, so a continuation
                    // page starts at its first unprinted line.
                    if (Reprendre < Rp)
                    {
                        e.Graphics.DrawString(Qdo, PoliceColis, Brushes.Black, XColis, Ligne);
                        Ligne = (int)Math.Round(Ligne + (Interligne * 1.5));
                    }
                }

                // In accessory mode only the first pack header is handled here. Control then
                // leaves the pack loop for the accessory section.
                if (TolePuisAccess != 0)
                {
                    VersAccessoires = true;
                    break;
                }

                // For each profile index 1..Bito1, build the table of matching sheets.
                for (i1 = 1; i1 <= Bito1; i1++)
                {
                    //******TOLES***************************************************

                    Nt1 = 0;
                    // Selects sheet rows (column 9 not 1) of this profile that have a tint and, in
                    // pack mode, a face number listed in the current pack.
                    for (i2 = 1; i2 <= TOL1; i2++)
                    {
                        if (Tol[i2, 9] == 1) continue;
                        if (Tol[i2, 2] == i1)
                        {
                            if (Tol[i2, 6] != 0)
                            {
                                if (LotBar == 1)  //s'il y a un lotbar
                                {
                                    bool DansLeColis = false;
                                    // Linear search of the pack's 20 face slots. A row whose face
                                    // is absent is skipped.
                                    for (i = 1; i <= 20; i++)
                                        if (Tol[i2, 1] == Lot[LotBar11, i]) { DansLeColis = true; break; }
                                    if (!DansLeColis) continue;
                                }
                                Nt1 = Nt1 + 1;
                                // Row is copied with its taken flag cleared.
                                Nt[Nt1, 1] = i1;
                                Nt[Nt1, 2] = Bitolu[i1];
                                Nt[Nt1, 3] = Tol[i2, 6];
                                Nt[Nt1, 4] = Tol[i2, 8];
                                Nt[Nt1, 5] = 0;
                            }
                        }
                    }

                    // The first tint group uses the tint of the first selected row. When no row
                    // was selected, the loop below finds nothing and exits at once.
                    coul = (int)Math.Round(Nt[1, 3]);
                    Ntt1 = 0;
                    // Each pass moves every untaken row of tint coul into Ntt and marks it taken
                    // in Nt. Ntt1 keeps counting from its current value, and the end of the pass
                    // resets it to 0 before switching to the next untaken tint.
                    while (true)
                    {
                        for (i2 = 1; i2 <= Nt1; i2++)
                        {
                            if (Nt[i2, 5] == 0)
                            {
                                if (Nt[i2, 3] == coul)
                                {
                                    Ntt1 = Ntt1 + 1;
                                    for (i = 1; i <= 4; i++) Ntt[Ntt1, i] = Nt[i2, i];
                                    Ntt[Ntt1, 5] = 0;
                                    Nt[i2, 5] = 1;
                                }
                            }
                        }
                        // No row of this tint remains, so the profile is finished.
                        if (Ntt1 == 0) break;         /*s'il n'y a pas d'éléments*/

                        //rep longueur teinte
                        Qdo = Bitodo[(int)Math.Round(Ntt[1, 1])] + "   -    lg. utile " + Ntt[1, 2];
                        if (Operators.CompareString(Bicodo[(int)Math.Round(Ntt[1, 3])], "", false) == 0) Qdo = Qdo + "   -   teinte : ";
                        else
                        {
                            Qdo = Qdo + "   -   teinte : " + Bicodo[(int)Math.Round(Ntt[1, 3])];
                        }
                        Rp = Rp + 1;
                        if (Reprendre < Rp)
                        {
                            e.Graphics.DrawString(Qdo, PoliceTitre, Brushes.Black, XTitre, Ligne);
                            Ligne = (int)Math.Round(Ligne + (Interligne * 1.5));
                        }
                        // The area total restarts for each tint group.
                        Stole = 0;

                        // Repeatedly takes the largest untaken length. Despite its name, Lgmin
                        // holds the maximum, so lengths print from longest to shortest.
                        while (true)
                        {
                            Lgmin = 0;
                            // Lgmin starts at 0 and only grows, so any untaken length above zero
                            // is found. It is rounded to an integer for display.
                            for (i2 = 1; i2 <= Ntt1; i2++)
                            {
                                if (Ntt[i2, 5] == 0)
                                {
                                    if (Ntt[i2, 4] > Lgmin) Lgmin = (int)Math.Round(Ntt[i2, 4]);
                                }
                            }

                            // Zero means every row of the group is taken, or only zero lengths
                            // remain.
                            if (Lgmin == 0) break;   /* s'il n'y a plus de tôles une lgueur */

                            Ntoles = 0;
                            // Counts and marks all rows of exactly this length. For example,
                            // lengths 3000, 3000 and 2500 give "2 long. 3000" and then "1 long.
                            // 2500".
                            for (i2 = 1; i2 <= Ntt1; i2++)
                            {
                                if (Ntt[i2, 4] == Lgmin)
                                {
                                    Ntoles = Ntoles + 1;
                                    // Length times width, divided by 1,000,000, gives square
                                    // metres. For example, 2 × 3000 × 1000 / 1e6 = 6 m².
                                    Stole = Stole + (Lgmin * Ntt[i2, 2] / 1000000);
                                    Ntt[i2, 5] = 1;
                                }
                            }
                            // Stops the group when no row compares equal to the rounded length.
                            if (Ntoles == 0) break;
                            Qdo = Ntoles + "  long.";
                            Rp = Rp + 1;
                            if (Reprendre < Rp)
                            {
                                e.Graphics.DrawString(Convert.ToString(Ntoles), Police9, Brushes.Black, XNombre, Ligne, FormatDroite);
                                e.Graphics.DrawString("long.", Police9, Brushes.Black, XLong, Ligne);
                                e.Graphics.DrawString(Convert.ToString(Lgmin), Police9, Brushes.Black, XLongueur, Ligne, FormatDroite);
                                Ligne = Ligne + Interligne;
                            }
                            // Past y=900 the page is full. Reprendre records how many logical
                            // lines are done, and the break chain through SautPage leaves every
                            // loop.
                            if (Ligne > 900)  /*gestion des pages*/
                            {
                                Reprendre = Rp;
                                Page = Page + 1;
                                e.HasMorePages = true;
                                SautPage = true;
                                break;
                            }
                            // Cleared after each line that fits, so HasMorePages stays true only
                            // when a break at overflow follows.
                            e.HasMorePages = false;
                        }
                        if (SautPage) break;

                        // Area line, rounded to one decimal with the "#0.0" pattern, for example
                        // 6.04 becomes "6.0".
                        if (Stole != 0)
                        {
                            Rp = Rp + 1;
                            if (Reprendre < Rp)
                            {
                                Qdo = "Surface = " + Math.Round(Stole, 1) + " m2";
                                e.Graphics.DrawString("Surface =", Police9, Brushes.Black, XSurface, Ligne);
                                Qdo = Strings.Format(Math.Round(Stole, 1), "#0.0");
                                e.Graphics.DrawString(Qdo, Police9, Brushes.Black, XValeur, Ligne, FormatDroite);
                                e.Graphics.DrawString("m2", Police9, Brushes.Black, XUnite, Ligne);
                                Ligne = (int)Math.Round(Ligne + (Interligne * 1.5));
                            }
                        }

                        // Looks for any row of this profile still untaken. Its tint becomes the
                        // next group; otherwise the profile is done.
                        bool Reste = false;
                        for (i2 = 1; i2 <= Nt1; i2++)
                        {
                            if (Nt[i2, 5] == 0)
                            {
                                coul = (int)Math.Round(Nt[i2, 3]);
                                Ntt1 = 0;
                                Reste = true;
                                break;
                            }
                        }
                        if (!Reste) break;
                    }
                    if (SautPage) break;

                    // A lower 850 threshold is checked between profiles, so the next heading does
                    // not start at the very bottom of the page.
                    if (Ligne > 850)  /*gestion de la pagination du listing*/
                    {
                        Reprendre = Rp;
                        Page = Page + 1;
                        e.HasMorePages = true;
                        SautPage = true;
                        break;
                    }
                    e.HasMorePages = false;
                }
                if (SautPage) break;

                // Moves to the next pack, or stops after pack LotBar1 or when packs are not used.
                if (LotBar != 1) break;
                if (LotBar11 >= LotBar1) break;
                LotBar11 = LotBar11 + 1;
            }

            // End of the sheet listing. Only on the last page are the progress panel hidden and
            // the controls re-enabled. Rp is reset on every page so the next call recounts from
            // zero.
            if (!VersAccessoires)
            {
                if (!SautPage)
                {
                    Panel29.Visible = false;
                    GroupBox42.Enabled = true;
                }
                Rp = 0;
            }

            // Accessory listing, with the same grouping and paging as the sheets. Rows have no
            // width, and totals are metres.
            if (TolePuisAccess == 1)   //********ACCESSOIRES***********************
            {
                // Biac1 is the number of accessory references to list.
                int NbAccessoires = (int)Math.Round(Biac1);
                for (i1 = 1; i1 <= NbAccessoires; i1++)
                {
                    //******ACCESSOIRES***************************************************

                    Nt1 = 0;
                    Ncompte = 0;
                    // Ncompte restarts for each reference, so the closing note shows the count
                    // from the last one.
                    for (i2 = 1; i2 <= TOL1; i2++)
                    {
                        if (Tol[i2, 9] == 0) continue;
                        if (Tol[i2, 70] == 1) Ncompte++;  //pour les insert en bloc
                        else
                        {
                            if (Tol[i2, 2] == i1)
                            {
                                if (Tol[i2, 6] != 0)
                                {
                                    Nt1 = Nt1 + 1;
                                    // Width column set to 0 for accessories; it is not used in the
                                    // length total.
                                    Nt[Nt1, 1] = i1;
                                    Nt[Nt1, 2] = 0;
                                    Nt[Nt1, 3] = Tol[i2, 6];
                                    Nt[Nt1, 4] = Tol[i2, 8];
                                    Nt[Nt1, 5] = 0;
                                }
                            }
                        }
                    }
                    coul = (int)Math.Round(Nt[1, 3]);
                    Ntt1 = 0;
                    while (true)
                    {
                        for (i2 = 1; i2 <= Nt1; i2++)
                        {
                            if (Nt[i2, 5] == 0)
                            {
                                if (Nt[i2, 3] == coul)
                                {
                                    Ntt1 = Ntt1 + 1;
                                    for (i = 1; i <= 4; i++) Ntt[Ntt1, i] = Nt[i2, i];
                                    Ntt[Ntt1, 5] = 0;
                                    Nt[i2, 5] = 1;
                                }
                            }
                        }
                        if (Ntt1 == 0) break;         /*s'il n'y a pas d'éléments*/

                        //rep longueur teinte
                        Qdo = "Rep. " + Ntt[1, 1] + " : " + Biacdo[(int)Math.Round(Ntt[1, 1])];
                        if (Operators.CompareString(Bicodo[(int)Math.Round(Ntt[1, 3])], "", false) == 0) Qdo = Qdo + "   -   teinte : ";
                        else
                        {
                            Qdo = Qdo + "   -   teinte : " + Bicodo[(int)Math.Round(Ntt[1, 3])];
                        }
                        Rp = Rp + 1;
                        if (Reprendre < Rp)
                        {
                            e.Graphics.DrawString(Qdo, PoliceTitre, Brushes.Black, XTitre, Ligne);
                            Ligne = (int)Math.Round(Ligne + (Interligne * 1.5));
                        }
                        Stole = 0;

                        while (true)
                        {
                            Lgmin = 0;
                            for (i2 = 1; i2 <= Ntt1; i2++)
                            {
                                if (Ntt[i2, 5] == 0)
                                {
                                    if (Ntt[i2, 4] > Lgmin) Lgmin = (int)Math.Round(Ntt[i2, 4]);
                                }
                            }

                            if (Lgmin == 0) break;   /* s'il n'y a plus une lgueur */

                            Ntoles = 0;
                            for (i2 = 1; i2 <= Ntt1; i2++)
                            {
                                if (Ntt[i2, 4] == Lgmin)
                                {
                                    Ntoles = Ntoles + 1;
                                    // Each piece adds its length in metres. For example, 3 pieces
                                    // of 2500 give 7.5 m.
                                    Stole = Stole + (Lgmin / 1000.0);
                                    Ntt[i2, 5] = 1;
                                }
                            }
                            if (Ntoles == 0) break;
                            Qdo = Ntoles + "  long.";
                            Rp = Rp + 1;
                            if (Reprendre < Rp)
                            {
                                e.Graphics.DrawString(Convert.ToString(Ntoles), Police9, Brushes.Black, XNombre, Ligne, FormatDroite);
                                e.Graphics.DrawString("long.", Police9, Brushes.Black, XLong, Ligne);
                                e.Graphics.DrawString(Convert.ToString(Lgmin), Police9, Brushes.Black, XLongueur, Ligne, FormatDroite);
                                Ligne = Ligne + Interligne;
                            }
                            // Same page overflow and resume logic as for the sheets.
                            if (Ligne > 900)  /*gestion des pages*/
                            {
                                Reprendre = Rp;
                                Page = Page + 1;
                                e.HasMorePages = true;
                                SautPage = true;
                                break;
                            }
                            e.HasMorePages = false;
                        }
                        if (SautPage) break;

                        if (Stole != 0)
                        {
                            Rp = Rp + 1;
                            if (Reprendre < Rp)
                            {
                                Qdo = "Longueur = " + Math.Round(Stole, 1) + " m";
                                e.Graphics.DrawString("Longueur =", Police9, Brushes.Black, XSurface, Ligne);
                                Qdo = Strings.Format(Math.Round(Stole, 1), "#0.0");
                                e.Graphics.DrawString(Qdo, Police9, Brushes.Black, XValeur, Ligne, FormatDroite);
                                e.Graphics.DrawString("m", Police9, Brushes.Black, XUnite, Ligne);
                                Ligne = (int)Math.Round(Ligne + (Interligne * 1.5));
                            }
                        }

                        bool Reste = false;
                        for (i2 = 1; i2 <= Nt1; i2++)
                        {
                            if (Nt[i2, 5] == 0)
                            {
                                coul = (int)Math.Round(Nt[i2, 3]);
                                Ntt1 = 0;
                                Reste = true;
                                break;
                            }
                        }
                        if (!Reste) break;
                    }
                    if (SautPage) break;

                    if (Ligne > 850)  /*gestion de la pagination du listing*/
                    {
                        Reprendre = Rp;
                        Page = Page + 1;
                        e.HasMorePages = true;
                        SautPage = true;
                        break;
                    }
                    e.HasMorePages = false;
                }

                // On the final accessory page, add the note when rows were skipped, then hide the
                // panel and re-enable controls.
                if (!SautPage)
                {
                    if (Ncompte != 0)
                    {
                        Ligne = (int)Math.Round(Ligne + (Interligne * 1.5));
                        Qdo = "NOTA : Il y a " + Ncompte + " accessoires déjà comptés dans une autre vue et donc non comptabilisés.";
                        e.Graphics.DrawString(Qdo, Police8, Brushes.Black, 30, Ligne);
                    }
                    Panel29.Visible = false;
                    GroupBox42.Enabled = true;
                }
                // Reset so the next page or the next print run counts logical lines from zero.
                Rp = 0;
            }
        }

        /// <summary>
        /// Busy-waits on the UI thread until the clock's second value has changed WaitSec times.
        /// The first change can come at any point in the current second, so with WaitSec = 3
        /// starting at 10.7 s it returns near 13.0 s, after about 2.3 s. It reuses the shared
        /// counter jj.
        /// </summary>
        private void Wait()
        {
            MySecond1 = Microsoft.VisualBasic.DateAndTime.Second(DateTime.Now);
            jj = 0;
            while (true)
            {
                MySecond = Microsoft.VisualBasic.DateAndTime.Second(DateTime.Now);
                // Counts a tick only when the second value differs from the last one seen.
                if (MySecond != MySecond1 & jj < WaitSec)
                {
                    MySecond1 = MySecond;
                    jj = jj + 1;
                    if (jj == WaitSec)
                    {
                        break;
                    }
                }
            }
        }

        /// <summary>
        /// Loads the project header fields from Module1 into the edit panel, shows it, and puts the
        /// cursor on the first field.
        /// </summary>
        private void MenuItem15_Click(System.Object sender, System.EventArgs e)
        {
            TextBox6.Text = Module1.Taff1;
            TextBox8.Text = Module1.Tdate1;
            TextBox9.Text = Module1.Tnom1;
            TextBox10.Text = Module1.Tville1;
            TextBox11.Text = Module1.Tref[1];
            TextBox20.Text = Module1.Tref[9];
            TextBox19.Text = Module1.Tref[10];

            Panel30.Visible = true;
            // Selecting the first 40 characters lets typing replace the existing value.
            TextBox6.Focus(); TextBox6.Select(0, 40);

        }

        #endregion

        #region "p1"
        /// <summary>
        /// Writes all seven edited header fields back to Module1 and hides the panel. The next
        /// printed page draws the new client, city, reference and job values.
        /// </summary>
        private void Button215_Click(System.Object sender, System.EventArgs e)
        {
            Module1.Taff1 = TextBox6.Text;
            Module1.Tdate1 = TextBox8.Text;
            Module1.Tnom1 = TextBox9.Text;
            Module1.Tville1 = TextBox10.Text;
            Module1.Tref[1] = TextBox11.Text;
            Module1.Tref[9] = TextBox20.Text;
            Module1.Tref[10] = TextBox19.Text;

            Panel30.Visible = false;
        }

         //ENTER sur les zones de texte

        private void TextBox6_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
        {
            // Character code 13 is Enter. Each Enter saves its own field at once and moves focus
            // along the chain 6 → 8 → 9 → 10 → 11 → Button215.
            int touche = Strings.Asc(e.KeyChar);
            if (touche == 13) //touche ENTER
            {
                Module1.Taff1 = TextBox6.Text;
                TextBox8.Focus(); TextBox8.Select(0, 40);
            }
        }
        private void TextBox8_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
        {
            int touche = Strings.Asc(e.KeyChar);
            if (touche == 13) //touche ENTER
            {
                Module1.Tdate1 = TextBox8.Text;
                TextBox9.Focus(); TextBox9.Select(0, 40);
            }
        }
        private void TextBox9_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
        {
            int touche = Strings.Asc(e.KeyChar);
            if (touche == 13) //touche ENTER
            {
                Module1.Tnom1 = TextBox9.Text;
                TextBox10.Focus(); TextBox10.Select(0, 40);
            }
        }
        private void TextBox10_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
        {
            int touche = Strings.Asc(e.KeyChar);
            if (touche == 13) //touche ENTER
            {
                Module1.Tville1 = TextBox10.Text;
                TextBox11.Focus(); TextBox11.Select(0, 40);
            }
        }


        /// <summary>
        /// Last field of the main chain: saves the reference and moves focus to the validate
        /// button, so pressing Enter again can confirm.
        /// </summary>
        private void TextBox11_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
        {
            int touche = Strings.Asc(e.KeyChar);
            if (touche == 13) //touche ENTER
            {
                Module1.Tref[1] = TextBox11.Text;
                Button215.Focus();
            }
        }

        /// <summary>
        /// TextBox20 and TextBox19 form a separate two-field chain that also ends on the validate
        /// button.
        /// </summary>
        private void TextBox20_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
        {
            int touche = Strings.Asc(e.KeyChar);
            if (touche == 13) //touche ENTER
            {
                Module1.Tref[9] = TextBox20.Text;
                TextBox19.Focus(); TextBox19.Select(0, 40);
            }
        }
        private void TextBox19_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
        {
            int touche = Strings.Asc(e.KeyChar);
            if (touche == 13) //touche ENTER
            {
                Module1.Tref[10] = TextBox19.Text;
                Button215.Focus();
            }
        }



       
        #endregion
    }
}
