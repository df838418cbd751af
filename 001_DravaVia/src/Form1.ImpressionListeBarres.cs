/*
 * Prints the "Liste de TRACAGE" report one page per PrintPage call. It draws a licence watermark,
 * the page frame and the client and job header. It then walks the rows of TriPex, grouping every
 * row whose profile name matches the first unprinted row, and prints one line per row with its
 * mark, quantity, length and end cuts, followed by a weight and surface subtotal per group. A page
 * break is handled by replaying the whole list from row one on every call: the counter Rp numbers
 * each printed item, and items numbered at or below Reprendre are skipped because an earlier page
 * already drew them. Because of this replay, the running totals are rebuilt on each call and end
 * up complete on the last page.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Printing;
using System.Windows.Forms;

namespace DravaVia
{
    public partial class Form1 : Form
    {

        /// <summary>
        /// Text of the end-cut label for the current row, built from BGIfin and BPIfin.
        /// </summary>
        private string Q3do;





        private string PoidsProfil;
        private string SurfProfil;
        private string HTprofil;
        private string LGprofil;
        private string Densprofil;

        /// <summary>
        /// The same data for the candidate row in the inner loop. NomProfil2 is compared with
        /// NomProfil to decide whether the row joins the current group.
        /// </summary>
        private string NomProfil2;
        private string PoidsProfil2;
        private string SurfProfil2;
        private string HTprofil2;
        private string LGprofil2;
        private string Densprofil2;

        /// <summary>
        /// Cut angles shown after the cut lengths in the start and end labels; these and the B*
        /// fields are read right after SR1_Document4.
        /// </summary>
        private double GIdeb2;
        private double PIdeb2;
        private double GIfin2;
        private double PIfin2;

        /// <summary>
        /// Signed cut values for the start and end along GI and PI. Zero means no cut, and the sign
        /// chooses the slash drawn in the label.
        /// </summary>
        private double BGIdeb;
        private double BPIdeb;
        private double BGIfin;
        private double BPIfin;

        /// <summary>
        /// Ls0 is the weight or surface of a single row, Ls1 the running subtotal of the current
        /// group, and LsTot the grand total across all groups.
        /// </summary>
        private double PoidLs0;
        private double SurfLs0;
        private double PoidLs1;
        private double SurfLs1;
        private double PoidLsTot;
        private double SurfLsTot;



        /// <summary>
        /// Each call restarts at row 1 and skips drawing until Rp passes Reprendre. When cY runs
        /// past the page limit, it saves Rp into Reprendre, advances Page, sets HasMorePages and
        /// returns, so the next call resumes exactly after the last drawn item.
        /// </summary>
        private void PrintDocument4_PrintPage(object sender, PrintPageEventArgs e)
        {
            Pen PageCadre;
            SolidBrush MyBrush;

            DateTime s;

            int HauteurPage;
            int m;

            StringFormat sf;
            Pen CadreNom;
            Font ArialNorm;
            Font ArialPetit;
            Font SmallFont;
            Font OldFont;
            Font Font5;
            Font FontBold;
            Font FontTitre;

            int cY;
            int X1;
            int W1;
            int X2;
            int W2;
            int QX3;
            int W3;
            int QX4;
            int W4;
            int cQ;
            int QX6;
            int cQ1;

            // The watermark is drawn first so the report prints over it. The translate and rotate
            // are undone in reverse order so later coordinates stay unrotated.
            if (Module1.OKbase == 0)
            {
                e.Graphics.TranslateTransform(90f, 0f);
                e.Graphics.RotateTransform(55f);
                e.Graphics.DrawString("   Version limitée " + Conversions.ToString(Module1.LIMITbarre) + " barres", new Font("Impact", 75f, FontStyle.Bold), Brushes.LightGray, 0f, 0f);
                e.Graphics.RotateTransform(-55f);
                e.Graphics.TranslateTransform(-90f, 0f);
            }

            s = DateTime.Now;
            if (Module1.OKbase == 1)
            {
                e.Graphics.TranslateTransform(90f, 0f);
                e.Graphics.RotateTransform(55f);
                e.Graphics.DrawString("   Version d'évaluation ", new Font("Impact", 75f, FontStyle.Bold), Brushes.Gray, 0f, 0f);
                e.Graphics.RotateTransform(-55f);
                e.Graphics.TranslateTransform(-90f, 0f);
            }
            // For OKbase 2, both conditions can hold at once, and then both texts are drawn at the
            // same rotated origin.
            if (Module1.OKbase == 2)
            {
                e.Graphics.TranslateTransform(90f, 0f);
                e.Graphics.RotateTransform(55f);
                // Compare returns a positive value when the current time is later than OKDATE.
                if (DateTime.Compare(s, Module1.OKDATE) > 0)
                {
                    e.Graphics.DrawString("   Version à actualiser ", new Font("Impact", 75f, FontStyle.Bold), Brushes.LightGray, 0f, 0f);
                }
                if (!Module1.InscriptionFaite)
                {
                    e.Graphics.DrawString("   Version non enregistrée ", new Font("Impact", 75f, FontStyle.Bold), Brushes.LightGray, 0f, 0f);
                }
                e.Graphics.RotateTransform(-55f);
                e.Graphics.TranslateTransform(-90f, 0f);
            }

            PageCadre = new Pen(Color.Black, 1f);
            CadreNom = new Pen(Color.Black, 2f);

            s = DateTime.Now;

            // Layout constants in page units: the row step, the first row's y, and the x positions
            // of the columns. cY grows down the page as rows are drawn.
            HauteurPage = 16;
            cY = 240;
            X1 = 70;
            W1 = 204;
            X2 = 260;
            W2 = 275;
            QX3 = 370;
            W3 = 400;
            QX4 = 160;
            W4 = 590;

            SmallFont = new Font("Lucida Console", 8f);
            OldFont = new Font("Lucida Console", 8f, FontStyle.Bold);
            Font5 = new Font("Lucida Console", 9f);
            FontBold = new Font("Arial", 10f, FontStyle.Bold);
            FontTitre = new Font("Arial", 14f);
            ArialNorm = new Font("Arial", 14f, FontStyle.Bold);
            ArialPetit = new Font("Arial", 7f);

            // Right-to-left direction ends the text at the given x, so quantities and lengths line
            // up on their right edge.
            sf = new StringFormat
            {
                FormatFlags = StringFormatFlags.DirectionRightToLeft
            };

            m = 40;

            // The offset m pushes the body frames down below the logo strip drawn at y 25.
            e.Graphics.DrawRectangle(PageCadre, 20, 20 + m, 750, 1090 - m);

            // cadre nomduclient
            e.Graphics.DrawRectangle(PageCadre, 20, 20 + m, 750, 40);
            MyBrush = new SolidBrush(Color.LightBlue);
            e.Graphics.FillRectangle(MyBrush, 20, 20 + m, 750, 40);

            // Qdo is reused as a scratch string for every piece of text drawn on the page.
            Qdo = "Liste de TRACAGE ";
            e.Graphics.DrawString(Qdo, new Font("Arial", 14f, FontStyle.Bold), Brushes.Black, 35f, 30 + m);
            Qdo = "page " + Conversions.ToString(Page);
            e.Graphics.DrawString(Qdo, new Font("Arial", 14f, FontStyle.Bold), Brushes.Black, 670f, 30 + m);

            // logo
            e.Graphics.DrawRectangle(PageCadre, 20, 25, 750, 20);
            e.Graphics.DrawRectangle(PageCadre, 20, 25, 200, 20);
            e.Graphics.DrawRectangle(PageCadre, 20, 25, 500, 20);
            Qdo = "Logiciel ATOMCAD v." + Module1.NomVersion;
            e.Graphics.DrawString(Qdo, new Font("Arial", 8f), Brushes.Black, 45f, 30f);
            e.Graphics.DrawString("Le " + Conversions.ToString(s), new Font("Arial", 9f), Brushes.Black, 545f, 28f);

            // tableau
            e.Graphics.DrawRectangle(PageCadre, 20, 60 + m, 375, 50);
            e.Graphics.DrawRectangle(PageCadre, 20, 60 + m, 750, 50);

            e.Graphics.DrawString("Client : ", new Font("Arial", 12f), Brushes.Black, 25f, 75 + m);
            e.Graphics.DrawString(Module1.Tnom1, new Font("Arial", 12f, FontStyle.Bold), Brushes.Black, 85f, 75 + m);
            e.Graphics.DrawString("Ville : ", new Font("Arial", 12f), Brushes.Black, 400f, 75 + m);
            e.Graphics.DrawString(Module1.Tville1, new Font("Arial", 12f, FontStyle.Bold), Brushes.Black, 445f, 75 + m);

            e.Graphics.DrawRectangle(PageCadre, 20, 110 + m, 375, 50);
            e.Graphics.DrawRectangle(PageCadre, 20, 110 + m, 750, 50);

            e.Graphics.DrawString("Ref. : ", new Font("Arial", 12f), Brushes.Black, 25f, 125 + m);
            e.Graphics.DrawString(Module1.Tref[1], new Font("Arial", 12f, FontStyle.Bold), Brushes.Black, 85f, 125 + m);
            e.Graphics.DrawString("Aff. : ", new Font("Arial", 12f), Brushes.Black, 400f, 125 + m);
            e.Graphics.DrawString(Module1.Taff1, new Font("Arial", 12f, FontStyle.Bold), Brushes.Black, 445f, 125 + m);
            e.Graphics.DrawString(Module1.Tdate1, new Font("Arial", 12f, FontStyle.Bold), Brushes.Black, 600f, 125 + m);

            // enête
            e.Graphics.DrawString("NOTA :  Lg.HT=longueur hors tout   GI=coupe grande inertie(hauteur)   PI=coupe petite inertie(largeur)   | / \\ =sens des coupes", ArialPetit, Brushes.Black, 25f, 205f);

            // Clears the "already listed" mark for every row. This is needed because each page
            // replays the grouping from row 1; without it, rows marked on the previous page would
            // vanish from the replay.
            j = 1;
            cQ = TriPex1;
            for (j = 1; j <= cQ; j = checked(j + 1))
            {
                Ut[j] = 0.0;
            }

            // The grand totals restart at zero on each call and are rebuilt over the replayed
            // rows, so the figures printed on the last page cover the whole list.
            i1 = 1;
            PoidLsTot = 0.0;
            SurfLsTot = 0.0;

            QX6 = TriPex1;
            for (i1 = 1; i1 <= QX6; i1 = checked(i1 + 1))
            {
                // Rows already pulled into an earlier group are skipped, so each row is counted
                // once.
                if (Ut[i1] == 1.0) continue;

                CodeProfil = checked((int)Math.Round(TriPex[i1, 2]));

                // Code 1000 marks a bar sized by the row itself; any other code indexes the
                // profile catalogue for its name, weight per metre and surface per metre.
                if (CodeProfil != 1000)
                {
                    NomProfil = Module1.TableauDeStruct[CodeProfil].nom;
                    PoidsProfil = Conversions.ToString(Module1.TableauDeStruct[CodeProfil].poid);
                    SurfProfil = Conversions.ToString(Module1.TableauDeStruct[CodeProfil].peinture);
                    HTprofil = "";
                    LGprofil = "";
                    Densprofil = "";
                    Q1do = NomProfil + " (" + PoidsProfil + " kg/ml)";
                }
                else
                {
                    // The weight per metre is height × width × density / 1000 and the surface per
                    // metre is the perimeter / 1000. For example, 100 × 10 with density 7.85 gives
                    // 7.85 kg/ml and (100+10)×2/1000 = 0.22 m²/ml.
                    NomProfil = "Barre " + Conversions.ToString(TriPex[i1, 4]) + " x " + Conversions.ToString(TriPex[i1, 5]);
                    PoidsProfil = Conversions.ToString(TriPex[i1, 4] * TriPex[i1, 5] * TriPex[i1, 6] / 1000.0);
                    SurfProfil = Conversions.ToString((TriPex[i1, 4] + TriPex[i1, 5]) * 2.0 / 1000.0);
                    HTprofil = Conversions.ToString(TriPex[i1, 4]);
                    LGprofil = Conversions.ToString(TriPex[i1, 5]);
                    Densprofil = Conversions.ToString(TriPex[i1, 6]);
                    Q1do = NomProfil + " (Densité " + Densprofil + " - " + PoidsProfil + " kg/ml)";
                }

                // Htpex and Lgpex receive the section height and width of the group's head row.
                Htpex = TriPex[i1, 4];
                Lgpex = TriPex[i1, 5];

                // The group title counts as one item in the Rp sequence, but cY does not advance
                // after it, so the first row prints on the same line.
                Rp = checked(Rp + 1);
                if (Reprendre < Rp)
                    e.Graphics.DrawString(NomProfil, FontBold, Brushes.Black, X1, cY);

                Rp = checked(Rp + 1);
                if (Reprendre < Rp)
                {
                    // A zero in column 98 falls back to the letter B. Non-zero values in columns
                    // 98 to 100 are character codes joined into the prefix, and column 100 is only
                    // read when column 99 is set.
                    if (TriPex[i1, 98] == 0.0)
                    {
                        Qdo = "B";
                    }
                    else
                    {
                        Qdo = Conversions.ToString(Strings.Chr(checked((int)Math.Round(TriPex[i1, 98]))));
                    }

                    if (TriPex[i1, 99] != 0.0)
                    {
                        Qdo += Conversions.ToString(Strings.Chr(checked((int)Math.Round(TriPex[i1, 99]))));
                        if (TriPex[i1, 100] != 0.0)
                            Qdo += Conversions.ToString(Strings.Chr(checked((int)Math.Round(TriPex[i1, 100]))));
                    }

                    // The row index is appended, so each mark is unique within the list.
                    Qdo += Conversions.ToString(i1);
                    e.Graphics.DrawString(Qdo, OldFont, Brushes.Black, W1, cY);

                    // q selects the row for SR1_Document4, and the cut fields used below are read
                    // right after that call.
                    q = i1;
                    SR1_Document4();
                    // Column 1 is the quantity printed right-aligned. Column 96 is the overall
                    // length, rounded to whole units.
                    e.Graphics.DrawString(Conversions.ToString(TriPex[i1, 1]), Font5, Brushes.Black, X2, cY, sf);
                    e.Graphics.DrawString("Lg.HT", Font5, Brushes.Black, W2, cY);
                    e.Graphics.DrawString(Conversions.ToString(Math.Round(TriPex[i1, 96], 0)), Font5, Brushes.Black, QX3, cY, sf);

                    // A vertical bar means a square end. Both cuts present give a combined label
                    // with no figures.
                    Q2do = "Début |";
                    if (!(BGIdeb == 0.0 & BPIdeb == 0.0))
                    {
                        // When only one cut is set, that cut's branch alone writes the label. At
                        // the start, a positive value draws a backslash and a negative value a
                        // slash.
                        if (BGIdeb != 0.0 && BPIdeb != 0.0)
                            Q2do = "Début: coupes GI + PI";
                        else if (BGIdeb != 0.0 || BPIdeb != 0.0)
                        {
                            if (BGIdeb != 0.0)
                            {
                                // Example: BGIdeb = -12 and GIdeb2 = 30 give "Début GI/12mm 30°",
                                // with both numbers shown as absolute values.
                                if (BGIdeb > 0.0)
                                    Q2do = "Début GI\\" + Conversions.ToString(Math.Abs(BGIdeb)) + "mm " + Conversions.ToString(Math.Abs(GIdeb2)) + "°";
                                else
                                    Q2do = "Début GI/" + Conversions.ToString(Math.Abs(BGIdeb)) + "mm " + Conversions.ToString(Math.Abs(GIdeb2)) + "°";
                            }
                            if (BPIdeb != 0.0)
                            {
                                if (BPIdeb > 0.0)
                                    Q2do = "Début PI\\" + Conversions.ToString(Math.Abs(BPIdeb)) + "mm " + Conversions.ToString(Math.Abs(PIdeb2)) + "°";
                                else
                                    Q2do = "Début PI/" + Conversions.ToString(Math.Abs(BPIdeb)) + "mm " + Conversions.ToString(Math.Abs(PIdeb2)) + "°";
                            }
                        }
                    }

                    // The end label mirrors the start label but with the slashes swapped: a
                    // positive value draws a slash and a negative value a backslash.
                    Q3do = "Fin |";
                    if (!(BGIfin == 0.0 & BPIfin == 0.0))
                    {
                        if (BGIfin != 0.0 && BPIfin != 0.0)
                            Q3do = "Fin: coupes GI + PI";
                        else if (BGIfin != 0.0 || BPIfin != 0.0)
                        {
                            if (BGIfin != 0.0)
                            {
                                // Example: BGIfin = 8 and GIfin2 = 45 give "Fin GI/8mm 45°".
                                if (BGIfin > 0.0)
                                    Q3do = "Fin GI/" + Conversions.ToString(Math.Abs(BGIfin)) + "mm " + Conversions.ToString(Math.Abs(GIfin2)) + "°";
                                else
                                    Q3do = "Fin GI\\" + Conversions.ToString(Math.Abs(BGIfin)) + "mm " + Conversions.ToString(Math.Abs(GIfin2)) + "°";
                            }
                            if (BPIfin != 0.0)
                            {
                                if (BPIfin > 0.0)
                                    Q3do = "Fin PI/" + Conversions.ToString(Math.Abs(BPIfin)) + "mm " + Conversions.ToString(Math.Abs(PIfin2)) + "°";
                                else
                                    Q3do = "Fin PI\\" + Conversions.ToString(Math.Abs(BPIfin)) + "mm " + Conversions.ToString(Math.Abs(PIfin2)) + "°";
                            }
                        }
                    }

                    e.Graphics.DrawString(Q2do, Font5, Brushes.Black, W3, cY);
                    e.Graphics.DrawString(Q3do, Font5, Brushes.Black, W4, cY);
                }

                // Weight = quantity × length × kg/ml / 1000. For example, 2 × 3000 × 10 / 1000 =
                // 60 kg. The surface uses the same formula with the per-metre area.
                PoidLs0 = TriPex[i1, 1] * TriPex[i1, 96] * Conversions.ToDouble(PoidsProfil) / 1000.0;
                SurfLs0 = TriPex[i1, 1] * TriPex[i1, 96] * Conversions.ToDouble(SurfProfil) / 1000.0;

                // The head row starts the group subtotal and also adds to the grand total, whether
                // or not it was drawn on this page.
                PoidLs1 = PoidLs0;
                PoidLsTot += PoidLs0;

                SurfLs1 = SurfLs0;
                SurfLsTot += SurfLs0;

                // Marks the head row as used before the inner scan, so the scan does not match it
                // again.
                Ut[i1] = 1.0;

                cQ1 = TriPex1;
                // Scans every unused row for the same profile name, so rows of one profile are
                // listed together in row order, whatever their position in TriPex.
                for (i2 = 1; i2 <= cQ1; i2 = checked(i2 + 1))
                {
                    if (Ut[i2] == 1.0) continue;

                    CodeProfil = checked((int)Math.Round(TriPex[i2, 2]));
                    if (CodeProfil != 1000)
                    {
                        NomProfil2 = Module1.TableauDeStruct[CodeProfil].nom;
                        PoidsProfil2 = Conversions.ToString(Module1.TableauDeStruct[CodeProfil].poid);
                        SurfProfil2 = Conversions.ToString(Module1.TableauDeStruct[CodeProfil].peinture);
                        HTprofil2 = "";
                        LGprofil2 = "";
                        Densprofil2 = "";
                    }
                    else
                    {
                        NomProfil2 = "Barre " + Conversions.ToString(TriPex[i2, 4]) + " x " + Conversions.ToString(TriPex[i2, 5]);
                        PoidsProfil2 = Conversions.ToString(TriPex[i2, 4] * TriPex[i2, 5] * TriPex[i2, 6] / 1000.0);
                        SurfProfil2 = Conversions.ToString((TriPex[i2, 4] + TriPex[i2, 5]) * 2.0 / 1000.0);
                        HTprofil2 = Conversions.ToString(TriPex[i2, 4]);
                        LGprofil2 = Conversions.ToString(TriPex[i2, 5]);
                        Densprofil2 = Conversions.ToString(TriPex[i2, 6]);
                    }

                    // Grouping uses the displayed name, so two bars with equal height and width
                    // fall in the same group even if their densities differ.
                    if (Operators.CompareString(NomProfil2, NomProfil, false) != 0) continue;

                    // Each matching row takes its own Rp number. Only rows past Reprendre move cY
                    // down and get drawn.
                    Rp = checked(Rp + 1);

                    if (Reprendre < Rp)
                    {
                        // A matching row starts a new line one row step below the previous one.
                        cY = checked(cY + HauteurPage);

                        if (TriPex[i2, 98] == 0.0)
                            Qdo = "B";
                        else
                            Qdo = Conversions.ToString(Strings.Chr(checked((int)Math.Round(TriPex[i2, 98]))));

                        if (TriPex[i2, 99] != 0.0)
                        {
                            Qdo += Conversions.ToString(Strings.Chr(checked((int)Math.Round(TriPex[i2, 99]))));
                            if (TriPex[i2, 100] != 0.0)
                                Qdo += Conversions.ToString(Strings.Chr(checked((int)Math.Round(TriPex[i2, 100]))));
                        }

                        Qdo += Conversions.ToString(i2);
                        e.Graphics.DrawString(Qdo, OldFont, Brushes.Black, W1, cY);

                        q = i2;
                        SR1_Document4();
                        e.Graphics.DrawString(Conversions.ToString(TriPex[i2, 1]), Font5, Brushes.Black, X2, cY, sf);
                        e.Graphics.DrawString("Lg.HT", Font5, Brushes.Black, W2, cY);
                        e.Graphics.DrawString(Conversions.ToString(Math.Round(TriPex[i2, 96], 0)), Font5, Brushes.Black, QX3, cY, sf);

                        Q2do = "Début |";
                        if (!(BGIdeb == 0.0 & BPIdeb == 0.0))
                        {
                            if (BGIdeb != 0.0 && BPIdeb != 0.0)
                                Q2do = "Début: coupes GI + PI";
                            else if (BGIdeb != 0.0 || BPIdeb != 0.0)
                            {
                                if (BGIdeb != 0.0)
                                {
                                    if (BGIdeb > 0.0)
                                        Q2do = "Début GI\\" + Conversions.ToString(Math.Abs(BGIdeb)) + "mm " + Conversions.ToString(Math.Abs(GIdeb2)) + "°";
                                    else
                                        Q2do = "Début GI/" + Conversions.ToString(Math.Abs(BGIdeb)) + "mm " + Conversions.ToString(Math.Abs(GIdeb2)) + "°";
                                }
                                if (BPIdeb != 0.0)
                                {
                                    if (BPIdeb > 0.0)
                                        Q2do = "Début PI\\" + Conversions.ToString(Math.Abs(BPIdeb)) + "mm " + Conversions.ToString(Math.Abs(PIdeb2)) + "°";
                                    else
                                        Q2do = "Début PI/" + Conversions.ToString(Math.Abs(BPIdeb)) + "mm " + Conversions.ToString(Math.Abs(PIdeb2)) + "°";
                                }
                            }
                        }

                        Q3do = "Fin |";
                        if (!(BGIfin == 0.0 & BPIfin == 0.0))
                        {
                            if (BGIfin != 0.0 && BPIfin != 0.0)
                                Q3do = "Fin: coupes GI + PI";
                            else if (BGIfin != 0.0 || BPIfin != 0.0)
                            {
                                if (BGIfin != 0.0)
                                {
                                    if (BGIfin > 0.0)
                                        Q3do = "Fin GI/" + Conversions.ToString(Math.Abs(BGIfin)) + "mm " + Conversions.ToString(Math.Abs(GIfin2)) + "°";
                                    else
                                        Q3do = "Fin GI\\" + Conversions.ToString(Math.Abs(BGIfin)) + "mm " + Conversions.ToString(Math.Abs(GIfin2)) + "°";
                                }
                                if (BPIfin != 0.0)
                                {
                                    if (BPIfin > 0.0)
                                        Q3do = "Fin PI/" + Conversions.ToString(Math.Abs(BPIfin)) + "mm " + Conversions.ToString(Math.Abs(PIfin2)) + "°";
                                    else
                                        Q3do = "Fin PI\\" + Conversions.ToString(Math.Abs(BPIfin)) + "mm " + Conversions.ToString(Math.Abs(PIfin2)) + "°";
                                }
                            }
                        }

                        e.Graphics.DrawString(Q2do, Font5, Brushes.Black, W3, cY);
                        e.Graphics.DrawString(Q3do, Font5, Brushes.Black, W4, cY);
                    }

                    // This row's weight and surface are computed with the candidate's own
                    // per-metre values, not those of the group head.
                    PoidLs0 = TriPex[i2, 1] * TriPex[i2, 96] * Conversions.ToDouble(PoidsProfil2) / 1000.0;
                    SurfLs0 = TriPex[i2, 1] * TriPex[i2, 96] * Conversions.ToDouble(SurfProfil2) / 1000.0;

                    // Breaking inside a group returns before this row is added to the subtotals.
                    // The replay on the next page recounts the row, so it is counted once in the
                    // final totals.
                    if (cY > 950)
                    {
                        Reprendre = Rp;
                        Page = checked(Page + 1);
                        e.HasMorePages = true;
                        Rp = 0;
                        return;
                    }

                    // Cleared after each check, so the last call that finishes without overflow
                    // ends the print job.
                    e.HasMorePages = false;

                    // The matching row joins both the group subtotal and the grand total, and its
                    // mark keeps later outer iterations from starting a new group with it.
                    PoidLs1 += PoidLs0;
                    PoidLsTot += PoidLs0;

                    SurfLs1 += SurfLs0;
                    SurfLsTot += SurfLs0;

                    Ut[i2] = 1.0;
                }

                // The subtotal line is one more item in the Rp sequence, so a page break never
                // prints it twice.
                Rp = checked(Rp + 1);

                if (Reprendre < Rp)
                {
                    // Leaves a row and a half of space before the subtotal, then three rows after
                    // it to separate groups.
                    cY = checked((int)Math.Round(cY + HauteurPage * 1.5));

                    // The surface is shown to one decimal and the weight to whole kilograms; a
                    // PoidLs1 of 60.4 prints as 60 kg.
                    Qdo = Strings.Format(Math.Round(SurfLs1, 1), "#0.0");
                    e.Graphics.DrawString(
                        "Total " + Q1do + "  : " + Conversions.ToString(Math.Round(PoidLs1, 0)) + " kg  (S = " + Qdo + " m2)",
                        Font5,
                        Brushes.Black,
                        QX4,
                        cY);

                    cY = checked(cY + HauteurPage * 3);
                }

                // Checked once per group with a lower limit than the per-row check, which keeps
                // room for the next group's title and subtotal.
                if (cY > 900)
                {
                    Reprendre = Rp;
                    Page = checked(Page + 1);
                    e.HasMorePages = true;
                    Rp = 0;
                    return;
                }

                e.HasMorePages = false;
            }

            // The grand totals are only drawn once the loop has listed every row, which happens on
            // the last page.
            cY = checked(cY + HauteurPage * 2);

            Qdo = "Poids total :  " + Conversions.ToString(Math.Round(PoidLsTot, 0)) + "  Kg";
            e.Graphics.DrawString(Qdo, ArialNorm, Brushes.Black, 150f, cY);

            Qdo = "Surface totale :  " + Conversions.ToString(Math.Round(SurfLsTot, 0)) + "  m2";
            e.Graphics.DrawString(Qdo, FontTitre, Brushes.Black, 460f, cY);

            // Rp restarts at zero after the last page is drawn.
            Rp = 0;
        }
    }
}
