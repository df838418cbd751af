/*
 * Prints one report page for wind loads. It draws a framed header with the version, the print
 * time, the client, city, reference, job and date from Module1, followed by two scaled bitmap
 * logos and a title band. It then forces the model to 3D, regenerates it and rebuilds its lists
 * with Imprime raised. SRisi3D1 renders into a clipped area starting at y = 650, and each LigneC
 * row up to LigneC1 is overlaid as an outlined text label. Next it prints site wind data when
 * TypeBatV1 is 1 or 2, then pressure-coefficient tables from MacroV whose layout follows exact
 * matches on TypeBatV and on VentLgpPig. State flows through Form1 fields and Module1, so these
 * steps rely on running in the order written.
 */
using System;
using System.Drawing;
using System.Drawing.Printing;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
namespace DravaVia
{
    public partial class Form1 : Form

    {
        // Impression des lignes
        private void PrintDocument12_PrintPage(object sender, PrintPageEventArgs e)

        {
            // Pen p is shared by every frame rectangle and rule line on the page; all fonts are
            // created anew on each call.
            Pen p;
            Font font1;
            Font font2;

            // Inside checked, integer overflow throws OverflowException, and so does each
            // (int)Math.Round cast of a double outside the int range, so an absurd coordinate
            // stops the page instead of wrapping.
            checked
            {
                // When OKbase is 0, a large pale diagonal text is drawn first so everything else
                // lands on top of it. The rotation is undone before the translation, which returns
                // the world transform to its prior state.
                if (Module1.OKbase == 0)
                {
                    e.Graphics.TranslateTransform(90f, 0f);
                    e.Graphics.RotateTransform(55f);
                    e.Graphics.DrawString("       Version  d'évaluation", new System.Drawing.Font("Impact", 75f, FontStyle.Bold), Brushes.LightGray, 0f, 0f);
                    e.Graphics.RotateTransform(-55f);
                    e.Graphics.TranslateTransform(-90f, 0f);
                }
                p = new System.Drawing.Pen(Color.Black, 1f);
                var MyDate = DateTime.Now;
                // font2 is used for section headings, times2 for values and plain text, and timesB
                // for zone letters and emphasised values.
                font1 = new System.Drawing.Font("Lucida Console", 8f, FontStyle.Regular, GraphicsUnit.Point);
                var times2 = new System.Drawing.Font("Times New Roman", 10f);
                var timesB = new System.Drawing.Font("Times New Roman", 10f, FontStyle.Bold);
                var timesI = new System.Drawing.Font("Times New Roman", 10f, FontStyle.Italic);
                var times3 = new System.Drawing.Font("Arial", 10f);
                font2 = new System.Drawing.Font("Lucida Console", 10f, FontStyle.Bold);
                // ByV is the row pitch for every PosY step below. Fractional steps are rounded
                // back to whole units, e.g. 1.2 × 16 = 19.2 gives 19.
                int ByV = 16;
                // ESPACE ENTRE LES LIGNES
                int lmarge = 60;
                int lmarge2 = 300;
                // ResetClip starts the frame drawing with no clip region, whatever the Graphics
                // object arrived with.
                e.Graphics.ResetClip();
                // dec shifts the client block down by 40 units. With it the outer frame starts at
                // y = 60 with height 1050, ending at 1110, and the header box spans y 60 to 124.
                int dec = 40;
                // RECTANGLE ENV. APUD1
                e.Graphics.DrawRectangle(p, 20, (int)Math.Round(20.0 + (double)dec), 750, (int)Math.Round(1090.0 - (double)dec));

                // This 64-unit box is the band both logos are scaled into; each is placed at y =
                // dec + 2 + 20 = 62 with height 60.
                e.Graphics.DrawRectangle(p, 20, 20 + dec, 750, 64);

                // This is a thin strip above the main frame at y 25 to 45. Boxes of widths 750,
                // 200 and 500 from x = 20 add dividers at x = 220 and x = 520, giving cells for
                // the version text at x 45 and the print time at x 545.
                e.Graphics.DrawRectangle(p, 20, 25, 750, 20);
                e.Graphics.DrawRectangle(p, 20, 25, 200, 20);
                e.Graphics.DrawRectangle(p, 20, 25, 500, 20);
                Q1do = "ATOMCAD + ISICAL v." + Module1.NomVersion;
                e.Graphics.DrawString(Q1do, new System.Drawing.Font("Arial", 8f), Brushes.Black, 45f, 30f);
                // DateTime.Now is read once per page, so the stamp shows when this page is
                // rendered, not when the data were entered.
                e.Graphics.DrawString("Le " + Conversions.ToString(MyDate), new System.Drawing.Font("Arial", 9f), Brushes.Black, 545f, 28f);
                // DATE ET HEURE
                e.Graphics.DrawRectangle(p, 20, (int)Math.Round(84.0 + (double)dec), 375, 40);
                e.Graphics.DrawRectangle(p, 20, (int)Math.Round(84.0 + (double)dec), 750, 40);
                e.Graphics.DrawString("Client : ", new System.Drawing.Font("Arial", 12f), Brushes.Black, 25f, (float)((int)Math.Round(94.0 + (double)dec)));
                e.Graphics.DrawString(Module1.Tnom1, new System.Drawing.Font("Arial", 12f, FontStyle.Bold), Brushes.Black, 85f, (float)((int)Math.Round(94.0 + (double)dec)));
                e.Graphics.DrawString("Ville : ", new System.Drawing.Font("Arial", 12f), Brushes.Black, 400f, (float)((int)Math.Round(94.0 + (double)dec)));
                e.Graphics.DrawString(Module1.Tville1, new System.Drawing.Font("Arial", 12f, FontStyle.Bold), Brushes.Black, 445f, (float)((int)Math.Round(94.0 + (double)dec)));

                e.Graphics.DrawRectangle(p, 20, (int)Math.Round(124.0 + (double)dec), 375, 40);
                e.Graphics.DrawRectangle(p, 20, (int)Math.Round(124.0 + (double)dec), 750, 40);
                e.Graphics.DrawString("Ref. : ", new System.Drawing.Font("Arial", 12f), Brushes.Black, 25f, (float)((int)Math.Round(134.0 + (double)dec)));
                // Only element 1 of Tref is printed. Tdate1 shares this row at x = 600, to the
                // right of the job name at 445.
                e.Graphics.DrawString(Module1.Tref[1], new System.Drawing.Font("Arial", 12f, FontStyle.Bold), Brushes.Black, 85f, (float)((int)Math.Round(134.0 + (double)dec)));
                e.Graphics.DrawString("Aff. : ", new System.Drawing.Font("Arial", 12f), Brushes.Black, 400f, (float)((int)Math.Round(134.0 + (double)dec)));
                e.Graphics.DrawString(Module1.Taff1, new System.Drawing.Font("Arial", 12f, FontStyle.Bold), Brushes.Black, 445f, (float)((int)Math.Round(134.0 + (double)dec)));
                e.Graphics.DrawString(Module1.Tdate1, new System.Drawing.Font("Arial", 12f), Brushes.Black, 600f, (float)((int)Math.Round(134.0 + (double)dec)));
                // The light blue band covers y 206 to 242, with a rule at 244 under it. It carries
                // the title held in Q2do, which is printed here but not assigned in this method.
                var brush1 = new SolidBrush(System.Drawing.Color.LightBlue);
                e.Graphics.FillRectangle(brush1, 22f, 206f, 746f, 36f);
                e.Graphics.DrawLine(p, 20f, 244f, 770f, 244f);
                e.Graphics.DrawString(Q2do, new System.Drawing.Font("Arial", 12f, FontStyle.Bold), Brushes.Black, 30f, 215f);
                // iQFW and iQFWH are the target width and height. DrawImage with three points
                // (upper-left, upper-right, lower-left) stretches the bitmap into that 271 × 60
                // rectangle whatever its pixel size.
                int iQFW = 271;
                int iQFWH = 60;
                // posicaX and posicay are form fields, overwritten here for each logo in turn.
                posicaX = 22;
                posicay = 20 + dec + 2;
                try
                {
                    // Backslashes in the install-folder path become forward slashes before
                    // loading; Windows file APIs accept either separator.
                    var image = Image.FromFile((Module1.dossinstal + @"\logoatomcad.bmp").Replace("\\", "/"));
                    var ptsField_1 = new System.Drawing.Point(posicaX, posicay);
                    var ptsField_2 = new System.Drawing.Point(posicaX + iQFW, posicay);
                    var ptsField_3 = new System.Drawing.Point(posicaX, posicay + iQFWH);
                    var ptsField = new System.Drawing.Point[]
                    {
                        ptsField_1,
                        ptsField_2,
                        ptsField_3
                    };
                    e.Graphics.DrawImage(image, ptsField);
                }
                catch (Exception exc)
                {
                    Exception ex = exc;
                    // If the file is missing (FileNotFoundException) or is not a valid image
                    // (OutOfMemoryException from Image.FromFile), only a message box appears. The
                    // page still prints without that logo, and the box is shown again each time
                    // the page is rendered.
                    var tmp = Interaction.MsgBox("Il n'y a pas de LOGO 'logoatomcad.bmp' ", MsgBoxStyle.OkOnly, "Atomcad");
                }
                // The second logo is 460 × 60 at x = 295, so it reaches x = 755. It shares the row
                // at y = 62 with the first, which ends at 22 + 271 = 293.
                iQFW = 460;
                iQFWH = 60;
                posicaX = 295;
                posicay = 20 + dec + 2;
                try
                {
                    var image2 = Image.FromFile((Module1.dossinstal + @"\logosocial.bmp").Replace("\\", "/"));
                    var posF_1 = new System.Drawing.Point(posicaX, posicay);
                    var posF_2 = new System.Drawing.Point(posicaX + iQFW, posicay);
                    var posF_3 = new System.Drawing.Point(posicaX, posicay + iQFWH);
                    var posF = new System.Drawing.Point[]
                    {
                        posF_1,
                        posF_2,
                        posF_3
                    };
                    e.Graphics.DrawImage(image2, posF);
                }
                catch (Exception exc2)
                {
                    Exception ex2 = exc2;
                    var tmp2 = Interaction.MsgBox("Il n'y a pas de LOGO 'logosocial.bmp' (taille 460 x 60 pixels) ", MsgBoxStyle.OkOnly, "Atomcad");
                }
                // Y11 is the top of the drawing area. It is both the clip origin and the y offset
                // added to every scaled label position, and it is handed to SRisi3D1.
                int Y11 = 650;
                // The Rectangle constructor takes x, y, width and height, so cliX2i and cliY2i act
                // as sizes. The clip covers x 27 to 768 and y 650 to 1145, keeping the drawing out
                // of the header and tables above.
                cliX1i = 27;
                cliY1i = Y11;
                cliX2i = 741;
                cliY2i = 495;
                var rect = new Rectangle(cliX1i, cliY1i, cliX2i, cliY2i);
                // While this clip is active, anything drawn, including the labels, is cut at the
                // area edges.
                e.Graphics.SetClip(rect);
                // The view is forced to 3D and regenerated before the lists are rebuilt. ModeIsi
                // and typdess keep the value "3D" after the page is printed.
                ModeIsi = "3D";
                typdess = "3D";
                regenere();
                // Imprime is 1 only around epure(), and the counters LigneP1, LigneC1, IPolyg1 and
                // LigneS1 are zeroed just before that call. The loop below reads LigneC1
                // afterwards as its last LigneC row.
                Imprime = 1.0;
                LigneP1 = 0.0;
                LigneC1 = 0.0;
                IPolyg1 = 0;
                LigneS1 = 0.0;
                epure();
                // Imprime is back to 0 before SRisi3D1 draws.
                Imprime = 0.0;
                // Rapp is the drawing-to-page scale: a stored coordinate of 400 becomes 204 page
                // units. It must be set before SRisi3D1 runs, and the label loop below uses it
                // too.
                Rapp = 0.51;
                SRisi3D1(e, Y11);
                // The loop index is the form field i, running from 1 to Math.Round(LigneC1). With
                // LigneC1 at 0, no label is drawn.
                this.i = 1;
                // Math.Round rounds halves to even, so a LigneC1 of 2.5 gives 2.
                int maxIdx = (int)Math.Round(LigneC1);
                while (this.i <= maxIdx)
                {
                    // Each LigneC row holds strings: a colour index (1), x (2), y (3), the text
                    // (4), a font size (5), an angle in degrees (6) and a value passed on as Lorg
                    // (7). Conversions throws InvalidCastException on a numeric column it cannot
                    // parse.
                    coul = Conversions.ToInteger(LigneC[i, 1]);
                    xpm = Conversions.ToInteger(LigneC[i, 2]);
                    ypm = Conversions.ToInteger(LigneC[i, 3]);
                    LgCotedo = LigneC[i, 4];
                    Csize = Conversions.ToInteger(LigneC[i, 5]);
                    // Size 14 prints at 10 points and size 6 at 5 points; any other size is used
                    // unchanged.
                    if (Conversions.ToDouble(LigneC[i, 5]) == 14.0)
                        Csize = 10;
                    if (Conversions.ToDouble(LigneC[i, 5]) == 6.0)
                        Csize = 5;
                    Ldir = Conversions.ToDouble(LigneC[i, 6]);
                    Lorg = Conversions.ToInteger(LigneC[i, 7]);
                    // The colour index selects a row of rgbstand whose columns 1 to 3 are rounded
                    // into red, green and blue. Color.FromArgb throws ArgumentException if one
                    // falls outside 0 to 255, and these values are read even when printing in
                    // black.
                    rb1 = (int)Math.Round(rgbstand[coul, 1]);
                    rb2 = (int)Math.Round(rgbstand[coul, 2]);
                    rb3 = (int)Math.Round(rgbstand[coul, 3]);
                    // The raw xpm and ypm read above are replaced by page positions: 25 + x × Rapp
                    // and Y11 + y × Rapp. For x = 400 and y = 200 this gives 25 + 204 = 229 and
                    // 650 + 102 = 752.
                    xpm = (int)Math.Round(25.0 + Conversions.ToDouble(LigneC[i, 2]) * Rapp);
                    ypm = (int)Math.Round(Y11 + Conversions.ToDouble(LigneC[i, 3]) * Rapp);
                    // A default StringFormat is used, so each label starts at the translated
                    // origin.
                    var sf = new StringFormat();
                    SolidBrush brush44 = new SolidBrush(Color.FromArgb(rb1, rb2, rb3));
                    SolidBrush brushWhite = new SolidBrush(Color.White);
                    // PrintCouleur2 = 1 keeps the palette colour; any other value prints the label
                    // in black. The white outline is drawn in both cases.
                    if (PrintCouleur2 == 1.0)
                    {
                        brush44 = new SolidBrush(Color.FromArgb(rb1, rb2, rb3));
                    }
                    else
                    {
                        brush44 = new SolidBrush(Color.Black);
                    }
                    string fontName = FontEnCours;
                    var fortTexteCircule = new Font(fontName, (float)Csize, FontStyle.Regular, GraphicsUnit.Point);
                    // LorgTexte() runs once the scaled xpm, ypm and Lorg are set. The label is
                    // then anchored at xpmLorg and ypmLorg rather than at xpm and ypm.
                    LorgTexte();
                    fortTexteCircule = new Font(fontName, (float)Csize, FontStyle.Bold, GraphicsUnit.Point);
                    // The origin moves to the anchor and rotates by Ldir so the text follows its
                    // direction. The bold white copies at (0,0) and at the four one-unit diagonal
                    // offsets form a halo that separates the label from drawing lines beneath it.
                    e.Graphics.TranslateTransform((float)xpmLorg, (float)ypmLorg);
                    e.Graphics.RotateTransform((float)Ldir);
                    e.Graphics.DrawString(LgCotedo, fortTexteCircule, brushWhite, 0f, 0f, sf);
                    e.Graphics.DrawString(LgCotedo, fortTexteCircule, brushWhite, 1f, 1f, sf);
                    e.Graphics.DrawString(LgCotedo, fortTexteCircule, brushWhite, 1f, -1f, sf);
                    e.Graphics.DrawString(LgCotedo, fortTexteCircule, brushWhite, -1f, 1f, sf);
                    e.Graphics.DrawString(LgCotedo, fortTexteCircule, brushWhite, -1f, -1f, sf);
                    // Undo in reverse order: rotate back first, then translate back. Undoing the
                    // translation first would apply it in the rotated frame and leave the origin
                    // displaced for the next label.
                    e.Graphics.RotateTransform((float)(-Ldir));
                    e.Graphics.TranslateTransform((float)(-xpmLorg), (float)(-ypmLorg));
                    // The coloured text is drawn last, in regular weight, over the halo, using the
                    // same translate and rotate pair.
                    fortTexteCircule = new Font(fontName, (float)Csize, FontStyle.Regular, GraphicsUnit.Point);
                    e.Graphics.TranslateTransform((float)xpmLorg, (float)ypmLorg);
                    e.Graphics.RotateTransform((float)Ldir);
                    e.Graphics.DrawString(LgCotedo, fortTexteCircule, brush44, 0f, 0f, sf);
                    e.Graphics.RotateTransform((float)(-Ldir));
                    e.Graphics.TranslateTransform((float)(-xpmLorg), (float)(-ypmLorg));
                    ++this.i;
                }
                // The clip is lifted here because the tables start at y = 255, above the clip area
                // that begins at 650. Leaving it in place would hide them.
                e.Graphics.ResetClip();
                // PosY starts just under the rule at 244 and moves down by ByV per row. lmarge2 =
                // 430 is the right-hand column used for the values under 1 m².
                int PosY = 255;
                lmarge = 60;
                lmarge2 = 430;
                ByV = 16;
                // The site block prints only when TypeBatV1 is 1 or 2; otherwise the coefficient
                // tables start at y = 255. Hypodo entries are printed as stored strings.
                if (TypeBatV1 == 1.0 || TypeBatV1 == 2.0)
                {
                    Qdo = "Région : " + Module1.Hypodo[24];
                    e.Graphics.DrawString(Qdo, timesB, Brushes.Black, lmarge, PosY);
                    Qdo = "   Hauteur construction depuis le sol : Z= " + Module1.Hypodo[34] + " m";
                    e.Graphics.DrawString(Qdo, times2, Brushes.Black, lmarge + 80, PosY);
                    PosY += ByV;
                    Qdo = "Catégorie de terrain : " + Module1.Hypodo[35];
                    e.Graphics.DrawString(Qdo, timesB, Brushes.Black, lmarge, PosY);
                    Qdo = "      Coeff. d'exposition : Cez= " + Module1.Hypodo[37] + "  (pour orographie Co=1)";
                    e.Graphics.DrawString(Qdo, times2, Brushes.Black, lmarge + 160, PosY);
                    PosY += ByV;
                    q = Math.Round(Conversions.ToDouble(Module1.Hypodo[31]) * 3.6, 1);
                    Qdo = "Vitesse de référence à +10m  Vb=Vb0= " + Module1.Hypodo[31] + " m/s   (" + Conversions.ToString(q) + " km/h)";
                    e.Graphics.DrawString(Qdo, times2, Brushes.Black, lmarge, PosY);
                    PosY += ByV;
                    // The bracketed speed is derived back from Qpz as sqrt(Qpz × 16.3) × 3.6. With
                    // Qpz = 90: 90 × 16.3 = 1467, whose square root is about 38.30, times 3.6
                    // gives 137.9. q is a form field and is reassigned later for the correlation
                    // factor.
                    q = Math.Round(Math.Sqrt(Conversion.Val(Module1.Hypodo[38]) * 16.3) * 3.6, 1);
                    Qdo = "Pression dynamique de pointe à +" + Module1.Hypodo[34] + " m :";
                    e.Graphics.DrawString(Qdo, times2, Brushes.Black, lmarge, PosY);
                    Qdo = " Qpz= " + Module1.Hypodo[38] + " kg/m²   (" + Conversions.ToString(q) + " km/h)";
                    e.Graphics.DrawString(Qdo, timesB, Brushes.Black, (int)Math.Round(lmarge + 250.0), PosY);
                    // Two steps leave a blank row before the coefficient section.
                    PosY += ByV * 2;
                }
                // CompareString with TextCompare false is an exact, case-sensitive match. "1
                // VERSANT isolé" and "1 VERSANT" therefore take different branches, and any other
                // spelling falls into the else branch.
                if (Operators.CompareString(TypeBatV, "1 VERSANT isolé", false) == 0 || Operators.CompareString(TypeBatV, "2 VERSANTS isolés", false) == 0)
                {
                    if (Operators.CompareString(TypeBatV, "1 VERSANT isolé", false) == 0)
                    {
                        Qdo = "Angle du versant = " + Conversions.ToString(Ag) + "°";
                    }
                    else
                    {
                        Qdo = "Angle des versants = " + Conversions.ToString(Ag) + "°";
                    }
                    e.Graphics.DrawString(Qdo, timesB, Brushes.Black, lmarge, PosY);
                    PosY += ByV * 2;
                    // For isolated roofs, each zone row has three values: maximum, minimum with
                    // phi = 0 and minimum with phi = 1, at offsets 60, 260 and 460 from lmarge.
                    // MacroV keeps them in blocks of four: 20 to 23 for maxima, 24 to 27 for phi =
                    // 0 and 28 to 31 for phi = 1, each block ordered A to D.
                    Qdo = "Coefficients de pression nette  Cp.net :";
                    e.Graphics.DrawString(Qdo, font2, Brushes.Black, lmarge - 25, PosY);
                    // ByV × 1.5 is exactly 24 while ByV stays even, so the rounding changes
                    // nothing here.
                    PosY = (int)Math.Round(PosY + ByV * 1.5);
                    e.Graphics.DrawString("A maxi", timesB, Brushes.Black, lmarge, PosY);
                    e.Graphics.DrawString(Conversions.ToString(MacroV[20]), times2, Brushes.Black, lmarge + 60, PosY);
                    e.Graphics.DrawString("A mini phi=0", timesB, Brushes.Black, lmarge + 160, PosY);
                    e.Graphics.DrawString(Conversions.ToString(MacroV[24]), times2, Brushes.Black, lmarge + 260, PosY);
                    e.Graphics.DrawString("A mini phi=1", timesB, Brushes.Black, lmarge + 360, PosY);
                    e.Graphics.DrawString(Conversions.ToString(MacroV[28]), times2, Brushes.Black, lmarge + 460, PosY);
                    PosY += ByV;
                    e.Graphics.DrawString("B maxi", timesB, Brushes.Black, lmarge, PosY);
                    e.Graphics.DrawString(Conversions.ToString(MacroV[21]), times2, Brushes.Black, lmarge + 60, PosY);
                    e.Graphics.DrawString("B mini phi=0", timesB, Brushes.Black, lmarge + 160, PosY);
                    e.Graphics.DrawString(Conversions.ToString(MacroV[25]), times2, Brushes.Black, lmarge + 260, PosY);
                    e.Graphics.DrawString("B mini phi=1", timesB, Brushes.Black, lmarge + 360, PosY);
                    e.Graphics.DrawString(Conversions.ToString(MacroV[29]), times2, Brushes.Black, lmarge + 460, PosY);
                    PosY += ByV;
                    e.Graphics.DrawString("C maxi", timesB, Brushes.Black, lmarge, PosY);
                    e.Graphics.DrawString(Conversions.ToString(MacroV[22]), times2, Brushes.Black, lmarge + 60, PosY);
                    e.Graphics.DrawString("C mini phi=0", timesB, Brushes.Black, lmarge + 160, PosY);
                    e.Graphics.DrawString(Conversions.ToString(MacroV[26]), times2, Brushes.Black, lmarge + 260, PosY);
                    e.Graphics.DrawString("C mini phi=1", timesB, Brushes.Black, lmarge + 360, PosY);
                    e.Graphics.DrawString(Conversions.ToString(MacroV[30]), times2, Brushes.Black, lmarge + 460, PosY);
                    // Zone D exists only for the two-slope isolated roof. With one slope,
                    // MacroV[23], [27] and [31] are not printed.
                    if (Operators.CompareString(TypeBatV, "2 VERSANTS isolés", false) == 0)
                    {
                        PosY += ByV;
                        e.Graphics.DrawString("D maxi", timesB, Brushes.Black, lmarge, PosY);
                        e.Graphics.DrawString(Conversions.ToString(MacroV[23]), times2, Brushes.Black, lmarge + 60, PosY);
                        e.Graphics.DrawString("D mini phi=0", timesB, Brushes.Black, lmarge + 160, PosY);
                        e.Graphics.DrawString(Conversions.ToString(MacroV[27]), times2, Brushes.Black, lmarge + 260, PosY);
                        e.Graphics.DrawString("D mini phi=1", timesB, Brushes.Black, lmarge + 360, PosY);
                        e.Graphics.DrawString(Conversions.ToString(MacroV[31]), times2, Brushes.Black, lmarge + 460, PosY);
                    }
                    PosY += ByV * 2;
                    // These notes explain the phi columns above and the sign convention; their
                    // text is fixed.
                    Qdo = "(phi=0 : pas d'obstructions sous la toiture)";
                    e.Graphics.DrawString(Qdo, times2, Brushes.Black, lmarge - 25, PosY);
                    PosY += ByV;
                    Qdo = "(phi=1 : obstructions face opposée au vent et jusque sous la toiture)";
                    e.Graphics.DrawString(Qdo, times2, Brushes.Black, lmarge - 25, PosY);
                    PosY = (int)Math.Round(PosY + ByV * 1.5);
                    Qdo = "Coefficient positif indique un vent descendant.";
                    e.Graphics.DrawString(Qdo, times2, Brushes.Black, lmarge - 25, PosY);
                    PosY += ByV;
                    Qdo = "Coefficient négatif pour un vent en soulèvement.";
                    e.Graphics.DrawString(Qdo, times2, Brushes.Black, lmarge - 25, PosY);
                }
                else
                {
                    // For the other roof types, the left column gives Cpe for areas over 10 m² and
                    // the right column, at lmarge2, Cpe under 1 m². Each right value sits 30
                    // places after its left partner in MacroV, e.g. zone A uses MacroV[20] and
                    // MacroV[50].
                    Qdo = "Coefficients de pression extérieure";
                    e.Graphics.DrawString(Qdo, font2, Brushes.Black, lmarge - 25, PosY);
                    Qdo = "( Pour 1 m² < A < 10 m² : CpeA = Cpe1-(Cpe1-Cpe10) log A )";
                    e.Graphics.DrawString(Qdo, times2, Brushes.Black, lmarge + 330, PosY);
                    // 1.2 × 16 = 19.2 rounds to 19, so these rows are 19 units apart rather than
                    // 16.
                    PosY = (int)Math.Round(PosY + 1.2 * ByV);
                    Qdo = "log8=0.9 log6=0.8 log4=0.6 log2=0.3";
                    e.Graphics.DrawString(Qdo, new System.Drawing.Font("Times New Roman", 8f, FontStyle.Italic), Brushes.Black, lmarge + 500, PosY);
                    e.Graphics.DrawString("Cpe > 10 m²", timesB, Brushes.Black, lmarge - 10, PosY);
                    e.Graphics.DrawString("Cpe < 1 m²", timesB, Brushes.Black, lmarge2 - 10, PosY);
                    PosY = (int)Math.Round(PosY + 1.2 * ByV);
                    e.Graphics.DrawString("A", timesB, Brushes.Black, lmarge, PosY);
                    e.Graphics.DrawString(Conversions.ToString(MacroV[20]), times2, Brushes.Black, lmarge + 40, PosY);
                    e.Graphics.DrawString("A", timesB, Brushes.Black, lmarge2, PosY);
                    e.Graphics.DrawString(Conversions.ToString(MacroV[50]), times2, Brushes.Black, lmarge2 + 40, PosY);
                    PosY += ByV;
                    // A stored value of exactly 10.0 suppresses a zone. B prints only when
                    // MacroV[21] is not 10, and C only when both MacroV[21] and MacroV[22] are not
                    // 10, so a 10 in B hides C as well.
                    if (MacroV[21] != 10.0)
                    {
                        e.Graphics.DrawString("B", timesB, Brushes.Black, lmarge, PosY);
                        e.Graphics.DrawString(Conversions.ToString(MacroV[21]), times2, Brushes.Black, lmarge + 40, PosY);
                        e.Graphics.DrawString("B", timesB, Brushes.Black, lmarge2, PosY);
                        e.Graphics.DrawString(Conversions.ToString(MacroV[51]), times2, Brushes.Black, lmarge2 + 40, PosY);
                        if (MacroV[22] != 10.0)
                        {
                            PosY += ByV;
                            e.Graphics.DrawString("C", timesB, Brushes.Black, lmarge, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[22]), times2, Brushes.Black, lmarge + 40, PosY);
                            e.Graphics.DrawString("C", timesB, Brushes.Black, lmarge2, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[52]), times2, Brushes.Black, lmarge2 + 40, PosY);
                        }
                    }
                    // D and E always print, after a blank row, whatever happened to B and C.
                    PosY += ByV * 2;
                    e.Graphics.DrawString("D", timesB, Brushes.Black, lmarge, PosY);
                    e.Graphics.DrawString(Conversions.ToString(MacroV[23]), times2, Brushes.Black, lmarge + 40, PosY);
                    e.Graphics.DrawString("D", timesB, Brushes.Black, lmarge2, PosY);
                    e.Graphics.DrawString(Conversions.ToString(MacroV[53]), times2, Brushes.Black, lmarge2 + 40, PosY);
                    PosY += ByV;
                    e.Graphics.DrawString("E", timesB, Brushes.Black, lmarge, PosY);
                    e.Graphics.DrawString(Conversions.ToString(MacroV[24]), times2, Brushes.Black, lmarge + 40, PosY);
                    e.Graphics.DrawString("E", timesB, Brushes.Black, lmarge2, PosY);
                    e.Graphics.DrawString(Conversions.ToString(MacroV[54]), times2, Brushes.Black, lmarge2 + 40, PosY);
                    PosY += ByV * 2;
                    // For the pitched roof, the angle line also serves as the header row of a
                    // third column listing parapet values. That column appears only when
                    // MacroV[10] is non-zero, and its values f = 2, g = 1.5 and i = 1 are
                    // constants, not read from MacroV.
                    if (Operators.CompareString(TypeBatV, "2 VERSANTS", false) == 0)
                    {
                        Qdo = "Angle des versants = " + Conversions.ToString(Ag) + "°";
                        e.Graphics.DrawString(Qdo, timesB, Brushes.Black, lmarge, PosY);
                        if (MacroV[10] != 0.0)
                        {
                            e.Graphics.DrawString("Cp.net", timesB, Brushes.Black, lmarge + 190, PosY);
                            e.Graphics.DrawString("acrotères", times2, Brushes.Black, lmarge + 240, PosY);
                        }
                        PosY = (int)Math.Round(PosY + ByV * 1.5);
                        if (VentLgpPig == 1.0)
                        {
                            e.Graphics.DrawString("F", timesB, Brushes.Black, lmarge, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[25]), times2, Brushes.Black, lmarge + 40, PosY);
                            e.Graphics.DrawString("ou", timesB, Brushes.Black, lmarge + 85, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[26]), times2, Brushes.Black, lmarge + 125, PosY);
                            e.Graphics.DrawString("F", timesB, Brushes.Black, lmarge2, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[55]), times2, Brushes.Black, lmarge2 + 40, PosY);
                            e.Graphics.DrawString("ou", timesB, Brushes.Black, lmarge2 + 85, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[56]), times2, Brushes.Black, lmarge2 + 125, PosY);
                            if (MacroV[10] != 0.0)
                            {
                                e.Graphics.DrawString("f", timesB, Brushes.Black, lmarge + 200, PosY);
                                e.Graphics.DrawString(Conversions.ToString(2), times2, Brushes.Black, lmarge + 230, PosY);
                            }
                            PosY += ByV;
                            e.Graphics.DrawString("G", timesB, Brushes.Black, lmarge, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[29]), times2, Brushes.Black, lmarge + 40, PosY);
                            e.Graphics.DrawString("ou", timesB, Brushes.Black, lmarge + 85, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[30]), times2, Brushes.Black, lmarge + 125, PosY);
                            e.Graphics.DrawString("G", timesB, Brushes.Black, lmarge2, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[59]), times2, Brushes.Black, lmarge2 + 40, PosY);
                            e.Graphics.DrawString("ou", timesB, Brushes.Black, lmarge2 + 85, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[60]), times2, Brushes.Black, lmarge2 + 125, PosY);
                            if (MacroV[10] != 0.0)
                            {
                                e.Graphics.DrawString("g", timesB, Brushes.Black, lmarge + 200, PosY);
                                e.Graphics.DrawString(Conversions.ToString(1.5), times2, Brushes.Black, lmarge + 230, PosY);
                            }
                            PosY += ByV;
                            e.Graphics.DrawString("H", timesB, Brushes.Black, lmarge, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[31]), times2, Brushes.Black, lmarge + 40, PosY);
                            e.Graphics.DrawString("ou", timesB, Brushes.Black, lmarge + 85, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[32]), times2, Brushes.Black, lmarge + 125, PosY);
                            e.Graphics.DrawString("H", timesB, Brushes.Black, lmarge2, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[61]), times2, Brushes.Black, lmarge2 + 40, PosY);
                            e.Graphics.DrawString("ou", timesB, Brushes.Black, lmarge2 + 85, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[62]), times2, Brushes.Black, lmarge2 + 125, PosY);
                            PosY += ByV;
                            e.Graphics.DrawString("I", timesB, Brushes.Black, lmarge, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[33]), times2, Brushes.Black, lmarge + 40, PosY);
                            e.Graphics.DrawString("ou", timesB, Brushes.Black, lmarge + 85, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[34]), times2, Brushes.Black, lmarge + 125, PosY);
                            e.Graphics.DrawString("I", timesB, Brushes.Black, lmarge2, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[63]), times2, Brushes.Black, lmarge2 + 40, PosY);
                            e.Graphics.DrawString("ou", timesB, Brushes.Black, lmarge2 + 85, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[64]), times2, Brushes.Black, lmarge2 + 125, PosY);
                            if (MacroV[10] != 0.0)
                            {
                                e.Graphics.DrawString("i", timesB, Brushes.Black, lmarge + 200, PosY);
                                e.Graphics.DrawString(Conversions.ToString(1), times2, Brushes.Black, lmarge + 230, PosY);
                            }
                            PosY += ByV;
                            e.Graphics.DrawString("J", timesB, Brushes.Black, lmarge, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[35]), times2, Brushes.Black, lmarge + 40, PosY);
                            e.Graphics.DrawString("ou", timesB, Brushes.Black, lmarge + 85, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[36]), times2, Brushes.Black, lmarge + 125, PosY);
                            e.Graphics.DrawString("J", timesB, Brushes.Black, lmarge2, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[65]), times2, Brushes.Black, lmarge2 + 40, PosY);
                            e.Graphics.DrawString("ou", timesB, Brushes.Black, lmarge2 + 85, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[66]), times2, Brushes.Black, lmarge2 + 125, PosY);
                        }
                        // Layout 2 shows the same zones without the alternatives or row J. Parapet
                        // entries f, g and i still depend on MacroV[10].
                        if (VentLgpPig == 2.0)
                        {
                            e.Graphics.DrawString("F", timesB, Brushes.Black, lmarge, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[25]), times2, Brushes.Black, lmarge + 40, PosY);
                            e.Graphics.DrawString("F", timesB, Brushes.Black, lmarge2, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[55]), times2, Brushes.Black, lmarge2 + 40, PosY);
                            if (MacroV[10] != 0.0)
                            {
                                e.Graphics.DrawString("f", timesB, Brushes.Black, lmarge + 200, PosY);
                                e.Graphics.DrawString(Conversions.ToString(2), times2, Brushes.Black, lmarge + 230, PosY);
                            }
                            PosY += ByV;
                            e.Graphics.DrawString("G", timesB, Brushes.Black, lmarge, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[29]), times2, Brushes.Black, lmarge + 40, PosY);
                            e.Graphics.DrawString("G", timesB, Brushes.Black, lmarge2, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[59]), times2, Brushes.Black, lmarge2 + 40, PosY);
                            if (MacroV[10] != 0.0)
                            {
                                e.Graphics.DrawString("g", timesB, Brushes.Black, lmarge + 200, PosY);
                                e.Graphics.DrawString(Conversions.ToString(1.5), times2, Brushes.Black, lmarge + 230, PosY);
                            }
                            PosY += ByV;
                            e.Graphics.DrawString("H", timesB, Brushes.Black, lmarge, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[31]), times2, Brushes.Black, lmarge + 40, PosY);
                            e.Graphics.DrawString("H", timesB, Brushes.Black, lmarge2, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[61]), times2, Brushes.Black, lmarge2 + 40, PosY);
                            PosY += ByV;
                            e.Graphics.DrawString("I", timesB, Brushes.Black, lmarge, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[33]), times2, Brushes.Black, lmarge + 40, PosY);
                            e.Graphics.DrawString("I", timesB, Brushes.Black, lmarge2, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[63]), times2, Brushes.Black, lmarge2 + 40, PosY);
                            if (MacroV[10] != 0.0)
                            {
                                e.Graphics.DrawString("i", timesB, Brushes.Black, lmarge + 200, PosY);
                                e.Graphics.DrawString(Conversions.ToString(1), times2, Brushes.Black, lmarge + 230, PosY);
                            }
                        }
                    }
                    // For the single-slope roof, the parapet column lists f, g and h for layouts 1
                    // and 2. Layout 1 prints one value per zone, while layout 2 adds the "ou"
                    // alternative from MacroV[26], [30] and [32] and their partners 56, 60 and 62.
                    if (Operators.CompareString(TypeBatV, "1 VERSANT", false) == 0)
                    {
                        Qdo = "Angle du versant = " + Conversions.ToString(Ag) + "°";
                        e.Graphics.DrawString(Qdo, timesB, Brushes.Black, lmarge, PosY);
                        if (MacroV[10] != 0.0)
                        {
                            e.Graphics.DrawString("Cp.net", timesB, Brushes.Black, lmarge + 190, PosY);
                            e.Graphics.DrawString("acrotères", times2, Brushes.Black, lmarge + 240, PosY);
                        }
                        PosY = (int)Math.Round(PosY + ByV * 1.5);
                        if (VentLgpPig == 1.0)
                        {
                            e.Graphics.DrawString("F", timesB, Brushes.Black, lmarge, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[25]), times2, Brushes.Black, lmarge + 40, PosY);
                            e.Graphics.DrawString("F", timesB, Brushes.Black, lmarge2, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[55]), times2, Brushes.Black, lmarge2 + 40, PosY);
                            if (MacroV[10] != 0.0)
                            {
                                e.Graphics.DrawString("f", timesB, Brushes.Black, lmarge + 200, PosY);
                                e.Graphics.DrawString(Conversions.ToString(2), times2, Brushes.Black, lmarge + 230, PosY);
                            }
                            PosY += ByV;
                            e.Graphics.DrawString("G", timesB, Brushes.Black, lmarge, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[29]), times2, Brushes.Black, lmarge + 40, PosY);
                            e.Graphics.DrawString("G", timesB, Brushes.Black, lmarge2, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[59]), times2, Brushes.Black, lmarge2 + 40, PosY);
                            if (MacroV[10] != 0.0)
                            {
                                e.Graphics.DrawString("g", timesB, Brushes.Black, lmarge + 200, PosY);
                                e.Graphics.DrawString(Conversions.ToString(1.5), times2, Brushes.Black, lmarge + 230, PosY);
                            }
                            PosY += ByV;
                            e.Graphics.DrawString("H", timesB, Brushes.Black, lmarge, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[31]), times2, Brushes.Black, lmarge + 40, PosY);
                            e.Graphics.DrawString("H", timesB, Brushes.Black, lmarge2, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[61]), times2, Brushes.Black, lmarge2 + 40, PosY);
                            if (MacroV[10] != 0.0)
                            {
                                e.Graphics.DrawString("h", timesB, Brushes.Black, lmarge + 200, PosY);
                                e.Graphics.DrawString(Conversions.ToString(1), times2, Brushes.Black, lmarge + 230, PosY);
                            }
                        }
                        if (VentLgpPig == 2.0)
                        {
                            e.Graphics.DrawString("F", timesB, Brushes.Black, lmarge, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[25]), times2, Brushes.Black, lmarge + 40, PosY);
                            e.Graphics.DrawString("ou", timesB, Brushes.Black, lmarge + 85, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[26]), times2, Brushes.Black, lmarge + 125, PosY);
                            e.Graphics.DrawString("F", timesB, Brushes.Black, lmarge2, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[55]), times2, Brushes.Black, lmarge2 + 40, PosY);
                            e.Graphics.DrawString("ou", timesB, Brushes.Black, lmarge2 + 85, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[56]), times2, Brushes.Black, lmarge2 + 125, PosY);
                            if (MacroV[10] != 0.0)
                            {
                                e.Graphics.DrawString("f", timesB, Brushes.Black, lmarge + 200, PosY);
                                e.Graphics.DrawString(Conversions.ToString(2), times2, Brushes.Black, lmarge + 230, PosY);
                            }
                            PosY += ByV;
                            e.Graphics.DrawString("G", timesB, Brushes.Black, lmarge, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[29]), times2, Brushes.Black, lmarge + 40, PosY);
                            e.Graphics.DrawString("ou", timesB, Brushes.Black, lmarge + 85, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[30]), times2, Brushes.Black, lmarge + 125, PosY);
                            e.Graphics.DrawString("G", timesB, Brushes.Black, lmarge2, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[59]), times2, Brushes.Black, lmarge2 + 40, PosY);
                            e.Graphics.DrawString("ou", timesB, Brushes.Black, lmarge2 + 85, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[60]), times2, Brushes.Black, lmarge2 + 125, PosY);
                            if (MacroV[10] != 0.0)
                            {
                                e.Graphics.DrawString("g", timesB, Brushes.Black, lmarge + 200, PosY);
                                e.Graphics.DrawString(Conversions.ToString(1.5), times2, Brushes.Black, lmarge + 230, PosY);
                            }
                            PosY += ByV;
                            e.Graphics.DrawString("H", timesB, Brushes.Black, lmarge, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[31]), times2, Brushes.Black, lmarge + 40, PosY);
                            e.Graphics.DrawString("ou", timesB, Brushes.Black, lmarge + 85, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[32]), times2, Brushes.Black, lmarge + 125, PosY);
                            e.Graphics.DrawString("H", timesB, Brushes.Black, lmarge2, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[61]), times2, Brushes.Black, lmarge2 + 40, PosY);
                            e.Graphics.DrawString("ou", timesB, Brushes.Black, lmarge2 + 85, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[62]), times2, Brushes.Black, lmarge2 + 125, PosY);
                            if (MacroV[10] != 0.0)
                            {
                                e.Graphics.DrawString("h", timesB, Brushes.Black, lmarge + 200, PosY);
                                e.Graphics.DrawString(Conversions.ToString(1), times2, Brushes.Black, lmarge + 230, PosY);
                            }
                        }
                        if (VentLgpPig == 3.0)
                        {
                            e.Graphics.DrawString("Fsup", timesB, Brushes.Black, lmarge, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[25]), times2, Brushes.Black, lmarge + 40, PosY);
                            e.Graphics.DrawString("Fsup", timesB, Brushes.Black, lmarge2, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[55]), times2, Brushes.Black, lmarge2 + 40, PosY);
                            if (MacroV[10] != 0.0)
                            {
                                e.Graphics.DrawString("f", timesB, Brushes.Black, lmarge + 200, PosY);
                                e.Graphics.DrawString(Conversions.ToString(2), times2, Brushes.Black, lmarge + 230, PosY);
                            }
                            PosY += ByV;
                            e.Graphics.DrawString("Finf", timesB, Brushes.Black, lmarge, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[27]), times2, Brushes.Black, lmarge + 40, PosY);
                            e.Graphics.DrawString("Finf", timesB, Brushes.Black, lmarge2, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[57]), times2, Brushes.Black, lmarge2 + 40, PosY);
                            if (MacroV[10] != 0.0)
                            {
                                e.Graphics.DrawString("f", timesB, Brushes.Black, lmarge + 200, PosY);
                                e.Graphics.DrawString(Conversions.ToString(2), times2, Brushes.Black, lmarge + 230, PosY);
                            }
                            PosY += ByV;
                            e.Graphics.DrawString("G", timesB, Brushes.Black, lmarge, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[29]), times2, Brushes.Black, lmarge + 40, PosY);
                            e.Graphics.DrawString("G", timesB, Brushes.Black, lmarge2, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[59]), times2, Brushes.Black, lmarge2 + 40, PosY);
                            if (MacroV[10] != 0.0)
                            {
                                e.Graphics.DrawString("g", timesB, Brushes.Black, lmarge + 200, PosY);
                                e.Graphics.DrawString(Conversions.ToString(1.5), times2, Brushes.Black, lmarge + 230, PosY);
                            }
                            PosY += ByV;
                            e.Graphics.DrawString("H", timesB, Brushes.Black, lmarge, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[31]), times2, Brushes.Black, lmarge + 40, PosY);
                            e.Graphics.DrawString("H", timesB, Brushes.Black, lmarge2, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[61]), times2, Brushes.Black, lmarge2 + 40, PosY);
                            PosY += ByV;
                            e.Graphics.DrawString("I", timesB, Brushes.Black, lmarge, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[33]), times2, Brushes.Black, lmarge + 40, PosY);
                            e.Graphics.DrawString("I", timesB, Brushes.Black, lmarge2, PosY);
                            e.Graphics.DrawString(Conversions.ToString(MacroV[63]), times2, Brushes.Black, lmarge2 + 40, PosY);
                            if (MacroV[10] != 0.0)
                            {
                                e.Graphics.DrawString("i", timesB, Brushes.Black, lmarge + 200, PosY);
                                e.Graphics.DrawString(Conversions.ToString(1), times2, Brushes.Black, lmarge + 230, PosY);
                            }
                        }
                    }
                    if (Operators.CompareString(TypeBatV, "TERRASSE", false) == 0)
                    {
                        PosY = (int)Math.Round(PosY - ByV * 1.5);
                        e.Graphics.DrawString("Cp.net", timesB, Brushes.Black, lmarge + 190, PosY);
                        e.Graphics.DrawString("acrotères", times2, Brushes.Black, lmarge + 240, PosY);
                        PosY = (int)Math.Round(PosY + ByV * 1.5);
                        e.Graphics.DrawString("F", timesB, Brushes.Black, lmarge, PosY);
                        e.Graphics.DrawString(Conversions.ToString(MacroV[25]), times2, Brushes.Black, lmarge + 40, PosY);
                        e.Graphics.DrawString("F", timesB, Brushes.Black, lmarge2, PosY);
                        e.Graphics.DrawString(Conversions.ToString(MacroV[55]), times2, Brushes.Black, lmarge2 + 40, PosY);
                        e.Graphics.DrawString("f", timesB, Brushes.Black, lmarge + 200, PosY);
                        e.Graphics.DrawString(Conversions.ToString(2), times2, Brushes.Black, lmarge + 230, PosY);
                        PosY += ByV;
                        e.Graphics.DrawString("G", timesB, Brushes.Black, lmarge, PosY);
                        e.Graphics.DrawString(Conversions.ToString(MacroV[29]), times2, Brushes.Black, lmarge + 40, PosY);
                        e.Graphics.DrawString("G", timesB, Brushes.Black, lmarge2, PosY);
                        e.Graphics.DrawString(Conversions.ToString(MacroV[59]), times2, Brushes.Black, lmarge2 + 40, PosY);
                        e.Graphics.DrawString("g", timesB, Brushes.Black, lmarge + 200, PosY);
                        e.Graphics.DrawString(Conversions.ToString(1.5), times2, Brushes.Black, lmarge + 230, PosY);
                        PosY += ByV;
                        e.Graphics.DrawString("H", timesB, Brushes.Black, lmarge, PosY);
                        e.Graphics.DrawString(Conversions.ToString(MacroV[31]), times2, Brushes.Black, lmarge + 40, PosY);
                        e.Graphics.DrawString("H", timesB, Brushes.Black, lmarge2, PosY);
                        e.Graphics.DrawString(Conversions.ToString(MacroV[61]), times2, Brushes.Black, lmarge2 + 40, PosY);
                        PosY += ByV;
                        e.Graphics.DrawString("I", timesB, Brushes.Black, lmarge, PosY);
                        e.Graphics.DrawString(Conversions.ToString(MacroV[33]), times2, Brushes.Black, lmarge + 40, PosY);
                        e.Graphics.DrawString("ou", timesB, Brushes.Black, lmarge + 85, PosY);
                        e.Graphics.DrawString(Conversions.ToString(MacroV[34]), times2, Brushes.Black, lmarge + 125, PosY);
                        e.Graphics.DrawString("I", timesB, Brushes.Black, lmarge2, PosY);
                        e.Graphics.DrawString(Conversions.ToString(MacroV[63]), times2, Brushes.Black, lmarge2 + 40, PosY);
                        e.Graphics.DrawString("ou", timesB, Brushes.Black, lmarge2 + 85, PosY);
                        e.Graphics.DrawString(Conversions.ToString(MacroV[64]), times2, Brushes.Black, lmarge2 + 125, PosY);
                        e.Graphics.DrawString("i", timesB, Brushes.Black, lmarge + 200, PosY);
                        e.Graphics.DrawString(Conversions.ToString(1), times2, Brushes.Black, lmarge + 230, PosY);
                    }
                    // The internal-pressure section follows whichever zone table was printed; its
                    // values are fixed text.
                    PosY += 2 * ByV;
                    Qdo = "Coefficients de pression intérieure";
                    e.Graphics.DrawString(Qdo, font2, Brushes.Black, lmarge - 25, PosY);
                    PosY = (int)Math.Round(PosY + 1.2 * ByV);
                    e.Graphics.DrawString("Les plus défavorables cas bâtiment fermé : ", times2, Brushes.Black, lmarge, PosY);
                    e.Graphics.DrawString("Surpression +0.2    Dépression -0.3", timesB, Brushes.Black, lmarge + 260, PosY);
                    // q becomes MacroV[5] divided by MacroV[3] for a single slope with layout 1 or
                    // 2, a pitched roof with layout 1, or a flat roof. It is divided by MacroV[2]
                    // for the remaining single-slope and pitched layouts.
                    if (Operators.CompareString(TypeBatV, "1 VERSANT", false) == 0)
                    {
                        if (VentLgpPig == 1.0 || VentLgpPig == 2.0)
                        {
                            q = MacroV[5] / MacroV[3];
                        }
                        else
                        {
                            q = MacroV[5] / MacroV[2];
                        }
                    }
                    if (Operators.CompareString(TypeBatV, "2 VERSANTS", false) == 0)
                    {
                        if (VentLgpPig == 1.0)
                        {
                            q = MacroV[5] / MacroV[3];
                        }
                        else
                        {
                            q = MacroV[5] / MacroV[2];
                        }
                    }
                    if (Operators.CompareString(TypeBatV, "TERRASSE", false) == 0)
                    {
                        q = MacroV[5] / MacroV[3];
                    }
                    // Double division never throws, even inside checked: a zero divisor gives
                    // +infinity for a positive MacroV[5], or NaN when both are 0, and both fail q
                    // < 5, so the line is skipped. Below 1 the factor is 0.85; from 1 up to 5 it
                    // rises toward 1.0, rounded to two places, e.g. q = 3.4 gives 0.85 + 0.15 ×
                    // 2.4 / 4 = 0.94.
                    if (q < 5.0)
                    {
                        if (q < 1.0)
                        {
                            Kdc = 0.85;
                        }
                        else
                        {
                            Kdc = Math.Round(0.85 + 0.15 * (q - 1.0) / 4.0, 2);
                        }
                        // Kdc is a form field, so the factor printed here stays available after
                        // the page is done.
                        Qdo = "Coefficient de réduction pour défaut de corrélation 'au vent' et 'sous le vent' :  " + Conversions.ToString(Kdc) + "  à appliquer sur Cpe faces D et E.";
                        // This line goes at the fixed y = 1085, near the bottom of the outer frame
                        // that ends at 1110, rather than at PosY. Its position does not depend on
                        // how many table rows were printed.
                        e.Graphics.DrawString(Qdo, times2, Brushes.Black, lmarge, 1085f);
                    }
                }
            }
        }
    }
}
