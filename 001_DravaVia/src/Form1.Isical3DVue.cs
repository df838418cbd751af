/*
 * Draws a stored 2D projection onto a late-bound graphics surface in three passes: polygon faces
 * from the flat IPolyg buffer, then plain lines from LigneP, then LigneS items, which may be
 * lines, node circles or rotated text labels. Every model coordinate goes through the same
 * mapping, x to 25 + x·Rapp and y to pyh + y·Rapp, so Rapp acts as the scale and pyh as the
 * vertical origin. Colours come from rgbstand by palette index, and any PrintCouleur2 value other
 * than 1 turns every pen and brush black. Working values such as coul, x1p and the loop counters
 * i, j and i1 are form fields, so each call overwrites them.
 */
using System;
using System.Runtime.CompilerServices;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
    public partial class Form1 : System.Windows.Forms.Form
    {
        /// <summary>
        /// Vertex scratch table for the polygon being drawn: rows 1 to 20 hold one vertex each,
        /// column 1 the x and column 2 the y in model units, so it must be allocated at least 21 by
        /// 3.
        /// </summary>
        private int[,] pyp;
        /// <summary>
        /// Flat, 1-based polygon buffer with 50 slots per polygon: slot 1 holds the vertex count,
        /// slot 2 the palette index, slots 3 to 10 are not read here, and 20 x/y pairs follow;
        /// reading IPolyg1 polygons touches indices up to 50·IPolyg1.
        /// </summary>
        private double[] IPolyg;
        /// <summary>
        /// Node circle diameter in pixels, recomputed for each node as TailleNoeud2·Rapp.
        /// </summary>
        private int Qtaille;
        /// <summary>
        /// Node circle diameter in model units, before scaling.
        /// </summary>
        private int TailleNoeud2;
        /// <summary>
        /// e must expose a Graphics property, which is reached by late binding, so every drawing
        /// call is resolved by name at run time; pyh is the vertical pixel offset and is added with
        /// Operators.AddObject, so any numeric object works.
        /// </summary>
        private void SRisi3D1(object e, object pyh)
        {
            System.Drawing.PointF[] corners;
            System.Drawing.PointF corner1;
            System.Drawing.PointF corner2;
            System.Drawing.PointF corner3;
            System.Drawing.PointF corner4;
            int last;
            int innerLast;

            // A zero polygon count skips the face pass entirely; otherwise IPolyg1 records are
            // read in order.
            if (IPolyg1 != 0)
            {
                // Nq is the read cursor into IPolyg and advances exactly 50 slots per record, 10
                // header slots plus 40 coordinate slots; for the second polygon Nq enters at 50,
                // so the count is read from slot 51, the colour from 52 and the first vertex from
                // 61 and 62.
                Nq = 0;
                for (this.i1 = 1, last = IPolyg1; this.i1 <= last; this.i1++)
                {
                    Pg3d1 = (int)Math.Round(IPolyg[Nq + 1]);
                    coul = (int)Math.Round(IPolyg[Nq + 2]);
                    Nq += 10;
                    // All 20 vertex slots are copied whatever the vertex count, which keeps the
                    // cursor aligned with the start of the next record.
                    for (this.j = 1; this.j <= 20; this.j++)
                    {
                        Nq += 1;
                        pyp[j, 1] = (int)Math.Round(IPolyg[Nq]);
                        Nq += 1;
                        pyp[j, 2] = (int)Math.Round(IPolyg[Nq]);
                    }
                    // With DalleVue equal to 1 each face is filled as a slab in palette colour 254
                    // instead of outlined, using only the first four vertices regardless of Pg3d1.
                    if (DalleVue == 1)
                    {
                        coul = 254;
                        rb1 = (int)Math.Round(rgbstand[coul, 1]);
                        rb2 = (int)Math.Round(rgbstand[coul, 2]);
                        rb3 = (int)Math.Round(rgbstand[coul, 3]);
                        PlumeFill = new System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(rb1, rb2, rb3));
                        // With Rapp 2 and pyh 100, a vertex at (10, 20) lands at pixel (45, 140).
                        corner1 = new System.Drawing.PointF((float)(25 + (int)pyp[1, 1] * Rapp), System.Convert.ToSingle(RuntimeHelpers.GetObjectValue(Operators.AddObject(pyh, (int)pyp[1, 2] * Rapp))));
                        corner2 = new System.Drawing.PointF((float)(25 + (int)pyp[2, 1] * Rapp), System.Convert.ToSingle(RuntimeHelpers.GetObjectValue(Operators.AddObject(pyh, (int)pyp[2, 2] * Rapp))));
                        corner3 = new System.Drawing.PointF((float)(25 + (int)pyp[3, 1] * Rapp), System.Convert.ToSingle(RuntimeHelpers.GetObjectValue(Operators.AddObject(pyh, (int)pyp[3, 2] * Rapp))));
                        corner4 = new System.Drawing.PointF((float)(25 + (int)pyp[4, 1] * Rapp), System.Convert.ToSingle(RuntimeHelpers.GetObjectValue(Operators.AddObject(pyh, (int)pyp[4, 2] * Rapp))));
                        System.Drawing.PointF[] quad= {corner1,
                    corner2,
                    corner3,
                    corner4};
                        corners = quad;
                        // The Graphics object is fetched from e again for each drawing call rather
                        // than kept in a local.
                        NewLateBinding.LateCall(Microsoft.VisualBasic.CompilerServices.NewLateBinding.LateGet(e, null, "Graphics", new object[] { }, null, null, null), null, "FillPolygon", new object[] { PlumeFill, corners }, null, null, new bool[] { true, true }, true);
                    }
                    else
                    {
                        rb1 = (int)Math.Round(rgbstand[coul, 1]);
                        rb2 = (int)Math.Round(rgbstand[coul, 2]);
                        rb3 = (int)Math.Round(rgbstand[coul, 3]);
                        // Outlines always use a 0.5-pixel pen; no width is read from the polygon
                        // record.
                        EpLigne = 0.5;
                        if (PrintCouleur2 == 1)
                            myPen = new System.Drawing.Pen(System.Drawing.Color.FromArgb(rb1, rb2, rb3), (float)EpLigne);
                        else
                        {
                            myPen = new System.Drawing.Pen(System.Drawing.Color.Black, (float)EpLigne);
                        }
                        // Edges run from vertex i to i+1 for i up to Pg3d1 − 1, and the closing
                        // edge below joins the last vertex back to the first, so Pg3d1 must lie
                        // between 1 and 20; a triangle draws 1→2, 2→3 and then 3→1.
                        for (this.i = 1, innerLast = Pg3d1 - 1; this.i <= innerLast; this.i++)
                        {
                            x1p = (int)Math.Round(25 + (int)pyp[i, 1] * Rapp);
                            y1p = System.Convert.ToInt32(RuntimeHelpers.GetObjectValue(Operators.AddObject(pyh, (int)pyp[i, 2] * Rapp)));
                            x2p = (int)Math.Round(25 + (int)pyp[i + 1, 1] * Rapp);
                            y2p = System.Convert.ToInt32(RuntimeHelpers.GetObjectValue(Operators.AddObject(pyh, (int)pyp[i + 1, 2] * Rapp)));
                            NewLateBinding.LateCall(Microsoft.VisualBasic.CompilerServices.NewLateBinding.LateGet(e, null, "Graphics", new object[] { }, null, null, null), null, "DrawLine", new object[] { myPen, x1p, y1p, x2p, y2p }, null, null, new bool[] { true, true, true, true, true }, true);
                        }
                        x1p = (int)Math.Round(25 + (int)pyp[Pg3d1, 1] * Rapp);
                        y1p = System.Convert.ToInt32(RuntimeHelpers.GetObjectValue(Operators.AddObject(pyh, (int)pyp[Pg3d1, 2] * Rapp)));
                        x2p = (int)Math.Round(25 + (int)pyp[1, 1] * Rapp);
                        y2p = System.Convert.ToInt32(RuntimeHelpers.GetObjectValue(Operators.AddObject(pyh, (int)pyp[1, 2] * Rapp)));
                        NewLateBinding.LateCall(Microsoft.VisualBasic.CompilerServices.NewLateBinding.LateGet(e, null, "Graphics", new object[] { }, null, null, null), null, "DrawLine", new object[] { myPen, x1p, y1p, x2p, y2p }, null, null, new bool[] { true, true, true, true, true }, true);
                    }
                }
            }

            // Line pass: each LigneP row holds a palette index, two endpoints in model units, a
            // line type and a width code in columns 1 to 7.
            for (this.i = 1, last = (int)Math.Round(LigneP1); this.i <= last; this.i++)
            {
                coul = (int)Math.Round(LigneP[i, 1]);
                x1p = (int)Math.Round(LigneP[i, 2]);
                y1p = (int)Math.Round(LigneP[i, 3]);
                x2p = (int)Math.Round(LigneP[i, 4]);
                y2p = (int)Math.Round(LigneP[i, 5]);
                TypeLigne = LigneP[i, 6];
                EpLigne = LigneP[i, 7];
                Style1Cote = (int)Math.Round(LigneP[i, 8]);
                // With TypeBatV empty every line is drawn at 0.5; otherwise width code 1 gives 0.5
                // and any other code gives 1.6.
                if (Operators.CompareString(TypeBatV, "", false) == 0)
                    EpLigne = 0.5;
                else
                {
                    if (LigneP[i, 7] == 1)
                        EpLigne = 0.5;
                    else
                    {
                        EpLigne = 1.6;
                    }
                }
                rb1 = (int)Math.Round(rgbstand[coul, 1]);
                rb2 = (int)Math.Round(rgbstand[coul, 2]);
                rb3 = (int)Math.Round(rgbstand[coul, 3]);
                if (PrintCouleur2 == 1)
                    myPen = new System.Drawing.Pen(System.Drawing.Color.FromArgb(rb1, rb2, rb3), (float)EpLigne);
                else
                {
                    myPen = new System.Drawing.Pen(System.Drawing.Color.Black, (float)EpLigne);
                }
                // Setting DashPattern switches the pen to a custom dash style, so lines of type 2
                // take the TraitMixte pattern while all other types stay solid.
                myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid;
                if (TypeLigne == 2)
                    myPen.DashPattern = TraitMixte;
                // Endpoints are converted in place, so x1p to y2p hold model values before these
                // lines and pixel values after them.
                x1p = (int)Math.Round(25 + x1p * Rapp);
                y1p = System.Convert.ToInt32(RuntimeHelpers.GetObjectValue(Operators.AddObject(pyh, y1p * Rapp)));
                x2p = (int)Math.Round(25 + x2p * Rapp);
                y2p = System.Convert.ToInt32(RuntimeHelpers.GetObjectValue(Operators.AddObject(pyh, y2p * Rapp)));
                NewLateBinding.LateCall(Microsoft.VisualBasic.CompilerServices.NewLateBinding.LateGet(e, null, "Graphics", new object[] { }, null, null, null), null, "DrawLine", new object[] { myPen, x1p, y1p, x2p, y2p }, null, null, new bool[] { true, true, true, true, true }, true);
            }
            // Symbol pass: column 1 of each LigneS row selects the kind, 1 for a line, 2 for a
            // node circle and 9 for a text label, and rows of any other kind draw nothing; column
            // 2 is the palette index for every kind.
            for (this.i = 1, last = (int)Math.Round(LigneS1); this.i <= last; this.i++)
            {
                coul = Conversions.ToInteger(LigneS[i, 2]);
                rb1 = (int)Math.Round(rgbstand[coul, 1]);
                rb2 = (int)Math.Round(rgbstand[coul, 2]);
                rb3 = (int)Math.Round(rgbstand[coul, 3]);
                if (Conversions.ToDouble(LigneS[i, 1]) == 1)
                {
                    x1p = Conversions.ToInteger(LigneS[i, 5]);
                    y1p = Conversions.ToInteger(LigneS[i, 6]);
                    x2p = Conversions.ToInteger(LigneS[i, 7]);
                    y2p = Conversions.ToInteger(LigneS[i, 8]);
                    // Any IsiTraitFin value other than 0 thins symbol strokes from 1.5 to 1.
                    if (IsiTraitFin == 0)
                        EpLigne = 1.5;
                    else
                    {
                        EpLigne = 1;
                    }
                    if (PrintCouleur2 == 1)
                        myPen = new System.Drawing.Pen(System.Drawing.Color.FromArgb(rb1, rb2, rb3), (float)EpLigne);
                    else
                    {
                        myPen = new System.Drawing.Pen(System.Drawing.Color.Black, (float)EpLigne);
                    }
                    myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid;
                    // A column 10 value of 2 dashes the line with TraitMixte, as line type 2 does
                    // in the line pass.
                    if (Conversions.ToDouble(LigneS[i, 10]) == 2)
                        myPen.DashPattern = TraitMixte;
                    x1p = (int)Math.Round(25 + x1p * Rapp);
                    y1p = System.Convert.ToInt32(RuntimeHelpers.GetObjectValue(Operators.AddObject(pyh, y1p * Rapp)));
                    x2p = (int)Math.Round(25 + x2p * Rapp);
                    y2p = System.Convert.ToInt32(RuntimeHelpers.GetObjectValue(Operators.AddObject(pyh, y2p * Rapp)));
                    NewLateBinding.LateCall(Microsoft.VisualBasic.CompilerServices.NewLateBinding.LateGet(e, null, "Graphics", new object[] { }, null, null, null), null, "DrawLine", new object[] { myPen, x1p, y1p, x2p, y2p }, null, null, new bool[] { true, true, true, true, true }, true);
                }
                // Kind 2 draws a full circle centred on the point in columns 5 and 6.
                if (Conversions.ToDouble(LigneS[i, 1]) == 2)
                {
                    x1p = (int)Math.Round(25 + Conversions.ToDouble(LigneS[i, 5]) * Rapp);
                    y1p = System.Convert.ToInt32(RuntimeHelpers.GetObjectValue(Operators.AddObject(pyh, Conversions.ToDouble(LigneS[i, 6]) * Rapp)));
                    if (IsiTraitFin == 0)
                        EpLigne = 1.5;
                    else
                    {
                        EpLigne = 1;
                    }
                    if (PrintCouleur2 == 1)
                        myPen = new System.Drawing.Pen(System.Drawing.Color.FromArgb(rb1, rb2, rb3), (float)EpLigne);
                    else
                    {
                        myPen = new System.Drawing.Pen(System.Drawing.Color.Black, (float)EpLigne);
                    }
                    // DrawArc takes the top-left corner of the bounding square, so the centre is
                    // moved back by half the scaled diameter; with TailleNoeud2 10, Rapp 2 and a
                    // centre at x 125, the square starts at x 115 and is 20 pixels wide.
                    xp = (int)Math.Round(x1p - TailleNoeud2 / 2d * Rapp);
                    yp = (int)Math.Round(y1p - TailleNoeud2 / 2d * Rapp);
                    Qtaille = (int)Math.Round((double)(TailleNoeud2 * Rapp));
                    NewLateBinding.LateCall(Microsoft.VisualBasic.CompilerServices.NewLateBinding.LateGet(e, null, "Graphics", new object[] { }, null, null, null), null, "DrawArc", new object[] { myPen, xp, yp, Qtaille, Qtaille, 0, 360 }, null, null, new bool[] { true, true, true, true, true, false, false }, true);
                }
                // Kind 9 writes one or two strings at the anchor in columns 5 and 6, rotated by
                // the angle in degrees from column 9.
                if (Conversions.ToDouble(LigneS[i, 1]) == 9)
                {
                    PenFont = new System.Drawing.Font("Lucida Console", 5, System.Drawing.FontStyle.Regular);
                    // Fixed character height and width in pixels, used to estimate text extent
                    // instead of measuring the font.
                    CsizeH = 10;
                    CsizeL = 4;
                    if (PrintCouleur2 == 1)
                        drawBrush = new System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(rb1, rb2, rb3));
                    else
                    {
                        drawBrush = new System.Drawing.SolidBrush(System.Drawing.Color.Black);
                    }
                    xp = (int)Math.Round(25 + Conversions.ToDouble(LigneS[i, 5]) * Rapp);
                    yp = System.Convert.ToInt32(RuntimeHelpers.GetObjectValue(Operators.AddObject(pyh, Conversions.ToDouble(LigneS[i, 6]) * Rapp)));
                    Q1do = LigneS[i, 7];
                    Q2do = LigneS[i, 8];
                    Ldir = Conversions.ToDouble(LigneS[i, 9]);
                    // Translating and then rotating puts the origin at the anchor with the x axis
                    // along the label direction, so the strings can be placed at fixed local
                    // offsets.
                    NewLateBinding.LateCall(Microsoft.VisualBasic.CompilerServices.NewLateBinding.LateGet(e, null, "Graphics", new object[] { }, null, null, null), null, "TranslateTransform", new object[] { xp, yp }, null, null, new bool[] { true, true }, true);
                    NewLateBinding.LateCall(Microsoft.VisualBasic.CompilerServices.NewLateBinding.LateGet(e, null, "Graphics", new object[] { }, null, null, null), null, "RotateTransform", new object[] { Ldir }, null, null, new bool[] { true }, true);
                    // The first string is centred on the anchor by half its estimated width and
                    // sits above it at y −8; a 6-character label starts at x −12.
                    NewLateBinding.LateCall(Microsoft.VisualBasic.CompilerServices.NewLateBinding.LateGet(e, null, "Graphics", new object[] { }, null, null, null), null, "DrawString", new object[] { Q1do, PenFont, drawBrush, 0d - Strings.Len(Q1do) * CsizeL / 2d, 0 - CsizeH + 2 }, null, null, new bool[] { true, true, true, false, false }, true);
                    // An empty second string is skipped; a non-empty one is centred the same way
                    // just below the anchor at y 1.
                    if (Operators.CompareString(Q2do, "", false) != 0)
                    {
                        NewLateBinding.LateCall(Microsoft.VisualBasic.CompilerServices.NewLateBinding.LateGet(e, null, "Graphics", new object[] { }, null, null, null), null, "DrawString", new object[] { Q2do, PenFont, drawBrush, 0d - Strings.Len(Q2do) * CsizeL / 2d, 1 }, null, null, new bool[] { true, true, true, false, false }, true);
                    }
                    // The rotation is undone before the translation, the reverse of the order they
                    // were applied in, so the graphics transform returns to its earlier state for
                    // later rows and later drawing.
                    NewLateBinding.LateCall(Microsoft.VisualBasic.CompilerServices.NewLateBinding.LateGet(e, null, "Graphics", new object[] { }, null, null, null), null, "RotateTransform", new object[] { -Ldir }, null, null, new bool[] { false }, true);
                    NewLateBinding.LateCall(Microsoft.VisualBasic.CompilerServices.NewLateBinding.LateGet(e, null, "Graphics", new object[] { }, null, null, null), null, "TranslateTransform", new object[] { 0 - xp, 0 - yp }, null, null, new bool[] { false, false }, true);
                }
            }
        }
    }
}
