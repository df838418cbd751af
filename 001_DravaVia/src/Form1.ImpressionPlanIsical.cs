/*
 * Draws one printed sheet of a plan. It starts with an optional diagonal watermark chosen from
 * flags in Module1, then a frame with a title block holding a logo, project texts, version, sheet
 * number and calculation code, then the drawing itself inside a clipped area. The drawing comes
 * from arrays shared on the form: the method sets a 2D plan view, calls regenere and then epure
 * with Imprime at 1, and walks LigneP (lines), LigneC (dimension texts) and LigneS (typed symbols,
 * labels and fills). Every stored point is mapped with x = 25 + 0.75·x and y = 90 + 0.75·y.
 * SRisi3D2 draws between the LigneC and LigneS passes with the same vertical offset, and regenere
 * runs again at the end before the clip is cleared.
 */
using System;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
    public partial class Form1
    {
        /// <summary>
        /// Print handler for one page. It writes many form fields (i, coul, x1p, myPen, PenFont,
        /// Chp and others) as scratch state, so values left from earlier calls can be read where a
        /// row does not set them, as with Chp for type 20 rows.
        /// </summary>
        private void PrintDocument9_PrintPage(object sender, System.Drawing.Printing.PrintPageEventArgs e)
        {
            int LigneWidth0;
            int pg0h;
            int limit0;
            int par1;
            System.Drawing.Rectangle zoophit;
            DateTime jourH;
            int hs;
            System.Drawing.Font drawFontBr;
            System.Drawing.Pen croipen0;
            System.Drawing.Pen armaPen;
            int xIsi;
            System.Drawing.Point[] dre1;
            System.Drawing.Point parapoint;
            System.Drawing.Image Icone;
            System.Drawing.Point dpoint1;
            System.Drawing.Point dpoint2;
            Exception EsX;
            System.Drawing.Point parapoint2;
            System.Drawing.StringFormat TextFormData;
            System.Drawing.PointF[] lccolo0;
            System.Drawing.PointF Cq1;
            System.Drawing.PointF Cq2;
            System.Drawing.PointF Cq3;
            System.Drawing.PointF Cq4;
            int x1dr;
            int y1dr;
            int QacadP;
            System.Drawing.Point[] dgbmp0;
            // The watermark blocks test Module1.OKbase and Module1.OKisical. Each combination
            // draws at most one text: 0 gives the limited-nodes text, 1 the evaluation text, 2
            // with OKisical 0 the trial text, and 2 with OKisical 2 the unregistered text, which
            // appears only while InscriptionFaite is false.
            var localOKbase = Module1.OKbase;
            if (localOKbase == 0)
            {
                // The origin moves 90 units right and the axes turn 32 degrees, so the 75 pt text
                // runs diagonally across the page. The rotation is undone before the translation
                // so the page ends up back in its untransformed state.
                e.Graphics.TranslateTransform(90f, 0f);
                e.Graphics.RotateTransform(32f);
                e.Graphics.DrawString("   Version limitée " + Conversions.ToString(Module1.LIMITnoeud) + " noeuds", new System.Drawing.Font("Impact", 75f, System.Drawing.FontStyle.Bold), System.Drawing.Brushes.LightGray, 0f, 0f);
                e.Graphics.RotateTransform(-32f);
                e.Graphics.TranslateTransform(-90f, 0f);
            }

            // This uses a separate if rather than else-if, but OKbase can only equal one value, so
            // the blocks exclude one another.
            if (Module1.OKbase == 1)
            {
                e.Graphics.TranslateTransform(90f, 0f);
                e.Graphics.RotateTransform(32f);
                e.Graphics.DrawString("   Version d'évaluation ", new System.Drawing.Font("Impact", 75f, System.Drawing.FontStyle.Bold), System.Drawing.Brushes.Gray, 0f, 0f);
                e.Graphics.RotateTransform(-32f);
                e.Graphics.TranslateTransform(-90f, 0f);
            }

            // The & operator evaluates both comparisons. For booleans the result is the same as
            // with &&.
            if (Module1.OKbase == 2 & Module1.OKisical == 0)
            {
                e.Graphics.TranslateTransform(90f, 0f);
                e.Graphics.RotateTransform(32f);
                e.Graphics.DrawString("   Version d'ESSAI " + Conversions.ToString(Module1.LIMITnoeud) + " noeuds", new System.Drawing.Font("Impact", 75f, System.Drawing.FontStyle.Bold), System.Drawing.Brushes.LightGray, 0f, 0f);
                e.Graphics.RotateTransform(-32f);
                e.Graphics.TranslateTransform(-90f, 0f);
            }

            jourH = DateTime.Now;
            // The transform is applied even when InscriptionFaite is true and nothing is drawn. It
            // is still undone right after, so later drawing is unaffected.
            if (Module1.OKbase == 2 & Module1.OKisical == 2)
            {
                e.Graphics.TranslateTransform(90f, 0f);
                e.Graphics.RotateTransform(32f);
                if (Module1.InscriptionFaite == false)
                    e.Graphics.DrawString("   Version non enregistrée ", new System.Drawing.Font("Impact", 75f, System.Drawing.FontStyle.Bold), System.Drawing.Brushes.LightGray, 0f, 0f);
                e.Graphics.RotateTransform(-32f);
                e.Graphics.TranslateTransform(-90f, 0f);
            }

            int dg;
            int Hcarto;
            int ligh;
            int MidL1;
            int midh;
            int xm;
            int ym;
            string QStr;
            var jour = DateAndTime.Now;
            // Converts millimetres to page units: 3.937 is 100/25.4, which gives hundredths of an
            // inch, the usual GDI+ unit on a print page. For example, 16 mm becomes round(62.99) =
            // 63.
            var DessRatio = 3.937;
            var pen1 = new System.Drawing.Pen(System.Drawing.Color.Black, 1f);
            var bPenG = new System.Drawing.Pen(System.Drawing.Color.Black, 0.5f);
            var PenFont1 = new System.Drawing.Font("Arial", 10f, System.Drawing.FontStyle.Bold);
            // Clears any clip left from a previous page, so the frame and title block can be drawn
            // over the whole page.
            e.Graphics.ResetClip();
            // The frame is 1090 by 748 units with its top-left corner at (25, 25). posicaX and
            // posicay are form fields, and later title-block coordinates are built from them.
            posicaX = 25;
            posicay = 25;
            e.Graphics.DrawRectangle(pen1, posicaX, posicay, 1090, 748);
            limit0 = 2;
            LigneWidth0 = 1090;
            // Height of the title band: 16 mm gives 63 units, so the band runs from y 25 to ligh =
            // 88.
            pg0h = (int)Math.Round(16.0 * DessRatio);
            e.Graphics.DrawRectangle(pen1, posicaX, posicay, LigneWidth0, pg0h);
            // Left divider 70 mm in from the frame edge: round(25 + 275.59) = 301.
            dg = (int)Math.Round(posicaX + 70.0 * DessRatio);
            ym = posicay;
            ligh = posicay + pg0h;
            e.Graphics.DrawLine(pen1, dg, ym, dg, ligh);
            // Right divider 70 mm in from the right edge: round(25 + 1090 − 275.59) = 839. The
            // centre column between dg and Hcarto is then split at MidL1 = round((301 + 839)/2) =
            // 570.
            Hcarto = (int)Math.Round(posicaX + LigneWidth0 - 70.0 * DessRatio);
            e.Graphics.DrawLine(pen1, Hcarto, ym, Hcarto, ligh);
            // Horizontal split 6 mm below the top: round(48.62) = 49. This line spans from dg to
            // the right edge, so the logo cell on the left stays full height.
            midh = (int)Math.Round(posicay + 6.0 * DessRatio);
            MidL1 = (int)Math.Round((dg + Hcarto) / 2.0);
            e.Graphics.DrawLine(pen1, MidL1, ligh, MidL1, midh);
            e.Graphics.DrawLine(pen1, dg, midh, posicaX + LigneWidth0, midh);
            // Small box 20 mm from the right edge: round(1115 − 78.74) = 1036.
            xIsi = (int)Math.Round(posicaX + LigneWidth0 - 20.0 * DessRatio);
            // xm holds a y value, the middle of the lower band: (88 + 49)/2 = 68.5. Math.Round
            // rounds halves to even, so this gives 68.
            xm = (int)Math.Round((ligh + midh) / 2.0);
            e.Graphics.DrawLine(pen1, xIsi, midh, xIsi, ligh);
            e.Graphics.DrawLine(pen1, Hcarto, xm, xIsi, xm);
            e.Graphics.DrawString("     ISICAL", new System.Drawing.Font("Arial", 8f), System.Drawing.Brushes.Black, xIsi, midh + limit0 + limit0);
            e.Graphics.DrawString("     v." + Module1.NomVersion, new System.Drawing.Font("Arial", 8f), System.Drawing.Brushes.Black, xIsi, xm);
            e.Graphics.DrawString(" " + Module1.Tnom1, new System.Drawing.Font("Arial", 10f), System.Drawing.Brushes.Black, dg, midh + limit0);
            e.Graphics.DrawString(" " + Module1.Tville1, new System.Drawing.Font("Arial", 10f), System.Drawing.Brushes.Black, dg, xm);
            e.Graphics.DrawString(" " + Module1.Tref[1], new System.Drawing.Font("Arial", 10f), System.Drawing.Brushes.Black, MidL1, midh + limit0 * 5);
            e.Graphics.DrawString("Le   " + Module1.Tdate1, new System.Drawing.Font("Arial", 9f), System.Drawing.Brushes.Black, Hcarto + 20, midh + limit0);
            Qdo = "Aff. : " + Module1.Taff1;
            e.Graphics.DrawString(Qdo, new System.Drawing.Font("Arial", 12f), System.Drawing.Brushes.Black, Hcarto + 20, ym + limit0);
            // Inner rectangle inset 2 units inside the small box: width 1115 − 1036 − 4 = 75,
            // height 88 − 49 − 4 = 35.
            par1 = posicaX + LigneWidth0 - xIsi - 4;
            QacadP = ligh - midh - 4;
            e.Graphics.DrawRectangle(bPenG, xIsi + 2, midh + 2, par1, QacadP);
            // par1 and QacadP are reused for the logo cell: round(275.59 − 4) = 272 wide and 63 −
            // 4 = 59 high.
            par1 = (int)Math.Round(70.0 * DessRatio - 4);
            QacadP = pg0h - 4;
            try
            {
                // The installation folder path has its backslashes turned into forward slashes
                // before loading. Image.FromFile accepts either separator on Windows.
                Icone = System.Drawing.Image.FromFile((Module1.dossinstal + "\\logodorvivel.bmp").Replace("\\", "/"));
                dpoint1 = new System.Drawing.Point(posicaX + 2, posicay + 2);
                dpoint2 = new System.Drawing.Point(posicaX + 2 + par1, posicay + 2);
                parapoint = new System.Drawing.Point(posicaX + 2, posicay + 2 + QacadP);
                // DrawImage with three points maps the image to a parallelogram given by top-left,
                // top-right and bottom-left. Here these make an axis-aligned 272 by 59 box at (27,
                // 27), so the bitmap is stretched to fit the cell whatever its own size.
                var dp = new System.Drawing.Point[] { dpoint1, dpoint2, parapoint };
                e.Graphics.DrawImage(Icone, dp);
            }
            catch (Exception EsX2)
            {
                // A failed load only shows a message box and lets the page print without the logo.
                // Because the handler runs once per page, the box can appear once per page.
                EsX = EsX2;
                Interaction.MsgBox("Il n'y a pas de LOGO 'logodorvivel.bmp' ", MsgBoxStyle.OkOnly, "Dorvivel");
            }

            Qdo = Module1.Hypodo[1];
            e.Graphics.DrawString(Qdo, PenFont1, System.Drawing.Brushes.Black, dg + 10, ym + limit0 * 2);
            Qdo = "";
            // Only the values 1 and 2 add a code label. Any other TypCal leaves Qdo empty, so the
            // sheet line ends with two spaces.
            switch (TypCal)
            {
                case 1:
                    {
                        Qdo = "( CM66 )";
                        break;
                    }

                case 2:
                    {
                        Qdo = "( Eurocode )";
                        break;
                    }
            }

            e.Graphics.DrawString("Feuille N° " + Conversions.ToString(Ftab) + "  " + Qdo, new System.Drawing.Font("Arial", 9f), System.Drawing.Brushes.Black, Hcarto + 20, xm + limit0);
            cliX1i = 27;
            cliY1i = 90;
            cliX2i = 1086;
            cliY2i = 681;
            // The Rectangle constructor takes x, y, width and height, so the clip spans x 27 to
            // 1113 and y 90 to 771. That sits inside the frame, below the title band that ends at
            // 88.
            zoophit = new System.Drawing.Rectangle(cliX1i, cliY1i, cliX2i, cliY2i);
            e.Graphics.SetClip(zoophit);
            // Vertical offset added to every drawing y coordinate. It equals the clip top, so a
            // stored y of 0 lands on the first visible row.
            int DepPg = 90;
            ModeIsi = "2D";
            typdess = "PLAN";
            // The view mode and drawing type are set before regenere, so it runs with a 2D plan
            // view.
            regenere();
            Imprime = 1.0;
            // The loops below use LigneP1, LigneC1 and LigneS1 as row counts after epure runs.
            // Zeroing them first means no rows are drawn unless that call sets them.
            LigneP1 = 0.0;
            LigneC1 = 0.0;
            IPolyg1 = 0;
            LigneS1 = 0.0;
            epure();
            // Imprime is 1 only around the epure call and returns to 0 right after.
            Imprime = 0.0;
            // Scale from stored coordinates to page units. For example, stored point (100, 200)
            // maps to (25 + 75, 90 + 150) = (100, 240).
            Rapp = 0.75;
            for (i = 1; i <= (int)Math.Round(LigneP1); i = i + 1)
            {
                // Column 1 is a colour index into rgbstand, whose columns 1 to 3 hold red, green
                // and blue. Columns 2 to 5 are the two end points, 6 is the line type, 7 the width
                // and 8 the end-mark flag.
                coul = (int)Math.Round(LigneP[i, 1]);
                x1p = (int)Math.Round(LigneP[i, 2]);
                y1p = (int)Math.Round(LigneP[i, 3]);
                x2p = (int)Math.Round(LigneP[i, 4]);
                y2p = (int)Math.Round(LigneP[i, 5]);
                TypeLigne = LigneP[i, 6];
                EpLigne = LigneP[i, 7];
                Style1Cote = (int)Math.Round(LigneP[i, 8]);
                // The width read from column 7 is replaced here, so every line in this pass uses
                // 0.5.
                EpLigne = 0.5;
                rb1 = (int)Math.Round(rgbstand[coul, 1]);
                rb2 = (int)Math.Round(rgbstand[coul, 2]);
                rb3 = (int)Math.Round(rgbstand[coul, 3]);
                // Colour is used only when PrintCouleur2 equals 1. Any other value prints in
                // black.
                if (PrintCouleur2 == 1.0)
                    myPen = new System.Drawing.Pen(System.Drawing.Color.FromArgb(rb1, rb2, rb3), (float)EpLigne);
                else
                {
                    myPen = new System.Drawing.Pen(System.Drawing.Color.Black, (float)EpLigne);
                }

                myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid;
                // Type 2 switches to the TraitMixte dash pattern. Any other type stays solid.
                if (TypeLigne == 2.0)
                    myPen.DashPattern = TraitMixte;
                // The end points are scaled before the end marks, so the circles below are centred
                // on the printed positions.
                x1p = (int)Math.Round(25.0 + x1p * Rapp);
                y1p = (int)Math.Round(DepPg + y1p * Rapp);
                x2p = (int)Math.Round(25.0 + x2p * Rapp);
                y2p = (int)Math.Round(DepPg + y2p * Rapp);
                e.Graphics.DrawLine(myPen, x1p, y1p, x2p, y2p);
                if (Style1Cote == 1)
                {
                    // Style1Cote 1 draws a full circle of diameter TailleS1 centred on each end.
                    // For example, a size of 6 puts the bounding box 3 units up and left of the
                    // point. The size is not scaled by Rapp.
                    TailleS10 = TailleS1;
                    xp = (int)Math.Round(x1p - TailleS10 / 2.0);
                    yp = (int)Math.Round(y1p - TailleS10 / 2.0);
                    e.Graphics.DrawArc(myPen, xp, yp, TailleS10, TailleS10, 0, 360);
                    xp = (int)Math.Round(x2p - TailleS10 / 2.0);
                    yp = (int)Math.Round(y2p - TailleS10 / 2.0);
                    e.Graphics.DrawArc(myPen, xp, yp, TailleS10, TailleS10, 0, 360);
                }
            }

            var coten0 = (int)Math.Round(LigneC1);
            for (i = 1; i <= coten0; i = i + 1)
            {
                coul = Conversions.ToInteger(LigneC[i, 1]);
                // LigneC holds its values as strings, which Conversions parses. Column 4 is the
                // text, 5 the font size, 6 the angle in degrees and 7 the anchor code.
                xpm = (int)Math.Round(25.0 + Conversions.ToDouble(LigneC[i, 2]) * Rapp);
                ypm = (int)Math.Round(DepPg + Conversions.ToDouble(LigneC[i, 3]) * Rapp);
                LgCotedo = LigneC[i, 4];
                Csize = Conversions.ToInteger(LigneC[i, 5]);
                Ldir = Conversions.ToDouble(LigneC[i, 6]);
                Lorg = Conversions.ToInteger(LigneC[i, 7]);
                rb1 = (int)Math.Round(rgbstand[coul, 1]);
                rb2 = (int)Math.Round(rgbstand[coul, 2]);
                rb3 = (int)Math.Round(rgbstand[coul, 3]);
                var sf10 = new System.Drawing.StringFormat();
                // Anchor codes 9 and 30 draw the text right to left, so it ends at the drawing
                // point instead of starting there.
                if (Lorg == 9 | Lorg == 30)
                    sf10.FormatFlags = System.Drawing.StringFormatFlags.DirectionRightToLeft;
                // Column 10 equal to 1 selects a fixed-width font. Otherwise the font in
                // FontEnCours is used.
                if (Conversions.ToDouble(LigneC[i, 10]) == 1.0)
                    PenFont = new System.Drawing.Font("Courier New", Csize, System.Drawing.FontStyle.Regular);
                else
                {
                    PenFont = new System.Drawing.Font((string)FontEnCours, Csize, System.Drawing.FontStyle.Regular);
                }

                if (PrintCouleur2 == 1.0)
                {
                    drawBrush = new System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(rb1, rb2, rb3));
                    myPen = new System.Drawing.Pen(System.Drawing.Color.FromArgb(rb1, rb2, rb3), 1f);
                }
                else
                {
                    drawBrush = new System.Drawing.SolidBrush(System.Drawing.Color.Black);
                    myPen = new System.Drawing.Pen(System.Drawing.Color.Black, 1f);
                }

                // The text is then drawn at xpmLorg and ypmLorg, which are read after LorgTexte
                // runs.
                LorgTexte();
                // The text is drawn at the origin of a moved and rotated frame, so it turns about
                // its own anchor point. The rotation is undone before the translation because a
                // reverse translation made while still rotated would move along the turned axes.
                e.Graphics.TranslateTransform((float)xpmLorg, (float)ypmLorg);
                e.Graphics.RotateTransform((float)Ldir);
                e.Graphics.DrawString(LgCotedo, PenFont, drawBrush, 0f, 0f, sf10);
                e.Graphics.RotateTransform((float)(0 - Ldir));
                e.Graphics.TranslateTransform((float)(0 - xpmLorg), (float)(0 - ypmLorg));
                // Column 8 equal to 1 circles the text. The diameter is 2.2 × Csize: a size of 10
                // gives 22, with the box starting 10.5 left and 11 above the unshifted point xpm,
                // ypm.
                if (Conversions.ToDouble(LigneC[i, 8]) == 1.0)
                {
                    TailleS10 = (int)Math.Round(Csize * 2.2);
                    xp = (int)Math.Round(xpm - Csize * 1.05);
                    yp = (int)Math.Round(ypm - Csize * 1.1);
                    e.Graphics.DrawArc(myPen, xp, yp, TailleS10, TailleS10, 0, 360);
                }
            }

            // Draws between the dimension texts and the symbols with the same vertical page
            // offset, so the symbols are painted over its output.
            SRisi3D2(e, DepPg);
            var coten3 = (int)Math.Round(LigneS1);
            // LigneS column 1 is the row type and column 2 the colour index. The type blocks below
            // are separate ifs on distinct values, so each row runs at most one block, and an
            // unknown type draws nothing.
            for (i = 1; i <= coten3; i = i + 1)
            {
                coul = Conversions.ToInteger(LigneS[i, 2]);
                rb1 = (int)Math.Round(rgbstand[coul, 1]);
                rb2 = (int)Math.Round(rgbstand[coul, 2]);
                rb3 = (int)Math.Round(rgbstand[coul, 3]);
                // Base width for this row: 1 in colour and 0.5 in black. Types 21, 23 and 18
                // replace it with their own value.
                if (PrintCouleur2 == 1.0)
                    EpLigne = 1.0;
                else
                {
                    EpLigne = 0.5;
                }

                // Type 9 labels print only while CheckBox49 is ticked. Columns 7 and 8 give two
                // lines centred on the point, using an estimated character width of 4. For
                // example, a 6-character text starts 12 units left, with the first line at y −8
                // and the second at y 1.
                if (Conversions.ToDouble(LigneS[i, 1]) == 9.0 & CheckBox49.Checked)
                {
                    PenFont = new System.Drawing.Font("Lucida Console", 5f, System.Drawing.FontStyle.Regular);
                    CsizeH = 10;
                    CsizeL = 4;
                    if (PrintCouleur2 == 1.0)
                        drawBrush = new System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(rb1, rb2, rb3));
                    else
                    {
                        drawBrush = new System.Drawing.SolidBrush(System.Drawing.Color.Black);
                    }

                    xp = (int)Math.Round(25.0 + Conversions.ToDouble(LigneS[i, 5]) * Rapp);
                    yp = (int)Math.Round(DepPg + Conversions.ToDouble(LigneS[i, 6]) * Rapp);
                    Q1do = LigneS[i, 7];
                    Q2do = LigneS[i, 8];
                    Ldir = Conversions.ToDouble(LigneS[i, 9]);
                    e.Graphics.TranslateTransform((float)xp, (float)yp);
                    e.Graphics.RotateTransform((float)Ldir);
                    e.Graphics.DrawString(Q1do, PenFont, drawBrush, (float)(0.0 - Strings.Len(Q1do) * CsizeL / 2.0), (float)(0 - CsizeH + 2));
                    // The second line is drawn only when column 8 is not empty.
                    if (!(Operators.CompareString(Q2do, "", false) == 0))
                        e.Graphics.DrawString(Q2do, PenFont, drawBrush, (float)(0.0 - Strings.Len(Q2do) * CsizeL / 2.0), 1f);
                    e.Graphics.RotateTransform((float)(0 - Ldir));
                    e.Graphics.TranslateTransform((float)(0 - xp), (float)(0 - yp));
                }

                // Type 12 fills a box whose origin is scaled and offset and whose size is only
                // scaled. In colour the box is filled light grey with no outline. When
                // PrintCouleur2 is 0 it is filled white and outlined with four lines.
                if (Conversions.ToDouble(LigneS[i, 1]) == 12.0)
                {
                    x1p = (int)Math.Round(25.0 + Conversions.ToDouble(LigneS[i, 5]) * Rapp);
                    y1p = (int)Math.Round(DepPg + Conversions.ToDouble(LigneS[i, 6]) * Rapp);
                    Ltab = (int)Math.Round(Conversions.ToDouble(LigneS[i, 7]) * Rapp);
                    Htab = (int)Math.Round(Conversions.ToDouble(LigneS[i, 8]) * Rapp);
                    if (PrintCouleur2 == 1.0)
                        FillBrush = new System.Drawing.SolidBrush(System.Drawing.Color.WhiteSmoke);
                    else
                    {
                        FillBrush = new System.Drawing.SolidBrush(System.Drawing.Color.White);
                    }

                    e.Graphics.FillRectangle(FillBrush, x1p, y1p, Ltab, Htab);
                    if (PrintCouleur2 == 0.0)
                    {
                        myPen = new System.Drawing.Pen(System.Drawing.Color.Black, (float)EpLigne);
                        x2p = x1p + Ltab;
                        y2p = y1p + Htab;
                        e.Graphics.DrawLine(myPen, x1p, y1p, x2p, y1p);
                        e.Graphics.DrawLine(myPen, x2p, y1p, x2p, y2p);
                        e.Graphics.DrawLine(myPen, x2p, y2p, x1p, y2p);
                        e.Graphics.DrawLine(myPen, x1p, y1p, x1p, y2p);
                    }
                }

                if (Conversions.ToDouble(LigneS[i, 1]) == 13.0)
                {
                    // Types 13, 21 and 18 convert their coordinates to whole numbers first and
                    // scale them after. The other types scale the stored value directly and round
                    // once at the end.
                    x1p = Conversions.ToInteger(LigneS[i, 5]);
                    y1p = Conversions.ToInteger(LigneS[i, 6]);
                    x2p = Conversions.ToInteger(LigneS[i, 7]);
                    y2p = Conversions.ToInteger(LigneS[i, 8]);
                    // Type 13 uses a fixed 0.5 width in colour but the base width in black.
                    if (PrintCouleur2 == 1.0)
                        myPen = new System.Drawing.Pen(System.Drawing.Color.FromArgb(rb1, rb2, rb3), 0.5f);
                    else
                    {
                        myPen = new System.Drawing.Pen(System.Drawing.Color.Black, (float)EpLigne);
                    }

                    myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid;
                    x1p = (int)Math.Round(25.0 + x1p * Rapp);
                    y1p = (int)Math.Round(DepPg + y1p * Rapp);
                    x2p = (int)Math.Round(25.0 + x2p * Rapp);
                    y2p = (int)Math.Round(DepPg + y2p * Rapp);
                    e.Graphics.DrawLine(myPen, x1p, y1p, x2p, y2p);
                }

                // Type 14 is a small label. Column 3 is the text and column 4 the side. In colour,
                // column 2 equal to 1 gives a red-brown text and any other value a dark green one,
                // instead of the rgbstand colour.
                if (Conversions.ToDouble(LigneS[i, 1]) == 14.0)
                {
                    PenFont = new System.Drawing.Font("Lucida Console", 5f, System.Drawing.FontStyle.Regular);
                    CsizeH = 10;
                    CsizeL = 4;
                    if (PrintCouleur2 == 1.0)
                    {
                        if (Conversions.ToDouble(LigneS[i, 2]) == 1.0)
                            drawBrush = new System.Drawing.SolidBrush(System.Drawing.Color.Firebrick);
                        else
                        {
                            drawBrush = new System.Drawing.SolidBrush(System.Drawing.Color.DarkGreen);
                        }
                    }
                    else
                    {
                        drawBrush = new System.Drawing.SolidBrush(System.Drawing.Color.Black);
                    }

                    Qdo = LigneS[i, 3];
                    x1p = (int)Math.Round(25.0 + Conversions.ToDouble(LigneS[i, 5]) * Rapp);
                    // The y is raised by 1 unit after scaling.
                    y1p = (int)Math.Round((DepPg + Conversions.ToDouble(LigneS[i, 6]) * Rapp) - 1.0);
                    // Side 2 right-aligns the text so it ends 8 units left of the point: x −
                    // length × 4 − 8. Every other side starts the text at the point.
                    if (Conversions.ToDouble(LigneS[i, 4]) == 2.0)
                        e.Graphics.DrawString(Qdo, PenFont, drawBrush, (float)(x1p - Strings.Len(Qdo) * CsizeL - CsizeL * 2), y1p);
                    else
                    {
                        e.Graphics.DrawString(Qdo, PenFont, drawBrush, x1p, y1p);
                    }
                }

                // Type 20 rows supply one corner each, with column 4 giving the corner number 1 to
                // 4. The corner points are kept in the form array Chp.
                if (Conversions.ToDouble(LigneS[i, 1]) == 20.0)
                {
                    if (Conversions.ToDouble(LigneS[i, 4]) == 1.0)
                    {
                        Chp[1, 1] = (int)Math.Round(25.0 + Conversions.ToDouble(LigneS[i, 5]) * Rapp);
                        Chp[1, 2] = (int)Math.Round(DepPg + Conversions.ToDouble(LigneS[i, 6]) * Rapp);
                    }

                    if (Conversions.ToDouble(LigneS[i, 4]) == 2.0)
                    {
                        Chp[2, 1] = (int)Math.Round(25.0 + Conversions.ToDouble(LigneS[i, 5]) * Rapp);
                        Chp[2, 2] = (int)Math.Round(DepPg + Conversions.ToDouble(LigneS[i, 6]) * Rapp);
                    }

                    if (Conversions.ToDouble(LigneS[i, 4]) == 3.0)
                    {
                        Chp[3, 1] = (int)Math.Round(25.0 + Conversions.ToDouble(LigneS[i, 5]) * Rapp);
                        Chp[3, 2] = (int)Math.Round(DepPg + Conversions.ToDouble(LigneS[i, 6]) * Rapp);
                    }

                    // The gold fill is drawn only when corner 4 arrives and uses whatever Chp
                    // holds for corners 1 to 3. Those rows must therefore come earlier in LigneS,
                    // or values from an earlier polygon or page are used.
                    if (Conversions.ToDouble(LigneS[i, 4]) == 4.0)
                    {
                        Chp[4, 1] = (int)Math.Round(25.0 + Conversions.ToDouble(LigneS[i, 5]) * Rapp);
                        Chp[4, 2] = (int)Math.Round(DepPg + Conversions.ToDouble(LigneS[i, 6]) * Rapp);
                        PlumeFill = new System.Drawing.SolidBrush(System.Drawing.Color.Gold);
                        var P1do = new System.Drawing.PointF(Chp[1, 1], Chp[1, 2]);
                        var P2do = new System.Drawing.PointF(Chp[2, 1], Chp[2, 2]);
                        var P3do = new System.Drawing.PointF(Chp[3, 1], Chp[3, 2]);
                        var P4do = new System.Drawing.PointF(Chp[4, 1], Chp[4, 2]);
                        lccolo0 = new[] { P1do, P2do, P3do, P4do };
                        e.Graphics.FillPolygon(PlumeFill, lccolo0);
                    }
                }

                if (Conversions.ToDouble(LigneS[i, 1]) == 21.0)
                {
                    x1p = Conversions.ToInteger(LigneS[i, 5]);
                    y1p = Conversions.ToInteger(LigneS[i, 6]);
                    x2p = Conversions.ToInteger(LigneS[i, 7]);
                    y2p = Conversions.ToInteger(LigneS[i, 8]);
                    // Type 21 takes its own line width from column 9.
                    EpLigne = Conversions.ToDouble(LigneS[i, 9]);
                    if (PrintCouleur2 == 1.0)
                        myPen = new System.Drawing.Pen(System.Drawing.Color.FromArgb(rb1, rb2, rb3), (float)EpLigne);
                    else
                    {
                        myPen = new System.Drawing.Pen(System.Drawing.Color.Black, (float)EpLigne);
                    }

                    myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid;
                    x1p = (int)Math.Round(25.0 + x1p * Rapp);
                    y1p = (int)Math.Round(DepPg + y1p * Rapp);
                    x2p = (int)Math.Round(25.0 + x2p * Rapp);
                    y2p = (int)Math.Round(DepPg + y2p * Rapp);
                    e.Graphics.DrawLine(myPen, x1p, y1p, x2p, y2p);
                }

                if (Conversions.ToDouble(LigneS[i, 1]) == 23.0)
                {
                    // Type 23 draws the upper half of an ellipse. GDI+ measures angles clockwise
                    // from the x axis, so a sweep from 180 to 360 covers the top. The bounding box
                    // starts at the scaled point and has the unscaled size TaillePonc3 taken from
                    // column 4.
                    TaillePonc3 = Conversions.ToInteger(LigneS[i, 4]);
                    x1p = Conversions.ToInteger(LigneS[i, 5]);
                    y1p = Conversions.ToInteger(LigneS[i, 6]);
                    EpLigne = Conversions.ToDouble(LigneS[i, 9]);
                    if (PrintCouleur2 == 1.0)
                        myPen = new System.Drawing.Pen(System.Drawing.Color.FromArgb(rb1, rb2, rb3), (float)EpLigne);
                    else
                    {
                        myPen = new System.Drawing.Pen(System.Drawing.Color.Black, (float)EpLigne);
                    }

                    myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid;
                    x1p = (int)Math.Round(25.0 + x1p * Rapp);
                    y1p = (int)Math.Round(DepPg + y1p * Rapp);
                    e.Graphics.DrawArc(myPen, x1p, y1p, TaillePonc3, TaillePonc3, 180, 180);
                }

                // Type 22 is a rotated label with the angle in column 9. Column 4 picks its
                // placement around the point.
                if (Conversions.ToDouble(LigneS[i, 1]) == 22.0)
                {
                    PenFont = new System.Drawing.Font("Lucida Console", 5f, System.Drawing.FontStyle.Regular);
                    CsizeH = 10;
                    CsizeL = 4;
                    if (PrintCouleur2 == 1.0)
                        drawBrush = new System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(rb1, rb2, rb3));
                    else
                    {
                        drawBrush = new System.Drawing.SolidBrush(System.Drawing.Color.Black);
                    }

                    xp = (int)Math.Round(25.0 + Conversions.ToDouble(LigneS[i, 5]) * Rapp);
                    yp = (int)Math.Round(DepPg + Conversions.ToDouble(LigneS[i, 6]) * Rapp);
                    Q1do = LigneS[i, 7];
                    Ldir = Conversions.ToDouble(LigneS[i, 9]);
                    e.Graphics.TranslateTransform((float)xp, (float)yp);
                    e.Graphics.RotateTransform((float)Ldir);
                    // Placements: 1 is centred and above at y −8, 2 and 3 are both centred and
                    // below at y 2, 4 is centred at y −10, 5 is right-aligned so the text ends at
                    // the point, and 0 starts at the point. Any other value draws nothing, but the
                    // transform is still undone.
                    if (Conversions.ToDouble(LigneS[i, 4]) == 1.0)
                        e.Graphics.DrawString(Q1do, PenFont, drawBrush, (float)(0.0 - Strings.Len(Q1do) * CsizeL / 2.0), (float)(0 - CsizeH + 2));
                    if (Conversions.ToDouble(LigneS[i, 4]) == 2.0)
                        e.Graphics.DrawString(Q1do, PenFont, drawBrush, (float)(0.0 - Strings.Len(Q1do) * CsizeL / 2.0), 2f);
                    if (Conversions.ToDouble(LigneS[i, 4]) == 3.0)
                        e.Graphics.DrawString(Q1do, PenFont, drawBrush, (float)(0.0 - Strings.Len(Q1do) * CsizeL / 2.0), 2f);
                    if (Conversions.ToDouble(LigneS[i, 4]) == 4.0)
                        e.Graphics.DrawString(Q1do, PenFont, drawBrush, (float)(0.0 - Strings.Len(Q1do) * CsizeL / 2.0), (float)(0 - CsizeH));
                    if (Conversions.ToDouble(LigneS[i, 4]) == 5.0)
                        e.Graphics.DrawString(Q1do, PenFont, drawBrush, (float)(0 - Strings.Len(Q1do) * CsizeL), 0f);
                    if (Conversions.ToDouble(LigneS[i, 4]) == 0.0)
                        e.Graphics.DrawString(Q1do, PenFont, drawBrush, 0f, 0f);
                    e.Graphics.RotateTransform((float)(0 - Ldir));
                    e.Graphics.TranslateTransform((float)(0 - xp), (float)(0 - yp));
                }

                // Type 19 is a 6 pt label in red-brown when printing in colour. Its y is raised by
                // 1 after scaling, like type 14.
                if (Conversions.ToDouble(LigneS[i, 1]) == 19.0)
                {
                    PenFont = new System.Drawing.Font("Lucida Console", 6f, System.Drawing.FontStyle.Regular);
                    CsizeH = 11;
                    CsizeL = 5;
                    if (PrintCouleur2 == 1.0)
                        drawBrush = new System.Drawing.SolidBrush(System.Drawing.Color.Firebrick);
                    else
                    {
                        drawBrush = new System.Drawing.SolidBrush(System.Drawing.Color.Black);
                    }

                    Qdo = LigneS[i, 3];
                    x1p = (int)Math.Round(25.0 + Conversions.ToDouble(LigneS[i, 5]) * Rapp);
                    y1p = (int)Math.Round((DepPg + Conversions.ToDouble(LigneS[i, 6]) * Rapp) - 1.0);
                    e.Graphics.DrawString(Qdo, PenFont, drawBrush, x1p, y1p);
                }

                if (Conversions.ToDouble(LigneS[i, 1]) == 18.0)
                {
                    x1p = Conversions.ToInteger(LigneS[i, 5]);
                    y1p = Conversions.ToInteger(LigneS[i, 6]);
                    x2p = Conversions.ToInteger(LigneS[i, 7]);
                    y2p = Conversions.ToInteger(LigneS[i, 8]);
                    // Type 18 lines use a fixed width of 1.5.
                    EpLigne = 1.5;
                    if (PrintCouleur2 == 1.0)
                        myPen = new System.Drawing.Pen(System.Drawing.Color.FromArgb(rb1, rb2, rb3), (float)EpLigne);
                    else
                    {
                        myPen = new System.Drawing.Pen(System.Drawing.Color.Black, (float)EpLigne);
                    }

                    myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid;
                    x1p = (int)Math.Round(25.0 + x1p * Rapp);
                    y1p = (int)Math.Round(DepPg + y1p * Rapp);
                    x2p = (int)Math.Round(25.0 + x2p * Rapp);
                    y2p = (int)Math.Round(DepPg + y2p * Rapp);
                    e.Graphics.DrawLine(myPen, x1p, y1p, x2p, y2p);
                }

                // Types 7 and 8 share a font and a brush and differ only in placement and the
                // AffiBetN setting that shows them.
                if (Conversions.ToDouble(LigneS[i, 1]) == 7.0 | Conversions.ToDouble(LigneS[i, 1]) == 8.0)
                {
                    PenFont = new System.Drawing.Font("Lucida Console", 6f, System.Drawing.FontStyle.Regular);
                    PenFont0 = new System.Drawing.Font("Lucida Console", 6f, System.Drawing.FontStyle.Bold);
                    CsizeH = 11;
                    CsizeL = 5;
                    if (PrintCouleur2 == 1.0)
                        drawBrush = new System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(rb1, rb2, rb3));
                    else
                    {
                        drawBrush = new System.Drawing.SolidBrush(System.Drawing.Color.Black);
                    }

                    Qdo = LigneS[i, 3];
                    x1p = (int)Math.Round(25.0 + Conversions.ToDouble(LigneS[i, 5]) * Rapp);
                    y1p = (int)Math.Round(DepPg + Conversions.ToDouble(LigneS[i, 6]) * Rapp);
                    // Type 7 sits to the left of and above the point: x − length × 5 − 3 and y −
                    // 11. It prints when AffiBetN is 1 or 3.
                    if (Conversions.ToDouble(LigneS[i, 1]) == 7.0)
                    {
                        if (AffiBetN == 1 | AffiBetN == 3)
                        {
                            // The text is drawn twice at the same spot, first in bold with
                            // drawBrush0 and then in regular with the row brush, so the bold pass
                            // shows as a halo around the regular text. drawBrush0 is read from the
                            // form as it stands.
                            e.Graphics.DrawString(Qdo, PenFont0, drawBrush0, (float)(x1p - Strings.Len(Qdo) * CsizeL - 3), (float)(y1p - CsizeH));
                            e.Graphics.DrawString(Qdo, PenFont, drawBrush, (float)(x1p - Strings.Len(Qdo) * CsizeL - 3), (float)(y1p - CsizeH));
                        }
                    }

                    // Type 8 starts 2 units right of the point at the same y. It prints when
                    // AffiBetN is 2 or 3.
                    if (Conversions.ToDouble(LigneS[i, 1]) == 8.0)
                    {
                        if (AffiBetN == 2 | AffiBetN == 3)
                        {
                            e.Graphics.DrawString(Qdo, PenFont0, drawBrush0, (float)(x1p + 2), y1p);
                            e.Graphics.DrawString(Qdo, PenFont, drawBrush, (float)(x1p + 2), y1p);
                        }
                    }
                }
            }

            // regenere runs again after the print pass and the clip is cleared, so no page clip
            // stays on the Graphics object.
            regenere();
            e.Graphics.ResetClip();
        }
    }
}
