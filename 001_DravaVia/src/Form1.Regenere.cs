/*
 * Redraws Form1's drawing surface: it clears the bitmap, lays down a background grid, lets epure
 * draw the drawing and then overlays a small coloured axis marker. regenere repaints using the
 * current scale and margins. regeneretout first resets the editing state, then recomputes the
 * pixel size and scale in MmPix and the view margins in IniMarges, in that order, because the
 * margins are derived from the sizes MmPix sets. Every segment is produced the same way: the
 * shared endpoint fields Rx1..Rz2 and myPen are set, then ligne() is called, so each step depends
 * on the field values the previous one left behind. typdess picks which of the PLAN, QQ, LONG,
 * TRANS or 3D coordinate pairs a grid or axis uses.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using DravaVia.My;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
    public partial class Form1 : Form
    {
        /// <summary>
        /// Set back to 0 each time regenere runs.
        /// </summary>
        private int FilElastique;
        private double Xtotmm3d;
        /// <summary>
        /// Pixels per unit of the width typed into TextBox3, computed in MmPix and copied to the
        /// five per-view scales.
        /// </summary>
        private double rapix;
        /// <summary>
        /// zoomF and zoomF8 only pick the background fill colour in efface: black when both are 0,
        /// dark grey when either is not.
        /// </summary>
        private double zoomF;
        private double zoomF8;
        private double Rz1;
        private double Rz2;
        private string FormatPrint;
        private double TypeLigne;
        private int LigneGrille;
        private double AxyCe;
        private int DesacTranche;
        private SolidBrush penfill;
        private int Pn1X;
        private int Pn1Y;
        /// <summary>
        /// Pb1LX/Pb1LY place the picture box inside Panel1; MmPix subtracts them and Pb1X/Pb1Y from
        /// the panel size to get the drawing area.
        /// </summary>
        private int Pb1LX;
        private int Pb1LY;
        private int Pb1X;
        private int Pb1Y;
        /// <summary>
        /// Set as PictureBox1.Image on every regeneration.
        /// </summary>
        private Bitmap BMP;
        /// <summary>
        /// Reset to 0 by regeneretout.
        /// </summary>
        private int PexVisu;

        internal virtual NumericUpDown NumericUpDown10 { get; set; }
        internal virtual NumericUpDown NumericUpDown11 { get; set; }
        internal virtual Button Button67 { get; set; }
        internal virtual NumericUpDown NumericUpDown12 { get; set; }
        internal virtual Button Button70 { get; set; }
        internal virtual NumericUpDown NumericUpDown13 { get; set; }
        internal virtual NumericUpDown NumericUpDown14 { get; set; }
        internal virtual Button Button73 { get; set; }
        internal virtual NumericUpDown NumericUpDown16 { get; set; }
        internal virtual StatusBarPanel StatusBarPanel3 { get; set; }
        internal virtual RadioButton RadioButton1 { get; set; }
        internal virtual RadioButton RadioButton10 { get; set; }
        internal virtual RadioButton RadioButton11 { get; set; }
        internal virtual RadioButton RadioButton14 { get; set; }
        //=================================================================================
        //=================================================================================
        //  Procedure REGENERE
        private void regenere()
        {
            // The picture box takes focus, the bitmap is reattached and any clip left from an
            // earlier pass is dropped, so the fill and grid below reach the whole surface unless a
            // new clip is set.
            PictureBox1.Focus();
            FilElastique = 0;
            PictureBox1.Image = BMP;
            graph.ResetClip();

            // When PassCompo equals 1 the previous content is kept and drawn over instead of
            // cleared.
            if (PassCompo != 1d)
                efface();

            // Clipping applies only outside Cadre mode; in Cadre mode grille sets its own 990 by
            // 700 clip. The Rectangle constructor takes x, y, width and height, so cliX2 and cliY2
            // give its width and height.
            if (Cliping == 1 & Cadre == 0d)
            {
                graph.SetClip(new Rectangle(cliX1, cliY1, cliX2, cliY2));
            }

            if (conique == 1 & Operators.CompareString(typdess, "3D", false) == 0 & Cadre == 0d)
            {
                // 3D non regenere la grille qui est supprimee dans efface3d
            }
            else
            {
                // Unlike regeneretout, the grid is skipped here whenever CouFondIsi is not 0.
                if (CouFondIsi == 0)
                    grille();
            }

            // The label is skipped while clipping is on; the origin is put in Rx1, Ry1, Rz1 and
            // pointepure is called before the string is drawn at x1p, y1p.
            if (RepCo == 1d & Cliping == 0)
            {
                Rx1 = 0d; Ry1 = 0d; Rz1 = 0d;
                pointepure();
                graph.DrawString(Conversions.ToString(MemVueImpr), new Font("Arial", 20f), Brushes.Blue, x1p, y1p);
            }

            // epure runs after the background and grid so its output lies above them, and repXYZ
            // runs after epure so the axis marker stays on top; Refresh then pushes the finished
            // bitmap to the screen.
            epure();
            repXYZ();

            PictureBox1.Refresh();
        }

        //=================================================================================
        private void regeneretout()
        {
            // Here clipping is switched off by setting Cliping to 0, not only reset on the
            // Graphics object as regenere does.
            PictureBox1.Image = BMP;

            if (Cliping == 1)
            {
                Cliping = 0;
                graph.ResetClip();
            }

            // The pending modification and input modes and all three status panel texts are
            // cleared so no half-finished command survives the reset.
            TypModif = "";
            TypSaisie = "";
            StatusBarPanel1.Text = "";
            StatusBarPanel2.Text = "";
            StatusBarPanel3.Text = "";
            PexVisu = 0;

            // Order matters: MmPix sets Xtotpix, Ytotpix and Xtotmm, IniMarges derives the margins
            // from them, and efface fills the area those sizes describe.
            MmPix();
            IniMarges();
            efface();
            if (conique == 1 & Operators.CompareString(typdess, "3D", false) == 0)
            {
                // 3D non regenere la grille qui est supprimee dans efface3d
            }
            else
            {
                // Here the grid is drawn whatever CouFondIsi is; only the conique 3D case is
                // skipped.
                grille();
            }
            // rapidOB is set to 0 just before epure, so this pass starts from that value.
            rapidOB = 0;
            epure();
            repXYZ();
            PictureBox1.Refresh();
        }

        /// <summary>
        /// Sizes the picture box to the panel, recentres the message box and returns every slice,
        /// level, colour and point option to its default before recomputing the scale.
        /// </summary>
        private void MmPix()
        {
            Pn1X = Panel1.Size.Width;
            Pn1Y = Panel1.Size.Height;
            // The drawing area is the panel minus the offset and the extra margin on each axis; a
            // panel 1000 wide with Pb1LX 10 and Pb1X 20 gives Xtotpix 970.
            Module1.Xtotpix = Pn1X - Pb1LX - Pb1X;
            Module1.Ytotpix = Pn1Y - Pb1LY - Pb1Y;

            PictureBox1.Size = new Size(Module1.Xtotpix, Module1.Ytotpix);
            PictureBox1.Location = new Point(Pb1LX, Pb1LY);

            // Centres a 600 by 160 box over the drawing area: with Pb1LX 10 and Xtotpix 970 the
            // left edge is 10 + 370/2 = 195. Math.Round sends halves to the even value, and the
            // checked cast throws rather than wraps if the result leaves the int range.
            MyProject.Forms.MyMsgBox.Location = new Point(checked((int)Math.Round(unchecked(Pb1LX + (Module1.Xtotpix - 600) / 2.0))), checked((int)Math.Round(unchecked(Pb1LY + (Module1.Ytotpix - 160) / 2.0))));

            // Slice values for both 2D and 3D are zeroed and the three matching buttons hidden.
            TrancheV = 0; TrancheH = 0; TrancheT = 0;
            TrancheV3D = 0; TrancheH3D = 0; TrancheT3D = 0;
            Button67.Visible = false; Button70.Visible = false; Button73.Visible = false;

            Niveaub = 0; Niveauh = 0; Longbas = 0; Longhaut = 0; Largau = 0; Lardroi = 0;
            Niveaub3D = 0; Niveauh3D = 0; Longbas3D = 0; Longhaut3D = 0; Largau3D = 0; Lardroi3D = 0;

            // The six spin boxes go back to 0 alongside the level and length fields above.
            NumericUpDown10.Value = 0;
            NumericUpDown11.Value = 0;
            NumericUpDown12.Value = 0;
            NumericUpDown13.Value = 0;
            NumericUpDown14.Value = 0;
            NumericUpDown16.Value = 0;

            // Both colour options return to 0, with their buttons labelled "Rien" on light grey.
            CacheCoul = 0;
            Button226.Text = "Rien";
            Button226.BackColor = Color.LightGray;

            VoitCoul = 0;
            Button227.Text = "Rien";
            Button227.BackColor = Color.LightGray;

            // Each radio button is checked together with the field it stands for, keeping the
            // controls and the fields in step.
            RadioButton1.Checked = true; PointsVus = 1;
            RadioButton10.Checked = true; Cote3dVu = 1;
            RadioButton11.Checked = true; Edge2 = 0;
            RadioButton14.Checked = true; Edge1 = 0;

            // Conversion.Val reads the leading number of the text and returns 0 for empty or
            // non-numeric text; in that case the division below gives an infinite rapix.
            Xtotmm = Conversion.Val(TextBox3.Text);
            // An int width divided by a double, so nothing is truncated: 970 pixels over a width
            // of 485 gives rapix 2.
            rapix = Module1.Xtotpix / Xtotmm;
            // All five views get the same scale, so after a full regeneration they share one zoom.
            rapixP = rapix;
            rapixQ = rapix;
            rapixL = rapix;
            rapixT = rapix;
            rapixS = rapix;
        }

        /// <summary>
        /// Places the origin in each view's window: 10 % of the width to its left and 90 % to its
        /// right, and likewise 10 % below and 90 % above.
        /// </summary>
        private void IniMarges()
        {
            XgmmP = -Xtotmm / 10.0;
            XdmmP = Xtotmm * 0.9d;
            // The vertical span is the width times the pixel aspect ratio, so a unit has the same
            // pixel size on both axes. With Xtotmm 500, Xtotpix 1000 and Ytotpix 600 the span is
            // 300, giving YhmmP 270 and YbmmP -30, beside XgmmP -50 and XdmmP 450.
            YhmmP = Xtotmm * Module1.Ytotpix / Module1.Xtotpix * 0.9d;
            YbmmP = -(Xtotmm * Module1.Ytotpix / Module1.Xtotpix) / 10.0;

            // The Q, L and T views start with exactly the P window.
            XgmmQ = XgmmP;
            XdmmQ = XdmmP;
            YhmmQ = YhmmP;
            YbmmQ = YbmmP;

            XgmmL = XgmmP;
            XdmmL = XdmmP;
            YhmmL = YhmmP;
            YbmmL = YbmmP;

            XgmmT = XgmmP;
            XdmmT = XdmmP;
            YhmmT = YhmmP;
            YbmmT = YbmmP;

            // The S view puts the origin 30 % from the left instead: -150 to 350 for a width of
            // 500.
            XgmmS = -Xtotmm * 0.3;
            XdmmS = Xtotmm * 0.7;
            // When conique is 1 the S window is shifted down by Doeil, keeping its height.
            if (conique == 1)
            {
                YhmmS = YhmmP - Doeil;
                YbmmS = YbmmP - Doeil;
            }
            else
            {
                YhmmS = YhmmP;
                YbmmS = YbmmP;
            }
        }

        /// <summary>
        /// Fills the whole drawing area with the background colour; a new brush is built on every
        /// call.
        /// </summary>
        private void efface()
        {
            // CouFondIsi 1 takes precedence and gives white whatever the zoom values are.
            if (CouFondIsi == 1)
                penfill = new SolidBrush(Color.White);
            else if (zoomF8 == 0d & zoomF == 0d)
                penfill = new SolidBrush(Color.Black);
            else
            {
                if (zoomF8 != 0d)
                    penfill = new SolidBrush(Color.FromArgb(46, 46, 46));

                if (zoomF != 0d)
                    penfill = new SolidBrush(Color.FromArgb(46, 46, 46));
            }
            // Covers 0,0 to Xtotpix by Ytotpix, the size set by MmPix.
            graph.FillRectangle(penfill, 0, 0, Module1.Xtotpix, Module1.Ytotpix);
        }

        private void grille()
        {
            Rectangle rect;

            // With Cadre equal to 1 no grid is drawn. Instead a fixed 990 by 700 red frame, the
            // FormatPrint label and, when Ncompo is 0, a red instruction line are drawn, and
            // clipping is then limited to the frame. FormatPrint must not be null here, since
            // ToString is called on it.
            if (Cadre == 1d)
            {
                myPen = new Pen(Color.Red, 2f);
                graph.DrawRectangle(myPen, 0, 0, 990, 700);

                // format
                graph.DrawString("Format  " + FormatPrint.ToString(), new Font("Arial", 12f), Brushes.GreenYellow, 5f, 5f);
                // commandes
                if (Ncompo == 0d)
                    graph.DrawString(" Repositionner cette vue en la faisant glisser avec le bouton droite de la souris ... puis cliquer l'icône 'Imprimante' ", new Font("Arial", 10f), Brushes.Red, 5f, 680f);
                rect = new Rectangle(0, 0, 990, 700);
                graph.SetClip(rect);
            }
            else
            {
                // LigneGrille stays 1 for the whole grid pass and returns to 0 at the end, even
                // when grid is 0 and nothing is drawn.
                LigneGrille = 1;
                // The spacing comes from NumericUpDown1; Convert.ToInt32 rounds a decimal to the
                // nearest whole number, halves going to even.
                grid = Convert.ToInt32(NumericUpDown1.Value);
                if (grid != 0)
                {
                    // The two axis lines are drawn in the lighter grey 71,71,71, then the pen
                    // switches to the darker 41,41,41 for the other grid lines.
                    myPen = new Pen(Color.FromArgb(71, 71, 71), 1f);
                    DesacTranche = 1;
                    TypeLigne = 1d;
                    // TypeLigne is 1 on screen and 2 when Imprime is 1.
                    if (Imprime == 1d)
                        TypeLigne = 2d;

                    if (Operators.CompareString(typdess, "PLAN", false) == 0)
                    {
                        // PLAN uses X across and Y up: first the two axes through the origin, then
                        // horizontal lines at every multiple of grid.
                        Rx1 = XgmmP; Rx2 = XdmmP; Ry1 = 0d; Ry2 = 0d;
                        ligne();
                        Rx1 = 0d; Rx2 = 0d; Ry1 = YbmmP; Ry2 = YhmmP;
                        ligne();
                        myPen = new Pen(Color.FromArgb(41, 41, 41), 1f);
                        Rx1 = XgmmP; Rx2 = XdmmP;
                        {
                            var _a = YhmmP; var _b = grid;
                            // The sign of the step chooses the comparison, so the loop runs upward
                            // for a positive step and downward for a negative one. With grid 10
                            // and YhmmP 270, lines fall at 10, 20 ... 270; a line exactly on the
                            // bound is included.
                            for (Ry1 = grid; _b >= 0 ? Ry1 <= _a : Ry1 >= _a; Ry1 += _b)
                            {
                                Ry2 = Ry1;
                                ligne();
                            }
                        }

                        {
                            // The negative side steps by minus grid from minus grid down to YbmmP:
                            // with grid 10 and YbmmP -30 that gives -10, -20, -30. Both loops
                            // start one step from 0, so the axis is never drawn twice.
                            var _a = checked((int)(0 - grid)); var _b = YbmmP;
                            for (Ry1 = checked((int)(0 - grid)); _a >= 0 ? Ry1 <= _b : Ry1 >= _b; Ry1 += _a)
                            {
                                Ry2 = Ry1;
                                ligne();
                            }
                        }

                        // Vertical lines span the full height while Rx1 walks the multiples, first
                        // right up to XdmmP, then left down to XgmmP.
                        Ry1 = YbmmP; Ry2 = YhmmP;

                        {
                            var _a = grid; var _b = XdmmP;
                            for (Rx1 = grid; _a >= 0 ? Rx1 <= _b : Rx1 >= _b; Rx1 += _a)
                            {
                                Rx2 = Rx1;
                                ligne();
                            }
                        }

                        {
                            var _a = checked((int)(0 - grid)); var _b = XgmmP;
                            for (Rx1 = checked((int)(0 - grid)); _a >= 0 ? Rx1 <= _b : Rx1 >= _b; Rx1 += _a)
                            {
                                Rx2 = Rx1;
                                ligne();
                            }
                        }
                    }
                    // ---------------------------------------------------------------------------------------
                    if (Operators.CompareString(typdess, "QQ", false) == 0)
                    {
                        // QQ repeats the PLAN grid using the Q window.
                        Rx1 = XgmmQ; Rx2 = XdmmQ; Ry1 = 0d; Ry2 = 0d;
                        ligne();
                        Rx1 = 0d; Rx2 = 0d; Ry1 = YbmmQ; Ry2 = YhmmQ;
                        ligne();
                        myPen = new Pen(Color.FromArgb(41, 41, 41), 1f);
                        Rx1 = XgmmQ; Rx2 = XdmmQ;
                        {
                            var _a = YhmmQ; var _b = grid;
                            for (Ry1 = grid; _b >= 0 ? Ry1 <= _a : Ry1 >= _a; Ry1 += _b)
                            {
                                Ry2 = Ry1;
                                ligne();
                            }
                        }

                        {
                            var _a = checked((int)(0 - grid)); var _b = YbmmQ;
                            for (Ry1 = checked((int)(0 - grid)); _a >= 0 ? Ry1 <= _b : Ry1 >= _b; Ry1 += _a)
                            {
                                Ry2 = Ry1;
                                ligne();
                            }
                        }

                        Ry1 = YbmmQ; Ry2 = YhmmQ;

                        {
                            var _a = grid; var _b = XdmmQ;
                            for (Rx1 = grid; _a >= 0 ? Rx1 <= _b : Rx1 >= _b; Rx1 += _a)
                            {
                                Rx2 = Rx1;
                                ligne();
                            }
                        }

                        {
                            var _a = checked((int)(0 - grid)); var _b = XgmmQ;
                            for (Rx1 = checked((int)(0 - grid)); _a >= 0 ? Rx1 <= _b : Rx1 >= _b; Rx1 += _a)
                            {
                                Rx2 = Rx1;
                                ligne();
                            }
                        }
                    }

                    if (Operators.CompareString(typdess, "LONG", false) == 0)
                    {
                        // LONG keeps X across but puts the vertical coordinate in Rz1/Rz2, leaving
                        // Ry as it was.
                        Rx1 = XgmmL; Rx2 = XdmmL; Rz1 = 0d; Rz2 = 0d;
                        ligne();
                        Rx1 = 0d; Rx2 = 0d; Rz1 = YbmmL; Rz2 = YhmmL;
                        ligne();
                        myPen = new Pen(Color.FromArgb(41, 41, 41), 1f);
                        Rx1 = XgmmL; Rx2 = XdmmL;
                        {
                            var _a = YhmmL; var _b = grid;
                            for (Rz1 = grid; _b >= 0 ? Rz1 <= _a : Rz1 >= _a; Rz1 += _b)
                            {
                                Rz2 = Rz1;
                                ligne();
                            }
                        }

                        {
                            var _a = checked((int)(0 - grid)); var _b = YbmmL;
                            for (Rz1 = checked((int)(0 - grid)); _a >= 0 ? Rz1 <= _b : Rz1 >= _b; Rz1 += _a)
                            {
                                Rz2 = Rz1;
                                ligne();
                            }
                        }

                        Rz1 = YbmmL; Rz2 = YhmmL;

                        {
                            var _a = grid; var _b = XdmmL;
                            for (Rx1 = grid; _a >= 0 ? Rx1 <= _b : Rx1 >= _b; Rx1 += _a)
                            {
                                Rx2 = Rx1;
                                ligne();
                            }
                        }

                        {
                            var _a = checked((int)(0 - grid)); var _b = XgmmL;
                            for (Rx1 = checked((int)(0 - grid)); _a >= 0 ? Rx1 <= _b : Rx1 >= _b; Rx1 += _a)
                            {
                                Rx2 = Rx1;
                                ligne();
                            }
                        }
                    }

                    if (Operators.CompareString(typdess, "TRANS", false) == 0)
                    {
                        // TRANS puts the horizontal coordinate in Ry1/Ry2 and the vertical one in
                        // Rz1/Rz2, while still taking its limits from the T window.
                        Ry1 = XgmmT; Ry2 = XdmmT; Rz1 = 0d; Rz2 = 0d;
                        ligne();
                        Ry1 = 0d; Ry2 = 0d; Rz1 = YbmmT; Rz2 = YhmmT;
                        ligne();
                        myPen = new Pen(Color.FromArgb(41, 41, 41), 1f);
                        Ry1 = XgmmT; Ry2 = XdmmT;
                        {
                            var _a = YhmmT; var _b = grid;
                            for (Rz1 = grid; _b >= 0 ? Rz1 <= _a : Rz1 >= _a; Rz1 += _b)
                            {
                                Rz2 = Rz1;
                                ligne();
                            }
                        }

                        {
                            var _a = checked((int)(0 - grid)); var _b = YbmmT;
                            for (Rz1 = checked((int)(0 - grid)); _a >= 0 ? Rz1 <= _b : Rz1 >= _b; Rz1 += _a)
                            {
                                Rz2 = Rz1;
                                ligne();
                            }
                        }

                        Rz1 = YbmmT; Rz2 = YhmmT;

                        {
                            var _a = grid; var _b = XdmmT;
                            for (Ry1 = grid; _a >= 0 ? Ry1 <= _b : Ry1 >= _b; Ry1 += _a)
                            {
                                Ry2 = Ry1;
                                ligne();
                            }
                        }

                        {
                            var _a = checked((int)(0 - grid)); var _b = XgmmT;
                            for (Ry1 = checked((int)(0 - grid)); _a >= 0 ? Ry1 <= _b : Ry1 >= _b; Ry1 += _a)
                            {
                                Ry2 = Ry1;
                                ligne();
                            }
                        }
                    }

                    if (Operators.CompareString(typdess, "3D", false) == 0)
                    {
                        // The 3D grid ignores the view windows and covers a fixed square from
                        // minus to plus twice Xtotmm in X and Y, at Z 0; with Xtotmm 500 that is
                        // -1000 to 1000.
                        Xtotmm3d = Xtotmm * 2d;
                        myPen = new Pen(Color.FromArgb(71, 71, 71), 1f);
                        Rx1 = -Xtotmm3d; Rx2 = Xtotmm3d; Ry1 = 0d; Ry2 = 0d; Rz1 = 0d; Rz2 = 0d;
                        ligne();
                        Rx1 = 0d; Rx2 = 0d; Ry1 = -Xtotmm3d; Ry2 = Xtotmm3d;
                        ligne();
                        myPen = new Pen(Color.FromArgb(41, 41, 41), 1f);
                        // lignes droites (ox) (1)
                        {
                            // The counter i is an int and the bound is Xtotmm3d rounded, so with
                            // grid 10 and a bound of 1000 lines stand at X = 10, 20 ... 1000, each
                            // running the full Y range.
                            var _a = checked((int)Math.Round(Xtotmm3d)); var _b = grid;
                            for (i = grid; _b >= 0 ? i <= _a : i >= _a; i = checked(i + _b))
                            {
                                Rx1 = i; Rx2 = i; Ry1 = -Xtotmm3d; Ry2 = Xtotmm3d;
                                ligne();
                            }
                        }
                        // lignes droites (ox) (2)
                        {
                            var _a = checked((int)Math.Round(-Xtotmm3d)); var _b = checked((int)(0 - grid));
                            for (i = checked((int)(0 - grid)); _b >= 0 ? i <= _a : i >= _a; i = checked(i + _b))
                            {
                                Rx1 = i; Rx2 = i; Ry1 = -Xtotmm3d; Ry2 = Xtotmm3d;
                                ligne();
                            }
                        }
                        // lignes droites (oy) (1)
                        {
                            var _a = checked((int)Math.Round(Xtotmm3d)); var _b = grid;
                            for (i = grid; _b >= 0 ? i <= _a : i >= _a; i = checked(i + _b))
                            {
                                Rx1 = -Xtotmm3d; Rx2 = Xtotmm3d; Ry1 = i; Ry2 = i;
                                ligne();
                            }
                        }
                        // lignes droites (oy) (2)
                        {
                            var _a = checked((int)Math.Round(-Xtotmm3d)); var _b = checked((int)(0 - grid));
                            for (i = checked((int)(0 - grid)); _b >= 0 ? i <= _a : i >= _a; i = checked(i + _b))
                            {
                                Rx1 = -Xtotmm3d; Rx2 = Xtotmm3d; Ry1 = i; Ry2 = i;
                                ligne();
                            }
                        }
                    }
                    // DesacTranche is 1 only while the grid lines are being produced.
                    DesacTranche = 0;
                }
                LigneGrille = 0;
            }
        }

        /// <summary>
        /// Draws three short arrows from the origin: X in green, Y in red and Z in blue
        /// (0,102,204); nothing is drawn for QQ.
        /// </summary>
        private void repXYZ()
        {
            if (Operators.CompareString(typdess, "QQ", false) == 0)
            {
                // repere absent
            }
            else
            {
                // The arrow length q is one fiftieth of the TextBox3 value and the head size qq is
                // a sixth of that: 500 gives q 10 and qq about 1.67.
                q = Conversion.Val(TextBox3.Text) / 50d;
                qq = q / 6d;
                // AxyCe is 1 only while these arrow segments are produced and returns to 0 at the
                // end.
                AxyCe = 1d;
                myPen = new Pen(Color.Green, 1f);
                Rx1 = 0d; Ry1 = 0d; Rz1 = 0d; Rx2 = q; Ry2 = 0d; Rz2 = 0d;
                ligne();
                // Both head strokes start at the arrow tip and go back by qq, spreading qq/2 to
                // each side. The spread is in Y for 3D and PLAN and in Z for LONG; no head is
                // drawn in TRANS.
                Rx1 = q; Ry1 = 0d; Rz1 = 0d;
                if (Operators.CompareString(typdess, "3D", false) == 0 | Operators.CompareString(typdess, "PLAN", false) == 0)
                {
                    Rx2 = Rx1 - qq; Ry2 = qq / 2d; Rz2 = 0d;
                    ligne();
                    Rx2 = Rx1 - qq; Ry2 = -qq / 2d; Rz2 = 0d;
                    ligne();
                }
                if (Operators.CompareString(typdess, "LONG", false) == 0)
                {
                    Rx2 = Rx1 - qq; Ry2 = 0d; Rz2 = qq / 2d;
                    ligne();
                    Rx2 = Rx1 - qq; Ry2 = 0d; Rz2 = -qq / 2d;
                    ligne();
                }
                myPen = new Pen(Color.Red, 1f);
                Rx1 = 0d; Ry1 = 0d; Rz1 = 0d; Rx2 = 0d; Ry2 = q; Rz2 = 0d;
                ligne();
                Rx1 = 0d; Ry1 = q; Rz1 = 0d;
                // The Y head spreads in X for 3D and PLAN and in Z for TRANS; LONG gets the shaft
                // only.
                if (Operators.CompareString(typdess, "3D", false) == 0 | Operators.CompareString(typdess, "PLAN", false) == 0)
                {
                    Rx2 = Rx1 - qq / 2d; Ry2 = Ry1 - qq; Rz2 = 0d;
                    ligne();
                    Rx2 = Rx1 + qq / 2d; Ry2 = Ry1 - qq; Rz2 = 0d;
                    ligne();
                }
                if (Operators.CompareString(typdess, "TRANS", false) == 0)
                {
                    Rx2 = Rx1; Ry2 = Ry1 - qq; Rz2 = Rz1 + qq / 2d;
                    ligne();
                    Rx2 = Rx1; Ry2 = Ry1 - qq; Rz2 = Rz1 - qq / 2d;
                    ligne();
                }
                myPen = new Pen(Color.FromArgb(0, 102, 204), 1f);
                Rx1 = 0d; Ry1 = 0d; Rz1 = 0d; Rx2 = 0d; Ry2 = 0d; Rz2 = q;
                ligne();
                Rx1 = 0d; Ry1 = 0d; Rz1 = q;
                // The Z head spreads in X for 3D and LONG and in Y for TRANS; PLAN gets the shaft
                // only.
                if (Operators.CompareString(typdess, "3D", false) == 0 | Operators.CompareString(typdess, "LONG", false) == 0)
                {
                    Rx2 = -qq / 2d; Ry2 = 0d; Rz2 = Rz1 - qq;
                    ligne();
                    // Only Rx2 changes for the second stroke; Ry2 and Rz2 keep the values just
                    // set.
                    Rx2 = qq / 2d;
                    ligne();
                }
                if (Operators.CompareString(typdess, "TRANS", false) == 0)
                {
                    Rx2 = Rx1; Ry2 = Ry1 - qq / 2d; Rz2 = Rz1 - qq;
                    ligne();
                    Rx2 = Rx1; Ry2 = Ry1 + qq / 2d; Rz2 = Rz1 - qq;
                    ligne();
                }
                AxyCe = 0d;
            }
        }

        //=================================================================================

        private void Question()
        {
            // Draws a bold red question mark near the bottom-left corner, 52 pixels above the
            // bottom of the drawing area; the int subtraction is checked.
            graph.DrawString(" ?", new Font("Arial", 26f, FontStyle.Bold), Brushes.Red, 0f, checked(Module1.Ytotpix - 52));
            // Qec1 is set to 1 together with the mark.
            Qec1 = 1;
            // Every mode starts by asking: a drafting construction started again takes its first point.
            Ncons = 0;
            // Refresh shows the mark at once, without a full regeneration.
            PictureBox1.Refresh();
        }
    }
}
