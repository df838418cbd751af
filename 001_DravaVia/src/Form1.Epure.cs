/*
 * Repaints the drawing surface in layers: an optional help image, a clip frame, coloured plates,
 * bars, polygons, 3D objects, dimensions, layouts, a calculation overlay and three marker points,
 * each layer switched mostly by integer form flags. The routines take no parameters and pass data
 * through form fields, so values such as Xgpix/Yhpix, Pg3d, coul and Nq are set just before the
 * drawing call that reads them. Layer order matters because each call paints over the previous
 * ones. Touslespolygones can also work out a depth order for polygons, store it in PolyV, set
 * PolygVisu and call regenere, so that later repaints draw from PolyV.
 */
using System;
using Microsoft.VisualBasic;
namespace DravaVia
{
    public partial class Form1 : System.Windows.Forms.Form
    {
        /// <summary>
        /// Pixel position of the drawing origin, equal to the active view's mm offset times its
        /// pixels-per-mm scale; X is negated and mm Y is later subtracted from Yhpix because screen
        /// Y grows downward.
        /// </summary>
        private double Xgpix, Yhpix;
 /// <summary>
 /// Read by PointsQQ as the projected point, after conversion3d2d has run.
 /// </summary>
 private double x1pp, y1pp;
 private int axy1, axy1m;
        private int coul, coulPolyg;
        private double QQencours;
        /// <summary>
        /// cliX1simu/cliY1simu are the pixel corner of the clip frame, while cliX2simu/cliY2simu
        /// are its width and height, since those are only scaled and never offset.
        /// </summary>
        private double Dess3ptQQ;        private int cliX1simu, cliY1simu, cliX2simu, cliY2simu;
        /// <summary>
        /// Viewpoint used to measure polygon depth in Touslespolygones.
        /// </summary>
        private int Vx0, Vy0, Vz0;
        /// <summary>
        /// PolygVisu is 1 once PolyV holds a depth order; while it is 0, the order is computed
        /// again.
        /// </summary>
        private int Pg3d1, PolygVisu;
        /// <summary>
        /// Pg3d holds the 20 points × 3 coordinates of the polygon being drawn; PolyV maps draw
        /// rank (from 1) to polygon number, farthest first.
        /// </summary>
        private double[,] Pg3d; private double[] PolyV;
        private int Style1Cote;
        /// <summary>
        /// Pdxf1 and PdxfRes1 count the filled rows of Pdxf and PdxfRes.
        /// </summary>
        private int CreeOb3D, expDXF, Pdxf1, PdxfRes1;
        private string[,] Pdxf, PdxfRes;
 private int NOcalepi, AffiB3d;
        private int CorX, CorY, CorZ, Nqto, ItisTOL;
        private int Ical;
        private double[,] Bd;        private int TailleNoeud, TailleBarre, EpTraitIsi, IsiTraitFin;
        private string ModeIsi; private int VentX, VentY;
        /// <summary>
        /// TolePuisAccess selects the plate pass (0 or 1); when CacheTole is 1, plates whose column
        /// 9 is 0 are skipped altogether.
        /// </summary>
        private double PasEnCoul, TolePuisAccess, CacheTole;

