/*
 * Draws one printed page that sums up the seismic hypotheses for a project under Eurocode 8. The
 * page has a framed header with the print time, client, city, reference and job, then two logos
 * and a seismic map, then a text column. That column states the zone, ground acceleration and
 * building category, and either a no-requirement verdict or the soil class and response-spectrum
 * values. A single PrintPage handler draws everything, reading the fields declared here plus
 * values on Module1 and other Form1 members. None of these are assigned in this file, so they must
 * be set before printing starts.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Drawing;
using System.Drawing.Printing;
using System.Windows.Forms;
namespace DravaVia
{
    public partial class Form1 : Form
    {
        /// <summary>
        /// Top-left corner of the image being placed. Each of the three image blocks overwrites it,
        /// so after a page is printed it still holds the map position (280, 290).
        /// </summary>
        private int posicaX;
        private int posicay;

        /// <summary>
        /// Seismic inputs shown on the page and tested to choose text. This file only reads them:
        /// AgrSis is the reference acceleration, CatBatSis picks the building-category text (1 to
        /// 4), and SolSis picks the soil text (1 to 5). Parasis only changes the vertical gap
        /// before the category block.
        /// </summary>
        private double AgrSis;
        private double GammaSis;
        private double CatBatSis;
        private double Parasis;
        private double SolSis;
        private double TBsisV;
        private double TCsisV;
        private double TDsisV;
        private double AvgAgSis;
        /// <summary>
        /// Display labels printed next to the building category and the soil class headings.
        /// </summary>
        private string CatBatDo;
        private string SolDo;

        /// <summary>
        /// Print handler that draws the whole page in one pass. It never sets e.HasMorePages, which
        /// defaults to false, so the document always ends after this single page. Every coordinate
        /// is in the page's default units.
        /// </summary>
        private void PrintDocument11_PrintPage(object sender, PrintPageEventArgs e)
        {
            Pen myPen = new Pen(Color.Black, 1F);
            SolidBrush myBrush;
            int largeur, hauteu;
            // Shifts the outer frame and the header rows below the top strip by 40. It is not
            // applied to the green band, the map or the body text, which use absolute positions.
            int decalt = 40;  // décalage en T avant le tracé

            DateTime t = DateTime.Now;

            // npix is the running y position of the left column and npix2 that of the right-hand
            // ERP note. m, n and o are the line steps they advance by.
            int m, n, npix, npix2, o;
            DateTime date1;

            Font f1, f2;
            // f3 (6 pt) is used for the ERP notes, f4 (7 pt) for category and soil descriptions,
            // f1 (10 pt) for values, and f2 (11 pt bold) for section headings.
            Font f3 = new Font("Arial", 6);
            Font f4 = new Font("Arial", 7);
            f1 = new Font("Arial", 10);
            f2 = new Font("Arial", 11, FontStyle.Bold);

            checked
            {
                // Outer frame from y 60 down to y 1110 (60 + 1050), with x from 20 to 770.
                e.Graphics.DrawRectangle(myPen, 20, (20 + decalt), (750), (1090 - decalt));
            }
            // Band from y 60 to 124 that holds the two logos drawn further down.
            e.Graphics.DrawRectangle(myPen, 20, (20 + decalt), 750, 64);  // pour écr ou erp
            // Top strip from y 25 to 45, split by the next two rectangles at x 220 and x 520. The
            // version text sits in the first cell at x 45 and the print time in the last cell at x
            // 545.
            e.Graphics.DrawRectangle(myPen, 20, 25, 750, 20);  // pour F U 
            e.Graphics.DrawRectangle(myPen, 20, 25, 200, 20);
            e.Graphics.DrawRectangle(myPen, 20, 25, 500, 20);

            // Qdo is reused as the text buffer for every line drawn below, so each DrawString
            // prints whatever was assigned just before it.
            Qdo = "ATOMCAD + ISICAL v." + Module1.NomVersion;
            e.Graphics.DrawString(Qdo, new Font("Arial", 8), Brushes.Black, 45, 30);
            // The timestamp is the moment this page is rendered, not when the data was computed.
            e.Graphics.DrawString("Le " + Conversions.ToString(t), new Font("Arial", 9), Brushes.Black, 545, 28);
            // Client/city row from y 124 to 164. The 375-wide rectangle draws the divider at x
            // 395, so labels sit at x 25 and 400 and values at x 85 and 445.
            e.Graphics.DrawRectangle(myPen, 20, (84 + decalt), 375, 40);
            e.Graphics.DrawRectangle(myPen, 20, (84 + decalt), 750, 40);
            e.Graphics.DrawString("Client : ", new Font("Arial", 12), Brushes.Black, 25, (94 + decalt));
            e.Graphics.DrawString(Module1.Tnom1, new Font("Arial", 12, FontStyle.Bold), Brushes.Black, 85, (94 + decalt));
            e.Graphics.DrawString("Ville : ", new Font("Arial", 12), Brushes.Black, 400, (94 + decalt));
            e.Graphics.DrawString(Module1.Tville1, new Font("Arial", 12, FontStyle.Bold), Brushes.Black, 445, (94 + decalt));
            e.Graphics.DrawRectangle(myPen, 20, (124 + decalt), 375, 40);
            e.Graphics.DrawRectangle(myPen, 20, (124 + decalt), 750, 40);
            e.Graphics.DrawString("Ref. : ", new Font("Arial", 12), Brushes.Black, 25, (134 + decalt));
            // The reference row (y 164 to 204) uses the same split as the client row. The date
            // string is placed further right at x 600 in the job half.
            e.Graphics.DrawString(Module1.Tref[1], new Font("Arial", 12, FontStyle.Bold), Brushes.Black, 85, (134 + decalt));
            e.Graphics.DrawString("Aff. : ", new Font("Arial", 12), Brushes.Black, 400, (134 + decalt));
            e.Graphics.DrawString(Module1.Taff1, new Font("Arial", 12, FontStyle.Bold), Brushes.Black, 445, (134 + decalt));
            e.Graphics.DrawString(Module1.Tdate1, new Font("Arial", 12), Brushes.Black, 600, (134 + decalt));

            // ---- ATOMCAD---> 'logoatomcad.bmp' (taille 270 x 60 pixels)
            // ---- Logo Menuiserie 'logosocial.bmp' (taille 460 x 60 pixels) 

            myBrush = new SolidBrush(Color.PaleGreen);
            // Title band fills y 206 to 242 inside the frame, 2 units in from each side, so the
            // frame line stays visible. A rule is drawn at y 244 under it.
            e.Graphics.FillRectangle(myBrush, 22, 206, 746, 36);
            e.Graphics.DrawLine(myPen, 20, 244, 770, 244);

            // Heading appends Tref[10] and then Tref[9], separated by two spaces.
            Qdo = "Hypothèses SISMIQUES de la commune :  " + Module1.Tref[10] + "  " + Module1.Tref[9];
            e.Graphics.DrawString(Qdo, new Font("Arial", 12, FontStyle.Bold), Brushes.Black, 30, 215);

            int xxx1, yyy1, dxxx1, dyyy1;
            // First logo slot: x 22, y 62 (just inside the logo band), 271 by 60. These values are
            // copied into the position fields used to build the destination points.
            xxx1 = 22; yyy1 = 20 + decalt + 2; dxxx1 = 271; dyyy1 = 60;
            posicaX = xxx1; posicay = yyy1; largeur = dxxx1; hauteu = dyyy1;
            try
            {
                var with_1 = e;  // printeur
                // Joins the install folder with a backslash and then swaps every backslash for a
                // forward slash before loading. A missing or unreadable file throws and is handled
                // below.
                Image logoatomcad = Image.FromFile((Module1.dossinstal + @"\logoatomcad.bmp").Replace("\\", "/"));
                // The three points are the upper-left, upper-right and lower-left corners of the
                // target. DrawImage scales the bitmap to fill that 271 by 60 area whatever its own
                // pixel size.
                Point point1 = new Point(posicaX, posicay);
                Point point2 = new Point(posicaX + largeur, posicay);
                Point point3 = new Point(posicaX, posicay + hauteu);
                Point[] destPara ={
                                  point1, point2, point3};
                with_1.Graphics.DrawImage(logoatomcad, destPara);
            }
            catch (Exception ex)
            {
                // A failed load shows a message box and is swallowed, so the rest of the page
                // still prints without this logo. The same pattern follows for the second logo and
                // the map.
                ProjectData.SetProjectError(ex);
                Exception exp = ex;
                Interaction.MsgBox("Il n'y a pas de LOGO 'logoatomcad.bmp' ", MsgBoxStyle.OkOnly, "Atomcad");
                ProjectData.ClearProjectError();
            }

            // Second logo slot starts at x 295 in the same band, 460 wide. It reaches x 755, just
            // inside the right frame edge at 770.
            xxx1 = 295; yyy1 = 20 + decalt + 2; dxxx1 = 460; dyyy1 = 60;
            posicaX = xxx1; posicay = yyy1; largeur = dxxx1; hauteu = dyyy1;
            try
            {
                var with_2 = e;  // printeur
                Image logosocial = Image.FromFile((Module1.dossinstal + @"\logosocial.bmp").Replace("\\", "/"));
                Point point1 = new Point(posicaX, posicay);
                Point point2 = new Point(posicaX + largeur, posicay);
                Point point3 = new Point(posicaX, posicay + hauteu);
                Point[] destPara ={
                                  point1, point2, point3};
                with_2.Graphics.DrawImage(logosocial, destPara);
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Exception exp = ex;
                Interaction.MsgBox("Il n'y a pas de LOGO 'logosocial.bmp' (taille 460 x 60 pixels) ", MsgBoxStyle.OkOnly, "Atomcad");
                ProjectData.ClearProjectError();
            }

            // The seismic map sits on the right of the body, from (280, 290) to (735, 648). It is
            // drawn before the text, so any text crossing that area lands on top of it.
            xxx1 = 280; yyy1 = 290; dxxx1 = 455; dyyy1 = 358;
            posicaX = xxx1; posicay = yyy1; largeur = dxxx1; hauteu = dyyy1;
            try
            {
                var with_3 = e;  // printeur
                // The map bitmap is loaded from the "aide" subfolder of the install folder.
                Image carteSismique = Image.FromFile((Module1.dossinstal + @"\aide\Aide_carte_sismique.bmp").Replace("\\", "/"));
                Point point1 = new Point(posicaX, posicay);
                Point point2 = new Point(posicaX + largeur, posicay);
                Point point3 = new Point(posicaX, posicay + hauteu);
                Point[] destPara ={
                                  point1, point2, point3};
                with_3.Graphics.DrawImage(carteSismique, destPara);
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Exception exp = ex;
                Interaction.MsgBox("Pas trouvé la carte sismique !", MsgBoxStyle.OkOnly, "Atomcad");
                ProjectData.ClearProjectError();
            }

            // -----------version Démo
            if (Module1.OKbase == 0)
            {
                // on tourne à -55 degrés
                e.Graphics.TranslateTransform(90, 0);
                // GDI+ applies the rotation after the translation, so the text baseline runs from
                // (90, 0) at 55 degrees, which in the downward-y page space goes down and to the
                // right. Undoing the rotation first and then the translation restores the earlier
                // transform exactly. The next block relies on that.
                e.Graphics.RotateTransform(55);
                // The watermark is drawn before the body text, so the black lines printed later
                // overprint the grey letters.
                e.Graphics.DrawString("   Complet sur Atomcad PRO ", new Font("Impact", 75, FontStyle.Bold), Brushes.Gainsboro, 0, 0);  // PEN rempli
                e.Graphics.RotateTransform(-55);
                e.Graphics.TranslateTransform(-90, 0);
            }

            // -----------version ras
            if (Module1.OKbase == 1)
            {
                // on tourne à -55 degrés
                e.Graphics.TranslateTransform(90, 0);
                // The same rotated watermark in a darker grey brush, for OKbase 1. The OKbase
                // tests are mutually exclusive, so at most one watermark text is drawn.
                e.Graphics.RotateTransform(55);
                e.Graphics.DrawString("   Version d'évaluation", new Font("Impact", 75, FontStyle.Bold), Brushes.Gray, 0, 0);  // PEN rempli
                e.Graphics.RotateTransform(-55);
                e.Graphics.TranslateTransform(-90, 0);
            }

            // -----------version démo ISICAL
            if ((Module1.OKbase == 2) & (Module1.OKisical == 0))
            {
                // on tourne à -55 degrés
                e.Graphics.TranslateTransform(90, 0);
                e.Graphics.RotateTransform(55);
                // Only drawn when OKbase is 2 and OKisical is 0. With OKbase 2 and OKisical equal
                // to 1 (or any value other than 0 or 2), no watermark is drawn at all.
                e.Graphics.DrawString("   Version d'ESSAI de ISICAL", new Font("Impact", 75, FontStyle.Bold), Brushes.LightGray, 0, 0);  // PEN rempli
                e.Graphics.RotateTransform(-55);
                e.Graphics.TranslateTransform(-90, 0);
            }
            // on réactualise
            date1 = DateTime.Now;

            // -----------version non enregistrée
            if ((Module1.OKbase == 2) & (Module1.OKisical == 2))
            {
                // on tourne à -55 degrés
                e.Graphics.TranslateTransform(90, 0);
                e.Graphics.RotateTransform(55);
                // The transform is still applied and undone when registration is done; only the
                // text itself is skipped.
                if (!Module1.InscriptionFaite)
                    e.Graphics.DrawString("   Version non enregistrée ", new Font("Impact", 75, FontStyle.Bold), Brushes.LightGray, 0, 0);  // PEN rempli
                e.Graphics.RotateTransform(-55);
                e.Graphics.TranslateTransform(-90, 0);
            }

            // Body layout starts at y 260. From here xxx1 (50) is the x of headings and yyy1 (70)
            // is the x indent of detail lines, despite its name.
            npix = 260;   // position hauteur en pixels
            xxx1 = 50;
            yyy1 = 70;
            // m (20) is the step between main lines and n (14) is the step between small
            // description lines.
            m = 20;
            n = 14;  // interligne pour les 3 colonnes
            // o (10) is the line step of the ERP note column at x 390.
            o = 10; // interligne pour la colonne 2

            Qdo = "Effets du séisme selon l'Eurocode 8 sur le projet à étudier";
            e.Graphics.DrawString(Qdo, new Font("Arial", 12, FontStyle.Bold), Brushes.Black, xxx1, npix);

            // A gap of six main lines leaves room under the title: the zone line lands at y 380,
            // Agr at 400, and the decree note at 420.
            npix += m * 6;
            Qdo = "Zone sismique : " + Conversions.ToString(Module1.RegSis) + "  " + Module1.RegSisDo;
            e.Graphics.DrawString(Qdo, f2, Brushes.Black, xxx1, npix);

            npix += m;
            Qdo = "Agr=" + AgrSis + " m/s²";
            e.Graphics.DrawString(Qdo, f1, Brushes.Black, yyy1, npix);
            npix += m;
            Qdo = " (Décret du 22 octobre 2010)";
            e.Graphics.DrawString(Qdo, f1, Brushes.Black, yyy1, npix);

            // The gap before the category heading depends on Parasis. With Parasis 0 the heading
            // lands at 620 (420 + 200), otherwise at 540 (420 + 120).
            if (Parasis == 0)
                npix += m * 10;
            else
            {
                npix += m * 6;
            }

            // Example with Parasis 0 and category 2: heading at 620, first description line at
            // 640, and five further steps of 14 put the last one at 710. The step added after the
            // list then puts the Ag line at 724.
            Qdo = "Catégorie de bâtiment : " + CatBatDo;
            e.Graphics.DrawString(Qdo, f2, Brushes.Black, xxx1, npix);
            npix += m;
            // A CatBatSis outside 1 to 4 prints no description lines, and the Ag line follows the
            // heading after one 14-unit step.
            if (CatBatSis == 1)
            {
                Qdo = "- les bâtiments dont est exclue toute activité humaine nécessitant";
                e.Graphics.DrawString(Qdo, f4, Brushes.Black, yyy1, npix);
                npix += n;
                Qdo = "  un séjour de longue durée et non visés par les autres catégories ;";
                e.Graphics.DrawString(Qdo, f4, Brushes.Black, yyy1, npix);
                npix += n;
                Qdo = "exemple : hangar agricole.";
                e.Graphics.DrawString(Qdo, f4, Brushes.Black, yyy1, npix);
            }
            if (CatBatSis == 2)
            {
                Qdo = "- les maisons individuelles.";
                e.Graphics.DrawString(Qdo, f4, Brushes.Black, yyy1, npix);
                npix += n;
                Qdo = "- les bâtiments d’habitation collective, de bureaux";
                e.Graphics.DrawString(Qdo, f4, Brushes.Black, yyy1, npix);
                npix += n;
                Qdo = "  et de commerce non visés par la catégorie  III";
                e.Graphics.DrawString(Qdo, f4, Brushes.Black, yyy1, npix);
                npix += n;
                Qdo = "- les bâtiments industriels non visés par la catégorie III";
                e.Graphics.DrawString(Qdo, f4, Brushes.Black, yyy1, npix);
                npix += n;
                Qdo = "- les parcs de stationnement ouverts au public";
                e.Graphics.DrawString(Qdo, f4, Brushes.Black, yyy1, npix);
                npix += n;
                Qdo = "- les ERP des 4ème et 5ème catégories";
                e.Graphics.DrawString(Qdo, f4, Brushes.Black, yyy1, npix);
            }
            if (CatBatSis == 3)
            {
                Qdo = "- les bâtiments d’habitation collective";
                e.Graphics.DrawString(Qdo, f4, Brushes.Black, yyy1, npix);
                npix += n;
                Qdo = "  ou de bureaux dont la hauteur dépasse 28 m.";
                e.Graphics.DrawString(Qdo, f4, Brushes.Black, yyy1, npix);
                npix += n;
                Qdo = "- les ERP des 1ère, 2ème et 3ème catégories.";
                e.Graphics.DrawString(Qdo, f4, Brushes.Black, yyy1, npix);
                npix += n;
                Qdo = "- les bâtiments pouvant accueillir simultanément plus de 300";
                e.Graphics.DrawString(Qdo, f4, Brushes.Black, yyy1, npix);
                npix += n;
                Qdo = "  personnes (notamment commerces, bureaux, bâtiments industriels).";
                e.Graphics.DrawString(Qdo, f4, Brushes.Black, yyy1, npix);
                npix += n;
                Qdo = "- les établissements scolaires.";
                e.Graphics.DrawString(Qdo, f4, Brushes.Black, yyy1, npix);
                npix += n;
                Qdo = "- les bâtiments des centres de production collective d’énergie.";
                e.Graphics.DrawString(Qdo, f4, Brushes.Black, yyy1, npix);
            }
            if (CatBatSis == 4)
            {
                Qdo = "- les bâtiments abritant les moyens opérationnels";
                e.Graphics.DrawString(Qdo, f4, Brushes.Black, yyy1, npix);
                npix += n;
                Qdo = "  de secours ou de la défense (hommes et/ou matériel)";
                e.Graphics.DrawString(Qdo, f4, Brushes.Black, yyy1, npix);
                npix += n;
                Qdo = "- les bâtiments assurant le maintien des communications";
                e.Graphics.DrawString(Qdo, f4, Brushes.Black, yyy1, npix);
                npix += n;
                Qdo = "  (tours hertziennes, centres vitaux des réseaux télécommunications, etc.)";
                e.Graphics.DrawString(Qdo, f4, Brushes.Black, yyy1, npix);
                npix += n;
                Qdo = "- les bâtiments assurant le contrôle de la circulation aérienne.";
                e.Graphics.DrawString(Qdo, f4, Brushes.Black, yyy1, npix);
                npix += n;
                Qdo = "- les établissements de santé";
                e.Graphics.DrawString(Qdo, f4, Brushes.Black, yyy1, npix);
                npix += n;
                Qdo = "- les bâtiments de distribution ou de stockage de l’eau potable";
                e.Graphics.DrawString(Qdo, f4, Brushes.Black, yyy1, npix);
                npix += n;
                Qdo = "- les bâtiments des centres de distribution publique de l’énergie";
                e.Graphics.DrawString(Qdo, f4, Brushes.Black, yyy1, npix);
                npix += n;
                Qdo = "- les bâtiments des centres météorologiques. ";
                e.Graphics.DrawString(Qdo, f4, Brushes.Black, yyy1, npix);
            }
            // Steps past the last description line. The ERP note below starts on this same y.
            npix += n;

            // Numbers are joined with the default double-to-string conversion, so the printed
            // decimal separator follows the current culture.
            Qdo = "Ag=Agr*Gamma_i ---> " + AgrSis + "*" + GammaSis + " = " + AgSis + " m/s²";
            e.Graphics.DrawString(Qdo, f1, Brushes.Black, yyy1, npix);

            // The right-hand note starts level with the Ag line and advances on its own counter,
            // so it never moves npix.
            npix2 = npix;
            Qdo = "ERP = Etablissements recevant du public, tels que définis par le code de la Construction";
            e.Graphics.DrawString(Qdo, f3, Brushes.Black, 390, npix2);
            npix2 += o;
            Qdo = "(par exemple, de manière non exhaustive : cinémas, hôtels, théâtres, bibliothèques";
            e.Graphics.DrawString(Qdo, f3, Brushes.Black, 390, npix2);
            npix2 += o;
            Qdo = "gares, etc.) Les catégories d’ERP dépendent du nombre de personnes que ces";
            e.Graphics.DrawString(Qdo, f3, Brushes.Black, 390, npix2);
            npix2 += o;
            Qdo = "derniers peuvent recevoir simultanément :";
            e.Graphics.DrawString(Qdo, f3, Brushes.Black, 390, npix2);
            // Adds a 15-unit gap (1.5 × 10, rounded to an integer) between paragraphs of the note.
            npix2 = (int)Math.Round(npix2 + o * 1.5);
            Qdo = "- 1ère catégories : plus de 1500 personnes";
            e.Graphics.DrawString(Qdo, f3, Brushes.Black, 390, npix2);
            npix2 += o;
            Qdo = "- 2ème catégorie : de 701 à 1500 personnes";
            e.Graphics.DrawString(Qdo, f3, Brushes.Black, 390, npix2);
            npix2 += o;
            Qdo = "- 3ème catégorie : de 301 à 700 personnes";
            e.Graphics.DrawString(Qdo, f3, Brushes.Black, 390, npix2);
            npix2 += o;
            Qdo = "- 4éme catégorie : moins de 300 personnes, à l’exception des bâtiments de la 5ème catégorie";
            e.Graphics.DrawString(Qdo, f3, Brushes.Black, 390, npix2);
            npix2 += o;
            Qdo = "- 5ème catégorie : bâtiments recevant un petit nombre de personnes";
            e.Graphics.DrawString(Qdo, f3, Brushes.Black, 390, npix2);
            npix2 += o;
            Qdo = "  (défini en fonction du type d’établissements)";
            e.Graphics.DrawString(Qdo, f3, Brushes.Black, 390, npix2);
            npix2 = (int)Math.Round(npix2 + o * 1.5);
            Qdo = "Pour les bâtiments de la 5ème catégorie, on ne considère pour le nombre de personnes";
            e.Graphics.DrawString(Qdo, f3, Brushes.Black, 390, npix2);
            npix2 += o;
            Qdo = "que le public et pas les employés. Pour les autres catégories, le nombre de personnes";
            e.Graphics.DrawString(Qdo, f3, Brushes.Black, 390, npix2);
            npix2 += o;
            Qdo = "cumule le public et les employés.";
            e.Graphics.DrawString(Qdo, f3, Brushes.Black, 390, npix2);

            // Zone 1 or category 1 means no requirement. When both hold, the category message is
            // assigned second and is the one printed.
            if ((Module1.RegSis == 1) | (CatBatSis == 1))
            {
                // si zone 1 ---> aucuen exigence vis a vis du sismique

                if (Module1.RegSis == 1)
                    Qdo = ">>>  Zone " + Conversions.ToString(Module1.RegSis) + " " + Module1.RegSisDo + " : aucune exigence parasismique.";
                // Either of the two ifs above must hold to enter this branch, so Qdo is always set
                // here before it is drawn.
                if (CatBatSis == 1)
                    Qdo = ">>>  Bâtiment de catégorie " + CatBatDo + " : aucune exigence parasismique.";
                npix += m * 8;
                e.Graphics.DrawString(Qdo, f2, Brushes.Black, xxx1, npix);
            }
            else if ((Module1.RegSis == 2) & (CatBatSis == 2))
            {
                // si zone 2 et bat 2  ---> on considère que sans irrégularité aucuen exigence vis a vis du sismique
                Qdo = ">>>  Zone " + Conversions.ToString(Module1.RegSis) + " " + Module1.RegSisDo + "  -  Catégorie de bâtiment " + CatBatDo + " : aucune exigence parasismique.";
                // The verdict line is printed 160 below the Ag line. This leaves room for the ERP
                // note column, which runs about 150 deep.
                npix += m * 8;
                e.Graphics.DrawString(Qdo, f2, Brushes.Black, xxx1, npix);
            }
            else
            {
                // cas avec SPECTRE et Classe de SOL


                Qdo = ">>>  Parasismicité à étudier !";
                // When a study is needed the verdict sits only 60 below the Ag line. The soil
                // heading follows 80 lower.
                npix += m * 3;
                e.Graphics.DrawString(Qdo, f2, Brushes.Black, xxx1, npix);

                // Soil class heading, followed by the description text chosen by SolSis. A value
                // outside 1 to 5 prints only the heading.
                npix += m * 4;
                Qdo = "Classe de sol : " + SolDo;
                e.Graphics.DrawString(Qdo, f2, Brushes.Black, xxx1, npix);
                npix += m;
                if (SolSis == 1)
                {
                    Qdo = "Rocher ou autre formation géologique de ce type comportant une couche superficielle d’au plus 5 mètres de matériau moins résistant.";
                    e.Graphics.DrawString(Qdo, f4, Brushes.Black, yyy1, npix);
                    npix += n;
                    Qdo = "( Vs,30 >800 m/s )";
                    e.Graphics.DrawString(Qdo, f4, Brushes.Black, yyy1, npix);
                }
                if (SolSis == 2)
                {
                    Qdo = "Dépôts raides de sable, de gravier ou d’argile surconsolidée, d’au moins plusieurs dizaines de mètres d’épaisseur,";
                    e.Graphics.DrawString(Qdo, f4, Brushes.Black, yyy1, npix);
                    npix += n;
                    Qdo = "caractérisés par une augmentation progressive des propriétés mécaniques avec la profondeur.";
                    e.Graphics.DrawString(Qdo, f4, Brushes.Black, yyy1, npix);
                    npix += n;
                    Qdo = "( Vs,30= 360 à 800 m/s     Nspt>50 coups/30cm    Cu>250 kPa )";
                    e.Graphics.DrawString(Qdo, f4, Brushes.Black, yyy1, npix);
                }
                if (SolSis == 3)
                {
                    Qdo = "Dépôts profonds de sable de densité moyenne, de gravier ou d’argile moyennement raide,";
                    e.Graphics.DrawString(Qdo, f4, Brushes.Black, yyy1, npix);
                    npix += n;
                    Qdo = "ayant des épaisseurs de quelques dizaines à plusieurs centaines de mètres.";
                    e.Graphics.DrawString(Qdo, f4, Brushes.Black, yyy1, npix);
                    npix += n;
                    Qdo = "( Vs,30= 180 à 360 m/s     Nspt= 15 à 50 coups/30cm    Cu= 70 à 250 kPa )";
                    e.Graphics.DrawString(Qdo, f4, Brushes.Black, yyy1, npix);
                }
                if (SolSis == 4)
                {
                    Qdo = "Dépôts de sol sans cohésion de densité faible à moyenne (avec ou sans couches cohérentes molles)";
                    e.Graphics.DrawString(Qdo, f4, Brushes.Black, yyy1, npix);
                    npix += n;
                    Qdo = "ou comprenant une majorité de sols cohérents mous à fermes.";
                    e.Graphics.DrawString(Qdo, f4, Brushes.Black, yyy1, npix);
                    npix += n;
                    Qdo = "( Vs,30 <180 m/s     Nspt <15 coups/30cm    Cu <70 kPa )";
                    e.Graphics.DrawString(Qdo, f4, Brushes.Black, yyy1, npix);
                }
                if (SolSis == 5)
                {
                    Qdo = "Profil de sol comprenant une couche superficielle d’alluvions.";
                    e.Graphics.DrawString(Qdo, f4, Brushes.Black, yyy1, npix);
                    npix += n;
                    Qdo = "( Vs,30 , Nspt , Cu ---> indéfinissables )";
                    e.Graphics.DrawString(Qdo, f4, Brushes.Black, yyy1, npix);
                }

                // The H line gives the horizontal spectrum parameters and the V line gives the
                // vertical ones. Both are plain concatenations of the stored values.
                npix += n;
                Qdo = "H : S=" + Ssis + " Tb=" + TBsis + " Tc=" + TCsis + " Td=" + TDsis;
                e.Graphics.DrawString(Qdo, f1, Brushes.Black, yyy1, npix);
                npix += m;
                Qdo = "V : Avg=" + AvgSis + " Avg/Ag=" + AvgAgSis + " Tb=" + TBsisV + " Tc=" + TCsisV + " Td=" + TDsisV;
                e.Graphics.DrawString(Qdo, f1, Brushes.Black, yyy1, npix);

                npix += m * 3;
                Qdo = "Spectre de réponse élastique horizontale NF EN 1998-1 §3.2.2.2 (structure métallique)";
                e.Graphics.DrawString(Qdo, f2, Brushes.Black, xxx1, npix);
                npix += m;
                // Each spectrum line shows the formula as text and the precomputed value after the
                // arrow. No arithmetic is done here.
                Qdo = "Se(0)=Ag*S ---> " + SeT0sis + " m/s²";
                e.Graphics.DrawString(Qdo, f1, Brushes.Black, yyy1, npix);
                npix += m;
                Qdo = "Se(Tb à Tc)=Ag*S*Eta*2.5 ---> " + SeTBsis + " m/s²";
                e.Graphics.DrawString(Qdo, f1, Brushes.Black, yyy1, npix);
                npix += m;
                Qdo = "Se(Td)=Ag*S*Eta*2.5*(Tc/T) ---> " + SeTDsis + " m/s²";
                e.Graphics.DrawString(Qdo, f1, Brushes.Black, yyy1, npix);

                npix += m * 2;
                // The threshold test is strict, so an AvgSis of exactly 2.5 takes the else branch,
                // where the vertical spectrum is reported as required.
                if (AvgSis < 2.5)
                {
                    Qdo = "( Avg < 2.5 m/s² : le spectre vertical n'est pas à prendre en compte )";
                    e.Graphics.DrawString(Qdo, f1, Brushes.Black, xxx1, npix);
                }
                else
                {
                    Qdo = "Avg > 2.5 m/s² : Il faut aussi étudier le spectre vertical !";
                    e.Graphics.DrawString(Qdo, f2, Brushes.Black, xxx1, npix);
                }
            }

        }
    }
}
