/*
 * Draws the loads of the current load case Ncc onto the form's graph surface. When Imprime is 1,
 * it also appends a matching record for each drawn shape to the LigneS table. SRdessincharges
 * walks the flat array CH1, where each load takes six slots, and picks a drawing by the type code:
 * 8 to 10 give a filled band along a bar, 1 to 3 an arrow or arc at a node, and 4 to 7 an arrow or
 * arc at a distance along a bar. Screen positions come from node coordinates in NN2d converted to
 * pixels, or, for bands when Depuistab is not 1, from pixel coordinates already held in MemBa.
 * Loop indices, coordinates, angles, label text and the LigneS1 row counter are all form members,
 * so the method works through shared state rather than returning anything.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using static System.Math;
using System.Drawing.Imaging;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using DravaVia.My;

namespace DravaVia
{
    public partial class Form1 : System.Windows.Forms.Form
    {
        /// <summary>
        /// PenFont is the font for every label drawn here. All other inputs come from form members.
        /// The effects are the shapes on graph, new rows in LigneS, and the values left in the
        /// shared working members by the last load handled.
        /// </summary>
        private void SRdessincharges(Font PenFont)
        {
            // xb is the only local variable. It holds the bar index read for loads of types 4 to
            // 7, still as a double until it is rounded for BB1.
            double xb;
            // This width is written into column 9 of the print records for node and point load
            // shafts and arcs. The screen pen for those shapes is fixed at 1 pixel instead.
            EpLiPonc = 0.7d;
            // MaxUR is the largest absolute band value and sets the scale of band thickness. It is
            // recomputed only when it enters as zero; a nonzero value left from an earlier call is
            // reused as is, so the bands keep that older scale.
            if (MaxUR == 0d)
            {
                // soit on a saisi les unitères des charges repartie soit on les impose par code
                for (j = 1; j <= checked(C4i * 6 - 1); j += 6) // pour toutes les charges
                {
                    // Only loads whose case number equals Ncc count toward the scale, so the bands
                    // of one case are sized against each other and not against other cases.
                    if (CH1[j] == Ncc)  // on est sur la charge en cours de dessin 
                    {
                        // Only band types count here; node and point loads have no effect on the
                        // band scale.
                        if ((CH1[checked(j + 1)] == 8 | CH1[checked(j + 1)] == 9 | CH1[checked(j + 1)] == 10)) // s'il s'agit d'une charge répartie
                        {
                            // Example: band values 5 and -12 give MaxUR = 12. The sign is dropped
                            // because thickness is a size; the side of the band is chosen later
                            // from the sign.
                            if (MaxUR < Abs(CH1[checked(j + 3)]))
                                MaxUR = Abs(CH1[checked(j + 3)]);
                        }
                    }
                }
                if (MaxUR == 0d)
                    MaxUR = 100d; // si aucune charge répartie alors on impose 100 pour ne pas avoir de division par zéro
            }
            // Each load takes six slots of CH1, starting at j = 1, 7, 13 and so on. With C4i = 3,
            // j takes 1, 7 and 13, and the next value, 19, exceeds the bound of 17, so exactly C4i
            // records are visited. Slot j is the case, j+1 the type, j+2 the bar or node, j+3 the
            // value, and j+4 and j+5 extra values.
            for (j = 1; j <= checked(C4i * 6 - 1); j += 6)
            {
                // Loads of other cases are skipped. The three type blocks below are separate ifs,
                // so a type code outside 1 to 10 draws nothing.
                if (CH1[j] == Ncc)
                {
                    // Types 8, 9 and 10 are bands. Each is a quadrilateral whose first edge is the
                    // bar and whose opposite edge is shifted by a thickness proportional to the
                    // load value.
                    if ((CH1[checked(j + 1)] == 8 | CH1[checked(j + 1)] == 9 | CH1[checked(j + 1)] == 10))
                    {
                        drawBrush = new SolidBrush(Color.Red);  //colorise les charges en rouge
                        if (Depuistab == 1) // si on est depuis le tableau
                        {
                            // BB1[bar,1] and BB1[bar,2] give the numbers of the bar's end nodes.
                            // NN2d[node,1] and NN2d[node,2] give their x and y, which Rappcc
                            // scales before the conversion to pixels.
                            Rx1 = NN2d[checked((int)Round(BB1[(int)Round(CH1[checked(j + 2)]), 1])), 1] * Rappcc;
                            Ry1 = NN2d[checked((int)Round(BB1[(int)Round(CH1[checked(j + 2)]), 1])), 2] * Rappcc;
                            Rx2 = NN2d[checked((int)Round(BB1[(int)Round(CH1[checked(j + 2)]), 2])), 1] * Rappcc;
                            Ry2 = NN2d[checked((int)Round(BB1[(int)Round(CH1[checked(j + 2)]), 2])), 2] * Rappcc;
                            // pixels gauche X1p et haut Y1p du rectangle
                            x1p = checked((int)Round(xpccp + Rx1 * Convert.ToDouble(rapixP)));
                            // Screen y grows downward, so model y is subtracted from the origin
                            // ypccp. A node with positive y therefore lands above the origin on
                            // screen.
                            y1p = checked((int)Round(ypccp - Ry1 * Convert.ToDouble(rapixP)));
                            // pixels droit X2p et bas Y2p du rectangle
                            x2p = checked((int)Round(xpccp + Rx2 * Convert.ToDouble(rapixP)));
                            y2p = checked((int)Round(ypccp - Ry2 * Convert.ToDouble(rapixP)));
                        }
                        else // saisi par code
                        {
                            // In this branch MemBa already holds the pixel coordinates of the bar
                            // ends: columns 1 and 2 for the first end, 3 and 4 for the second. No
                            // scaling applies.
                            x1p = checked((int)Round(MemBa[(int)Round(CH1[checked(j + 2)]), 1]));
                            y1p = checked((int)Round(MemBa[(int)Round(CH1[checked(j + 2)]), 2]));
                            x2p = checked((int)Round(MemBa[(int)Round(CH1[checked(j + 2)]), 3]));
                            y2p = checked((int)Round(MemBa[(int)Round(CH1[checked(j + 2)]), 4]));
                        }
                        // A vertical bar would divide by zero in the slope, so its angle is set to
                        // -1.57 rad, close to -pi/2. The rounded decimal comparison is an exact
                        // equality test here, because x1p and x2p are ints.
                        if (Round(Convert.ToDecimal(x2p), 6) == Round(Convert.ToDecimal(x1p), 6))
                            Ag = -1.57d;
                        else
                        {
                            // Atan returns an angle in (-pi/2, pi/2), so the result does not
                            // depend on which end comes first. The y difference is in screen
                            // pixels, so a bar rising on screen gets a negative angle.
                            Ag = Atan(Convert.ToDouble(y2p - y1p) / (x2p - x1p));
                        }
                        // Ldir is the same angle in degrees, the unit RotateTransform takes. For
                        // example, Ag = -0.785 gives about -45.
                        Ldir = Ag * 180d / 3.141592653589793d;
                        // py rows 1 and 2 are the bar ends. Rows 3 and 4 are filled below with the
                        // shifted copies of end 2 and end 1, in that order, so walking 1, 2, 3, 4
                        // goes round the band without its edges crossing.
                        py[1, 1] = x1p;
                        py[1, 2] = y1p;
                        py[2, 1] = x2p;
                        py[2, 2] = y2p;
                        if (Depuistab == 0)
                            LgCotedo = Conversions.ToString(CH1[checked(j + 3)]);  // legende en mètre avec Kn/ml
                        else
                        {
                            Ce = Round(CH1[checked(j + 4)], 2); // Kn/m2 si charges trapézoïdales)
                            Ci = Round(CH1[checked(j + 5)], 2); // Kn/m2 si charges trapézoïdales) 
                            // The raw value is shown when Afficeci is 0, when the case's Ccdo
                            // entry converts to exactly "N" (a case-sensitive comparison), or when
                            // Ce is 0 or 9999. Otherwise a nonzero Ci shows both parts, and a zero
                            // Ci shows the sum form. The "#.0" format keeps one decimal and writes
                            // no leading zero, so Ce = 0.5 prints as ".5".
                            if ((Afficeci == 0 || Operators.CompareString(Conversions.ToString(Ccdo[Ncc][0]), "N", false) == 0 || Ce == 0d || Ce == 9999d))
                                LgCotedo = Conversions.ToString(CH1[checked(j + 3)]);
                            else if (Ci != 0d)
                                LgCotedo = "Ce" + Strings.Format(Ce, "#.0") + " Ci" + Strings.Format(Ci, "#.0");
                            else
                                LgCotedo = "Ce+Ci=" + Conversions.ToString(Ce);

                        }
                        // EpUnif is the band thickness in pixels: the base size
                        // Echcc*TailleUnif*CUnif1 scaled by |value|/MaxUR. Example: a base of 40,
                        // MaxUR 12 and a value of -6 give 40*6/12 = 20 pixels. The load with the
                        // largest magnitude gets the full base size. The checked cast throws
                        // OverflowException if the result does not fit an int.
                        EpUnif = checked((int)Round(Echcc * TailleUnif * CUnif1 * Abs(CH1[checked(j + 3)]) / MaxUR));
                        // Type 8 shifts the far edge horizontally. A positive value puts the band
                        // left of the bar (x minus EpUnif), and a negative one puts it to the
                        // right.
                        if (CH1[j + 1] == 8)   //flecheh2
                        {
                            if ((CH1[j + 3] > 0d))
                            {
                                py[3, 1] = py[2, 1] - EpUnif;
                                py[3, 2] = py[2, 2];
                                py[4, 1] = py[1, 1] - EpUnif;
                                py[4, 2] = py[1, 2];
                            }
                            else
                            {
                                py[3, 1] = py[2, 1] + EpUnif;
                                py[3, 2] = py[2, 2];
                                py[4, 1] = py[1, 1] + EpUnif;
                                py[4, 2] = py[1, 2];
                            }
                        }
                        // Type 9 shifts the far edge vertically. Positive values move it down the
                        // screen (y plus EpUnif), and negative values move it up.
                        if (CH1[j + 1] == 9)  //flecheh3 
                        {
                            if ((CH1[j + 3] > 0d))
                            {
                                py[3, 1] = py[2, 1];
                                py[3, 2] = py[2, 2] + EpUnif;
                                py[4, 1] = py[1, 1];
                                py[4, 2] = py[1, 2] + EpUnif;
                            }
                            else
                            {
                                py[3, 1] = py[2, 1];
                                py[3, 2] = py[2, 2] - EpUnif;
                                py[4, 1] = py[1, 1];
                                py[4, 2] = py[1, 2] - EpUnif;
                            }
                        }
                        // Type 10 shifts the far edge perpendicular to the bar, by the vector
                        // (-sin Ag, cos Ag) times EpUnif. Example: on a horizontal bar (Ag = 0), a
                        // positive value puts the edge EpUnif pixels below the bar. On a vertical
                        // bar (Ag = -1.57), it puts the edge about EpUnif pixels to the right.
                        if (CH1[j + 1] == 10) //flecheh1
                        {
                            if ((CH1[j + 3] > 0d))
                            {
                                py[3, 1] = py[2, 1] - EpUnif * Sin(Ag);
                                py[3, 2] = py[2, 2] + EpUnif * Cos(Ag);
                                py[4, 1] = py[1, 1] - EpUnif * Sin(Ag);
                                py[4, 2] = py[1, 2] + EpUnif * Cos(Ag);
                            }
                            else
                            {
                                py[3, 1] = py[2, 1] + EpUnif * Sin(Ag);
                                py[3, 2] = py[2, 2] - EpUnif * Cos(Ag);
                                py[4, 1] = py[1, 1] + EpUnif * Sin(Ag);
                                py[4, 2] = py[1, 2] - EpUnif * Cos(Ag);
                            }
                        }
                        // This is the bar's length on screen in pixels. It is then enlarged by
                        // half, so a label somewhat longer than the bar still fits the test below.
                        L = Sqrt(Pow(x2p - x1p, 2d) + Pow(y2p - y1p, 2d));
                        L *= 1.5d;
                        // The label is drawn only if its estimated width (characters times CsizeL)
                        // is under 1.5 times the bar length. Example: a 40-pixel bar allows 60. A
                        // 4-character label with CsizeL 8 needs 32 and is drawn; an 8-character
                        // label needs 64 and is skipped, along with its print record.
                        if (L > checked(Strings.Len(LgCotedo) * CsizeL))
                        {
                            // The label anchor is the midpoint of the band's outer edge (rows 3
                            // and 4), rounded to whole pixels.
                            xp = checked((int)Round((py[3, 1] + py[4, 1]) / 2d));
                            yp = checked((int)Round((py[3, 2] + py[4, 2]) / 2d));
                            // Translating and then rotating puts the text baseline along the bar
                            // at the anchor. The two inverse calls after drawing undo these in
                            // reverse order, which restores graph's transform for the shapes drawn
                            // next.
                            graph.TranslateTransform(xp, yp);
                            graph.RotateTransform((float)Ldir);
                            // This sets the vertical text offset in the rotated frame. For type 8,
                            // a positive value puts the text one character height above the anchor
                            // and a negative one just below it. Types 9 and 10 do the opposite,
                            // with a 2-pixel gap below for positive values. Each case stores its
                            // code, 1 to 4, in LigneS4 for the print record.
                            if (CH1[checked(j + 1)] == 8)   // flecheh2
                            {
                                if ((CH1[checked(j + 3)] > 0d))
                                {
                                    // An x offset of minus half the estimated width centres the
                                    // text on the anchor.
                                    graph.DrawString(LgCotedo, PenFont, drawBrush, (float)(0d - Strings.Len(LgCotedo) * CsizeL / 2d), (float)(checked(0 - CsizeH)));
                                    LigneS4 = 1;
                                }
                                else
                                {
                                    graph.DrawString(LgCotedo, PenFont, drawBrush, (float)(0d - checked(Strings.Len(LgCotedo) * CsizeL) / 2d), 0f);
                                    LigneS4 = 2;
                                }
                            }
                            else
                            {
                                if ((CH1[checked(j + 3)] > 0d))
                                {
                                    graph.DrawString(LgCotedo, PenFont, drawBrush, (float)(0d - checked(Strings.Len(LgCotedo) * CsizeL) / 2d), 2f);
                                    LigneS4 = 3;
                                }
                                else
                                {
                                    graph.DrawString(LgCotedo, PenFont, drawBrush, (float)(0d - Strings.Len(LgCotedo) * CsizeL / 2d), (float)(checked(0 - CsizeH)));
                                    LigneS4 = 4;
                                }
                            }
                            graph.RotateTransform((float)((0d - Ldir)));
                            graph.TranslateTransform((float)(checked(0 - xp)), (float)(checked(0 - yp)));

                            // This is the print record for the band label. LigneS1 is advanced
                            // before writing, so it always points at the last filled row. The row
                            // keeps the anchor, the text, the offset code and the angle, rather
                            // than the final text position.
                            if (Imprime == 1d)
                            {
                                LigneS1 += 1d;
                                // Columns: 1 is the record kind, 2 the colour code, 3 the
                                // thickness, 4 the label offset code, 5 and 6 the anchor, 7 the
                                // text, 8 zero, and 9 the rotation in degrees.
                                LigneS[checked((int)Round(LigneS1)), 1] = Conversions.ToString(22); // texte
                                LigneS[checked((int)Round(LigneS1)), 2] = Conversions.ToString(12); // couleur blanc sur fond noir
                                LigneS[checked((int)Round(LigneS1)), 3] = Conversions.ToString(0d); // épaisseur
                                LigneS[checked((int)Round(LigneS1)), 4] = Conversions.ToString(LigneS4);
                                LigneS[checked((int)Round(LigneS1)), 5] = Conversions.ToString(xp);
                                LigneS[checked((int)Round(LigneS1)), 6] = Conversions.ToString(yp);
                                LigneS[checked((int)Round(LigneS1)), 7] = LgCotedo;
                                LigneS[checked((int)Round(LigneS1)), 8] = Conversions.ToString(0);
                                LigneS[checked((int)Round(LigneS1)), 9] = Conversions.ToString(Ldir);
                            }


                        }
                        // The band is filled after the label is drawn, then outlined. The corners
                        // are cast to float from the py doubles, which for type 10 hold fractional
                        // offsets.
                        PointF b1 = new PointF((float)py[1, 1], (float)py[1, 2]);
                        PointF c1 = new PointF((float)py[2, 1], (float)py[2, 2]);
                        PointF d1 = new PointF((float)py[3, 1], (float)py[3, 2]);
                        PointF e1 = new PointF((float)py[4, 1], (float)py[4, 2]);
                        PointF[] a1 = { b1, c1, d1, e1 };                        
                        graph.FillPolygon(PlumeFill, a1);
                        // In print mode the filled polygon becomes four rows, one per corner,
                        // numbered 1 to 4 in column 4 in the same order as a1. A reader of LigneS
                        // must group four consecutive rows to rebuild the shape.
                        if (Imprime == 1d)
                        {
                            jjj = 1;
                            do
                            {
                                LigneS1 += 1d;
                                LigneS[checked((int)Round(LigneS1)), 1] = Conversions.ToString(20); // zone remplie en couleur
                                LigneS[checked((int)Round(LigneS1)), 2] = Conversions.ToString(40); // couleur de fond (jaune)
                                LigneS[checked((int)Round(LigneS1)), 3] = Conversions.ToString(0d); // epaisseur
                                LigneS[checked((int)Round(LigneS1)), 4] = Conversions.ToString(jjj);
                                LigneS[checked((int)Round(LigneS1)), 5] = Conversions.ToString(py[jjj, 1]);
                                LigneS[checked((int)Round(LigneS1)), 6] = Conversions.ToString(py[jjj, 2]);
                                LigneS[checked((int)Round(LigneS1)), 7] = Conversions.ToString(0);
                                LigneS[checked((int)Round(LigneS1)), 8] = Conversions.ToString(0);
                                LigneS[checked((int)Round(LigneS1)), 9] = Conversions.ToString(1);
                                jjj++;
                            }
                            while (jjj <= 4);
                        
                        }
                        // This loop outlines edges 1-2, 2-3 and 3-4; the closing edge 4-1 follows
                        // after it. These assignments overwrite x1p to y2p, so the bar end pixels
                        // are no longer available after this point.
                        for (jjj = 1; jjj <= 3; jjj  += 1)
                        {
                            x1p = checked((int)Round(py[jjj, 1]));
                            y1p = checked((int)Round(py[jjj, 2]));
                            x2p = checked((int)Round(py[checked(jjj + 1), 1]));
                            y2p = checked((int)Round(py[checked(jjj + 1), 2]));
                            graph.DrawLine(PlumeEdge, x1p, y1p, x2p, y2p);
                            if (Imprime == 1d)
                            {
                                LigneS1 += 1d;
                                LigneS[checked((int)Round(LigneS1)), 1] = Conversions.ToString(21); // dessin une ligne
                                LigneS[checked((int)Round(LigneS1)), 2] = Conversions.ToString(17); // couleur grise
                                LigneS[checked((int)Round(LigneS1)), 3] = Conversions.ToString(0d); // epaisseur
                                LigneS[checked((int)Round(LigneS1)), 4] = Conversions.ToString(0d);
                                LigneS[checked((int)Round(LigneS1)), 5] = Conversions.ToString(x1p);
                                LigneS[checked((int)Round(LigneS1)), 6] = Conversions.ToString(y1p);
                                LigneS[checked((int)Round(LigneS1)), 7] = Conversions.ToString(x2p);
                                LigneS[checked((int)Round(LigneS1)), 8] = Conversions.ToString(y2p);
                                LigneS[checked((int)Round(LigneS1)), 9] = Conversions.ToString(0.5d);
                            }

                        }
                        // Closing edge, from corner 4 back to corner 1.
                        x1p = checked((int)Round(py[4, 1]));
                        y1p = checked((int)Round(py[4, 2]));
                        x2p = checked((int)Round(py[1, 1]));
                        y2p = checked((int)Round(py[1, 2]));
                        graph.DrawLine(PlumeEdge, x1p, y1p, x2p, y2p);

                        // Same line record as inside the loop, written for the closing edge.
                        if (Imprime == 1d)
                        {
                            LigneS1 += 1d;
                            LigneS[checked((int)Round(LigneS1)), 1] = Conversions.ToString(21); // dessin une ligne
                            LigneS[checked((int)Round(LigneS1)), 2] = Conversions.ToString(17); // couleur grise
                            LigneS[checked((int)Round(LigneS1)), 3] = Conversions.ToString(0d); // epaisseur
                            LigneS[checked((int)Round(LigneS1)), 4] = Conversions.ToString(0d);
                            LigneS[checked((int)Round(LigneS1)), 5] = Conversions.ToString(x1p);
                            LigneS[checked((int)Round(LigneS1)), 6] = Conversions.ToString(y1p);
                            LigneS[checked((int)Round(LigneS1)), 7] = Conversions.ToString(x2p);
                            LigneS[checked((int)Round(LigneS1)), 8] = Conversions.ToString(y2p);
                            LigneS[checked((int)Round(LigneS1)), 9] = Conversions.ToString(0.5d);
                        }                      
                        
                    }
                    // Types 1, 2 and 3 act on a node. Slot j+2 is a node number used directly in
                    // NN2d, without going through BB1.
                    if (CH1[checked(j + 1)] == 1 | CH1[checked(j + 1)] == 2 | CH1[checked(j + 1)] == 3)
                    {
                        // A new yellow pen and brush are made for each such load and kept in myPen
                        // and drawBrush.
                        myPen = new Pen(Color.Yellow, 1f);
                        drawBrush = new SolidBrush(Color.Yellow);
                        if (Depuistab == 1)
                        {
                            Rx1 = NN2d[checked((int)Round(CH1[checked(j + 2)])), 1] * Rappcc;
                            Ry1 = NN2d[checked((int)Round(CH1[checked(j + 2)])), 2] * Rappcc;
                            x1p = checked((int)Round(xpccp + Rx1 * Convert.ToDouble(rapixP)));
                            y1p = checked((int)Round(ypccp - Ry1 * Convert.ToDouble(rapixP)));
                        }
                        else
                        {
                            // In this branch the node coordinates are not scaled by Rappcc, and
                            // the pixel origin comes from XgmmP and YhmmP instead of xpccp and
                            // ypccp.
                            Rx1 = NN2d[checked((int)Round(CH1[checked(j + 2)])), 1];
                            Ry1 = NN2d[checked((int)Round(CH1[checked(j + 2)])), 2];
                            Xgpix = -(XgmmP * rapixP);     // position centrale sur l'écran en px
                            Yhpix = YhmmP * rapixP;        // position centrale sur l'écran en px
                            x1p = checked((int)Round(Xgpix + Rx1 * Convert.ToDouble(rapixP)));
                            y1p = checked((int)Round(Yhpix - Ry1 * Convert.ToDouble(rapixP)));
                        }
                        // Node loads always show the raw value of slot j+3, whatever Depuistab is.
                        LgCotedo = Conversions.ToString(CH1[checked(j + 3)]);
                        // Qi is half the width of the arrowhead base, and Tafl2 is the head's
                        // length from tip to base. Example: Tafl2 = 9 gives Qi = Round(4.5) = 4,
                        // because Math.Round rounds halves to even.
                        Qi = checked((int)Round(Tafl2 / 2d)); // moitié de la taille de la flèche
                        // Type 1 is a horizontal arrow. Its tip sits TailleNoeud/2 from the node
                        // centre, and its shaft, TaillePonc2 long, lies on the side the force
                        // comes from.
                        if (CH1[checked(j + 1)] == 1)
                        {
                            // For a positive value, the shaft goes to the left and the head points
                            // right, toward the node. The label goes left of the shaft end.
                            if ((CH1[checked(j + 3)] > 0d))
                            {
                                xp = checked((int)Round(x1p - TailleNoeud / 2d));
                                yp = y1p;
                                graph.DrawLine(myPen, xp, yp, checked(xp - TaillePonc2), yp);
                                // Line record for the shaft: kind 21, colour code 76, the two
                                // shaft ends, and EpLiPonc as the width in column 9.
                                if (Imprime == 1d)
                                {
                                    LigneS1 += 1d;
                                    LigneS[checked((int)Round(LigneS1)), 1] = Conversions.ToString(21); // dessin une ligne
                                    LigneS[checked((int)Round(LigneS1)), 2] = Conversions.ToString(76);
                                    LigneS[checked((int)Round(LigneS1)), 3] = Conversions.ToString(0d); // epaisseur
                                    LigneS[checked((int)Round(LigneS1)), 4] = Conversions.ToString(0d);
                                    LigneS[checked((int)Round(LigneS1)), 5] = Conversions.ToString(xp);
                                    LigneS[checked((int)Round(LigneS1)), 6] = Conversions.ToString(yp);
                                    LigneS[checked((int)Round(LigneS1)), 7] = Conversions.ToString(checked(xp - TaillePonc2));
                                    LigneS[checked((int)Round(LigneS1)), 8] = Conversions.ToString(yp);
                                    LigneS[checked((int)Round(LigneS1)), 9] = Conversions.ToString(EpLiPonc);
                                }

                                // The head is three lines: the tip at (xp, yp), and base corners
                                // Tafl2 to the left and Qi above and below. Only the shaft gets a
                                // LigneS row; these head lines appear on screen only.
                                graph.DrawLine(myPen, xp, yp, checked(xp - Tafl2), checked(yp + Qi));
                                graph.DrawLine(myPen, checked(xp - Tafl2), checked(yp + Qi), checked(xp - Tafl2), checked(yp - Qi));
                                graph.DrawLine(myPen, checked(xp - Tafl2), checked(yp - Qi), xp, yp);
                                // The text starts at the shaft end minus the estimated width minus
                                // 5 pixels, so it ends just before the shaft. Its y is the arrow
                                // line, so the top of the text sits on it.
                                graph.DrawString(LgCotedo, PenFont, drawBrush, (float)(checked(xp - TaillePonc2 - Strings.Len(LgCotedo) * CsizeL - 5)), (float)yp);
                                if (Imprime == 1d)
                                {
                                    LigneS1 += 1d;
                                    LigneS[checked((int)Round(LigneS1)), 1] = Conversions.ToString(22); // texte
                                    LigneS[checked((int)Round(LigneS1)), 2] = Conversions.ToString(214); // couleur blanche
                                    LigneS[checked((int)Round(LigneS1)), 3] = Conversions.ToString(0d); // épaisseur
                                    LigneS[checked((int)Round(LigneS1)), 4] = Conversions.ToString(0d);
                                    LigneS[checked((int)Round(LigneS1)), 5] = Conversions.ToString(checked(xp - TaillePonc2 - Strings.Len(LgCotedo) * CsizeL - 5));
                                    LigneS[checked((int)Round(LigneS1)), 6] = Conversions.ToString(yp);
                                    LigneS[checked((int)Round(LigneS1)), 7] = LgCotedo; // en kN/ml
                                    LigneS[checked((int)Round(LigneS1)), 8] = Conversions.ToString(0d);
                                    LigneS[checked((int)Round(LigneS1)), 9] = Conversions.ToString(0d);
                                }
                            }
                            else
                            {
                                // For a negative value the drawing is mirrored: shaft and label go
                                // right of the node, and the head points left.
                                xp = checked((int)Round(x1p + TailleNoeud / 2d));
                                yp = y1p;
                                graph.DrawLine(myPen, xp, yp, checked(xp + TaillePonc2), yp);
                                if (Imprime == 1d)
                                {
                                    LigneS1 += 1d;
                                    LigneS[checked((int)Round(LigneS1)), 1] = Conversions.ToString(21); // dessin une ligne
                                    LigneS[checked((int)Round(LigneS1)), 2] = Conversions.ToString(76);
                                    LigneS[checked((int)Round(LigneS1)), 3] = Conversions.ToString(0d); // epaisseur
                                    LigneS[checked((int)Round(LigneS1)), 4] = Conversions.ToString(0d);
                                    LigneS[checked((int)Round(LigneS1)), 5] = Conversions.ToString(xp);
                                    LigneS[checked((int)Round(LigneS1)), 6] = Conversions.ToString(yp);
                                    LigneS[checked((int)Round(LigneS1)), 7] = Conversions.ToString(checked(xp + TaillePonc2));
                                    LigneS[checked((int)Round(LigneS1)), 8] = Conversions.ToString(yp);
                                    LigneS[checked((int)Round(LigneS1)), 9] = Conversions.ToString(EpLiPonc);
                                }

                                graph.DrawLine(myPen, xp, yp, checked(xp + Tafl2), checked(yp + Qi));
                                graph.DrawLine(myPen, checked(xp + Tafl2), checked(yp + Qi), checked(xp + Tafl2), checked(yp - Qi));
                                graph.DrawLine(myPen, checked(xp + Tafl2), checked(yp - Qi), xp, yp);
                                // On the right side no width correction is needed; the text simply
                                // starts at the shaft end.
                                graph.DrawString(LgCotedo, PenFont, drawBrush, (float)(checked(xp + TaillePonc2)), (float)yp);
                                if (Imprime == 1d)
                                {
                                    LigneS1 += 1d;
                                    LigneS[checked((int)Round(LigneS1)), 1] = Conversions.ToString(22); // texte
                                    LigneS[checked((int)Round(LigneS1)), 2] = Conversions.ToString(214); // couleur blanche
                                    LigneS[checked((int)Round(LigneS1)), 3] = Conversions.ToString(0d); // épaisseur
                                    LigneS[checked((int)Round(LigneS1)), 4] = Conversions.ToString(0d);
                                    LigneS[checked((int)Round(LigneS1)), 5] = Conversions.ToString(checked(xp + TaillePonc2));
                                    LigneS[checked((int)Round(LigneS1)), 6] = Conversions.ToString(yp);
                                    LigneS[checked((int)Round(LigneS1)), 7] = LgCotedo; // en kN/ml
                                    LigneS[checked((int)Round(LigneS1)), 8] = Conversions.ToString(0d);
                                    LigneS[checked((int)Round(LigneS1)), 9] = Conversions.ToString(0d);
                                }
                            }
                        }
                        // Type 2 is a vertical arrow. Positive values put the shaft below the node
                        // on screen, with the head pointing up at it; negative values put the
                        // shaft above, pointing down.
                        if (CH1[checked(j + 1)] == 2)
                        {
                            if ((CH1[checked(j + 3)] > 0d))
                            {
                                xp = x1p;
                                yp = checked((int)Round(y1p + TailleNoeud / 2d));
                                graph.DrawLine(myPen, xp, yp, xp, checked(yp + TaillePonc2));
                                if (Imprime == 1d)
                                {
                                    LigneS1 += 1d;
                                    LigneS[checked((int)Round(LigneS1)), 1] = Conversions.ToString(21); // dessin une ligne
                                    LigneS[checked((int)Round(LigneS1)), 2] = Conversions.ToString(76);
                                    LigneS[checked((int)Round(LigneS1)), 3] = Conversions.ToString(0d); // epaisseur
                                    LigneS[checked((int)Round(LigneS1)), 4] = Conversions.ToString(0d);
                                    LigneS[checked((int)Round(LigneS1)), 5] = Conversions.ToString(xp);
                                    LigneS[checked((int)Round(LigneS1)), 6] = Conversions.ToString(yp);
                                    LigneS[checked((int)Round(LigneS1)), 7] = Conversions.ToString(xp);
                                    LigneS[checked((int)Round(LigneS1)), 8] = Conversions.ToString(checked(yp + TaillePonc2));
                                    LigneS[checked((int)Round(LigneS1)), 9] = Conversions.ToString(EpLiPonc);
                                }

                                graph.DrawLine(myPen, xp, yp, checked(xp - Qi), checked(yp + Tafl2));
                                graph.DrawLine(myPen, checked(xp - Qi), checked(yp + Tafl2), checked(xp + Qi), checked(yp + Tafl2));
                                graph.DrawLine(myPen, checked(xp + Qi), checked(yp + Tafl2), xp, yp);
                                // yp moves to the far end of the shaft, which becomes the anchor
                                // for the rotated label below.
                                yp = checked(yp + TaillePonc2);
                            }
                            else
                            {
                                xp = x1p;
                                yp = checked((int)Round(y1p - TailleNoeud / 2d));
                                graph.DrawLine(myPen, xp, yp, xp, checked(yp - TaillePonc2));
                                if (Imprime == 1d)
                                {
                                    LigneS1 += 1d;
                                    LigneS[checked((int)Round(LigneS1)), 1] = Conversions.ToString(21); // dessin une ligne
                                    LigneS[checked((int)Round(LigneS1)), 2] = Conversions.ToString(76);
                                    LigneS[checked((int)Round(LigneS1)), 3] = Conversions.ToString(0d); // epaisseur
                                    LigneS[checked((int)Round(LigneS1)), 4] = Conversions.ToString(0d);
                                    LigneS[checked((int)Round(LigneS1)), 5] = Conversions.ToString(xp);
                                    LigneS[checked((int)Round(LigneS1)), 6] = Conversions.ToString(yp);
                                    LigneS[checked((int)Round(LigneS1)), 7] = Conversions.ToString(xp);
                                    LigneS[checked((int)Round(LigneS1)), 8] = Conversions.ToString(checked(yp - TaillePonc2));
                                    LigneS[checked((int)Round(LigneS1)), 9] = Conversions.ToString(EpLiPonc);
                                }
                                graph.DrawLine(myPen, xp, yp, checked(xp - Qi), checked(yp - Tafl2));
                                graph.DrawLine(myPen, checked(xp - Qi), checked(yp - Tafl2), checked(xp + Qi), checked(yp - Tafl2));
                                graph.DrawLine(myPen, checked(xp + Qi), checked(yp - Tafl2), xp, yp);
                                yp = checked(yp - TaillePonc2);
                            }
                            // A rotation of -90 degrees turns the text's x axis to point up the
                            // screen. A positive load draws the text from minus its width to 0, so
                            // it runs down from the shaft end, away from the node. A negative load
                            // draws it from 0 upward. LigneS4 records 5 or 0 for these two cases.
                            Ldir = -90d;
                            graph.TranslateTransform(xp, yp);
                            graph.RotateTransform((float)Ldir);
                            if ((CH1[checked(j + 3)] > 0d))
                            {
                                graph.DrawString(LgCotedo, PenFont, drawBrush, (float)(0d - Strings.Len(LgCotedo) * CsizeL), 0f);
                                LigneS4 = 5;
                            }
                            else
                            {
                                graph.DrawString(LgCotedo, PenFont, drawBrush, 0f, 0f);
                                LigneS4 = 0;
                            }
                            // The rotation is undone first, then the translation, reversing the
                            // set-up order, so graph is left as it was.
                            graph.RotateTransform((float)((0d - Ldir)));
                            graph.TranslateTransform((float)(checked(0 - xp)), (float)(checked(0 - yp)));
                            if (Imprime == 1d)
                            {
                                LigneS1 += 1d;
                                LigneS[checked((int)Round(LigneS1)), 1] = Conversions.ToString(22); // texte
                                LigneS[checked((int)Round(LigneS1)), 2] = Conversions.ToString(214); // couleur blanc sur fond noir
                                LigneS[checked((int)Round(LigneS1)), 3] = Conversions.ToString(0d); // épaisseur
                                LigneS[checked((int)Round(LigneS1)), 4] = Conversions.ToString(LigneS4);
                                LigneS[checked((int)Round(LigneS1)), 5] = Conversions.ToString(xp);
                                LigneS[checked((int)Round(LigneS1)), 6] = Conversions.ToString(yp);
                                LigneS[checked((int)Round(LigneS1)), 7] = LgCotedo;
                                LigneS[checked((int)Round(LigneS1)), 8] = Conversions.ToString(0);
                                LigneS[checked((int)Round(LigneS1)), 9] = Conversions.ToString(Ldir);
                            }
                        }
                        // Type 3 is a half circle of diameter TaillePonc2, centred on the node,
                        // with an arrowhead at one end and the value above it.
                        if (CH1[checked(j + 1)] == 3)
                        {
                            // The arc's bounding box has its top-left corner half a diameter up
                            // and left of the node, which centres the circle on the node.
                            xp = checked((int)Round(x1p - TaillePonc2 / 2d));
                            yp = checked((int)Round(y1p - TaillePonc2 / 2d));
                            // GDI+ arc angles run clockwise from the positive x axis. A start of
                            // 180 with a sweep of 180 traces the upper half, from the left point
                            // over the top to the right point.
                            graph.DrawArc(myPen, xp, yp, TaillePonc2, TaillePonc2, 180, 180);
                            if (Imprime == 1d)
                            {
                                LigneS1 += 1d;
                                LigneS[checked((int)Round(LigneS1)), 1] = Conversions.ToString(23); // dessin un arc
                                LigneS[checked((int)Round(LigneS1)), 2] = Conversions.ToString(76);
                                LigneS[checked((int)Round(LigneS1)), 3] = Conversions.ToString(0d); // epaisseur
                                LigneS[checked((int)Round(LigneS1)), 4] = Conversions.ToString(TaillePonc2);
                                LigneS[checked((int)Round(LigneS1)), 5] = Conversions.ToString(xp);
                                LigneS[checked((int)Round(LigneS1)), 6] = Conversions.ToString(yp);
                                LigneS[checked((int)Round(LigneS1)), 7] = Conversions.ToString(0);
                                LigneS[checked((int)Round(LigneS1)), 8] = Conversions.ToString(0);
                                LigneS[checked((int)Round(LigneS1)), 9] = Conversions.ToString(EpLiPonc);
                            }
                            // The head goes on the arc's left end for a positive value and on its
                            // right end for a negative one. Both ends lie level with the node.
                            if ((CH1[checked(j + 3)] > 0d))
                            {
                                xp = checked((int)Round(x1p - TaillePonc2 / 2d));
                                yp = y1p;
                            }
                            else
                            {
                                xp = checked((int)Round(x1p + TaillePonc2 / 2d));
                                yp = y1p;
                            }
                            // The head's tip is at (xp, yp) with its base Tafl2 above, so the head
                            // points down onto the arc end on either side.
                            graph.DrawLine(myPen, xp, yp, checked(xp - Qi), checked(yp - Tafl2));
                            graph.DrawLine(myPen, checked(xp - Qi), checked(yp - Tafl2), checked(xp + Qi), checked(yp - Tafl2));
                            graph.DrawLine(myPen, checked(xp + Qi), checked(yp - Tafl2), xp, yp);
                            // The label x starts at the node centre, and its y is half the
                            // diameter plus 8 pixels above the node, clear of the top of the arc.
                            // yp equals y1p in both branches, so the print record below, built
                            // from y1p, holds the same position.
                            graph.DrawString(LgCotedo, PenFont, drawBrush, (float)x1p, (float)(checked(double.Parse(yp.ToString()) - TaillePonc2 / 2d - 8d)));
                            if (Imprime == 1d)
                            {
                                LigneS1 += 1d;
                                LigneS[checked((int)Round(LigneS1)), 1] = Conversions.ToString(22); // texte
                                LigneS[checked((int)Round(LigneS1)), 2] = Conversions.ToString(214); // couleur blanche
                                LigneS[checked((int)Round(LigneS1)), 3] = Conversions.ToString(0d); // épaisseur
                                LigneS[checked((int)Round(LigneS1)), 4] = Conversions.ToString(0d);
                                LigneS[checked((int)Round(LigneS1)), 5] = Conversions.ToString(x1p);
                                LigneS[checked((int)Round(LigneS1)), 6] = Conversions.ToString(checked(double.Parse(y1p.ToString()) - TaillePonc2 / 2d - 8d));
                                LigneS[checked((int)Round(LigneS1)), 7] = LgCotedo;
                                LigneS[checked((int)Round(LigneS1)), 8] = Conversions.ToString(0);
                                LigneS[checked((int)Round(LigneS1)), 9] = Conversions.ToString(0);
                            }

                        }
                    }


                    // Types 4 to 7 act at a point on a bar. Slot j+2 is the bar, and slot j+4 is
                    // the point's distance from the bar's first node, multiplied by 1000 to match
                    // the coordinate units.
                    if (CH1[checked(j + 1)] == 4 | CH1[checked(j + 1)] == 5 | CH1[checked(j + 1)] == 6 | CH1[checked(j + 1)] == 7)
                    {
                        myPen = new Pen(Color.Yellow, 1f);
                        drawBrush = new SolidBrush(Color.Yellow);
                        xb = CH1[checked((int)(j + 2))];
                        // In table mode the bar ends are scaled by Rappcc, the point is
                        // interpolated along the bar, and the result is converted with xpccp and
                        // ypccp, as for bands.
                        if (Depuistab == 1)
                        {
                            Rx1 = NN2d[checked((int)Round(BB1[(int)Round(xb), 1])), 1] * Rappcc;
                            Ry1 = NN2d[checked((int)Round(BB1[(int)Round(xb), 1])), 2] * Rappcc;
                            Rx2 = NN2d[checked((int)Round(BB1[(int)Round(xb), 2])), 1] * Rappcc;
                            Ry2 = NN2d[checked((int)Round(BB1[(int)Round(xb), 2])), 2] * Rappcc;

                            // L is the bar length in coordinate units, here already multiplied by
                            // Rappcc.
                            L = Sqrt(Pow(Rx2 - Rx1, 2d) + Pow(Ry2 - Ry1, 2d));
                            // Rapp is the fraction of the bar at which the load sits. A
                            // zero-length bar makes it infinite or NaN, and the checked int casts
                            // below then throw OverflowException.
                            Rapp = CH1[checked(j + 4)] * 1000d / L; // 1000 pour les mm
                            // on applique le coef de multiplication
                            Rx3 = Rx1 + (Rx2 - Rx1) * Rapp * Rappcc;
                            Ry3 = Ry1 + (Ry2 - Ry1) * Rapp * Rappcc;
                            // pixels gauche X1p et haut Y1p du rectangle
                            x1p = checked((int)Round(xpccp + Rx3 * rapixP));
                            y1p = checked((int)Round(ypccp - Ry3 * rapixP));
                        }
                        else
                        {

                            // This is the unscaled variant. Example: a bar from (0,0) to (4000,0)
                            // with a distance of 1 gives Rapp = 0.25 and the point (1000,0).
                            Rx1 = NN2d[checked((int)Round(BB1[(int)Round(xb), 1])), 1];
                            Ry1 = NN2d[checked((int)Round(BB1[(int)Round(xb), 1])), 2];
                            Rx2 = NN2d[checked((int)Round(BB1[(int)Round(xb), 2])), 1];
                            Ry2 = NN2d[checked((int)Round(BB1[(int)Round(xb), 2])), 2];
                            L = Sqrt(Pow(Rx2 - Rx1, 2d) + Pow(Ry2 - Ry1, 2d));
                            Rapp = CH1[checked(j + 4)] * 1000d / L; // 1000 pour les mm
                            // on applique le coef de multiplication
                            Rx3 = Rx1 + (Rx2 - Rx1) * Rapp;
                            Ry3 = Ry1 + (Ry2 - Ry1) * Rapp;


                            // Same pixel origin as node loads drawn outside table mode.
                            Xgpix = -(XgmmP * rapixP);     // position centrale sur l'écran en px
                            Yhpix = YhmmP * rapixP;        // position centrale sur l'écran en px
                            x1p = checked((int)Round(Xgpix + Rx3 * rapixP));
                            y1p = checked((int)Round(Yhpix - Ry3 * rapixP));

                        }
                        // The raw value is the label, as for node loads.
                        LgCotedo = Conversions.ToString(CH1[checked(j + 3)]);
                        Qi = checked((int)Round(Tafl2 / 2d));
                        // le deuxième point de départ ne nous interresse pas pour une charge concentrée
                        if (CH1[checked(j + 1)] == 4)
                        {
                            // Type 4 is drawn like type 1, shaft, head and label, but at the
                            // interpolated point instead of a node.
                            if ((CH1[checked(j + 3)] > 0d))
                            {
                                xp = checked((int)Round(x1p - TailleNoeud / 2d));
                                yp = y1p;
                                graph.DrawLine(myPen, xp, yp, checked(xp - TaillePonc2), yp);
                                if (Imprime == 1d)
                                {
                                    LigneS1 += 1d;
                                    LigneS[checked((int)Round(LigneS1)), 1] = Conversions.ToString(21); // dessin une ligne
                                    LigneS[checked((int)Round(LigneS1)), 2] = Conversions.ToString(76);
                                    LigneS[checked((int)Round(LigneS1)), 3] = Conversions.ToString(0d); // epaisseur
                                    LigneS[checked((int)Round(LigneS1)), 4] = Conversions.ToString(0d);
                                    LigneS[checked((int)Round(LigneS1)), 5] = Conversions.ToString(xp);
                                    LigneS[checked((int)Round(LigneS1)), 6] = Conversions.ToString(yp);
                                    LigneS[checked((int)Round(LigneS1)), 7] = Conversions.ToString(checked(xp - TaillePonc2));
                                    LigneS[checked((int)Round(LigneS1)), 8] = Conversions.ToString(yp);
                                    LigneS[checked((int)Round(LigneS1)), 9] = Conversions.ToString(EpLiPonc);
                                }
                                graph.DrawLine(myPen, xp, yp, checked(xp - Tafl2), checked(yp + Qi));
                                graph.DrawLine(myPen, checked(xp - Tafl2), checked(yp + Qi), checked(xp - Tafl2), checked(yp - Qi));
                                graph.DrawLine(myPen, checked(xp - Tafl2), checked(yp - Qi), xp, yp);
                                graph.DrawString(LgCotedo, PenFont, drawBrush, (float)(checked(xp - TaillePonc2 - Strings.Len(LgCotedo) * CsizeL - 5)), (float)yp);
                                if (Imprime == 1d)
                                {
                                    LigneS1 += 1d;
                                    LigneS[checked((int)Round(LigneS1)), 1] = Conversions.ToString(22); // texte
                                    LigneS[checked((int)Round(LigneS1)), 2] = Conversions.ToString(214); // couleur blanche
                                    LigneS[checked((int)Round(LigneS1)), 3] = Conversions.ToString(0d); // épaisseur
                                    LigneS[checked((int)Round(LigneS1)), 4] = Conversions.ToString(0d);
                                    LigneS[checked((int)Round(LigneS1)), 5] = Conversions.ToString(checked(xp - TaillePonc2 - Strings.Len(LgCotedo) * CsizeL - 5));
                                    LigneS[checked((int)Round(LigneS1)), 6] = Conversions.ToString(yp);
                                    LigneS[checked((int)Round(LigneS1)), 7] = LgCotedo; // en kN/ml
                                    LigneS[checked((int)Round(LigneS1)), 8] = Conversions.ToString(0.0);
                                    LigneS[checked((int)Round(LigneS1)), 9] = Conversions.ToString(0.0);
                                }
                            }
                            else
                            {
                                // For a negative value the drawing is mirrored, as in type 1:
                                // shaft and label to the right, head pointing left.
                                xp = checked((int)Round(x1p + TailleNoeud / 2d));
                                yp = y1p;
                                graph.DrawLine(myPen, xp, yp, checked(xp + TaillePonc2), yp);
                                if (Imprime == 1d)
                                {
                                    LigneS1 += 1d;
                                    LigneS[checked((int)Round(LigneS1)), 1] = Conversions.ToString(21); // dessin une ligne
                                    LigneS[checked((int)Round(LigneS1)), 2] = Conversions.ToString(76);
                                    LigneS[checked((int)Round(LigneS1)), 3] = Conversions.ToString(0d); // epaisseur
                                    LigneS[checked((int)Round(LigneS1)), 4] = Conversions.ToString(0d);
                                    LigneS[checked((int)Round(LigneS1)), 5] = Conversions.ToString(xp);
                                    LigneS[checked((int)Round(LigneS1)), 6] = Conversions.ToString(yp);
                                    LigneS[checked((int)Round(LigneS1)), 7] = Conversions.ToString(checked(xp + TaillePonc2));
                                    LigneS[checked((int)Round(LigneS1)), 8] = Conversions.ToString(yp);
                                    LigneS[checked((int)Round(LigneS1)), 9] = Conversions.ToString(EpLiPonc);
                                }
                                graph.DrawLine(myPen, xp, yp, checked(xp + Tafl2), checked(yp + Qi));
                                graph.DrawLine(myPen, checked(xp + Tafl2), checked(yp + Qi), checked(xp + Tafl2), checked(yp - Qi));
                                graph.DrawLine(myPen, checked(xp + Tafl2), checked(yp - Qi), xp, yp);
                                graph.DrawString(LgCotedo, PenFont, drawBrush, (float)(checked(xp + TaillePonc2)), (float)yp);
                                if (Imprime == 1d)
                                {
                                    LigneS1 += 1d;
                                    LigneS[checked((int)Round(LigneS1)), 1] = Conversions.ToString(22); // texte
                                    LigneS[checked((int)Round(LigneS1)), 2] = Conversions.ToString(214); // couleur blanche
                                    LigneS[checked((int)Round(LigneS1)), 3] = Conversions.ToString(0d); // épaisseur
                                    LigneS[checked((int)Round(LigneS1)), 4] = Conversions.ToString(0d);
                                    LigneS[checked((int)Round(LigneS1)), 5] = Conversions.ToString(checked(xp + TaillePonc2));
                                    LigneS[checked((int)Round(LigneS1)), 6] = Conversions.ToString(yp);
                                    LigneS[checked((int)Round(LigneS1)), 7] = LgCotedo; // en kN/ml
                                    LigneS[checked((int)Round(LigneS1)), 8] = Conversions.ToString(0.0);
                                    LigneS[checked((int)Round(LigneS1)), 9] = Conversions.ToString(0.0);
                                }
                            }
                        }
                        // Type 5 matches type 2, rotated label included, at the interpolated
                        // point.
                        if (CH1[checked(j + 1)] == 5)
                        {
                            if ((CH1[checked(j + 3)] > 0d))
                            {
                                xp = x1p;
                                yp = checked((int)Round(y1p + TailleNoeud / 2d));
                                graph.DrawLine(myPen, xp, yp, xp, checked(yp + TaillePonc2));
                                if (Imprime == 1d)
                                {
                                    LigneS1 += 1d;
                                    LigneS[checked((int)Round(LigneS1)), 1] = Conversions.ToString(21); // dessin une ligne
                                    LigneS[checked((int)Round(LigneS1)), 2] = Conversions.ToString(76);
                                    LigneS[checked((int)Round(LigneS1)), 3] = Conversions.ToString(0d); // epaisseur
                                    LigneS[checked((int)Round(LigneS1)), 4] = Conversions.ToString(0d);
                                    LigneS[checked((int)Round(LigneS1)), 5] = Conversions.ToString(xp);
                                    LigneS[checked((int)Round(LigneS1)), 6] = Conversions.ToString(yp);
                                    LigneS[checked((int)Round(LigneS1)), 7] = Conversions.ToString(xp);
                                    LigneS[checked((int)Round(LigneS1)), 8] = Conversions.ToString(checked(yp + TaillePonc2));
                                    LigneS[checked((int)Round(LigneS1)), 9] = Conversions.ToString(EpLiPonc);
                                }
                                graph.DrawLine(myPen, xp, yp, checked(xp - Qi), checked(yp + Tafl2));
                                graph.DrawLine(myPen, checked(xp - Qi), checked(yp + Tafl2), checked(xp + Qi), checked(yp + Tafl2));
                                graph.DrawLine(myPen, checked(xp + Qi), checked(yp + Tafl2), xp, yp);
                                yp = checked(yp + TaillePonc2);
                            }
                            else
                            {
                                xp = x1p;
                                yp = checked((int)Round(y1p - TailleNoeud / 2d));
                                graph.DrawLine(myPen, xp, yp, xp, checked(yp - TaillePonc2));
                                if (Imprime == 1d)
                                {
                                    LigneS1 += 1d;
                                    LigneS[checked((int)Round(LigneS1)), 1] = Conversions.ToString(21); // dessin une ligne
                                    LigneS[checked((int)Round(LigneS1)), 2] = Conversions.ToString(76);
                                    LigneS[checked((int)Round(LigneS1)), 3] = Conversions.ToString(0d); // epaisseur
                                    LigneS[checked((int)Round(LigneS1)), 4] = Conversions.ToString(0d);
                                    LigneS[checked((int)Round(LigneS1)), 5] = Conversions.ToString(xp);
                                    LigneS[checked((int)Round(LigneS1)), 6] = Conversions.ToString(yp);
                                    LigneS[checked((int)Round(LigneS1)), 7] = Conversions.ToString(xp);
                                    LigneS[checked((int)Round(LigneS1)), 8] = Conversions.ToString(checked(yp - TaillePonc2));
                                    LigneS[checked((int)Round(LigneS1)), 9] = Conversions.ToString(EpLiPonc);
                                }
                                graph.DrawLine(myPen, xp, yp, checked(xp - Qi), checked(yp - Tafl2));
                                graph.DrawLine(myPen, checked(xp - Qi), checked(yp - Tafl2), checked(xp + Qi), checked(yp - Tafl2));
                                graph.DrawLine(myPen, checked(xp + Qi), checked(yp - Tafl2), xp, yp);
                                yp = checked(yp - TaillePonc2);
                            }
                            // Same -90 degree label placement as type 2, with LigneS4 set to 5 or
                            // 0.
                            Ldir = -90d;
                            graph.TranslateTransform(xp, yp);
                            graph.RotateTransform((float)Ldir);
                            if ((CH1[checked(j + 3)] > 0d))
                            {
                                graph.DrawString(LgCotedo, PenFont, drawBrush, (float)(0d - Strings.Len(LgCotedo) * CsizeL), 0f);
                                LigneS4 = 5;
                            }
                            else
                            {
                                graph.DrawString(LgCotedo, PenFont, drawBrush, 0f, 0f);
                                LigneS4 = 0;
                            }
                            graph.RotateTransform((float)((0d - Ldir)));
                            graph.TranslateTransform((float)(checked(0 - xp)), (float)(checked(0 - yp)));
                            if (Imprime == 1d)
                            {
                                LigneS1 += 1d;
                                LigneS[checked((int)Round(LigneS1)), 1] = Conversions.ToString(22); // texte
                                LigneS[checked((int)Round(LigneS1)), 2] = Conversions.ToString(214); // couleur blanc sur fond noir
                                LigneS[checked((int)Round(LigneS1)), 3] = Conversions.ToString(0d); // épaisseur
                                LigneS[checked((int)Round(LigneS1)), 4] = Conversions.ToString(LigneS4);
                                LigneS[checked((int)Round(LigneS1)), 5] = Conversions.ToString(xp);
                                LigneS[checked((int)Round(LigneS1)), 6] = Conversions.ToString(yp);
                                LigneS[checked((int)Round(LigneS1)), 7] = LgCotedo;
                                LigneS[checked((int)Round(LigneS1)), 8] = Conversions.ToString(0);
                                LigneS[checked((int)Round(LigneS1)), 9] = Conversions.ToString(Ldir);
                            }
                        }
                        // Type 6 is an arrow perpendicular to the bar. Its angle comes from the
                        // bar end coordinates Rx1 through Ry2 found above, with y negated as on screen.
                        if (CH1[checked(j + 1)] == 6)
                        {
                            // This tests for a vertical bar on the model x coordinates rounded to
                            // 6 places; -1.57 rad is then used as the angle.
                            if (Round(Convert.ToDouble(Rx2), 6) == Round(Convert.ToDouble(Rx1), 6))
                                Ag = -1.57d;
                            else
                            {
                                Ag = Atan(Convert.ToDouble(Ry1 - Ry2) / Convert.ToDouble(Rx2 - Rx1));
                            }
                            Ldir = Ag * 180d / 3.141592653589793d;
                            // PoncH and PoncV are the horizontal and vertical parts of a shaft
                            // TaillePonc2 long, perpendicular to the bar. Example: on a horizontal
                            // bar, Ag = 0 gives PoncH = 0 and PoncV = TaillePonc2, a vertical
                            // shaft. On a 45-degree bar, each part is about 0.71 of the length.
                            PoncH = checked((int)Round(TaillePonc2 * Sin(Ag)));
                            PoncV = checked((int)Round(TaillePonc2 * Cos(Ag)));
                            // A positive value starts TailleNoeud/2 below the point and runs along
                            // (-PoncH, +PoncV). A negative one starts above the point and runs the
                            // opposite way. Type 6 draws the shaft only, with no arrowhead.
                            if ((CH1[checked(j + 3)] > 0d))
                            {
                                xp = x1p;
                                yp = checked((int)Round(y1p + TailleNoeud / 2d));
                                graph.DrawLine(myPen, xp, yp, checked(xp - PoncH), checked(yp + PoncV));
                                if (Imprime == 1d)
                                {
                                    LigneS1 += 1d;
                                    LigneS[checked((int)Round(LigneS1)), 1] = Conversions.ToString(21); // dessin une ligne
                                    LigneS[checked((int)Round(LigneS1)), 2] = Conversions.ToString(76);
                                    LigneS[checked((int)Round(LigneS1)), 3] = Conversions.ToString(0d); // epaisseur
                                    LigneS[checked((int)Round(LigneS1)), 4] = Conversions.ToString(0d);
                                    LigneS[checked((int)Round(LigneS1)), 5] = Conversions.ToString(xp);
                                    LigneS[checked((int)Round(LigneS1)), 6] = Conversions.ToString(yp);
                                    LigneS[checked((int)Round(LigneS1)), 7] = Conversions.ToString(checked(xp - PoncH));
                                    LigneS[checked((int)Round(LigneS1)), 8] = Conversions.ToString(checked(yp + PoncV));
                                    LigneS[checked((int)Round(LigneS1)), 9] = Conversions.ToString(EpLiPonc);
                                }
                                // xp and yp move to the far end of the shaft to anchor the label.
                                xp = checked(xp - PoncH);
                                yp = checked(yp + PoncV);
                            }
                            else
                            {
                                xp = x1p;
                                yp = checked((int)Round(y1p - TailleNoeud / 2d));
                                graph.DrawLine(myPen, xp, yp, checked(xp + PoncH), checked(yp - PoncV));
                                if (Imprime == 1d)
                                {
                                    LigneS1 += 1d;
                                    LigneS[checked((int)Round(LigneS1)), 1] = Conversions.ToString(21); // dessin une ligne
                                    LigneS[checked((int)Round(LigneS1)), 2] = Conversions.ToString(76);
                                    LigneS[checked((int)Round(LigneS1)), 3] = Conversions.ToString(0d); // epaisseur
                                    LigneS[checked((int)Round(LigneS1)), 4] = Conversions.ToString(0d);
                                    LigneS[checked((int)Round(LigneS1)), 5] = Conversions.ToString(xp);
                                    LigneS[checked((int)Round(LigneS1)), 6] = Conversions.ToString(yp);
                                    LigneS[checked((int)Round(LigneS1)), 7] = Conversions.ToString(checked(xp + PoncH));
                                    LigneS[checked((int)Round(LigneS1)), 8] = Conversions.ToString(checked(yp - PoncV));
                                    LigneS[checked((int)Round(LigneS1)), 9] = Conversions.ToString(EpLiPonc);
                                }
                                xp = checked(xp + PoncH);
                                yp = checked(yp - PoncV);
                            }
                            // The label rotation is the bar angle minus 90 degrees, so the text
                            // runs along the shaft, across the bar. Its positive and negative x
                            // offsets follow the same rule as types 2 and 5.
                            Ldir = Ldir - 90d;
                            graph.TranslateTransform(xp, yp);
                            graph.RotateTransform((float)Ldir);
                            if ((CH1[checked(j + 3)] > 0d))
                            {
                                graph.DrawString(LgCotedo, PenFont, drawBrush, (float)(0d - Strings.Len(LgCotedo) * CsizeL), 0f);
                                if (Imprime == 1d)
                                {
                                    LigneS1 += 1d;
                                    LigneS[checked((int)Round(LigneS1)), 1] = Conversions.ToString(22); // texte
                                    LigneS[checked((int)Round(LigneS1)), 2] = Conversions.ToString(214); // couleur blanche
                                    LigneS[checked((int)Round(LigneS1)), 3] = Conversions.ToString(0d); // épaisseur
                                    LigneS[checked((int)Round(LigneS1)), 4] = Conversions.ToString(0d);
                                    // Unlike types 2 and 5, the type 6 print record stores the
                                    // start x already shifted by the text width, with 0 in column
                                    // 4 instead of an offset code.
                                    LigneS[checked((int)Round(LigneS1)), 5] = Conversions.ToString(checked(xp - Strings.Len(LgCotedo) * CsizeL));
                                    LigneS[checked((int)Round(LigneS1)), 6] = Conversions.ToString(yp);
                                    LigneS[checked((int)Round(LigneS1)), 7] = LgCotedo; // en kN/ml
                                    LigneS[checked((int)Round(LigneS1)), 8] = Conversions.ToString(0);
                                    LigneS[checked((int)Round(LigneS1)), 9] = Conversions.ToString(Ldir);
                                }

                            }
                            else
                            {
                                graph.DrawString(LgCotedo, PenFont, drawBrush, 0f, 0f);
                                if (Imprime == 1d)
                                {
                                    LigneS1 += 1d;
                                    LigneS[checked((int)Round(LigneS1)), 1] = Conversions.ToString(22); // texte
                                    LigneS[checked((int)Round(LigneS1)), 2] = Conversions.ToString(214); // couleur blanche
                                    LigneS[checked((int)Round(LigneS1)), 3] = Conversions.ToString(0d); // épaisseur
                                    LigneS[checked((int)Round(LigneS1)), 4] = Conversions.ToString(0d);
                                    // For a negative value the text starts at the anchor, so the
                                    // unshifted xp is stored.
                                    LigneS[checked((int)Round(LigneS1)), 5] = Conversions.ToString(xp);
                                    LigneS[checked((int)Round(LigneS1)), 6] = Conversions.ToString(yp);
                                    LigneS[checked((int)Round(LigneS1)), 7] = LgCotedo; // en kN/ml
                                    LigneS[checked((int)Round(LigneS1)), 8] = Conversions.ToString(0);
                                    LigneS[checked((int)Round(LigneS1)), 9] = Conversions.ToString(Ldir);
                                }
                            }
                            // The transform is restored in reverse order of set-up, as for the
                            // other rotated labels.
                            graph.RotateTransform((float)((0d - Ldir)));
                            graph.TranslateTransform((float)(checked(0 - xp)), (float)(checked(0 - yp)));
                        }
                        // Type 7 matches type 3 (half circle, head and label above), centred on
                        // the interpolated point.
                        if (CH1[checked(j + 1)] == 7)
                        {
                            // The top-left corner of the bounding box is half a diameter up and
                            // left of the point, which centres the arc on it.
                            xp = checked((int)Round(x1p - TaillePonc2 / 2d));
                            yp = checked((int)Round(y1p - TaillePonc2 / 2d));
                            graph.DrawArc(myPen, xp, yp, TaillePonc2, TaillePonc2, 180, 180);
                            if (Imprime == 1d)
                            {
                                LigneS1 += 1d;
                                LigneS[checked((int)Round(LigneS1)), 1] = Conversions.ToString(23); // dessin un arc
                                LigneS[checked((int)Round(LigneS1)), 2] = Conversions.ToString(76);
                                LigneS[checked((int)Round(LigneS1)), 3] = Conversions.ToString(0d); // epaisseur
                                LigneS[checked((int)Round(LigneS1)), 4] = Conversions.ToString(TaillePonc2);
                                LigneS[checked((int)Round(LigneS1)), 5] = Conversions.ToString(xp);
                                LigneS[checked((int)Round(LigneS1)), 6] = Conversions.ToString(yp);
                                LigneS[checked((int)Round(LigneS1)), 7] = Conversions.ToString(0);
                                LigneS[checked((int)Round(LigneS1)), 8] = Conversions.ToString(0);
                                LigneS[checked((int)Round(LigneS1)), 9] = Conversions.ToString(EpLiPonc);
                            }
                            if ((CH1[checked(j + 3)] > 0d))
                            {
                                xp = checked((int)Round(x1p - TaillePonc2 / 2d));
                                yp = y1p;
                            }
                            else
                            {
                                xp = checked((int)Round(x1p + TaillePonc2 / 2d));
                                yp = y1p;
                            }
                            graph.DrawLine(myPen, xp, yp, checked(xp - Qi), checked(yp - Tafl2));
                            graph.DrawLine(myPen, checked(xp - Qi), checked(yp - Tafl2), checked(xp + Qi), checked(yp - Tafl2));
                            graph.DrawLine(myPen, checked(xp + Qi), checked(yp - Tafl2), xp, yp);
                            // The label starts at the point's x, half a diameter plus 8 pixels
                            // above it.
                            graph.DrawString(LgCotedo, PenFont, drawBrush, (float)x1p, (float)(checked(double.Parse(yp.ToString()) - TaillePonc2 / 2d - 8d)));
                            if (Imprime == 1d)
                            {
                                LigneS1 += 1d;
                                LigneS[checked((int)Round(LigneS1)), 1] = Conversions.ToString(22); // texte
                                LigneS[checked((int)Round(LigneS1)), 2] = Conversions.ToString(214); // couleur blanche
                                LigneS[checked((int)Round(LigneS1)), 3] = Conversions.ToString(0d); // épaisseur
                                LigneS[checked((int)Round(LigneS1)), 4] = Conversions.ToString(0d);
                                LigneS[checked((int)Round(LigneS1)), 5] = Conversions.ToString(x1p);
                                LigneS[checked((int)Round(LigneS1)), 6] = Conversions.ToString(checked(double.Parse(yp.ToString()) - TaillePonc2 / 2d - 8d));
                                LigneS[checked((int)Round(LigneS1)), 7] = LgCotedo; // en kN/ml
                                LigneS[checked((int)Round(LigneS1)), 8] = Conversions.ToString(0);
                                LigneS[checked((int)Round(LigneS1)), 9] = Conversions.ToString(0);
                            }

                        }
                    }
                }
            }
        }
    }
}
