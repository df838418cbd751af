/*
 * Prints and previews the ISICAL result sheets and captures the result screens. Button handlers
 * copy the 20 lines of RichTextBox5 into Module1.Hypodo[41..60], set PrintCouleur2 from
 * RadioButton128, and then print or preview PrintDocument7, 9 or 10. PrintDocument7_PrintPage
 * draws a portrait sheet: a watermark chosen by Module1.OKbase and Module1.OKisical, a header
 * block, a 3D view and a 2D plan view, and the value labels collected by epure. Rendering depends
 * on shared form state (ModeIsi, typdess, Imprime, the LigneS list), so each view is set up,
 * drawn, and regenerated again afterwards to put the screen drawing back.
 */
using DravaVia;
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.Drawing.Printing;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
namespace DravaVia
{
    public partial class Form1 : Form
    {
        /// <summary>
        /// Holds the bitmap that GstoreIsiEcran copies into BMP1 after the 3D capture.
        /// </summary>
        private Bitmap srcBmp;
        /// <summary>
        /// GsX1..GsY2 bound the capture area: 50 pixels in from each side horizontally, and 50*q
        /// pixels vertically.
        /// </summary>
        private int GsX1;
        private int GsY1;
        private int GsX2;
        private int GsY2;
        /// <summary>
        /// Label cell height and per-character width in pixels; CsizeL is used to right-align
        /// labels.
        /// </summary>
        private int CsizeH;
        private int CsizeL;
        /// <summary>
        /// The four cli fields are passed to Rectangle(x, y, width, height), so cliX2i and cliY2i
        /// act as width and height, not as a far corner.
        /// </summary>
        private int cliX1i;
        private int cliY1i;
        private int cliX2i;
        private int cliY2i;
        /// <summary>
        /// Text appended after the combination number in the moment and deflection captions.
        /// </summary>
        private string Q4do;
        private SolidBrush drawBrush;
        private SolidBrush drawBrush0;
        private Font PenFont;
        private Font PenFont0;
        private Bitmap BMP1;
        private int IPolyg1;
        /// <summary>
        /// Set to 1 only while GstoreIsiEcran or GstoreIsiEcran2 renders for capture, then set back
        /// to 0.
        /// </summary>
        private int EcranIsi;
        /// <summary>
        /// LS7 and LS8 take columns 7 and 8 of a LigneS row: 1 in column 7 forces red in colour
        /// mode, and 1 in column 8 draws the label at its point instead of right-aligned.
        /// </summary>
        private int LS7;
        private int LS8;
        /// <summary>
        /// Structure and moment scales printed on the sheet when TypAffi is 4.
        /// </summary>
        private double EchStru;
        private double EchMom;
        /// <summary>
        /// When DiagMom is 1 the caption names combination DiagC2; any other value gives the
        /// envelope caption.
        /// </summary>
        private int DiagMom;
        private int DiagC2;
        /// <summary>
        /// Set to 1 by Entete_racc before it prints PrintDocument10; nothing in this file clears
        /// it.
        /// </summary>
        private double EnteteProvi;

        private void Button324_Click(System.Object sender, System.EventArgs e)
        {
            // Only the result types 1, 2, 4 and 5 have a caption on the printed sheet, so any
            // other TypAffi opens no preview.
            if (!((TypAffi == 1) | (TypAffi == 2) | (TypAffi == 4) | (TypAffi == 5)))
            {
                return;
            }
            // PrintCouleur2 = 1 makes the print handler use the rgbstand colours; 0 makes it print
            // in black.
            if (RadioButton128.Checked)
                PrintCouleur2 = 1;
            else
                PrintCouleur2 = 0;
            PrintDocument7.DefaultPageSettings.Landscape = false;
            var PrintPreviewDialog1 = new PrintPreviewDialog();
            // A 750-wide preview suits the portrait page; Button375 uses 1500 for landscape.
            PrintPreviewDialog1.Height = 1030;
            PrintPreviewDialog1.Width = 750;
            PrintPreviewDialog1.StartPosition = FormStartPosition.Manual;
            PrintPreviewDialog1.Document = PrintDocument7;
            DialogResult result1 = PrintPreviewDialog1.ShowDialog();
        }