        private void epure()
        {
            if (!string.IsNullOrEmpty(Ventdo))
            {
                try
                {
                    // A missing or unreadable image only skips this layer, because the exception
                    // is swallowed and the repaint goes on.
                    System.Drawing.Image image = System.Drawing.Image.FromFile((Module1.dossinstal + "\\aide\\" + Ventdo).Replace("\\", "/"));
                    graph.DrawImage(image, VentX, VentY);
                }
                catch (Exception) { }
            }
            Module1.MouseMo = 0;
            Style1Cote = 0;
            if (Opgl == 0)
            {
                axy1 = 0;
                axy1m = 0;
            }
            // Drawn 52 pixels above the bottom edge given by Module1.Ytotpix.
            if (Qec1 == 1)
                graph.DrawString(" ?", new System.Drawing.Font("Arial", 26, System.Drawing.FontStyle.Bold), System.Drawing.Brushes.Red, 0, Module1.Ytotpix - 52);

            if (Cliping == 1 && Cadre == 1)
            {
                // Example for PLAN with rapixP = 2, XgmmP = 100, YhmmP = 50, cliX1mm = 150,
                // cliY1mm = 20: Xgpix = -200, Yhpix = 100, giving a corner at (300 - 200, -40 +
                // 100) = (100, 60).
                if (typdess == "PLAN") { Xgpix = -XgmmP * rapixP; Yhpix = YhmmP * rapixP; cliX1simu = (int)Math.Round(cliX1mm * rapixP + Xgpix); cliY1simu = (int)Math.Round(-cliY1mm * rapixP + Yhpix); cliX2simu = (int)Math.Round(cliX2mm * rapixP); cliY2simu = (int)Math.Round(cliY2mm * rapixP); }
                if (typdess == "LONG") { Xgpix = -XgmmL * rapixL; Yhpix = YhmmL * rapixL; cliX1simu = (int)Math.Round(cliX1mm * rapixL + Xgpix); cliY1simu = (int)Math.Round(-cliY1mm * rapixL + Yhpix); cliX2simu = (int)Math.Round(cliX2mm * rapixL); cliY2simu = (int)Math.Round(cliY2mm * rapixL); }
                if (typdess == "TRANS") { Xgpix = -XgmmT * rapixT; Yhpix = YhmmT * rapixT; cliX1simu = (int)Math.Round(cliX1mm * rapixT + Xgpix); cliY1simu = (int)Math.Round(-cliY1mm * rapixT + Yhpix); cliX2simu = (int)Math.Round(cliX2mm * rapixT); cliY2simu = (int)Math.Round(cliY2mm * rapixT); }
                if (typdess == "3D") { Xgpix = -XgmmS * rapixS; Yhpix = YhmmS * rapixS; cliX1simu = (int)Math.Round(cliX1mm * rapixS + Xgpix); cliY1simu = (int)Math.Round(-cliY1mm * rapixS + Yhpix); cliX2simu = (int)Math.Round(cliX2mm * rapixS); cliY2simu = (int)Math.Round(cliY2mm * rapixS); }
                if (typdess == "QQ") { Xgpix = -XgmmQ * rapixQ; Yhpix = YhmmQ * rapixQ; cliX1simu = (int)Math.Round(cliX1mm * rapixQ + Xgpix); cliY1simu = (int)Math.Round(-cliY1mm * rapixQ + Yhpix); cliX2simu = (int)Math.Round(cliX2mm * rapixQ); cliY2simu = (int)Math.Round(cliY2mm * rapixQ); }
                myPen = new System.Drawing.Pen(System.Drawing.Color.Blue, 2);
                graph.DrawRectangle(myPen, cliX1simu, cliY1simu, cliX2simu, cliY2simu);
                // Inset by one pixel on each side, so later layers cannot paint over the blue
                // border; the clip stays set on graph for the rest of the method.
                System.Drawing.Rectangle rec1 = new System.Drawing.Rectangle(cliX1simu + 1, cliY1simu + 1, cliX2simu - 2, cliY2simu - 2);
                graph.SetClip(rec1);
            }

            if (AffiB3d == 1 && PasEnCoul == 0)
            {
                ItisTOL = 1; CorX = 0; CorY = 0; CorZ = 0; TolePuisAccess = 0;
                // Runs twice. Pass 0 skips plates whose column 9 is 1 and pass 1 skips those whose
                // column 9 is 0, so the column-9 = 1 plates are painted over the others.
                while (true)
                {
                    for (i1 = 1; i1 <= TOL1; i1++)
                    {
                        if (CacheTole == 1 && Tol[i1, 9] == 0) continue;
                        Nqto = i1;
                        // Only plates whose column 1 matches the current layout number and whose
                        // column 6 is non-zero are drawn.
                        if (Tol[Nqto, 1] == NOcalepi && Tol[Nqto, 6] != 0)
                        {
                            if (TolePuisAccess == 0 && Tol[Nqto, 9] == 1) continue;
                            if (TolePuisAccess == 1 && Tol[Nqto, 9] == 0) continue;
                            tolescolorees();
                            polygone();
                        }
                    }
                    if (TolePuisAccess == 0) { TolePuisAccess = 1; continue; }
                    break;
                }
                // ItisTOL is 1 only while plates are being drawn.
                TolePuisAccess = 0; ItisTOL = 0;
            }

            if (VueCalepi == 1 && TypCalepi[1] == 1)
            {
                // With a selection, NOcalepi is overwritten by each ListePlan entry and keeps the
                // last one after the loop.
                if (SelecPlan == 0) { relirePlanCalepi(); EpureTolesDefinitives(); }
                else for (Ical = 1; Ical <= ListePlan1; Ical++) { NOcalepi = (int)Math.Round(ListePlan[Ical]); relirePlanCalepi(); EpureTolesDefinitives(); }
            }

            if (ModeIsi != "2D")
            {
                if (PexFilaire != 0)
                {
                    if (!(VueCalepi == 1 && OssaBardVu == 0))
                    {
                        EpureBarres();
                        if (expDXF == 1 && AffiRepBa != 0 && typdess != "3D")
                        {
                            // Appends each PdxfRes row to Pdxf, copying columns 1 to 8 and tagging
                            // column 63 with "3"; Pdxf must have room for Pdxf1 + PdxfRes1 rows.
                            for (j = 1; j <= PdxfRes1; j++) { Pdxf1 = Pdxf1 + 1; Pdxf[Pdxf1, 63] = Strings.Trim(Convert.ToString(3)); Pdxf[Pdxf1, 1] = PdxfRes[j, 1]; Pdxf[Pdxf1, 2] = PdxfRes[j, 2]; Pdxf[Pdxf1, 3] = PdxfRes[j, 3]; Pdxf[Pdxf1, 4] = PdxfRes[j, 4]; Pdxf[Pdxf1, 5] = PdxfRes[j, 5]; Pdxf[Pdxf1, 6] = PdxfRes[j, 6]; Pdxf[Pdxf1, 7] = PdxfRes[j, 7]; Pdxf[Pdxf1, 8] = PdxfRes[j, 8]; }
                        }
                    }
                }
            }
            // The exact opposite of the layout-view test above, so polygons are hidden only when
            // layouts are shown without the frame.
            if (VueCalepi != 1 || OssaBardVu != 0) Touslespolygones();

            // AffiLBox1 is held at 0 while the objects are built and the list is drawn, then set
            // back to 1.
            if (OBenTrain == 1) { AffiLBox1 = 0; objets3d(); dessinelistere(); AffiLBox1 = 1; }
            if (OBenTrain == 0)
            {
                EpureObjet3D();
            }

            if (Plancot != 0)
            {
                if (Opgl == 0)
                {
                    if (!(typdess == "3D" && CotaVue3Dpasvu == 1))
                        DessinCotation();
                }
            }

            if (ModeIsi != "2D") EpureEpures();
            if (AffiB3d == 1) EpureCalepiEnCours();

            if (VueCalepi == 1)
            {
                if (SelecPlan == 0) { relirePlanCalepi(); EpureDefinitiveCalepinage(); }
                else for (Ical = 1; Ical <= ListePlan1; Ical++) { NOcalepi = (int)Math.Round(ListePlan[Ical]); relirePlanCalepi(); if (Bd[NOcalepi, 1] == 1) EpureDefinitiveCalepinage(); }
            }

            if (IsicalEnCours == 1)
            {
                // Thin mode uses nodes of 4, lines of 1 and bars of 5 instead of 6, 2 and 7.
                if (IsiTraitFin == 0) { TailleNoeud = 6; EpTraitIsi = 2; TailleBarre = 7; }
                else { TailleNoeud = 4; EpTraitIsi = 1; TailleBarre = 5; }
                DessIsical();
            }
            // Cleared so that offsets set by the layers above do not carry into later drawing.
            CorX = 0; CorY = 0; CorZ = 0;

            if (Dess3ptQQ == 1 && QQencours == 1 && typdess == "3D" && Imprime == 0)
            {
                myPen = new System.Drawing.Pen(System.Drawing.Color.Yellow, 2);
                myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid;
                // Rx1/Ry1/Rz1 are the inputs for each marker, so they are loaded before every
                // PointsQQ call.
                Rx1 = QQ1x; Ry1 = QQ1y; Rz1 = QQ1z; PointsQQ();
                Rx1 = QQ2x; Ry1 = QQ2y; Rz1 = QQ2z; PointsQQ();
                Rx1 = QQ3x; Ry1 = QQ3y; Rz1 = QQ3z; PointsQQ();
            }

            // Cleared before regenere, so the object is saved only once.
            if (CreeOb3D == 1) { EnregistreOb3Dfixe(); CreeOb3D = 0; regenere(); }

            if (Cliping == 1 && Cadre == 0)
            {
                myPen = new System.Drawing.Pen(System.Drawing.Color.FromArgb(91, 91, 91), 1);
                // Here cliX2/cliY2 are used as width and height, minus 1 so the frame fits inside
                // the area.
                graph.DrawRectangle(myPen, cliX1, cliY1, cliX2 - 1, cliY2 - 1);
            }
            if (Cliping == 1 && Cadre == 1 && RepCo == 1)
                graph.DrawString(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(MemVueImpr), new System.Drawing.Font("Arial", 20), System.Drawing.Brushes.Blue, cliX1simu, cliY1simu);
        }

