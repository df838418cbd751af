/*
 * Projects one polygon, held as 3D vertices in Pg3d[1..Pg3d1], into the current view named by
 * typdess, and sends it to exactly one output. The target is chosen in priority order: the Cob3D
 * object list, the DXF buffers, the IPolyg print buffer, the poutxt text stream, or on-screen
 * drawing into graph. Before projecting, the optional slice filters can drop the polygon by
 * returning early; for a bar (Itisbarre 1) a drop also clears Pex1ListVu. The pixel coordinates
 * land in py, and the screen path reuses them for outlines, fills, the axy/axym hit lists and the
 * Pointi segment log. All inputs and results are form fields shared with the rest of the class, so
 * the caller must set them beforehand.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
    public partial class Form1 : Form
    {

        /// <summary>
        /// Expects Pg3d1 to be between 3 and 20, Pg3d rows 1..Pg3d1 filled with x, y, z, and coul
        /// to be a valid row of rgbstand. If typdess matches none of the five view names, py keeps
        /// its previous contents.
        /// </summary>
        private void polygone()
        {
            // Reads columns 1..3 of the rgbstand row for coul as red, green and blue.
            // Color.FromArgb throws if any rounded value falls outside 0..255; the same brush and
            // pen colour serve the fill and the edge.
            rb1 = (int)Math.Round(rgbstand[coul, 1]);
            rb2 = (int)Math.Round(rgbstand[coul, 2]);
            rb3 = (int)Math.Round(rgbstand[coul, 3]);
            PlumeFill = new System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(rb1, rb2, rb3));
            PlumeEdge = new System.Drawing.Pen(System.Drawing.Color.FromArgb(rb1, rb2, rb3), 1);

            // Plan view drops the z coordinate: x maps to pixel x and y to pixel y.
            if (Operators.CompareString(typdess, "PLAN", false) == 0)
            {
                // Slicing applies only when DesacTranche is 0 and the vertical slice flag is on.
                if (DesacTranche == 0 & TrancheV == 1)
                {
                    // A bar of Pex type 1 is tested by its own range: it is dropped only when
                    // column 20 is under Niveaub or column 17 is over Niveauh. A bar that merely
                    // crosses a bound is kept.
                    if (Itisbarre == 1 & Pex[Npex, 1] == 1)
                    {
                        // Example: with Niveaub 2 and Niveauh 5, a bar whose column 20 is 1 and
                        // column 17 is 3 passes both tests and is drawn.
                        if (Pex[Npex, 20] < Niveaub | Pex[Npex, 17] > Niveauh)
                        {
                            Pex1ListVu = 0;
                            return;
                        }
                    }
                    else if (Pg3d[1, 3] < Niveauh & Pg3d[1, 3] > Niveaub & (Pg3d[2, 3] < Niveauh & Pg3d[2, 3] > Niveaub))
                    {
                    }
                    else
                    {
                        if (Itisbarre == 1)
                            Pex1ListVu = 0;
                        return;
                    }
                }

                // The pixel origin is the view offset in model units times the scale.
                Xgpix = -XgmmP * rapixP;
                Yhpix = +YhmmP * rapixP;

                // Y is subtracted because screen y grows downward. Example: XgmmP 100, YhmmP 50,
                // rapixP 2 give Xgpix -200 and Yhpix 100, so vertex (150, 20) becomes pixel (100,
                // 60).
                for (i = 1 ; i <= Pg3d1 ; i++)
                {
                    py[i, 1] = Xgpix + Pg3d[i, 1] * rapixP;
                    py[i, 2] = Yhpix - Pg3d[i, 2] * rapixP;
                }
            }

            // The longitudinal view uses x for pixel x and z for pixel y, and slices on y between
            // Longbas and Longhaut.
            if (Operators.CompareString(typdess, "LONG", false) == 0)
            {
                if (DesacTranche == 0 & TrancheH == 1)
                {
                    // The bar test applies only to Pex type 2 bars whose columns 15/18 and 17/20
                    // agree to one decimal, so the bar varies only in columns 16 and 19.
                    if (Itisbarre == 1 & Pex[Npex, 1] == 2 & Math.Round(Pex[Npex, 15], 1) == Math.Round(Pex[Npex, 18], 1) & Math.Round(Pex[Npex, 17], 1) == Math.Round(Pex[Npex, 20], 1))
                    {
                        // The larger of columns 16 and 19 is treated as the top end. Example: 16 =
                        // 2, 19 = 5, Longbas 3, Longhaut 4 gives neither 2 > 4 nor 5 < 3, so the
                        // bar is kept.
                        if (Pex[Npex, 19] > Pex[Npex, 16])
                        {
                            if (Pex[Npex, 16] > Longhaut | Pex[Npex, 19] < Longbas)
                            {
                                Pex1ListVu = 0;
                                return;
                            }
                        }
                        else if (Pex[Npex, 19] > Longhaut | Pex[Npex, 16] < Longbas)
                        {
                            Pex1ListVu = 0;
                            return;
                        }
                    }
                    else if (Pg3d[1, 2] < Longhaut & Pg3d[1, 2] > Longbas & (Pg3d[2, 2] < Longhaut & Pg3d[2, 2] > Longbas))
                    {
                    }
                    else
                    {
                        if (Itisbarre == 1)
                            Pex1ListVu = 0;
                        return;
                    }
                }

                Xgpix = -XgmmL * rapixL;
                Yhpix = +YhmmL * rapixL;

                for (i = 1 ; i <= Pg3d1 ; i++)
                {
                    py[i, 1] = Xgpix + Pg3d[i, 1] * rapixL;
                    py[i, 2] = Yhpix - Pg3d[i, 3] * rapixL;
                }
            }

            // The transverse view uses y for pixel x and z for pixel y, and slices on x between
            // Largau and Lardroi.
            if (Operators.CompareString(typdess, "TRANS", false) == 0)
            {
                if (DesacTranche == 0 & TrancheT == 1)
                {
                    // Mirrors the longitudinal bar test, but requires columns 16/19 and 17/20 to
                    // agree, so the bar spans columns 15 to 18.
                    if (Itisbarre == 1 & Pex[Npex, 1] == 2 & Math.Round(Pex[Npex, 16], 1) == Math.Round(Pex[Npex, 19], 1) & Math.Round(Pex[Npex, 17], 1) == Math.Round(Pex[Npex, 20], 1))
                    {
                        if (Pex[Npex, 18] > Pex[Npex, 15])
                        {
                            if (Pex[Npex, 15] > Lardroi | Pex[Npex, 18] < Largau)
                            {
                                Pex1ListVu = 0;
                                return;
                            }
                        }
                        else if (Pex[Npex, 18] > Lardroi | Pex[Npex, 15] < Largau)
                        {
                            Pex1ListVu = 0;
                            return;
                        }
                    }
                    else if (Pg3d[1, 1] < Lardroi & Pg3d[1, 1] > Largau & (Pg3d[2, 1] < Lardroi & Pg3d[2, 1] > Largau))
                    {
                    }
                    else
                    {
                        if (Itisbarre == 1)
                            Pex1ListVu = 0;
                        return;
                    }
                }

                Xgpix = -XgmmT * rapixT;
                Yhpix = +YhmmT * rapixT;

                for (i = 1 ; i <= Pg3d1 ; i++)
                {
                    py[i, 1] = Xgpix + Pg3d[i, 2] * rapixT;
                    py[i, 2] = Yhpix - Pg3d[i, 3] * rapixT;
                }
            }

            // In 3D all three slices can be active together. Each one that is on must pass on the
            // first two vertices, and there is no separate bar range test here.
            if (Operators.CompareString(typdess, "3D", false) == 0)
            {
                if (DesacTranche == 0)
                {
                    if (TrancheV3D == 1)
                    {
                        if (Pg3d[1, 3] < Niveauh3D & Pg3d[1, 3] > Niveaub3D & Pg3d[2, 3] < Niveauh3D & Pg3d[2, 3] > Niveaub3D)
                        {
                        }
                        else
                        {
                            if (Itisbarre == 1)
                                Pex1ListVu = 0;
                            return;
                        }
                    }
                    if (TrancheH3D == 1)
                    {
                        if (Pg3d[1, 2] < Longhaut3D & Pg3d[1, 2] > Longbas3D & Pg3d[2, 2] < Longhaut3D & Pg3d[2, 2] > Longbas3D)
                        {
                        }
                        else
                        {
                            if (Itisbarre == 1)
                                Pex1ListVu = 0;
                            return;
                        }
                    }
                    if (TrancheT3D == 1)
                    {
                        if (Pg3d[1, 1] < Lardroi3D & Pg3d[1, 1] > Largau3D & Pg3d[2, 1] < Lardroi3D & Pg3d[2, 1] > Largau3D)
                        {
                        }
                        else
                        {
                            if (Itisbarre == 1)
                                Pex1ListVu = 0;
                            return;
                        }
                    }
                }

                Xgpix = -XgmmS * rapixS;
                Yhpix = +YhmmS * rapixS;

                // Rx2, Ry2 and Rz2 are cleared before conversion3d2d runs. Each vertex is then
                // passed through Rx1..Rz1, and the projected result is read back from x1pp and
                // y1pp.
                Rx2 = 0;
                Ry2 = 0;
                Rz2 = 0;

                for (i = 1 ; i <= Pg3d1 ; i++)
                {
                    Rx1 = Pg3d[i, 1];
                    Ry1 = Pg3d[i, 2];
                    Rz1 = Pg3d[i, 3];
                    conversion3d2d();
                    py[i, 1] = Xgpix + x1pp * rapixS;
                    py[i, 2] = Yhpix - y1pp * rapixS;
                }
            }

            // The QQ view projects each vertex through PointSurQQ and writes QQx and QQy back into
            // Pg3d columns 1 and 2. Every later output, including DXF, print and the axy records,
            // therefore sees projected coordinates in place of the model ones.
            if (Operators.CompareString(typdess, "QQ", false) == 0)
            {
                Xgpix = -XgmmQ * rapixQ;
                Yhpix = +YhmmQ * rapixQ;
                for (i = 1 ; i <= Pg3d1 ; i++)
                {
                    QQrx0 = Pg3d[i, 1];
                    QQry0 = Pg3d[i, 2];
                    QQrz0 = Pg3d[i, 3];
                    PointSurQQ();
                    Pg3d[i, 1] = QQx;
                    Pg3d[i, 2] = QQy;

                    // A single vertex reported outside (HorsQQ 1) abandons the whole polygon
                    // midway. By then py and Pg3d are already partly overwritten.
                    if (HorsQQ == 1)
                    {
                        if (Itisbarre == 1)
                            Pex1ListVu = 0;
                        return;
                    }

                    try
                    {
                        // QQ coordinates are rounded to whole units before scaling. Example: QQx
                        // 3.6 with rapixQ 10 adds 40 pixels, not 36.
                        x1p = (int)Math.Round(QQx);
                        y1p = (int)Math.Round(QQy);
                    }
                    catch (Exception ex)
                    {
                        x1p = 0;
                        y1p = 0;
                    }

                    py[i, 1] = Xgpix + x1p * rapixQ;
                    py[i, 2] = Yhpix - y1p * rapixQ;
                }
            }

            // Building the 3D object list takes priority over all other outputs. Polygons with
            // Edge2 equal to 1 are left out of it.
            if (CreeOb3D == 1)
            {
                if (Edge2 == 1)
                {
                    return;
                }

                // Each record takes six Cob3D slots: tag, three numbers, an index and an empty
                // string. Nli3D always points at the last slot used.
                Cob3D[Nli3D + 1] = "pe";
                Cob3D[Nli3D + 2] = Conversions.ToString(0);
                Cob3D[Nli3D + 3] = Conversions.ToString(0);
                Cob3D[Nli3D + 4] = Conversions.ToString(0);
                Cob3D[Nli3D + 5] = Conversions.ToString(coul);
                Cob3D[Nli3D + 6] = "";
                Nli3D += 6;

                // Vertex records carry coordinates rounded to three decimals and the 1-based
                // vertex index.
                for (i = 1 ; i <= Pg3d1 ; i++)
                {
                    Cob3D[Nli3D + 1] = "pg";
                    Cob3D[Nli3D + 2] = Conversions.ToString(System.Math.Round(Pg3d[i, 1], 3));
                    Cob3D[Nli3D + 3] = Conversions.ToString(System.Math.Round(Pg3d[i, 2], 3));
                    Cob3D[Nli3D + 4] = Conversions.ToString(System.Math.Round(Pg3d[i, 3], 3));
                    Cob3D[Nli3D + 5] = Conversions.ToString(i);
                    Cob3D[Nli3D + 6] = "";
                    Nli3D += 6;
                }

                // Two closing "pg" records with zero coordinates end the polygon, with index 0 and
                // then -1. Example: a 4-vertex polygon adds 1 + 4 + 2 = 7 records, so Nli3D grows
                // by 42.
                Cob3D[Nli3D + 1] = "pg";
                Cob3D[Nli3D + 2] = Conversions.ToString(0);
                Cob3D[Nli3D + 3] = Conversions.ToString(0);
                Cob3D[Nli3D + 4] = Conversions.ToString(0);
                Cob3D[Nli3D + 5] = Conversions.ToString(0);
                Cob3D[Nli3D + 6] = "";
                Nli3D += 6;
                Cob3D[Nli3D + 1] = "pg";
                Cob3D[Nli3D + 2] = Conversions.ToString(0);
                Cob3D[Nli3D + 3] = Conversions.ToString(0);
                Cob3D[Nli3D + 4] = Conversions.ToString(0);
                Cob3D[Nli3D + 5] = Conversions.ToString(-1);
                Cob3D[Nli3D + 6] = "";
                Nli3D += 6;
            }

            else if (expDXF == 1)
            {
                // DXF export skips any polygon drawn with an edge flag, and also skips rapiP1edge
                // outlines.
                if (Edge1 != 0 | Edge2 != 0)
                {
                    return;
                }

                if (rapiP1edge == 1)
                {
                    return;
                }
                else if (Itisbarre == 1)
                {
                    // Bars are handed to BarreEnDXF. In a non-3D full bar it is called up to three
                    // times, each with different flags set.
                    if (Operators.CompareString(typdess, "3D", false) == 0)
                        BarreEnDXF();
                    else if (FullPex == 1)
                    {
                        // PexFilaire is saved so the two forced modes, 2 and then 1, can be undone
                        // after the calls. coul is switched to coulBarre before the second call,
                        // and that change is not undone.
                        PexFilaireSOS = PexFilaire;
                        PexFilaire = 2;
                        BarreEnDXF();
                        PexFilaire = 1;
                        coul = coulBarre;
                        BarreEnDXF();
                        if (PointiNON == 0 & PasPointi == 0)
                        {
                            // The dotted pass runs only when neither PointiNON nor PasPointi is
                            // set. PointiBarreDXF is raised for that single call only.
                            PointiBarreDXF = 1;
                            BarreEnDXF();
                            PointiBarreDXF = 0;
                        }

                        PexFilaire = PexFilaireSOS;
                    }
                    else
                    {
                        BarreEnDXF();
                    }
                }
                else
                {
                    // Each polygon takes a new Pdxf row. Column 63 holds 2, column 61 the vertex
                    // count and column 62 the colour; columns 1 onward hold x, y, z interleaved.
                    // Twenty vertices fill columns 1..60, staying below column 61.
                    Pdxf1 += 1;
                    Pdxf[Pdxf1, 63] = Conversions.ToString(2);
                    Pdxf[Pdxf1, 61] = Conversions.ToString(Pg3d1);
                    Pdxf[Pdxf1, 62] = Conversions.ToString(coul);
                    Nqq = 0;

                    for (i = 1 ; i <= Pg3d1 ; i++)
                    {
                        for (j = 1 ; j <= 3 ; j++)
                        {
                            Nqq += 1;
                            Pdxf[Pdxf1, Nqq] = Conversions.ToString(Pg3d[i, j]);
                        }
                    }
                }
            }

            else if (Imprime != 0d)
            {
                // The print buffer gives each polygon a fixed block of 50 slots. Example: the
                // third polygon (IPolyg1 2) starts at 100, stores its count at 101 and its first
                // vertex x at 111.
                Nqq = IPolyg1 * 50;
                IPolyg[Nqq + 1] = Pg3d1;
                IPolyg[Nqq + 2] = coul;

                // For 3D bars with CheckBox42 checked, a fixed list of colour indices is replaced
                // by other indices. Any index not listed, and index 9, keeps its value.
                if (Operators.CompareString(typdess, "3D", false) == 0 & Itisbarre == 1 & CheckBox42.Checked)
                {
                    if (coul == 32)
                        IPolyg[Nqq + 2] = 31;
                    if (coul == 34)
                        IPolyg[Nqq + 2] = 33;
                    if (coul == 72)
                        IPolyg[Nqq + 2] = 81;
                    if (coul == 74)
                        IPolyg[Nqq + 2] = 83;
                    if (coul == 133)
                        IPolyg[Nqq + 2] = 141;
                    if (coul == 134)
                        IPolyg[Nqq + 2] = 143;
                    if (coul == 9)
                        IPolyg[Nqq + 2] = 9;
                    if (coul == 252)
                        IPolyg[Nqq + 2] = 253;
                    if (coul == 40)
                        IPolyg[Nqq + 2] = 51;
                    if (coul == 42)
                        IPolyg[Nqq + 2] = 53;
                    if (coul == 20)
                        IPolyg[Nqq + 2] = 21;
                    if (coul == 12)
                        IPolyg[Nqq + 2] = 23;
                }

                // Slot 3 holds the edge flag: Edge2 for 3D and Edge1 otherwise. It is forced to 0
                // when ItisTOL is set, or for full bars outside 3D.
                if (Operators.CompareString(typdess, "3D", false) == 0)
                {
                    if (ItisTOL == 1)
                        IPolyg[Nqq + 3] = 0;
                    else
                    {
                        IPolyg[Nqq + 3] = Edge2;
                    }
                }
                else if (ItisTOL == 1)
                    IPolyg[Nqq + 3] = 0;
                else if (FullPex == 1 & Itisbarre == 1)
                    IPolyg[Nqq + 3] = 0;
                else
                {
                    IPolyg[Nqq + 3] = Edge1;
                }

                // Slot 4 holds the outline colour: coulBarre for bars, coulPolyg otherwise.
                if (Itisbarre == 1)
                    IPolyg[Nqq + 4] = coulBarre;
                else
                {
                    IPolyg[Nqq + 4] = coulPolyg;
                }

                IPolyg[Nqq + 5] = 0;
                IPolyg[Nqq + 6] = 0;
                IPolyg[Nqq + 7] = 0;
                IPolyg[Nqq + 8] = 0;
                IPolyg[Nqq + 9] = 0;
                IPolyg[Nqq + 10] = 0;
                Nqq += 10;

                // All 20 vertex pairs are always copied, filling slots 11..50. Pairs past Pg3d1
                // carry whatever py held before, so readers must rely on slot 1 for the count.
                for (i = 1 ; i <= 20 ; i++)
                {
                    Nqq += 1;
                    IPolyg[Nqq] = py[i, 1];
                    Nqq += 1;
                    IPolyg[Nqq] = py[i, 2];
                }

                IPolyg1 += 1;
            }

            else if (Opgl != 0)
            {
                Rx1 = Rx1 - opx;
                Ry1 = Ry1 - opy;
                Rz1 = Rz1 - opz;
                Rx2 = Rx2 - opx;
                Ry2 = Ry2 - opy;
                Rz2 = Rz2 - opz;

                // The first line written is "3" when the polygon has exactly four vertices and "4"
                // otherwise. The explicit vertex count below is written only in the "4" case.
                if (Pg3d1 != 4)
                    poutxt.WriteLine("4");
                else
                {
                    poutxt.WriteLine("3");
                }

                // Next come the Degrade value (0 when ItisTOL is set) and then the RGB values
                // computed at the start of the method.
                if (ItisTOL == 1)
                    poutxt.WriteLine(0);
                else
                {
                    poutxt.WriteLine(Degrade);
                }

                poutxt.WriteLine(rb1);
                poutxt.WriteLine(rb2);
                poutxt.WriteLine(rb3);
                if (Pg3d1 != 4)
                    poutxt.WriteLine(Pg3d1);

                // Vertices are shifted by (opx, opy, opz) and written in the order -x, z, y, which
                // swaps the y and z axes and mirrors x.
                for (i = 1 ; i <= Pg3d1 ; i++)
                {
                    Rx1 = Pg3d[i, 1] - opx;
                    Ry1 = Pg3d[i, 2] - opy;
                    Rz1 = Pg3d[i, 3] - opz;
                    poutxt.WriteLine(-Rx1);
                    poutxt.WriteLine(Rz1);
                    poutxt.WriteLine(Ry1);
                }
            }

            else
            {
                // Ordinary polygons drawn normally add one axym entry placed 6 pixels right of and
                // below their first vertex. It is tagged 999 in column 3 and Ni1 in column 6.
                if (rapiLP == 0 & Itisbarre == 0 & AffiB3d == 0 & PasSelLig == 0)
                {
                    axy1m += 1;
                    axym[axy1m, 1] = py[1, 1] + 6;
                    axym[axy1m, 2] = py[1, 2] + 6;
                    axym[axy1m, 3] = 999;
                    axym[axy1m, 4] = 0;
                    axym[axy1m, 5] = 0;
                    axym[axy1m, 6] = Ni1;
                }

                PictureBox1.Image = BMP;

                // Exactly one of three outcomes is chosen: fill, outline only, or neither. Neither
                // happens only for a full bar in mode PexFilaire 2, which skips the edge stroke
                // but still reaches the fill and the bar outline below.
                bool traceContour = false;
                bool remplir = false;

                if (rapiP1edge == 1)
                {
                    traceContour = true;
                }
                else if (Itisbarre == 1 & PexFilaire == 1)
                {
                    traceContour = true;
                }
                else if (Operators.CompareString(typdess, "3D", false) == 0)
                {
                    if (ItisTOL == 1)
                    {
                        remplir = true;
                    }
                    else if (Edge2 == 0)
                    {
                        remplir = true;
                    }
                    else
                    {
                        traceContour = true;
                    }
                }
                else if (ItisTOL == 1)
                {
                    remplir = true;
                }
                else if (Itisbarre == 1 & FullPex == 1 & PexFilaire == 2)
                {
                }
                else if (Edge1 == 0)
                {
                    remplir = true;
                }
                else
                {
                    traceContour = true;
                }

                // Polygons that are not filled record each vertex in axy: screen x and y, the
                // three Pg3d coordinates, and two zeros. Filled polygons add no axy entries.
                if (!remplir)
                {
                    if (traceContour)
                    {
                        // Draws Pg3d1 - 1 segments between consecutive vertices, then one closing
                        // segment from the last vertex back to the first.
                        for (i = 1 ; i <= Pg3d1 - 1 ; i++)
                        {
                            x1p = (int)Math.Round(py[i, 1]);
                            y1p = (int)Math.Round(py[i, 2]);
                            x2p = (int)Math.Round(py[i + 1, 1]);
                            y2p = (int)Math.Round(py[i + 1, 2]);
                            graph.DrawLine(PlumeEdge, x1p, y1p, x2p, y2p);
                        }

                        x1p = (int)Math.Round(py[Pg3d1, 1]);
                        y1p = (int)Math.Round(py[Pg3d1, 2]);
                        x2p = (int)Math.Round(py[1, 1]);
                        y2p = (int)Math.Round(py[1, 2]);
                        {
                            var withBlock = graph;
                            withBlock.DrawLine(PlumeEdge, x1p, y1p, x2p, y2p);
                        }
                    }

                    for (i = 1 ; i <= Pg3d1 ; i++)
                    {
                        axy1 += 1;
                        axy[axy1, 1] = py[i, 1];
                        axy[axy1, 2] = py[i, 2];
                        axy[axy1, 3] = Pg3d[i, 1];
                        axy[axy1, 4] = Pg3d[i, 2];
                        axy[axy1, 5] = Pg3d[i, 3];
                        axy[axy1, 6] = 0;
                        axy[axy1, 7] = 0;
                    }

                    // Only the full-bar mode-2 case falls through to the fill. Every other
                    // outline-only polygon stops here.
                    if (Itisbarre == 1 & FullPex == 1 & PexFilaire == 2)
                    {
                    }
                    else
                    {
                        return;
                    }
                }

                // All twenty points are built from py whatever the vertex count. The switch then
                // passes only the first Pg3d1 of them to FillPolygon.
                a = new PointF((float)py[1, 1], (float)py[1, 2]);
                p = new PointF((float)py[2, 1], (float)py[2, 2]);
                s = new PointF((float)py[3, 1], (float)py[3, 2]);
                t = new PointF((float)py[4, 1], (float)py[4, 2]);
                u = new PointF((float)py[5, 1], (float)py[5, 2]);
                w = new PointF((float)py[6, 1], (float)py[6, 2]);
                aa = new PointF((float)py[7, 1], (float)py[7, 2]);
                ab = new PointF((float)py[8, 1], (float)py[8, 2]);
                ac = new PointF((float)py[9, 1], (float)py[9, 2]);
                b = new PointF((float)py[10, 1], (float)py[10, 2]);
                c = new PointF((float)py[11, 1], (float)py[11, 2]);
                d = new PointF((float)py[12, 1], (float)py[12, 2]);
                e = new PointF((float)py[13, 1], (float)py[13, 2]);
                g = new PointF((float)py[14, 1], (float)py[14, 2]);
                k = new PointF((float)py[15, 1], (float)py[15, 2]);
                l = new PointF((float)py[16, 1], (float)py[16, 2]);
                m = new PointF((float)py[17, 1], (float)py[17, 2]);
                n = new PointF((float)py[18, 1], (float)py[18, 2]);
                o = new PointF((float)py[19, 1], (float)py[19, 2]);
                r = new PointF((float)py[20, 1], (float)py[20, 2]);
                // The cases cover 3 to 20 vertices. Example: Pg3d1 5 gives case 2 and fills a, p,
                // s, t, u. Any count outside 3..20 draws no fill.
                switch (Pg3d1 - 3)
                {
                    case 0: {
                        graph.FillPolygon(PlumeFill, new PointF[] { a, p, s });
                        break;
                    }

                    case 1: {
                        graph.FillPolygon(PlumeFill, new PointF[] { a, p, s, t });
                        break;
                    }

                    case 2: {
                        graph.FillPolygon(PlumeFill, new PointF[] { a, p, s, t, u });
                        break;
                    }

                    case 3: {
                        graph.FillPolygon(PlumeFill, new PointF[] { a, p, s, t, u, w });
                        break;
                    }

                    case 4: {
                        graph.FillPolygon(PlumeFill, new PointF[] { a, p, s, t, u, w, aa });
                        break;
                    }

                    case 5: {
                        graph.FillPolygon(PlumeFill, new PointF[] { a, p, s, t, u, w, aa, ab });
                        break;
                    }

                    case 6: {
                        graph.FillPolygon(PlumeFill, new PointF[] { a, p, s, t, u, w, aa, ab, ac });
                        break;
                    }

                    case 7: {
                        graph.FillPolygon(PlumeFill, new PointF[] { a, p, s, t, u, w, aa, ab, ac, b });
                        break;
                    }

                    case 8: {
                        graph.FillPolygon(PlumeFill, new PointF[] { a, p, s, t, u, w, aa, ab, ac, b, c });
                        break;
                    }

                    case 9: {
                        graph.FillPolygon(PlumeFill, new PointF[] { a, p, s, t, u, w, aa, ab, ac, b, c, d });
                        break;
                    }

                    case 10: {
                        graph.FillPolygon(PlumeFill, new PointF[] { a, p, s, t, u, w, aa, ab, ac, b, c, d, e });
                        break;
                    }

                    case 11: {
                        graph.FillPolygon(PlumeFill, new PointF[] { a, p, s, t, u, w, aa, ab, ac, b, c, d, e, g });
                        break;
                    }

                    case 12: {
                        graph.FillPolygon(PlumeFill, new PointF[] { a, p, s, t, u, w, aa, ab, ac, b, c, d, e, g, k });
                        break;
                    }

                    case 13: {
                        graph.FillPolygon(PlumeFill, new PointF[] { a, p, s, t, u, w, aa, ab, ac, b, c, d, e, g, k, l });
                        break;
                    }

                    case 14: {
                        graph.FillPolygon(PlumeFill, new PointF[] { a, p, s, t, u, w, aa, ab, ac, b, c, d, e, g, k, l, m });
                        break;
                    }

                    case 15: {
                        graph.FillPolygon(PlumeFill, new PointF[] { a, p, s, t, u, w, aa, ab, ac, b, c, d, e, g, k, l, m, n });
                        break;
                    }

                    case 16: {
                        graph.FillPolygon(PlumeFill, new PointF[] { a, p, s, t, u, w, aa, ab, ac, b, c, d, e, g, k, l, m, n, o });
                        break;
                    }

                    case 17: {
                        graph.FillPolygon(PlumeFill, new PointF[] { a, p, s, t, u, w, aa, ab, ac, b, c, d, e, g, k, l, m, n, o, r });
                        break;
                    }
                }

                // Bars in mode 2 get an outline in coulBarre over their fill. The rb values are
                // overwritten with the bar colour from here on.
                if (Itisbarre == 1 & PexFilaire == 2)
                {
                    rb1 = (int)Math.Round(rgbstand[coulBarre, 1]);
                    rb2 = (int)Math.Round(rgbstand[coulBarre, 2]);
                    rb3 = (int)Math.Round(rgbstand[coulBarre, 3]);
                    PlumeBarre = new System.Drawing.Pen(System.Drawing.Color.FromArgb(rb1, rb2, rb3), 1);

                    for (i = 1 ; i <= Pg3d1 - 1 ; i++)
                    {
                        x1p = (int)Math.Round(py[i, 1]);
                        y1p = (int)Math.Round(py[i, 2]);
                        x2p = (int)Math.Round(py[i + 1, 1]);
                        y2p = (int)Math.Round(py[i + 1, 2]);
                        graph.DrawLine(PlumeBarre, x1p, y1p, x2p, y2p);
                        // Outside 3D, full bars log each segment into Pointi as x1, y1, x2, y2 and
                        // colour, while neither PointiNON nor PasPointi is set. Logging stops once
                        // Npointi reaches 29900.
                        if (FullPex == 1 & Operators.CompareString(typdess, "3D", false) != 0 & PointiNON == 0 & PasPointi == 0 & Npointi < 29900)
                        {
                            Npointi = Npointi + 1;
                            Pointi[Npointi, 1] = x1p;
                            Pointi[Npointi, 2] = y1p;
                            Pointi[Npointi, 3] = x2p;
                            Pointi[Npointi, 4] = y2p;
                            Pointi[Npointi, 5] = coulBarre;
                        }
                    }

                    // The closing segment from the last vertex back to the first gets the same
                    // stroke and logging.
                    x1p = (int)Math.Round(py[Pg3d1, 1]);
                    y1p = (int)Math.Round(py[Pg3d1, 2]);
                    x2p = (int)Math.Round(py[1, 1]);
                    y2p = (int)Math.Round(py[1, 2]);
                    graph.DrawLine(PlumeBarre, x1p, y1p, x2p, y2p);
                    if (FullPex == 1 & Operators.CompareString(typdess, "3D", false) != 0 & PointiNON == 0 & PasPointi == 0 & Npointi < 29900)
                    {
                        Npointi = Npointi + 1;
                        Pointi[Npointi, 1] = x1p;
                        Pointi[Npointi, 2] = y1p;
                        Pointi[Npointi, 3] = x2p;
                        Pointi[Npointi, 4] = y2p;
                        Pointi[Npointi, 5] = coulBarre;
                    }
                }

                // Ordinary filled polygons with a nonzero coulPolyg get an outline in that colour,
                // drawn as a closed loop like the others.
                if (coulPolyg != 0 & Itisbarre == 0)
                {
                    rb1 = (int)Math.Round(rgbstand[coulPolyg, 1]);
                    rb2 = (int)Math.Round(rgbstand[coulPolyg, 2]);
                    rb3 = (int)Math.Round(rgbstand[coulPolyg, 3]);
                    PlumePolyg = new System.Drawing.Pen(System.Drawing.Color.FromArgb(rb1, rb2, rb3), 1);

                    for (i = 1 ; i <= Pg3d1 - 1 ; i++)
                    {
                        x1p = (int)Math.Round(py[i, 1]);
                        y1p = (int)Math.Round(py[i, 2]);
                        x2p = (int)Math.Round(py[i + 1, 1]);
                        y2p = (int)Math.Round(py[i + 1, 2]);
                        graph.DrawLine(PlumePolyg, x1p, y1p, x2p, y2p);
                    }

                    x1p = (int)Math.Round(py[Pg3d1, 1]);
                    y1p = (int)Math.Round(py[Pg3d1, 2]);
                    x2p = (int)Math.Round(py[1, 1]);
                    y2p = (int)Math.Round(py[1, 2]);
                    graph.DrawLine(PlumePolyg, x1p, y1p, x2p, y2p);
                }
            }
        }

    }

}