        private void Button406_Click(object sender, System.EventArgs e)
        {
            // Swaps the results panel for the header editor and loads Hypodo[41..60], one entry
            // per line, each ended by a carriage return.
            Panel43.Visible = false;
            RichTextBox5.Size = new System.Drawing.Size(704, 248);
            Panel55.Size = new System.Drawing.Size(728, 304);
            Panel55.Visible = true;
            RichTextBox5.Text = "";
            for (j = 1; j <= 20; j++)
                RichTextBox5.Text = RichTextBox5.Text + Module1.Hypodo[j + 40] + "\r";
        }

        private void Button403_Click(object sender, System.EventArgs e)
        {
            // The slots are cleared first because a slot with no matching line keeps its empty
            // value.
            for (j = 41; j <= 60; j++)
                Module1.Hypodo[j] = "";
            for (j = 1; j <= 20; j++)
            {
                try
                {
                    // Lines[j - 1] throws when the box has fewer than j lines; the catch swallows
                    // this, so a box with 3 lines fills slots 41 to 43 and leaves 44 to 60 empty.
                    Module1.Hypodo[40 + j] = RichTextBox5.Lines[j - 1];
                }
                catch (Exception ex)
                {
                    ProjectData.SetProjectError(ex);
                    Exception ex1 = ex;
                    ProjectData.ClearProjectError();
                }
            }
            if (RadioButton128.Checked)
                PrintCouleur2 = 1;
            else
                PrintCouleur2 = 0;
            var PrintDialog1 = new PrintDialog();
            PrintDialog1.Document = PrintDocument10;
            DialogResult result = PrintDialog1.ShowDialog();
            if (result == DialogResult.OK)
            {
                // Orientation is set only after the dialog returns OK, just before printing.
                PrintDocument10.DefaultPageSettings.Landscape = false;
                PrintDocument10.Print();
            }
        }

        private void Button404_Click(object sender, System.EventArgs e)
        {
            // Same copy of the 20 header lines as Button403, but it ends in a preview instead of a
            // print.
            for (j = 41; j <= 60; j++)
                Module1.Hypodo[j] = "";
            for (j = 1; j <= 20; j++)
            {
                try
                {
                    Module1.Hypodo[40 + j] = RichTextBox5.Lines[j - 1];
                }
                catch (Exception ex)
                {
                    ProjectData.SetProjectError(ex);
                    Exception ex1 = ex;
                    ProjectData.ClearProjectError();
                }
            }
            if (RadioButton128.Checked)
                PrintCouleur2 = 1;
            else
                PrintCouleur2 = 0;
            PrintDocument10.DefaultPageSettings.Landscape = false;
            var PrintPreviewDialog1 = new PrintPreviewDialog();
            PrintPreviewDialog1.Height = 1030;
            PrintPreviewDialog1.Width = 750;
            PrintPreviewDialog1.StartPosition = FormStartPosition.Manual;
            PrintPreviewDialog1.Document = PrintDocument10;
            DialogResult result1 = PrintPreviewDialog1.ShowDialog();
        }

        private void Button407_Click(object sender, System.EventArgs e)
        {
            // Aide reads the file name from AideDO, so the name has to be set before the call.
            AideDO = "AideLogo.bmp";
            Aide();
        }

        private void Button405_Click(object sender, System.EventArgs e)
        {
            // Saves the edited header lines, then stores them with stockeisical and redraws the 2D
            // plan before the editor panel is hidden again.
            for (j = 41; j <= 60; j++)
                Module1.Hypodo[j] = "";
            for (j = 1; j <= 20; j++)
            {
                try
                {
                    Module1.Hypodo[40 + j] = RichTextBox5.Lines[j - 1];
                }
                catch (Exception ex)
                {
                    ProjectData.SetProjectError(ex);
                    Exception ex1 = ex;
                    ProjectData.ClearProjectError();
                }
            }
            stockeisical();
            ModeIsi = "2D";
            typdess = "PLAN";
            regenere();
            Panel55.Visible = false;
            Panel43.Visible = true;

        }

        private void Entete_racc()
        {
            // The flag is raised before the print dialog, so it is already 1 when PrintDocument10
            // renders.
            EnteteProvi = 1d;
            if (RadioButton128.Checked)
                PrintCouleur2 = 1;
            else
                PrintCouleur2 = 0;
            var PrintDialog1 = new PrintDialog();
            PrintDialog1.Document = PrintDocument10;
            DialogResult result = PrintDialog1.ShowDialog();
            if (result == DialogResult.OK)
            {
                PrintDocument10.DefaultPageSettings.Landscape = false;
                PrintDocument10.Print();
            }
        }

