/*
 * Prints one page of a bar cut list grouped by profile, and appends a measured bar to a list. The
 * print handler draws a licence watermark, a header with client and job fields, and notes about
 * slices and filters. It then walks the PexT rows, merging rows with the same profile name into
 * one chapter with per-row and chapter weight and paint area. Pagination lives in fields: Rp
 * counts drawable items on the current pass, Reprendre holds how many were drawn on earlier pages,
 * and Page numbers the page. Each call rebuilds Ut, the totals and Qta from the first row, drawing
 * only the items past Reprendre. RecupPexList copies the bar at Npex into the next PexList row,
 * rebased to start at the origin.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
    public partial class Form1 : System.Windows.Forms.Form
    {

        /// <summary>
        /// PrintDocument page handler that reads and writes many form fields (Rp, Reprendre, Page,
        /// Ut, Qta, totals). Reprendre and Page are read but not set before use here, so they must
        /// hold their starting values before the first page. The print engine calls it again for as
        /// long as it leaves HasMorePages true.
        /// </summary>
        private void PrintDocument3_PrintPage(object sender, System.Drawing.Printing.PrintPageEventArgs e)
        {
            Pen stylo, stylo2;
            int ligne = 0;
            Font arialX, arial10ns, arial8, arial9, arial10, arial14;

            // The watermark depends on Module1.OKbase: 0 draws the limited-version text with
            // LIMITbarre, 1 the evaluation text, and 2 up to two notices; any other value draws
            // none.
            if (Module1.OKbase == 0)
            {
                // Shift then rotate 55 degrees so the large text runs diagonally across the page.
                // The two inverse calls undo them in reverse order so the rest is drawn in
                // unrotated page coordinates; undoing the translate before the rotate would leave
                // an offset.
                e.Graphics.TranslateTransform(90, 0);
                e.Graphics.RotateTransform(55);
                e.Graphics.DrawString("   Version limitée " + Conversions.ToString(Module1.LIMITbarre) + " barres", new Font("Impact", 75, FontStyle.Bold), Brushes.LightGray, 0, 0);
                e.Graphics.RotateTransform(-55);
                e.Graphics.TranslateTransform(-90, 0);
            }

            var Today = System.DateTime.Now;
            if (Module1.OKbase == 1)
            {
                e.Graphics.TranslateTransform(90, 0);
                e.Graphics.RotateTransform(55);
                e.Graphics.DrawString("   Version d'évaluation ", new Font("Impact", 75, FontStyle.Bold), Brushes.Gray, 0, 0);
                e.Graphics.RotateTransform(-55);
                e.Graphics.TranslateTransform(-90, 0);
            }
            if (Module1.OKbase == 2)
            {
                e.Graphics.TranslateTransform(90, 0);
                e.Graphics.RotateTransform(55);
                // Both notices in this branch start at the same origin, so an expired and
                // unregistered copy gets the two texts on top of each other.
                if (System.DateTime.Compare(Today, Module1.OKDATE) > 0)
                    e.Graphics.DrawString("   Version à actualiser ", new Font("Impact", 75, FontStyle.Bold), Brushes.LightGray, 0, 0);
                if (!Module1.InscriptionFaite)
                    e.Graphics.DrawString("   Version non enregistrée ", new Font("Impact", 75, FontStyle.Bold), Brushes.LightGray, 0, 0);
                e.Graphics.RotateTransform(-55);
                e.Graphics.TranslateTransform(-90, 0);
            }

            stylo = new System.Drawing.Pen(System.Drawing.Color.Black, 1);
            stylo2 = new System.Drawing.Pen(System.Drawing.Color.Black, 2);
            var dateJour = System.DateTime.Now;

            // ecartX is the base line step, hnom the running vertical cursor starting at 210, and
            // the posX and posYY values are fixed column x positions in page units.
            int ecartX = 16;
            int hnom = 210, hVa = 0, hVaa = 0;
            int posX1 = 70, posX2 = 105, posX4 = 460, posX3 = 365, posX5 = 340, posX6 = 360, posX7 = 480, posX8 = 490;
            int posX9 = 535, posX10 = 620;



            int posYY1 = 550, posYY2 = 680, posYY3 = 690;

            // Figures use the fixed-width Lucida Console so right-aligned numbers line up in their
            // columns.
            arialX = new System.Drawing.Font("Lucida Console", 8);
            arial8 = new System.Drawing.Font("Lucida Console", 8, FontStyle.Bold);
            arial9 = new System.Drawing.Font("Lucida Console", 9);
            arial10 = new System.Drawing.Font("Arial", 10, FontStyle.Bold);
            arial14 = new System.Drawing.Font("Arial", 14);
            arial10ns = new System.Drawing.Font("Arial", 14, FontStyle.Bold);

            var format = new System.Drawing.StringFormat();
            // With DirectionRightToLeft a string drawn at a point ends at that x. Numbers are
            // therefore right-aligned on the column, and the unit text drawn at the same x without
            // the format follows them on the right.
            format.FormatFlags = System.Drawing.StringFormatFlags.DirectionRightToLeft;

            // ligne pushes the title band and every block below it down 40 units, leaving room for
            // the version and date strip at y=25.
            ligne = 40;
            e.Graphics.DrawRectangle(stylo, 20, 20 + ligne, 750, 1090 - ligne);
            // Cadre
            e.Graphics.DrawRectangle(stylo, 20, 20 + ligne, 750, 40);
            var bleuclair = new System.Drawing.SolidBrush(System.Drawing.Color.LightBlue);
            e.Graphics.FillRectangle(bleuclair, 20, 20 + ligne, 750, 40);

            // Barres total / partiel 
            Qdo = "Débit BARRES total ";
            // The title says partiel when the current drawing type has a slice active: for "3D"
            // any of its three 3D flags, for "PLAN", "LONG" and "TRANS" their single flag.
            // CompareString with false is an ordinal, case-sensitive match, so "3d" would not
            // count.
            if (Operators.CompareString(typdess, "3D", false) == 0)
            {
                if (TrancheV3D == 1 | TrancheH3D == 1 | TrancheT3D == 1)
                    Qdo = "Débit BARRES partiel ";
            }
            if (Operators.CompareString(typdess, "PLAN", false) == 0 & TrancheV == 1)
                Qdo = "Débit BARRES partiel ";
            if (Operators.CompareString(typdess, "LONG", false) == 0 & TrancheH == 1)
                Qdo = "Débit BARRES partiel ";
            if (Operators.CompareString(typdess, "TRANS", false) == 0 & TrancheT == 1)
                Qdo = "Débit BARRES partiel ";

            // jj becomes 1 if any of the seven FiltreLs rows has column 2 (weighing) or column 3
            // (painting) at 0, and "filtré" is then appended to the title.
            jj = 0;
            for (j = 1; j <= 7; j++)
            {
                if (Conversions.ToDouble(FiltreLs[j, 2]) == 0d | Conversions.ToDouble(FiltreLs[j, 3]) == 0d)
                    jj = 1;
            }
            if (jj == 1)
                Qdo = Qdo + "filtré";
            e.Graphics.DrawString(Qdo, new Font("Arial", 14, FontStyle.Bold), Brushes.Black, 35, 30 + ligne);

            // Page only changes at a page break in this method, so it must already hold the first
            // page number when printing starts.
            Qdo = "page " + Conversions.ToString(Page);

            e.Graphics.DrawString(Qdo, new Font("Arial", 14, FontStyle.Bold), Brushes.Black, 670, 30 + ligne);


            // The top strip at y=25 is split at x 220 and 520: software name and version on the
            // left, print date and time on the right.
            e.Graphics.DrawRectangle(stylo, 20, 25, 750, 20);

            e.Graphics.DrawRectangle(stylo, 20, 25, 200, 20);
            e.Graphics.DrawRectangle(stylo, 20, 25, 500, 20);
            Qdo = "Logiciel DORVIVEL v." + Module1.NomVersion;

            e.Graphics.DrawString(Qdo, new Font("Arial", 8), Brushes.Black, 45, 30);

            e.Graphics.DrawString("Le " + Conversions.ToString(dateJour), new Font("Arial", 9), Brushes.Black, 545, 28);

            // Cadrage ligne supérieure
            e.Graphics.DrawRectangle(stylo, 20, 60 + ligne, 375, 50);
            e.Graphics.DrawRectangle(stylo, 20, 60 + ligne, 750, 50);

            e.Graphics.DrawString("Client : ", new Font("Arial", 12), Brushes.Black, 25, 75 + ligne);
            e.Graphics.DrawString(Module1.Tnom1, new Font("Arial", 12, FontStyle.Bold), Brushes.Black, 85, 75 + ligne);

            e.Graphics.DrawString("Ville : ", new Font("Arial", 12), Brushes.Black, 400, 75 + ligne);
            e.Graphics.DrawString(Module1.Tville1, new Font("Arial", 12, FontStyle.Bold), Brushes.Black, 445, 75 + ligne);

            // Cadrage ligne supérieure
            e.Graphics.DrawRectangle(stylo, 20, 110 + ligne, 375, 50);
            e.Graphics.DrawRectangle(stylo, 20, 110 + ligne, 750, 50);

            e.Graphics.DrawString("Ref. : ", new Font("Arial", 12), Brushes.Black, 25, 125 + ligne);
            e.Graphics.DrawString(Module1.Tref[1], new Font("Arial", 12, FontStyle.Bold), Brushes.Black, 85, 125 + ligne);

            e.Graphics.DrawString("Aff. : ", new Font("Arial", 12), Brushes.Black, 400, 125 + ligne);
            e.Graphics.DrawString(Module1.Taff1, new Font("Arial", 12, FontStyle.Bold), Brushes.Black, 445, 125 + ligne);
            e.Graphics.DrawString(Module1.Tdate1, new Font("Arial", 12, FontStyle.Bold), Brushes.Black, 600, 125 + ligne);

            // réaffichage
            if (Reprendre != 0)
                hnom = 220;
            else
            {
                // On continuation pages (Reprendre non-zero) the notes are skipped and the list
                // starts at 220. On the first page each note advances hnom by one line, then a
                // two-line gap follows. Qdo is cleared so that an empty string at the end means no
                // slice note; for "3D" the NOTA prefix is added only when a slice flag is set.
                Qdo = "";
                if (Operators.CompareString(typdess, "3D", false) == 0)
                {
                    if (TrancheV3D == 1 | TrancheH3D == 1 | TrancheT3D == 1)
                        Qdo = "NOTA : Débit fait dans une tranche ";
                    if (TrancheV3D == 1)
                        Qdo = Qdo + " V " + Conversions.ToString(Niveaub3D) + " à V " + Conversions.ToString(Niveauh3D) + " - ";
                    if (TrancheH3D == 1)
                        Qdo = Qdo + " L " + Conversions.ToString(Longbas3D) + " à L " + Conversions.ToString(Longhaut3D) + " - ";
                    if (TrancheT3D == 1)
                        Qdo = Qdo + " T " + Conversions.ToString(Largau3D) + " à T " + Conversions.ToString(Lardroi3D);
                }
                // For the 2D types only the range is appended, without the NOTA prefix.
                if (Operators.CompareString(typdess, "PLAN", false) == 0 & TrancheV == 1)
                    Qdo = Qdo + " V " + Conversions.ToString(Niveaub) + " à V " + Conversions.ToString(Niveauh);
                if (Operators.CompareString(typdess, "LONG", false) == 0 & TrancheH == 1)
                    Qdo = Qdo + " L " + Conversions.ToString(Longbas) + " à L " + Conversions.ToString(Longhaut);
                if (Operators.CompareString(typdess, "TRANS", false) == 0 & TrancheT == 1)
                    Qdo = Qdo + " T " + Conversions.ToString(Largau) + " à T " + Conversions.ToString(Lardroi);
                if (Operators.CompareString(Qdo, "", false) != 0)
                {
                    e.Graphics.DrawString(Qdo, arial9, Brushes.Black, 30, hnom);
                    hnom = hnom + ecartX;
                }

                // nota si filtre
                for (j = 1; j <= 7; j++)
                {
                    // Column 2 at 0 marks a colour range excluded from weighing, column 3 at 0 one
                    // excluded from painting; column 1 holds the label printed in the note.
                    if (Conversions.ToDouble(FiltreLs[j, 2]) == 0d)
                    {
                        e.Graphics.DrawString("NOTA : Ne pèse  pas teinte " + FiltreLs[j, 1], arial9, Brushes.Black, 30, hnom);
                        hnom = hnom + ecartX;
                    }
                    if (Conversions.ToDouble(FiltreLs[j, 3]) == 0d)
                    {
                        e.Graphics.DrawString("NOTA : Ne peint pas teinte " + FiltreLs[j, 1], arial9, Brushes.Black, 30, hnom);
                        hnom = hnom + ecartX;
                    }
                }
                hnom = hnom + ecartX * 2;
            }




            // Ut marks PexT rows already placed in a chapter. It is cleared over 1..PexT1 with the
            // totals and Qta1 on every call, because each page replays the grouping from the first
            // row. PexT1 is rounded to an int for the bound.
            for (j = 1; j <= (int)Math.Round(PexT1); j++)
                Ut[j] = 0;
            PoidLsTot = 0;
            SurfLsTot = 0;
            Qta1 = 0;


            // Each row not yet used opens a chapter. By the time i1 is reached, every earlier row
            // is marked, either as a chapter head or as merged into an earlier chapter.
            for (i1 = 1; i1 <= (int)Math.Round(PexT1); i1++)
            {
                if (Ut[i1] == 1.0d)
                {
                }
                // Rien
                else
                {
                    // Code 1000 marks a plain bar described by its own dimensions. Any other code
                    // indexes Module1.TableauDeStruct for the name, kg/ml and paint factor.
                    CodeProfil = (int)Math.Round(PexT[i1, 1]);
                    if (CodeProfil != 1000)
                    {
                        NomProfil = Module1.TableauDeStruct[CodeProfil].nom;
                        PoidsProfil = Conversions.ToString(Module1.TableauDeStruct[CodeProfil].poid);
                        SurfProfil = Conversions.ToString(Module1.TableauDeStruct[CodeProfil].peinture);
                        HTprofil = "";
                        LGprofil = "";
                        Densprofil = "";
                        Gamprofil = Conversions.ToString(PexT[i1, 5]);
                        Qdo = NomProfil + "    " + PoidsProfil + " kg/ml";
                    }
                    else
                    {
                        NomProfil = "Barre " + Conversions.ToString(PexT[i1, 2]) + " x " + Conversions.ToString(PexT[i1, 3]);
                        // For a plain bar, kg/ml is PexT[,2] × PexT[,3] × PexT[,4] / 1000 and the
                        // paint factor is (PexT[,2] + PexT[,3]) × 2 / 1000. For example, 100 and
                        // 10 with 7.85 give 7.85 kg/ml and 0.22, named "Barre 100 x 10".
                        PoidsProfil = Conversions.ToString(PexT[i1, 2] * PexT[i1, 3] * PexT[i1, 4] / 1000d);
                        SurfProfil = Conversions.ToString((PexT[i1, 2] + PexT[i1, 3]) * 2.0d / 1000d);
                        HTprofil = Conversions.ToString(PexT[i1, 2]);
                        LGprofil = Conversions.ToString(PexT[i1, 3]);
                        Densprofil = Conversions.ToString(PexT[i1, 4]);
                        Gamprofil = Conversions.ToString(PexT[i1, 5]);
                        Qdo = NomProfil + "    Densité " + Densprofil + "   " + PoidsProfil + " kg/ml";
                    }
                    // Every drawable item bumps Rp even when it is not drawn, and only items with
                    // Rp above Reprendre are drawn. Items shown on earlier pages are skipped while
                    // their weights still enter the totals.
                    Rp = Rp + 1;
                    if (Reprendre < Rp)
                    {
                        e.Graphics.DrawString(Qdo, arial10, Brushes.Black, posX2, hnom);
                        hnom = (int)Math.Round(hnom + ecartX * 1.5);
                    }
                    // Affichage ligne texte profil

                    // Si profil utilisable Alors
                    // utilisable Pour les barres non filtrées
                    if (Conversions.ToDouble(FiltreLs[Conversions.ToInteger(Gamprofil), 2]) == 1.0d)
                    {
                        // priorité au poids 
                        Rp = Rp + 1;
                        // The enclosing test uses PexT[,5], through Gamprofil, as the FiltreLs
                        // row. Only a column 2 value of exactly 1 makes the row weighed; any other
                        // value zeroes both its weight and its surface.
                        if (Reprendre < Rp)
                        {
                            e.Graphics.DrawString(Conversions.ToString(PexT[i1, 7]), arial9, Brushes.Black, posX5, hnom, format);
                            e.Graphics.DrawString("long.", arial9, Brushes.Black, posX3, hnom);
                            e.Graphics.DrawString(Conversions.ToString(PexT[i1, 6]), arial9, Brushes.Black, posX4, hnom, format);
                        }

                        // Weight is PexT[,6] × PexT[,7] × kg/ml / 1000; for example, 2000 and 3
                        // with 5.0 kg/ml give 30.0 kg. Paint area uses the paint factor in the
                        // same product, but only when column 3 of the filter row is 1.
                        PoidLs0 = PexT[i1, 6] * PexT[i1, 7] * Conversions.ToDouble(PoidsProfil) / 1000;
                        if (Conversions.ToDouble(FiltreLs[Conversions.ToInteger(Gamprofil), 3]) == 1.0d)
                            //Surface peinture seulement si le profil est peinturé
                            SurfLs0 = PexT[i1, 6] * PexT[i1, 7] * Conversions.ToDouble(SurfProfil) / 1000;
                        else
                            SurfLs0 = 0;
                    }
                    else
                    {
                        PoidLs0 = 0;
                        SurfLs0 = 0;
                    }

                    // Affichage ligne poids et surface peinture 
                    if (Conversions.ToDouble(FiltreLs[Conversions.ToInteger(Gamprofil), 2]) == 1.0d)
                    {
                        // The weight and paint line is a separate Rp item, rounded to one decimal
                        // and right-aligned at posX9 and posX10.
                        Rp = Rp + 1;
                        if (Reprendre < Rp)
                        {
                            Qdo = Strings.Format(Math.Round(PoidLs0, 1), "#0.0");
                            e.Graphics.DrawString(Qdo, arialX, Brushes.Black, posX9, hnom, format);
                            e.Graphics.DrawString(" kg", arialX, Brushes.Black, posX9, hnom);
                            Qdo = Strings.Format(Math.Round(SurfLs0, 1), "#0.0");
                            e.Graphics.DrawString(Qdo, arialX, Brushes.Black, posX10, hnom, format);
                            e.Graphics.DrawString(" m2", arialX, Brushes.Black, posX10, hnom);
                            hnom = hnom + ecartX;
                        }
                    }

                    // PoidLs1 and SurfLs1 start the chapter subtotal from the head row, while
                    // PoidLsTot and SurfLsTot gather every chapter.
                    PoidLs1 = PoidLs0;
                    PoidLsTot = PoidLsTot + PoidLs0;
                    SurfLs1 = SurfLs0;
                    SurfLsTot = SurfLsTot + SurfLs0;

                    // Marking the head row used keeps the inner loop and later outer passes from
                    // taking it again.
                    Ut[i1] = 1.0d;


                    // Qta gets one row per bar plus a "Total chapitre" row per chapter. Qta1
                    // restarts at 0 each call, so the table is rebuilt on every page.
                    Qta1 = Qta1 + 1;
                    Qta[Qta1, 1] = " ";
                    Qta[Qta1, 2] = NomProfil;
                    Qta[Qta1, 3] = PoidsProfil;
                    Qta[Qta1, 4] = Conversions.ToString(PexT[i1, 6]);
                    Qta[Qta1, 5] = Conversions.ToString(PexT[i1, 7]);
                    Qta[Qta1, 6] = Conversions.ToString(Math.Round(PoidLs0, 2));
                    Qta[Qta1, 7] = Conversions.ToString(Math.Round(SurfLs0, 2));

                    // Merges each later unused row whose computed name equals NomProfil exactly.
                    // For plain bars the name holds only the two dimensions, so bars of equal size
                    // but different PexT[,4] share a chapter, each weighed with its own kg/ml.
                    for (i2 = 1; i2 <= (int)Math.Round(PexT1); i2++)
                    {
                        if (Ut[i2] == 1.0d)
                        { // rien
                        }
                        else
                        {
                            CodeProfil = (int)Math.Round(PexT[i2, 1]);
                            if (CodeProfil != 1000)
                            {
                                NomProfil2 = Module1.TableauDeStruct[CodeProfil].nom;
                                PoidsProfil2 = Conversions.ToString(Module1.TableauDeStruct[CodeProfil].poid);
                                SurfProfil2 = Conversions.ToString(Module1.TableauDeStruct[CodeProfil].peinture);
                                HTprofil2 = "";
                                LGprofil2 = "";
                                Densprofil2 = "";
                                Gamprofil2 = Conversions.ToString(PexT[i2, 5]);
                            }
                            else
                            {
                                NomProfil2 = "Barre " + Conversions.ToString(PexT[i2, 2]) + " x " + Conversions.ToString(PexT[i2, 3]);
                                PoidsProfil2 = Conversions.ToString(PexT[i2, 2] * PexT[i2, 3] * PexT[i2, 4] / 1000d);
                                SurfProfil2 = Conversions.ToString((PexT[i2, 2] + PexT[i2, 3]) * 2.0d / 1000d);
                                HTprofil2 = Conversions.ToString(PexT[i2, 2]);
                                LGprofil2 = Conversions.ToString(PexT[i2, 3]);
                                Densprofil2 = Conversions.ToString(PexT[i2, 4]);
                                Gamprofil2 = Conversions.ToString(PexT[i2, 5]);
                            }
                            // Rows whose name differs stay unmarked and open or join a later
                            // chapter.
                            if (Operators.CompareString(NomProfil2, NomProfil, false) == 0)
                            {
                                // le même profil on regroupe les longueurs
                                if (Conversions.ToDouble(FiltreLs[Conversions.ToInteger(Gamprofil2), 2]) == 1.0d)
                                {
                                    // priorité au poids 
                                    Rp = Rp + 1;
                                    if (Reprendre < Rp)
                                    {
                                        e.Graphics.DrawString(Conversions.ToString(PexT[i2, 7]), arial9, Brushes.Black, posX5, hnom, format);
                                        e.Graphics.DrawString("long.", arial9, Brushes.Black, posX3, hnom);
                                        e.Graphics.DrawString(Conversions.ToString(PexT[i2, 6]), arial9, Brushes.Black, posX4, hnom, format);
                                    }

                                    PoidLs0 = PexT[i2, 6] * PexT[i2, 7] * Conversions.ToDouble(PoidsProfil2) / 1000;
                                    if (Conversions.ToDouble(FiltreLs[Conversions.ToInteger(Gamprofil2), 3]) == 1.0d)
                                        //Surface peinture seulement si le profil est peinturé
                                        SurfLs0 = PexT[i2, 6] * PexT[i2, 7] * Conversions.ToDouble(SurfProfil2) / 1000;
                                    else
                                        SurfLs0 = 0;
                                }
                                else
                                {
                                    PoidLs0 = 0;
                                    SurfLs0 = 0;
                                }

                                // Affichage ligne poids et surface peinture 
                                if (Conversions.ToDouble(FiltreLs[Conversions.ToInteger(Gamprofil2), 2]) == 1.0d)
                                {
                                    Rp = Rp + 1;
                                    if (Reprendre < Rp)
                                    {
                                        Qdo = Strings.Format(Math.Round(PoidLs0, 1), "#0.0");
                                        e.Graphics.DrawString(Qdo, arialX, Brushes.Black, posX9, hnom, format);
                                        e.Graphics.DrawString(" kg", arialX, Brushes.Black, posX9, hnom);
                                        Qdo = Strings.Format(Math.Round(SurfLs0, 1), "#0.0");
                                        e.Graphics.DrawString(Qdo, arialX, Brushes.Black, posX10, hnom, format);
                                        e.Graphics.DrawString(" m2", arialX, Brushes.Black, posX10, hnom);
                                        hnom = hnom + ecartX;
                                    }
                                    // Inside a chapter a break is checked only for weighed rows,
                                    // once y passes 900. Reprendre takes the current Rp so the
                                    // next page resumes after this item, and Rp restarts at 0 for
                                    // that replay.
                                    if (hnom > 900)
                                    {
                                        Reprendre = Rp;
                                        Page = Page + 1;
                                        e.HasMorePages = true;
                                        Rp = 0;
                                        return;
                                    }
                                    else
                                        e.HasMorePages = false;
                                }
                                // These sums also run for rows drawn on earlier pages, so the
                                // subtotal is complete on the page where the chapter ends.
                                PoidLs1 = PoidLs1 + PoidLs0;
                                PoidLsTot = PoidLsTot + PoidLs0;
                                SurfLs1 = SurfLs1 + SurfLs0;
                                SurfLsTot = SurfLsTot + SurfLs0;
                                Ut[i2] = 1.0d;

                                // The merged row is stored under the head row's name and kg/ml
                                // (NomProfil, PoidsProfil), with its own counts, weight and area.
                                Qta1 = Qta1 + 1;
                                Qta[Qta1, 1] = " ";
                                Qta[Qta1, 2] = NomProfil;
                                Qta[Qta1, 3] = PoidsProfil;
                                Qta[Qta1, 4] = Conversions.ToString(PexT[i2, 6]);
                                Qta[Qta1, 5] = Conversions.ToString(PexT[i2, 7]);
                                Qta[Qta1, 6] = Conversions.ToString(Math.Round(PoidLs0, 2));
                                Qta[Qta1, 7] = Conversions.ToString(Math.Round(SurfLs0, 2));
                            }
                        }
                    }

                    // The chapter subtotal is one more Rp item, with weight to whole kg and paint
                    // to one decimal. It gets a half-line gap above and a line and a half below.
                    Rp = Rp + 1;
                    if (Reprendre < Rp)
                    {
                        hnom = (int)Math.Round(hnom + ecartX * 0.5);
                        e.Graphics.DrawString("Poids :", arial9, Brushes.Black, posX6, hnom);
                        // Quantité
                        Qdo = Conversions.ToString(Math.Round(PoidLs1, 0));
                        e.Graphics.DrawString(Qdo, arial9, Brushes.Black, posX7, hnom, format);
                        e.Graphics.DrawString("kg", arial9, Brushes.Black, posX8, hnom);

                        e.Graphics.DrawString("Peinture :", arial9, Brushes.Black, posYY1, hnom);
                        Qdo = Strings.Format(Math.Round(SurfLs1, 1), "#0.0");
                        e.Graphics.DrawString(Qdo, arial9, Brushes.Black, posYY2, hnom, format);
                        e.Graphics.DrawString("m2", arial9, Brushes.Black, posYY3, hnom);
                        hnom = (int)Math.Round(hnom + ecartX * 1.5);
                    }
                    // After a chapter the break threshold is 850, lower than the 900 used inside a
                    // chapter. The chapter's Qta total row is written only after this check
                    // passes.
                    if (hnom > 850)
                    {
                        Reprendre = Rp;
                        Page = Page + 1;
                        e.HasMorePages = true;
                        Rp = 0;
                        return;
                    }
                    else
                        e.HasMorePages = false;
                    Qta1 = Qta1 + 1;
                    Qta[Qta1, 1] = "Total chapitre: ";
                    Qta[Qta1, 2] = "------------>";
                    Qta[Qta1, 3] = "------------>";
                    Qta[Qta1, 4] = "------------>";
                    Qta[Qta1, 5] = "------------>";
                    Qta[Qta1, 6] = Conversions.ToString(Math.Round(PoidLs1, 1));
                    Qta[Qta1, 7] = Conversions.ToString(Math.Round(SurfLs1, 1));
                }
            }
            // Grand totals are drawn only on the pass that finishes the loop, and are rounded to
            // whole kg and m2. Every pass recomputes from the first row, so they cover all rows.
            hnom = hnom + ecartX * 2;
            Qdo = "Poids total :  " + Conversions.ToString(Math.Round(PoidLsTot, 0)) + "  Kg";
            e.Graphics.DrawString(Qdo, arial10ns, Brushes.Black, 150, hnom);
            Qdo = "Peinture totale :  " + Conversions.ToString(Math.Round(SurfLsTot, 0)) + "  m2";
            e.Graphics.DrawString(Qdo, arial14, Brushes.Black, posX4, hnom);

            // Rp returns to 0 so a later pass counts from zero; Reprendre is left unchanged.
            Rp = 0;
        }

        /// <summary>
        /// Appends the bar at Pex[Npex] as a new PexList row; PexList1 is the row count and Npex
        /// the source index, both read from fields.
        /// </summary>
        private void RecupPexList()
        {
            // The new row's 80 columns are zeroed first so values from an earlier, dropped row do
            // not carry over.
            PexList1 = PexList1 + 1;
            for (j = 1; j <= 80; j++)
                PexList[PexList1, j] = 0;
            // Column 1 keeps the source index, columns 2–6 and 51–54 are copied as is, and Pex
            // column 10 goes to column 7.
            PexList[PexList1, 1] = Npex;
            for (j = 2; j <= 6; j++)
                PexList[PexList1, j] = Pex[Npex, j];
            PexList[PexList1, 7] = Pex[Npex, 10];
            for (j = 51; j <= 54; j++)
                PexList[PexList1, j] = Pex[Npex, j];

            PexList[PexList1, 15] = 0;
            PexList[PexList1, 16] = 0;
            PexList[PexList1, 17] = 0;
            // q is the 3D distance between the end points in Pex columns 15–17 and 18–20; for
            // example, (0,0,0) to (3000,4000,0) gives 5000.
            q = Math.Sqrt(Math.Pow(Pex[Npex, 18] - Pex[Npex, 15], 2) + Math.Pow(Pex[Npex, 19] - Pex[Npex, 16], 2) + Math.Pow(Pex[Npex, 20] - Pex[Npex, 17], 2));
            // A bar shorter than 1 unit is dropped by taking back the count. Its zeroed row stays
            // past PexList1 and is overwritten by the next call.
            if (q < 1.0d)
                PexList1 = PexList1 - 1;
            // On n'ajoute pas la barre
            else
            {
                // The copy is rebased to start at the origin (columns 15–17 zero) and end at (q,
                // 0, 0), so it lies along x. Its length is also kept in column 8 and LgList.
                PexList[PexList1, 18] = q;
                PexList[PexList1, 19] = 0.00d;
                PexList[PexList1, 20] = 0.00d;
                PexList[PexList1, 8] = q;
                LgList = q;

                // x1 to z2 keep the original end points for RecupPexList2, Lglistmax starts at the
                // length and Lglistmin at 0.
                x1 = Pex[Npex, 15];
                y1 = Pex[Npex, 16];
                z1 = Pex[Npex, 17];
                x2 = Pex[Npex, 18];
                y2 = Pex[Npex, 19];
                z2 = Pex[Npex, 20];
                Lglistmax = LgList;
                Lglistmin = 0;
                // q is reused as the column index: 21, 24 … 48, ten groups of three columns, each
                // passed to RecupPexList2. When Pex[Npex, 3] is 9, the groups at 21 and 24 are
                // skipped.
                for (q = 21; q <= 48; q += 3)
                {
                    if (Pex[Npex, 3] == 9.0d)
                    {
                        if (q == 21.0d | q == 24.0d)
                        {
                            continue;
                        }
                    }
                    RecupPexList2();
                }
                // For type 9, eight more groups at 55, 58 … 76 follow. Column 9 then gets
                // Lglistmax − Lglistmin rounded to a whole number; if both keep their start values
                // it equals round(q), 5000 in the example above.
                if (Pex[Npex, 3] == 9.0d)
                {
                    for (q = 55; q <= 76; q += 3)
                        RecupPexList2();
                }
                // Longueur théorique des barres
                PexList[PexList1, 9] = Math.Round(Lglistmax - Lglistmin, 0);
            }
        }

    }
}