        /// <summary>
        /// Draws a rech × rech square centred on the projected point; for example, with rech = 6
        /// and a projected x of 100, the square starts at 97.
        /// </summary>
        private void PointsQQ()
        {
            Xgpix = -XgmmS * rapixS;
            Yhpix = YhmmS * rapixS;
            conversion3d2d();
            x1p = (int)Math.Round(Xgpix + x1pp * rapixS);
            y1p = (int)Math.Round(Yhpix - y1pp * rapixS);
            x1p = (int)Math.Round(x1p - rech / 2.0);
            y1p = (int)Math.Round(y1p - rech / 2.0);
            graph.DrawRectangle(myPen, x1p, y1p, rech, rech);
        }

        /// <summary>
        /// Polyg stores one 70-value record per polygon, starting at n*70 - 69: offset 0 holds a
        /// count, 1 and 2 hold colours, 3 holds the depth, and offsets 10 to 69 hold 20 points of
        /// x, y, z.
        /// </summary>
        private void Touslespolygones()
        {
            int loopTo, loopTo1, loopTo2, loopTo3, loopTo4;
            if (CheckBox26.Checked && PolygVisu == 0)
            {
                Vx0 = 0; Vy0 = 0; Vz0 = 0; Nq = 1;
                // With this option the viewpoint comes from the largest X and Y; otherwise it
                // comes from the smallest. Z always uses the largest value, and the search starts
                // from 0.
                if (conique == 1 && Rott == 3)
                {
                    loopTo = Polyg1;
                    for (Ni1 = 1; Ni1 <= loopTo; Ni1++)
                    {
                        Nq = Nq + 9;
                        for (i = 1; i <= 20; i++)
                        {
                            for (j = 1; j <= 3; j++)
                            {
                                Nq = Nq + 1;
                                if (j == 1) if (Polyg[Nq] > Vx0) Vx0 = (int)Math.Round(Polyg[Nq]);
                                if (j == 2) if (Polyg[Nq] > Vy0) Vy0 = (int)Math.Round(Polyg[Nq]);
                                if (j == 3) if (Polyg[Nq] > Vz0) Vz0 = (int)Math.Round(Polyg[Nq]);
                            }
                        }
                        Nq = Nq + 1;
                    }
                    // Example: a largest x of 500 and y of 300 give 20500 and 20300, and both
                    // become 20300.
                    Vz0 = Vz0 + 10000; Vx0 = Vx0 + 20000; Vy0 = Vy0 + 20000;
                    if (Vx0 < Vy0) Vy0 = Vx0; else Vx0 = Vy0;
                }
                else
                {
                    loopTo1 = Polyg1;
                    for (Ni1 = 1; Ni1 <= loopTo1; Ni1++)
                    {
                        Nq = Nq + 9;
                        for (i = 1; i <= 20; i++)
                        {
                            for (j = 1; j <= 3; j++)
                            {
                                Nq = Nq + 1;
                                if (j == 1) if (Polyg[Nq] < Vx0) Vx0 = (int)Math.Round(Polyg[Nq]);
                                if (j == 2) if (Polyg[Nq] < Vy0) Vy0 = (int)Math.Round(Polyg[Nq]);
                                if (j == 3) if (Polyg[Nq] > Vz0) Vz0 = (int)Math.Round(Polyg[Nq]);
                            }
                        }
                        Nq = Nq + 1;
                    }
                    Vz0 = Vz0 + 10000; Vx0 = Vx0 - 20000; Vy0 = Vy0 - 20000;
                    if (Vx0 < Vy0) Vy0 = Vx0; else Vx0 = Vy0;
                }
            }

            loopTo2 = Polyg1;
            for (Ni1 = 1; Ni1 <= loopTo2; Ni1++)
            {
                // Record start, for example 71 for polygon 2.
                Nq = Ni1 * 70 - 69;
                if (CheckBox26.Checked && PolygVisu == 1 && typdess == "3D" && Edge2 == 0)
                    Nq = (int)Math.Round(PolyV[Ni1] * 70 - 69);
                else if (CheckBox26.Checked && typdess == "3D" && Edge2 == 0)
                {
                    if (PolygVisu == 0)
                    {
                        // Depth is measured from the midpoint of the record's first and third
                        // points.
                        x = (Polyg[Nq + 10] + Polyg[Nq + 16]) / 2.0;
                        y = (Polyg[Nq + 11] + Polyg[Nq + 17]) / 2.0;
                        z = (Polyg[Nq + 12] + Polyg[Nq + 18]) / 2.0;
                        q = Math.Sqrt(Math.Pow(x - Vx0, 2) + Math.Pow(y - Vy0, 2) + Math.Pow(z - Vz0, 2));
                        Polyg[Nq + 3] = q;
                    }
                }
                Pg3d1 = (int)Math.Round(Polyg[Nq]);
                coul = (int)Math.Round(Polyg[Nq + 1]);
                coulPolyg = (int)Math.Round(Polyg[Nq + 2]);
                Nq = Nq + 9;
                for (i = 1; i <= 20; i++)
                {
                    for (j = 1; j <= 3; j++)
                    {
                        Nq = Nq + 1;
                        Pg3d[i, j] = Polyg[Nq];
                    }
                }
                polygone();
            }

            if (CheckBox26.Checked && typdess == "3D" && Edge2 == 0)
            {
                if (PolygVisu == 0)
                {
                    loopTo3 = Polyg1;
                    // Ut marks the polygons already placed in PolyV.
                    for (j = 1; j <= loopTo3; j++)
                        Ut[j] = 0;
                    qqq = 0;
                    // Repeated selection: each round picks the unplaced polygon with the largest
                    // depth above zero, so PolyV lists the farthest first; the loop ends when none
                    // is left.
                    while (true)
                    {
                        if (conique == 1 && Rott == 3) q = 0; else q = 0;
                        qq = 0;
                        loopTo4 = Polyg1;
                        for (j = 1; j <= loopTo4; j++)
                        {
                            Nq = j * 70 - 69;
                            if (Ut[j] == 0)
                            {
                                if (conique == 1 && Rott == 3)
                                {
                                    if (Polyg[Nq + 3] > q) { q = Polyg[Nq + 3]; qq = j; }
                                }
                                else
                                {
                                    if (Polyg[Nq + 3] > q) { q = Polyg[Nq + 3]; qq = j; }
                                }
                            }
                        }
                        if (qq == 0) break;
                        qqq = qqq + 1;
                        Ut[(int)Math.Round(qq)] = 1;
                        PolyV[(int)Math.Round(qqq)] = qq;
                    }
                    // Setting the flag before regenere makes the repaint draw from PolyV instead
                    // of sorting again.
                    PolygVisu = 1;
                    regenere();
                }
            }
        }
    }
}