        private void Button367_Click(object sender, System.EventArgs e)
        {
            if (RadioButton128.Checked)
                PrintCouleur2 = 1;
            else
                PrintCouleur2 = 0;
            var PrintDialog1 = new PrintDialog();
            PrintDialog1.Document = PrintDocument9;
            DialogResult result = PrintDialog1.ShowDialog();
            if (result == DialogResult.OK)
            {
                // Unlike Button403, which prints portrait, PrintDocument9 is printed in landscape.
                PrintDocument9.DefaultPageSettings.Landscape = true;
                PrintDocument9.Print();
            }
        }

        private void Button375_Click(object sender, System.EventArgs e)
        {
            if (RadioButton128.Checked)
                PrintCouleur2 = 1;
            else
                PrintCouleur2 = 0;
            PrintDocument9.DefaultPageSettings.Landscape = true;
            var PrintPreviewDialog1 = new PrintPreviewDialog();
            PrintPreviewDialog1.Height = 1030;
            PrintPreviewDialog1.Width = 1500;
            PrintPreviewDialog1.StartPosition = FormStartPosition.Manual;
            PrintPreviewDialog1.Document = PrintDocument9;
            DialogResult result1 = PrintPreviewDialog1.ShowDialog();

        }

        private void GstoreIsiEcran()
        {
            // Renders the 3D view and then the 2D plan with CouFondIsi and EcranIsi at 1, running
            // GStore after each render. The final regenere with both flags back at 0 restores
            // normal screen drawing.
            Panel43.Visible = false;
            CouFondIsi = 1;
            EcranIsi = 1;
            // With this factor GsY1 = Round(50 * q) = 30, so the vertical margin is 30 pixels
            // against 50 horizontally.
            q = 0.6013513513513513d;
            GsX1 = 50;
            GsY1 = (int)Math.Round(50d * q);
            GsX2 = Module1.Xtotpix - 50;
            GsY2 = (int)Math.Round(Module1.Ytotpix - 50d * q);
            ModeIsi = "3D";
            typdess = "3D";
            regenere();
            GStore();
            // Keeps the bitmap srcBmp refers to after the 3D capture, before the plan render and
            // the second GStore.
            BMP1 = (Bitmap)srcBmp;
            ModeIsi = "2D";
            typdess = "PLAN";
            regenere();
            GStore();
            CouFondIsi = 0;
            EcranIsi = 0;
            regenere();
            Panel43.Visible = true;

        }

        private void GstoreIsiEcran2()
        {
            // Same capture as GstoreIsiEcran, but for the 2D plan only and with Panel49 hidden
            // meanwhile.
            Panel49.Visible = false;
            CouFondIsi = 1;
            EcranIsi = 1;
            q = 0.6013513513513513d;
            GsX1 = 50;
            GsY1 = (int)Math.Round(50d * q);
            GsX2 = Module1.Xtotpix - 50;
            GsY2 = (int)Math.Round(Module1.Ytotpix - 50d * q);
            ModeIsi = "2D";
            typdess = "PLAN";
            regenere();
            GStore();
            CouFondIsi = 0;
            EcranIsi = 0;
            regenere();
            Panel49.Visible = true;
        }

