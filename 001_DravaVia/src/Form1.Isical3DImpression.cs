/*
 * Draws a stored structural figure onto the Graphics object that `e` exposes, such as paint or
 * print event args, shifted down by `pyB`. SRisi3D2 first derives scale factors from the first two
 * nodes of NN2d. It then walks the rows of LigneS; each row describes one primitive, chosen by the
 * type code in column 1, and is drawn at 25 + x*Rapp, pyB + y*Rapp. Colours come from rgbstand
 * when PrintCouleur2 is 1 and are black or fixed otherwise. All working values, including
 * coordinates, pens and the loop counter `i`, are Form1 fields, so after the call they hold
 * whatever the last drawn row left in them.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using Microsoft.VisualBasic;

namespace DravaVia
{
    public partial class Form1 : Form
    {
        /// <summary>
        /// Uses `dynamic` for `e` and `pyB`, so a missing Graphics member or a non-numeric `pyB`
        /// fails only at run time, when the first matching row is drawn.
        /// </summary>
        private void SRisi3D2(dynamic e, dynamic pyB)
        {
            Rx1 = NN2d[1, 1];
            Ry1 = NN2d[1, 2];
            Rx2 = NN2d[2, 1];
            Ry2 = NN2d[2, 2];
            // Lmm is the real distance between nodes 1 and 2, with column 1 as x and column 2 as
            // y. If the nodes coincide, Lmm is 0 and the double divisions below give infinity or
            // NaN instead of throwing.
            Lmm = Math.Sqrt(Math.Pow(Rx1 - Rx2, 2) + Math.Pow(Ry1 - Ry2, 2));
            // The y term is subtracted further down because model y grows upward while screen y
            // grows downward.
            Xgpix = -XgmmP * rapixP;
            Yhpix = YhmmP * rapixP;
            x1p = (int)Math.Round(Xgpix + Rx1 * rapixP);
            y1p = (int)Math.Round(Yhpix - Ry1 * rapixP);
            x2p = (int)Math.Round(Xgpix + Rx2 * rapixP);
            y2p = (int)Math.Round(Yhpix - Ry2 * rapixP);
            Lpix = Math.Sqrt(Math.Pow((double)(x1p - x2p), 2) + Math.Pow((double)(y1p - y2p), 2));
            // Example: Lpix 393.7, Rapp 1, Lmm 5 gives 393.7/3.937 = 100, then /5*100 = 2000. With
            // Cdiag 0.5, EchMom = 1000/(2000*0.5) = 1.
            EchStru = Math.Round(Lpix / 3.937 * Rapp / Lmm * 100D, 2);
            EchMom = Math.Round(1000D / (EchStru * Cdiag));
            // LigneS is read from row 1 to row k inclusive. If LigneS1 is 0 or less, nothing is
            // drawn. Math.Round rounds halves to even, so 2.5 gives 2.
            int k = (int)Math.Round(LigneS1);
            i = 1;
            while (i <= k)
            {
                // Column 2 of the row selects a row of rgbstand, whose columns 1–3 hold red, green
                // and blue. Color.FromArgb throws if any of them falls outside 0–255.
                coul = Convert.ToInt32(LigneS[i, 2]);
                rb1 = (int)Math.Round(rgbstand[coul, 1]);
                rb2 = (int)Math.Round(rgbstand[coul, 2]);
                rb3 = (int)Math.Round(rgbstand[coul, 3]);
                // The type tests are separate ifs rather than else-ifs. Because the codes differ,
                // at most one of them matches a given row.
                if (Convert.ToDouble(LigneS[i, 1]) == 15D)
                {
                    // Columns 5–8 hold the unscaled endpoints x1, y1, x2, y2, and column 9 holds
                    // the pen width in pixels. The width is not multiplied by Rapp.
                    x1p = Convert.ToInt32(LigneS[i, 5]);
                    y1p = Convert.ToInt32(LigneS[i, 6]);
                    x2p = Convert.ToInt32(LigneS[i, 7]);
                    y2p = Convert.ToInt32(LigneS[i, 8]);
                    EpLigne = Convert.ToDouble(LigneS[i, 9]);
                    if (PrintCouleur2 == 1D) myPen = new Pen(Color.FromArgb(rb1, rb2, rb3), (float)EpLigne); else
                    {
                        myPen = new Pen(Color.Black, (float)EpLigne);
                    }

                    myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid;
                    // Unlike the NN2d mapping above, y is added here. Stored y values are
                    // therefore already in downward screen orientation, and 25 is a fixed left
                    // margin.
                    x1p = (int)Math.Round(25 + x1p * Rapp);
                    y1p = Convert.ToInt32(pyB + y1p * Rapp);
                    x2p = (int)Math.Round(25 + x2p * Rapp);
                    y2p = Convert.ToInt32(pyB + y2p * Rapp);
                    e.Graphics.DrawLine(myPen, x1p, y1p, x2p, y2p);
                }

                if (Convert.ToDouble(LigneS[i, 1]) == 16D)
                {
                    // Type 16 is drawn exactly like type 15. The two codes differ only in how the
                    // rest of the program uses them.
                    x1p = Convert.ToInt32(LigneS[i, 5]);
                    y1p = Convert.ToInt32(LigneS[i, 6]);
                    x2p = Convert.ToInt32(LigneS[i, 7]);
                    y2p = Convert.ToInt32(LigneS[i, 8]);
                    EpLigne = Convert.ToDouble(LigneS[i, 9]);
                    if (PrintCouleur2 == 1D) myPen = new Pen(Color.FromArgb(rb1, rb2, rb3), (float)EpLigne); else
                    {
                        myPen = new Pen(Color.Black, (float)EpLigne);
                    }

                    myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid;
                    x1p = (int)Math.Round(25 + x1p * Rapp);
                    y1p = Convert.ToInt32(pyB + y1p * Rapp);
                    x2p = (int)Math.Round(25 + x2p * Rapp);
                    y2p = Convert.ToInt32(pyB + y2p * Rapp);

                    e.Graphics.DrawLine(myPen, x1p, y1p, x2p, y2p);
                }

                if (Convert.ToDouble(LigneS[i, 1]) == 160D)
                {
                    // CsizeH and CsizeL are the assumed character height and width for this
                    // 5-point font. They are used only to centre and stack the two text lines.
                    PenFont = new Font("Lucida Console", 5F, FontStyle.Regular);
                    CsizeH = 10;
                    CsizeL = 4;
                    if (PrintCouleur2 == 1D) drawBrush = new SolidBrush(Color.FromArgb(rb1, rb2, rb3)); else
                    {
                        drawBrush = new SolidBrush(Color.Black);
                    }

                    xp = (int)Math.Round(25 + Convert.ToDouble(LigneS[i, 5]) * Rapp);
                    yp = Convert.ToInt32(pyB + Convert.ToDouble(LigneS[i, 6]) * Rapp);
                    Q1do = LigneS[i, 7];
                    Q2do = LigneS[i, 8];
                    Ldir = Convert.ToDouble(LigneS[i, 9]);
                    // Moving the origin to the anchor point and then rotating by Ldir degrees
                    // makes the text turn about that point rather than about the page corner.
                    e.Graphics.TranslateTransform(xp, yp);
                    e.Graphics.RotateTransform((float)Ldir);
                    // The first line is centred on the anchor and placed just above it. For
                    // example, "12.5" has 4 characters, so x = -4*4/2 = -8 and y = -10+2 = -8.
                    e.Graphics.DrawString(Q1do, PenFont, drawBrush, 0 - Strings.Len(Q1do) * CsizeL / 2F, 0 - CsizeH + 2);
                    // The second line, drawn just below the anchor, is skipped when it is empty.
                    if (string.Compare(Q2do, "", false) != 0)
                    {
                        e.Graphics.DrawString(Q2do, PenFont, drawBrush, 0 - Strings.Len(Q2do) * CsizeL / 2F, 1);
                    }

                    // The rotation is undone before the translation, which reverses the order in
                    // which they were applied. This returns the Graphics transform to its earlier
                    // state for the rows that follow.
                    e.Graphics.RotateTransform((float)-Ldir);
                    e.Graphics.TranslateTransform(0 - xp, 0 - yp);
                }

                if (Convert.ToDouble(LigneS[i, 1]) == 17D)
                {
                    // Column 4 gives the corner index 1–4 of a quadrilateral. Its scaled position
                    // is stored in Chp, which keeps its values across rows.
                    if (Convert.ToDouble(LigneS[i, 4]) == 1D)
                    {
                        Chp[1, 1] = (int)Math.Round(25 + Convert.ToDouble(LigneS[i, 5]) * Rapp);
                        Chp[1, 2] = Convert.ToInt32(pyB + Convert.ToDouble(LigneS[i, 6]) * Rapp);
                    }

                    if (Convert.ToDouble(LigneS[i, 4]) == 2D)
                    {
                        Chp[2, 1] = (int)Math.Round(25 + Convert.ToDouble(LigneS[i, 5]) * Rapp);
                        Chp[2, 2] = Convert.ToInt32(pyB + Convert.ToDouble(LigneS[i, 6]) * Rapp);
                    }

                    if (Convert.ToDouble(LigneS[i, 4]) == 3D)
                    {
                        Chp[3, 1] = (int)Math.Round(25 + Convert.ToDouble(LigneS[i, 5]) * Rapp);
                        Chp[3, 2] = Convert.ToInt32(pyB + Convert.ToDouble(LigneS[i, 6]) * Rapp);
                    }

                    // Filling happens only when corner 4 arrives, so corners 1–3 must come in
                    // earlier rows. Any corner not set since the last fill keeps its previous
                    // value in Chp.
                    if (Convert.ToDouble(LigneS[i, 4]) == 4D)
                    {
                        Chp[4, 1] = (int)Math.Round(25 + Convert.ToDouble(LigneS[i, 5]) * Rapp);
                        Chp[4, 2] = Convert.ToInt32(pyB + Convert.ToDouble(LigneS[i, 6]) * Rapp);
                        PlumeFill = new SolidBrush(Color.Gold);
                        var p1 = new PointF(Chp[1, 1], Chp[1, 2]);
                        var p2 = new PointF(Chp[2, 1], Chp[2, 2]);
                        var p3 = new PointF(Chp[3, 1], Chp[3, 2]);
                        var p4 = new PointF(Chp[4, 1], Chp[4, 2]);
                        var myPoints = new PointF[] { p1, p2, p3, p4 };
                        e.Graphics.FillPolygon(PlumeFill, myPoints);
                    }
                }

                if (Convert.ToDouble(LigneS[i, 1]) == 1D)
                {
                    x1p = Convert.ToInt32(LigneS[i, 5]);
                    y1p = Convert.ToInt32(LigneS[i, 6]);
                    x2p = Convert.ToInt32(LigneS[i, 7]);
                    y2p = Convert.ToInt32(LigneS[i, 8]);
                    // Type 1 lines ignore column 9. Their width is 1.5 when IsiTraitFin is 0 and 1
                    // otherwise.
                    if (IsiTraitFin == 0) EpLigne = 1.5; else
                    {
                        EpLigne = 1D;
                    }

                    if (PrintCouleur2 == 1D) myPen = new Pen(Color.FromArgb(rb1, rb2, rb3), (float)EpLigne); else
                    {
                        myPen = new Pen(Color.Black, (float)EpLigne);
                    }

                    myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid;
                    // When column 10 is 2, setting DashPattern overrides the solid style just set
                    // and draws the line with the TraitMixte dash lengths.
                    if (Convert.ToDouble(LigneS[i, 10]) == 2D) myPen.DashPattern = TraitMixte;
                    x1p = (int)Math.Round(25 + x1p * Rapp);
                    y1p = Convert.ToInt32(pyB + y1p * Rapp);
                    x2p = (int)Math.Round(25 + x2p * Rapp);
                    y2p = Convert.ToInt32(pyB + y2p * Rapp);

                    e.Graphics.DrawLine(myPen, x1p, y1p, x2p, y2p);
                }

                if (Convert.ToDouble(LigneS[i, 1]) == 2D)
                {
                    x1p = (int)Math.Round(25 + Convert.ToDouble(LigneS[i, 5]) * Rapp);
                    y1p = Convert.ToInt32(pyB + Convert.ToDouble(LigneS[i, 6]) * Rapp);
                    if (IsiTraitFin == 0) EpLigne = 1.5; else
                    {
                        EpLigne = 1D;
                    }

                    if (PrintCouleur2 == 1D) myPen = new Pen(Color.FromArgb(rb1, rb2, rb3), (float)EpLigne); else
                    {
                        myPen = new Pen(Color.Black, (float)EpLigne);
                    }

                    // A circle of diameter TailleNoeud2*Rapp, centred on the scaled point: the
                    // top-left corner is the centre minus half the diameter.
                    xp = (int)Math.Round(x1p - TailleNoeud2 / 2D * Rapp);
                    yp = (int)Math.Round(y1p - TailleNoeud2 / 2D * Rapp);
                    Qtaille = (int)Math.Round(TailleNoeud2 * Rapp);
                    e.Graphics.DrawArc(myPen, xp, yp, Qtaille, Qtaille, 0, 360);
                }

                if (Convert.ToDouble(LigneS[i, 1]) == 3D)
                {
                    x1p = (int)Math.Round(25 + Convert.ToDouble(LigneS[i, 5]) * Rapp);
                    y1p = Convert.ToInt32(pyB + Convert.ToDouble(LigneS[i, 6]) * Rapp);
                    // Support squares do not use the rgbstand colour. They are red in colour mode
                    // and gray otherwise, and are centred on the point with side
                    // TailleSupport*Rapp.
                    if (PrintCouleur2 == 1D) FillBrush = new SolidBrush(Color.Red); else
                    {
                        FillBrush = new SolidBrush(Color.Gray);
                    }

                    xp = (int)Math.Round(x1p - TailleSupport * Rapp / 2D);
                    yp = (int)Math.Round(y1p - TailleSupport * Rapp / 2D);
                    Qtaille = (int)Math.Round(TailleSupport * Rapp);
                    e.Graphics.FillRectangle(FillBrush, xp, yp, Qtaille, Qtaille);
                }

                if (Convert.ToDouble(LigneS[i, 1]) == 4D)
                {
                    x1p = (int)Math.Round(25 + Convert.ToDouble(LigneS[i, 5]) * Rapp);
                    y1p = Convert.ToInt32(pyB + Convert.ToDouble(LigneS[i, 6]) * Rapp);
                    EpLigne = 1D;
                    if (PrintCouleur2 == 1D) myPen = new Pen(Color.FromArgb(rb1, rb2, rb3), (float)EpLigne); else
                    {
                        myPen = new Pen(Color.Black, (float)EpLigne);
                    }

                    // Qtaille is the half-width and height of the support symbol. Qgliss2 is the
                    // diameter of its small circles.
                    Qtaille = (int)Math.Round(TailleSupport2 * Rapp);
                    Qgliss2 = (int)Math.Round(TailleGliss * Rapp);
                    // Variant 1 draws a triangle with its apex at the point and its base Qtaille
                    // below, running from x-Qtaille to x+Qtaille. Three circles are centred on the
                    // base midpoint and on both base ends.
                    if (Convert.ToDouble(LigneS[i, 3]) == 1D)
                    {
                        e.Graphics.DrawLine(myPen, x1p, y1p, x1p - Qtaille, y1p + Qtaille);
                        e.Graphics.DrawLine(myPen, (x1p - Qtaille), (y1p + Qtaille), (x1p + Qtaille), y1p + Qtaille);
                        e.Graphics.DrawLine(myPen, x1p, y1p, x1p + Qtaille, y1p + Qtaille);
                        xp = (int)Math.Round(x1p - Qgliss2 / 2D);
                        yp = (int)Math.Round(y1p + Qtaille - Qgliss2 / 2D);
                        e.Graphics.DrawArc(myPen, xp, yp, Qgliss2, Qgliss2, 0, 360);
                        xp = (int)Math.Round(x1p - Qtaille - Qgliss2 / 2D);
                        e.Graphics.DrawArc(myPen, xp, yp, Qgliss2, Qgliss2, 0, 360);
                        xp = (int)Math.Round(x1p + Qtaille - Qgliss2 / 2D);
                        e.Graphics.DrawArc(myPen, xp, yp, Qgliss2, Qgliss2, 0, 360);
                    }

                    // Variant 2 draws a vertical bar from y-Qtaille to y+Qtaille through the
                    // point. Three circles are centred at the point and at both ends of the bar.
                    if (Convert.ToDouble(LigneS[i, 3]) == 2D)
                    {
                        e.Graphics.DrawLine(myPen, x1p, y1p - Qtaille, x1p, y1p + Qtaille);
                        xp = (int)Math.Round(x1p - Qgliss2 / 2D);
                        yp = (int)Math.Round(y1p - Qgliss2 / 2D);
                        e.Graphics.DrawArc(myPen, xp, yp, Qgliss2, Qgliss2, 0, 360);
                        yp = (int)Math.Round(y1p + Qtaille - Qgliss2 / 2D);
                        e.Graphics.DrawArc(myPen, xp, yp, Qgliss2, Qgliss2, 0, 360);
                        yp = (int)Math.Round(y1p - Qtaille - Qgliss2 / 2D);
                        e.Graphics.DrawArc(myPen, xp, yp, Qgliss2, Qgliss2, 0, 360);
                    }
                }

                if (Convert.ToDouble(LigneS[i, 1]) == 5D)
                {
                    x1p = (int)Math.Round(25 + Convert.ToDouble(LigneS[i, 5]) * Rapp);
                    y1p = Convert.ToInt32(pyB + Convert.ToDouble(LigneS[i, 6]) * Rapp);
                    EpLigne = 1D;
                    if (PrintCouleur2 == 1D) myPen = new Pen(Color.FromArgb(rb1, rb2, rb3), (float)EpLigne); else
                    {
                        myPen = new Pen(Color.Black, (float)EpLigne);
                    }

                    // A hinge circle of diameter TailleArtic*Rapp, centred on the scaled point,
                    // always drawn with width 1.
                    xp = (int)Math.Round(x1p - TailleArtic * Rapp / 2D);
                    yp = (int)Math.Round(y1p - TailleArtic * Rapp / 2D);
                    Qtaille = (int)Math.Round(TailleArtic * Rapp);
                    e.Graphics.DrawArc(myPen, xp, yp, Qtaille, Qtaille, 0, 360);
                }

                i = i + 1;
            }
        }
    }
}