        private void PrintDocument7_PrintPage(object sender, System.Drawing.Printing.PrintPageEventArgs e)
        {
            Pen penStru;
            SolidBrush Brush0;
            Rectangle rec1;
            DateTime d, t1;
            int Hent;
            // Each watermark case translates by 90 and rotates by 55 degrees, then undoes them in
            // reverse order so the later drawing uses plain page coordinates.
            if (Module1.OKbase == 0)
            {
                // version 2
                e.Graphics.TranslateTransform(90f, 0f);
                e.Graphics.RotateTransform(55f);
                e.Graphics.DrawString("   Version limitée " + Module1.LIMITnoeud + " noeuds", new Font("Impact", 75, FontStyle.Bold), Brushes.LightGray, 0f, 0f);
                e.Graphics.RotateTransform(-55);
                e.Graphics.TranslateTransform(-90f, 0f);
            }
            if (Module1.OKbase == 1)
            {
                // version 2
                e.Graphics.TranslateTransform(90f, 0f);
                e.Graphics.RotateTransform(55f);
                e.Graphics.DrawString("   Version d'évaluation ", new Font("Impact", 75, FontStyle.Bold), Brushes.Gray, 0f, 0f);
                e.Graphics.RotateTransform(-55);
                e.Graphics.TranslateTransform(-90f, 0f);
            }
            if ((Module1.OKbase == 2) & (Module1.OKisical == 0))
            {
                // essai
                e.Graphics.TranslateTransform(90f, 0f);
                e.Graphics.RotateTransform(55f);
                e.Graphics.DrawString("   Version d'ESSAI " + Module1.LIMITnoeud + " noeuds", new Font("Impact", 75, FontStyle.Bold), Brushes.LightGray, 0f, 0f);
                e.Graphics.RotateTransform(-55);
                e.Graphics.TranslateTransform(-90f, 0f);
            }
            t1 = DateTime.Now;
            // When the registration flag is set, the transform is still applied and undone but no
            // text is drawn.
            if ((Module1.OKbase == 2) & (Module1.OKisical == 2))
            {
                e.Graphics.TranslateTransform(90f, 0f);
                e.Graphics.RotateTransform(55f);
                if (!Module1.InscriptionFaite)
                    e.Graphics.DrawString("   Version non enregistrée ", new Font("Impact", 75, FontStyle.Bold), Brushes.LightGray, 0f, 0f);
                e.Graphics.RotateTransform(-55);
                e.Graphics.TranslateTransform(-90f, 0f);
            }
            penStru = new Pen(Color.Black, 1f);
            d = DateTime.Now;
            var TextFont = new Font("Arial", 10);
            e.Graphics.ResetClip();
            // Hent shifts the title and client blocks 40 units below the 20-high top strip at y
            // 25.
            Hent = 40;
            e.Graphics.DrawRectangle(penStru, 20, 20 + Hent, 750, 1090 - Hent);
            e.Graphics.DrawRectangle(penStru, 20, 20 + Hent, 750, 40);
            Brush0 = new SolidBrush(Color.LightBlue);
            e.Graphics.FillRectangle(Brush0, 20, 20 + Hent, 750, 40);
            Qdo = Module1.Hypodo[1];
            e.Graphics.DrawString(Qdo, new Font("Arial", 12, FontStyle.Bold), Brushes.Black, 35f, 30f + Hent);
            e.Graphics.DrawRectangle(penStru, 20, 25, 750, 20);
            // The three overlapping rectangles split the top strip at x 220 and x 520, giving
            // cells for the program name, an empty middle cell and the date.
            e.Graphics.DrawRectangle(penStru, 20, 25, 200, 20);
            e.Graphics.DrawRectangle(penStru, 20, 25, 500, 20);
            Qdo = "ATOMCAD + ISICAL v." + Module1.NomVersion;
            e.Graphics.DrawString(Qdo, new Font("Arial", 8), Brushes.Black, 45f, 30f);
            e.Graphics.DrawString("Le " + Conversions.ToString(d), new Font("Arial", 9), Brushes.Black, 545f, 28f);
            e.Graphics.DrawRectangle(penStru, 20, 60 + Hent, 375, 40);
            e.Graphics.DrawRectangle(penStru, 20, 60 + Hent, 750, 40);
            e.Graphics.DrawString("Client : ", new Font("Arial", 12), Brushes.Black, 25f, 70f + Hent);
            e.Graphics.DrawString(Module1.Tnom1, new Font("Arial", 12, FontStyle.Bold), Brushes.Black, 85f, 70f + Hent);
            e.Graphics.DrawString("Ville : ", new Font("Arial", 12), Brushes.Black, 400f, 70f + Hent);
            e.Graphics.DrawString(Module1.Tville1, new Font("Arial", 12, FontStyle.Bold), Brushes.Black, 445f, 70f + Hent);
            e.Graphics.DrawRectangle(penStru, 20, 100 + Hent, 375, 40);
            e.Graphics.DrawRectangle(penStru, 20, 100 + Hent, 750, 40);
            e.Graphics.DrawString("Ref. : ", new Font("Arial", 12), Brushes.Black, 25f, 110f + Hent);
            e.Graphics.DrawString(Module1.Tref[1], new Font("Arial", 12, FontStyle.Bold), Brushes.Black, 85f, 110f + Hent);
            e.Graphics.DrawString("Aff. : ", new Font("Arial", 12), Brushes.Black, 400f, 110f + Hent);
            e.Graphics.DrawString(Module1.Taff1, new Font("Arial", 12, FontStyle.Bold), Brushes.Black, 445f, 110f + Hent);
            e.Graphics.DrawString(Module1.Tdate1, new Font("Arial", 12), Brushes.Black, 600f, 110f + Hent);
            Qdo = "";
            // The else belongs to the inner if, so for TypAffi 1 any TypCal other than 2 gets the
            // stress caption.
            if (TypAffi == 1)
                if (TypCal == 2)
                    Qdo = "Eurocode 3 : Coeff. MAXI sans flambement, doit être < 1 (contrainte" + " Kg/mm² si Ec3 pas reconnu) ";
                else
                    Qdo =  "CONTRAINTES MAXI (sans flambement) en Kg/mm²" ;
            if (TypAffi == 2)
                Qdo =  "DEPLACEMENTS MAXI X / Y en Mm" ;

            if (TypAffi == 4)
                if (DiagMom == 1)
                    Qdo =  "MOMENTS combinaison N° " + DiagC2 + " : " + Q4do;
                else
                    Qdo =  "ENVELOPPE des MOMENTS" ;

            if (TypAffi == 5)
                Qdo =  "DEFORMEE combinaison N° " + DiagC2 + " : " + Q4do;
            // Qdo stays empty when TypAffi is not 1, 2, 4 or 5, so the caption line is then blank.
            e.Graphics.DrawString(Qdo, TextFont, Brushes.Black, 30f, 650f);
            cliX1i = 27;
            cliY1i = 182;
            cliX2i = 741;
            cliY2i = 445;
            // The clip is x 27 to 768 and y 182 to 627, which keeps the 3D view, drawn from
            // Yorigine 205, in the upper half of the page.
            rec1 = new Rectangle(cliX1i, cliY1i, cliX2i, cliY2i);
            e.Graphics.SetClip(rec1);
            int Ysommet, Yorigine;
            Yorigine = 205;
            Ysommet = 660;
            ModeIsi = "3D";
            typdess = "3D";
            regenere();
            // With Imprime at 1, epure fills the LigneP, LigneC, polygon and LigneS lists afresh
            // from counters zeroed just before it; Imprime goes back to 0 once the lists are
            // built.
            Imprime = 1d;
            LigneP1 = 0d;
            LigneC1 = 0d;
            IPolyg1 = 0;
            LigneS1 = 0d;
            epure();
            Imprime = 0d;
            // Rapp 0.51 scales the screen coordinates down to page units, for the drawing and for
            // the label positions below.
            Rapp = 0.51d;
            SRisi3D1(e, Yorigine);
            e.Graphics.ResetClip();
            cliX1i = 27;
            cliY1i = 182;
            cliX2i = 741;
            // The second clip runs from y 182 to 1106, so the plan drawn from Ysommet 660 can use
            // the lower part of the page.
            cliY2i = 924;
            rec1 = new Rectangle(cliX1i, cliY1i, cliX2i, cliY2i);
            e.Graphics.SetClip(rec1);
            ModeIsi = "2D";
            typdess = "PLAN";
            regenere();
            Imprime = 1d;
            LigneP1 = 0d;
            LigneC1 = 0d;
            IPolyg1 = 0;
            LigneS1 = 0d;
            epure();
            Imprime = 0d;
            Rapp = 0.51d;
            SRisi3D2(e, Ysommet);
            if (TypAffi == 4)
            {
                Qdo = "Echelles : " + Conversions.ToString(EchStru) + " cm/m     " + Conversions.ToString(EchMom) + " mkg/cm";
                e.Graphics.DrawString(Qdo, TextFont, Brushes.Black, 30f, 675f);
            }
            // LigneS now holds the rows of the 2D plan pass. Column 1 is a row type: 10 for stress
            // labels, 11 for displacement labels and 110 for deflection labels, each printed only
            // for its TypAffi. Column 2 indexes rgbstand, and column 3 is the text.
            for (i = 1; i <= (int)Math.Round(LigneS1); i++)
            {
                coul = Conversions.ToInteger(LigneS[i, 2]);
                rb1 = (int)Math.Round(rgbstand[coul, 1]);
                rb2 = (int)Math.Round(rgbstand[coul, 2]);
                rb3 = (int)Math.Round(rgbstand[coul, 3]);
                if ((TypAffi == 1) & (Conversions.ToDouble(LigneS[i, 1]) == 10d))
                {
                    // xfond
                    PenFont = new Font("Lucida Console", 6, FontStyle.Regular);
                    PenFont0 = new Font("Lucida Console", 6, FontStyle.Bold);
                    CsizeH = 11;
                    CsizeL = 5;
                    Qdo = LigneS[i, 3];
                    // A label at screen point (400, 100) lands at x = 25 + 400 * 0.51 = 229 and y
                    // = 660 + 100 * 0.51 = 711.
                    x1p = (int)Math.Round(25d + Conversions.ToDouble(LigneS[i, 5]) * Rapp);
                    y1p = (int)Math.Round(Ysommet + Conversions.ToDouble(LigneS[i, 6]) * Rapp);
                    LS7 = Conversions.ToInteger(LigneS[i, 7]);
                    LS8 = Conversions.ToInteger(LigneS[i, 8]);
                    if (PrintCouleur2 == 1d)
                    {
                        drawBrush = new SolidBrush(Color.FromArgb(rb1, rb2, rb3));
                        if (LS7 == 1)
                            drawBrush = new SolidBrush(Color.Red);
                    }
                    else
                        drawBrush = new SolidBrush(Color.Black);
                    if (LS8 == 1)
                    {
                        // Each label is drawn twice at the same spot: in bold with drawBrush0
                        // first, then in regular weight with drawBrush over it.
                        e.Graphics.DrawString(Qdo, PenFont0, drawBrush0, x1p, y1p);
                        e.Graphics.DrawString(Qdo, PenFont, drawBrush, x1p, y1p);
                    }
                    else
                    {
                        // Right-aligns the text by its length: "12.5" has 4 characters, so it
                        // starts 4 * 5 + 3 = 23 units left of x1p.
                        e.Graphics.DrawString(Qdo, PenFont0, drawBrush0, x1p - Strings.Len(Qdo) * CsizeL - 3, y1p);
                        e.Graphics.DrawString(Qdo, PenFont, drawBrush, x1p - Strings.Len(Qdo) * CsizeL - 3, y1p);
                    }
                }

                // Displacement labels are always drawn at their point, with no alignment or red
                // override.
                if ((TypAffi == 2) & (Conversions.ToDouble(LigneS[i, 1]) == 11d))
                {
                    // n°noeudsappui= depla
                    PenFont = new Font("Lucida Console", 6, FontStyle.Regular);
                    PenFont0 = new Font("Lucida Console", 6, FontStyle.Bold);
                    CsizeH = 11;
                    CsizeL = 5;
                    if (PrintCouleur2 == 1d)
                        drawBrush = new SolidBrush(Color.FromArgb(rb1, rb2, rb3));
                    else
                        drawBrush = new SolidBrush(Color.Black); // or red
                    Qdo = LigneS[i, 3];
                    x1p = (int)Math.Round(25d + Conversions.ToDouble(LigneS[i, 5]) * Rapp);
                    y1p = (int)Math.Round(Ysommet + Conversions.ToDouble(LigneS[i, 6]) * Rapp);

                    e.Graphics.DrawString(Qdo, PenFont0, drawBrush0, x1p, y1p);
                    e.Graphics.DrawString(Qdo, PenFont, drawBrush, x1p, y1p);
                }

                if ((TypAffi == 5) & (Conversions.ToDouble(LigneS[i, 1]) == 110d))
                {
                    // def
                    if (CheckBox58.Checked)
                    {
                        PenFont = new Font("Lucida Console", 6, FontStyle.Regular);
                        PenFont0 = new Font("Lucida Console", 6, FontStyle.Bold);
                        CsizeH = 11;
                        CsizeL = 5;
                        if (PrintCouleur2 == 1d)
                            drawBrush = new SolidBrush(Color.FromArgb(rb1, rb2, rb3));
                        else
                            drawBrush = new SolidBrush(Color.Black); // or red
                        Qdo = LigneS[i, 3];
                        x1p = (int)Math.Round(25d + Conversions.ToDouble(LigneS[i, 5]) * Rapp);
                        y1p = (int)Math.Round(Ysommet + Conversions.ToDouble(LigneS[i, 6]) * Rapp);

                        e.Graphics.DrawString(Qdo, PenFont0, drawBrush0, x1p, y1p);
                        e.Graphics.DrawString(Qdo, PenFont, drawBrush, x1p, y1p);
                    }
                }
            }
            // Renders again in the 2D plan mode left from the print pass, so the on-screen drawing
            // is rebuilt after the Imprime passes.
            regenere();
            e.Graphics.ResetClip();
        }
    }
}
