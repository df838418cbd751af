/*
 * Imports DXF drawings as straight edges into the shared table epu, whose row count is epu1. Both
 * readers work through the ENTITIES section as group-code and value line pairs. They keep the
 * current colour and line style in fields, and hand each segment to ImportLigne through the shared
 * x1 to z2 fields. ImportLigne scales and filters each segment, can swap y and z, and then appends
 * the row. The polyface reader stores each mesh's vertices in E1, turns face records into edges
 * and, at each mesh end, thins that mesh's block of rows; both readers finish by sizing TextBox3
 * and two NumericUpDown controls from the largest x, then call regeneretout.
 */
using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
    public partial class Form1 : Form
    {
        /// <summary>
        /// tydxf and sensdxf are only assigned in MenuItem22_Click here, just before exportDXF14
        /// runs.
        /// </summary>
        string tydxf;
        string sensdxf;
        /// <summary>
        /// Line style written to column 7 of each edge: 2 after a linetype group naming AXE or
        /// AXES, otherwise 1; it carries over from one entity to the next until another group 6 is
        /// read.
        /// </summary>
        int LigneDXF;
        /// <summary>
        /// Colour written to column 8; each reader starts it at 3 and every group 62 overwrites it,
        /// so an entity without its own group 62 takes the colour last read, even from an earlier
        /// entity.
        /// </summary>
        int CoulDXF;
        /// <summary>
        /// Written to column 9 of each edge; both readers set it to 1 and nothing else here changes
        /// it.
        /// </summary>
        int EpDXF;
        /// <summary>
        /// Edge count of the finished mesh after duplicate removal, used to pick how many shortest
        /// edges are stripped.
        /// </summary>
        int TeklaForme;
        /// <summary>
        /// 1-based number of the vertex last read in the current mesh; reset to 0 at each mesh
        /// header, so the first vertex lands in row 1 of E1, matching the 1-based vertex indices in
        /// face records.
        /// </summary>
        int E11;
        /// <summary>
        /// Running count of meshes read, shown in the status bar.
        /// </summary>
        int Nxsteel;
        /// <summary>
        /// Values read from a face record; r1dxf, r2dxf and r3dxf serve as vertex indices into E1,
        /// and their signs choose which edges are drawn.
        /// </summary>
        int r0dxf;
        int r1dxf;
        int r2dxf;
        int r3dxf;
        int r4dxf;
        int Elidxf;
        /// <summary>
        /// Number of epu rows appended since the current mesh header; rows epu1 - epu1tekla + 1 to
        /// epu1 form the block the cleanup passes work on, and every removal lowers it together
        /// with epu1.
        /// </summary>
        int epu1tekla;
        /// <summary>
        /// Vertex table for the current mesh: row n holds x, y and z of vertex n in columns 1 to 3;
        /// vertices past its upper bound are not stored.
        /// </summary>
        double[,] E1;

        /// <summary>
        /// Reads a polyface-mesh DXF: vertices fill E1, each face record adds up to two edges
        /// through ImportLigne, and at SEQEND the mesh's block of edges is cleaned; fields are read
        /// as code and value lines in strict alternation, without checking the codes.
        /// </summary>
        void ouvrirDXF_TEKLA_3D()
        {
            // Text is decoded with Encoding.Default, the system's default code page.
            System.IO.StreamReader reader = new System.IO.StreamReader(cheminDXF, System.Text.Encoding.Default);
            Qdo = "";
            LigneDXF = 1;
            CoulDXF = 3;
            EpDXF = 1;
            Nxsteel = 0;
            // When no ENTITIES line exists, ReadLine ends with null, the main loop never runs and
            // no edges are added, but the closing steps still run.
            while (Qdo != null && Qdo != "ENTITIES")
            {
                try 
                {
                Qdo = reader.ReadLine();
                } catch (Exception ex) 
                {
                }
            }
            // Each line is tested as a group code or a marker; the value line after a code is
            // consumed inside its branch so it is never taken for a code.
            while (Qdo != null && Qdo != "EOF")
            {
                try 
                {
                Qdo = reader.ReadLine();
                } catch (Exception ex) 
                {
                }
                // A top-level group 62 sets the colour that later edges keep.
                if (Conversion.Val(Qdo) == 62D)
                    CoulDXF = (int)Math.Round(Conversion.Val(reader.ReadLine()));
                else if (Qdo == "POLYLINE")
                {
                    // Runs until SEQEND or end of file; lines that match no branch are passed over
                    // one by one.
                    bool finPolyligne = false;
                    while (!finPolyligne)
                    {
                        Q1do = reader.ReadLine();
                        if (Q1do == null)
                            break;
                        if (Conversion.Val(Q1do) == 62D)
                            CoulDXF = (int)Math.Round(Conversion.Val(reader.ReadLine()));
                        else if (Q1do == "AcDbFaceRecord")
                        {
                            // Setting E11 to 0 here means any vertex record that follows a face
                            // record would fill E1 from row 1 again.
                            E11 = 0;
                            bool autreFace = true;
                            // Each pass reads one face record blindly: eight code and value pairs
                            // (the face's own x, y and z, then five integers into r0dxf to r4dxf),
                            // followed by one more line that is discarded.
                            while (autreFace)
                            {
                                Q1do = reader.ReadLine();
                                x = Conversion.Val(reader.ReadLine());
                                Q1do = reader.ReadLine();
                                y = Conversion.Val(reader.ReadLine());
                                Q1do = reader.ReadLine();
                                z = Conversion.Val(reader.ReadLine());
                                Q1do = reader.ReadLine();
                                r0dxf = (int)Math.Round(Conversion.Val(reader.ReadLine()));
                                Q1do = reader.ReadLine();
                                r1dxf = (int)Math.Round(Conversion.Val(reader.ReadLine()));
                                Q1do = reader.ReadLine();
                                r2dxf = (int)Math.Round(Conversion.Val(reader.ReadLine()));
                                Q1do = reader.ReadLine();
                                r3dxf = (int)Math.Round(Conversion.Val(reader.ReadLine()));
                                Q1do = reader.ReadLine();
                                r4dxf = (int)Math.Round(Conversion.Val(reader.ReadLine()));
                                Q1do = reader.ReadLine();
                                // Edges are built only when r1dxf or r3dxf is non-negative and the
                                // magnitudes of r1dxf, r2dxf and r3dxf all fall within E1; the
                                // int.MinValue test in IndiceSommetValide keeps Math.Abs below
                                // from overflowing.
                                if ((r1dxf >= 0 | r3dxf >= 0) && IndiceSommetValide(r1dxf) && IndiceSommetValide(r2dxf) && IndiceSommetValide(r3dxf))
                                {
                                    // When r1dxf and r2dxf are both negative, the face adds
                                    // nothing.
                                    if (r1dxf >= 0 | r2dxf >= 0)
                                    {
                                        // A positive r1dxf gives edges r1 to r2 and r2 to r3:
                                        // indices 2, 3, 5 join vertex 2 to 3 and 3 to 5. A
                                        // negative r1dxf gives r2 to r3 and r3 to |r1|: -2, 3, 5
                                        // joins 3 to 5 and 5 to 2. An r1dxf of 0 adds nothing, and
                                        // negative r2dxf or r3dxf are used by magnitude.
                                        if (r1dxf > 0)
                                        {
                                            x1 = E1[Math.Abs(r1dxf), 1];
                                            y1 = E1[Math.Abs(r1dxf), 2];
                                            z1 = E1[Math.Abs(r1dxf), 3];
                                            x2 = E1[Math.Abs(r2dxf), 1];
                                            y2 = E1[Math.Abs(r2dxf), 2];
                                            z2 = E1[Math.Abs(r2dxf), 3];
                                            // ImportLigne can scale x1 to z2 in place, so the
                                            // second edge reloads both endpoints from E1 rather
                                            // than reusing them.
                                            ImportLigne();
                                            x1 = E1[Math.Abs(r2dxf), 1];
                                            y1 = E1[Math.Abs(r2dxf), 2];
                                            z1 = E1[Math.Abs(r2dxf), 3];
                                            x2 = E1[Math.Abs(r3dxf), 1];
                                            y2 = E1[Math.Abs(r3dxf), 2];
                                            z2 = E1[Math.Abs(r3dxf), 3];
                                            ImportLigne();
                                        }

                                        if (r1dxf < 0)
                                        {
                                            x1 = E1[Math.Abs(r2dxf), 1];
                                            y1 = E1[Math.Abs(r2dxf), 2];
                                            z1 = E1[Math.Abs(r2dxf), 3];
                                            x2 = E1[Math.Abs(r3dxf), 1];
                                            y2 = E1[Math.Abs(r3dxf), 2];
                                            z2 = E1[Math.Abs(r3dxf), 3];
                                            ImportLigne();
                                            x1 = E1[Math.Abs(r3dxf), 1];
                                            y1 = E1[Math.Abs(r3dxf), 2];
                                            z1 = E1[Math.Abs(r3dxf), 3];
                                            x2 = E1[Math.Abs(r1dxf), 1];
                                            y2 = E1[Math.Abs(r1dxf), 2];
                                            z2 = E1[Math.Abs(r1dxf), 3];
                                            ImportLigne();
                                        }
                                    }
                                }

                                autreFace = false;
                                // After a face, lines are scanned until another face record (the
                                // next pass), SEQEND (cleanup, then the polyline ends) or end of
                                // file.
                                while (true)
                                {
                                    Q1do = reader.ReadLine();
                                    if (Q1do == null)
                                    {
                                        finPolyligne = true;
                                        break;
                                    }
                                    if (Q1do == "SEQEND")
                                    {
                                        bool doublon;
                                        // Two edges are duplicates when their endpoints, rounded
                                        // to one decimal, agree in the same or reversed order. The
                                        // later copy is removed by shifting every following row up
                                        // across all 13 columns, and the scan restarts until a
                                        // full pass finds nothing. Example: (0,0,0)-(10,0,0) and
                                        // (10.04,0,0)-(0,0,0) round to the same points, so the
                                        // second goes.
                                        do
                                        {
                                            doublon = false;
                                            int z21 = default;
                                            // i1 stops one row before epu1 because i2 always
                                            // starts one row later; a block of 0 or 1 edges makes
                                            // no comparison.
                                            for (i1 = epu1 - epu1tekla + 1, z21 = epu1 - 1; i1 <= z21; i1++)
                                            {
                                                x1 = Math.Round(epu[i1, 1], 1);
                                                y1 = Math.Round(epu[i1, 2], 1);
                                                z1 = Math.Round(epu[i1, 3], 1);
                                                x2 = Math.Round(epu[i1, 4], 1);
                                                y2 = Math.Round(epu[i1, 5], 1);
                                                z2 = Math.Round(epu[i1, 6], 1);
                                                int z31 = default;
                                                for (i2 = i1 + 1, z31 = epu1; i2 <= z31; i2++)
                                                {
                                                    x10 = Math.Round(epu[i2, 1], 1);
                                                    y10 = Math.Round(epu[i2, 2], 1);
                                                    z10 = Math.Round(epu[i2, 3], 1);
                                                    x20 = Math.Round(epu[i2, 4], 1);
                                                    y20 = Math.Round(epu[i2, 5], 1);
                                                    z20 = Math.Round(epu[i2, 6], 1);
                                                    if (x1 == x10 & y1 == y10 & z1 == z10 & x2 == x20 & y2 == y20 & z2 == z20)
                                                    {
                                                        int z4 = default;
                                                        for (i = i2, z4 = epu1 - 1; i <= z4; i++)
                                                        {
                                                            int z5 = default;
                                                            for (j = 1, z5 = 13; j <= z5; j++)
                                                                epu[i, j] = epu[i + 1, j];
                                                        }

                                                        epu1 = epu1 - 1;
                                                        epu1tekla = epu1tekla - 1;
                                                        doublon = true;
                                                        break;
                                                    }
                                                    else if (x1 == x20 & y1 == y20 & z1 == z20 & x2 == x10 & y2 == y10 & z2 == z10)
                                                    {
                                                        int z6 = default;
                                                        for (i = i2, z6 = epu1 - 1; i <= z6; i++)
                                                        {
                                                            int z7 = default;
                                                            for (j = 1, z7 = 13; j <= z7; j++)
                                                                epu[i, j] = epu[i + 1, j];
                                                        }

                                                        epu1 = epu1 - 1;
                                                        epu1tekla = epu1tekla - 1;
                                                        doublon = true;
                                                        break;
                                                    }
                                                }

                                                if (doublon)
                                                    break;
                                            }
                                        } while (doublon);

                                        // When CorniTekla is 1, a mesh left with exactly 18 edges
                                        // is dropped whole by moving epu1 back over its block.
                                        if (CorniTekla == 1 & epu1tekla == 18)
                                        {
                                            epu1 = epu1 - epu1tekla;
                                            epu1tekla = 0;
                                        }
                                        else
                                        {
                                            if (StyleTekla == 0)
                                            {
                                                TeklaForme = epu1tekla;
                                                if (TeklaForme == 36 | TeklaForme == 24 | TeklaForme == 37 | TeklaForme == 18)
                                                {
                                                    // qq counts edges removed from this mesh. Each round
                                                    // finds the shortest length in the block, starting
                                                    // from 200, then removes every edge of exactly that
                                                    // length, rescanning after each removal. Example: if
                                                    // the eight shortest edges of a 24-edge mesh all
                                                    // measure 12.5, one round removes them, qq reaches 8
                                                    // and the loop stops; if only four measure 12.5, a
                                                    // second round removes the next shortest length.
                                                    // Because a whole length class goes at once, qq can
                                                    // pass its target.
                                                    qq = 0d;
                                                    while (true)
                                                    {
                                                        q = 200d;
                                                        int z8 = default;
                                                        for (i = epu1 - epu1tekla + 1, z8 = epu1; i <= z8; i++)
                                                        {
                                                            x1 = epu[i, 1];
                                                            y1 = epu[i, 2];
                                                            z1 = epu[i, 3];
                                                            x2 = epu[i, 4];
                                                            y2 = epu[i, 5];
                                                            z2 = epu[i, 6];
                                                            // Lengths are rounded to two decimals, so the
                                                            // equality test below treats lengths that differ
                                                            // only past the second decimal as one.
                                                            L = Math.Round(Math.Sqrt(Math.Pow(x2 - x1, 2d) + Math.Pow(y2 - y1, 2d) + Math.Pow(z2 - z1, 2d)), 2);
                                                            if (L < q)
                                                                q = L;
                                                        }

                                                        bool retire;
                                                        double qqAvant = qq;
                                                        do
                                                        {
                                                            retire = false;
                                                            int z9 = default;
                                                            for (i = epu1 - epu1tekla + 1, z9 = epu1; i <= z9; i++)
                                                            {
                                                                x1 = epu[i, 1];
                                                                y1 = epu[i, 2];
                                                                z1 = epu[i, 3];
                                                                x2 = epu[i, 4];
                                                                y2 = epu[i, 5];
                                                                z2 = epu[i, 6];
                                                                L = Math.Round(Math.Sqrt(Math.Pow(x2 - x1, 2d) + Math.Pow(y2 - y1, 2d) + Math.Pow(z2 - z1, 2d)), 2);
                                                                if (L == q)
                                                                {
                                                                    int z10 = default;
                                                                    for (j = i, z10 = epu1 - 1; j <= z10; j++)
                                                                    {
                                                                        int z11 = default;
                                                                        for (jj = 1, z11 = 13; jj <= z11; jj++)
                                                                            epu[j, jj] = epu[j + 1, jj];
                                                                    }

                                                                    epu1 = epu1 - 1;
                                                                    epu1tekla = epu1tekla - 1;
                                                                    qq = qq + 1d;
                                                                    retire = true;
                                                                    break;
                                                                }
                                                            }
                                                        } while (retire);

                                                        // A round that removes nothing ends the loop,
                                                        // whatever qq has reached.
                                                        if (qq == qqAvant)
                                                            break;

                                                        // The shortest-length pass repeats until enough
                                                        // edges are gone: 16 for 36, 8 for 24, 15 for 37 and
                                                        // 8 for 18. When the mesh runs out of edges, q stays
                                                        // at 200 and nothing more is removed, so the loop
                                                        // ends.
                                                        if (TeklaForme == 36)
                                                        {
                                                            if (qq < 16d)
                                                                continue;
                                                        }

                                                        if (TeklaForme == 24)
                                                        {
                                                            if (qq < 8d)
                                                                continue;
                                                        }

                                                        if (TeklaForme == 37)
                                                        {
                                                            if (qq < 15d)
                                                                continue;
                                                        }

                                                        if (TeklaForme == 18)
                                                        {
                                                            if (qq < 8d)
                                                                continue;
                                                        }

                                                        break;
                                                    }
                                                }

                                                // Runs for any mesh when StyleTekla is 0: an edge is
                                                // removed when its first endpoint, rounded to one
                                                // decimal, is neither endpoint of any other edge in
                                                // the block. Only the first endpoint is tested, and
                                                // the scan restarts after each removal until a pass
                                                // removes nothing.
                                                bool isole;
                                                do
                                                {
                                                    isole = false;
                                                    int z12 = default;
                                                    for (i = epu1 - epu1tekla + 1, z12 = epu1; i <= z12; i++)
                                                    {
                                                        x3 = Math.Round(epu[i, 1], 1);
                                                        y3 = Math.Round(epu[i, 2], 1);
                                                        z3 = Math.Round(epu[i, 3], 1);
                                                        q = 0d;
                                                        int z13 = default;
                                                        for (j = epu1 - epu1tekla + 1, z13 = epu1; j <= z13; j++)
                                                        {
                                                            if (j != i)
                                                            {
                                                                x1 = Math.Round(epu[j, 1], 1);
                                                                y1 = Math.Round(epu[j, 2], 1);
                                                                z1 = Math.Round(epu[j, 3], 1);
                                                                x2 = Math.Round(epu[j, 4], 1);
                                                                y2 = Math.Round(epu[j, 5], 1);
                                                                z2 = Math.Round(epu[j, 6], 1);
                                                                if (x3 == x1 & y3 == y1 & z3 == z1)
                                                                    q = 1d;
                                                                if (x3 == x2 & y3 == y2 & z3 == z2)
                                                                    q = 1d;
                                                            }
                                                        }

                                                        if (q == 0d)
                                                        {
                                                            int z14 = default;
                                                            for (ii = i, z14 = epu1 - 1; ii <= z14; ii++)
                                                            {
                                                                int z15 = default;
                                                                for (jj = 1, z15 = 13; jj <= z15; jj++)
                                                                    epu[ii, jj] = epu[ii + 1, jj];
                                                            }

                                                            epu1 = epu1 - 1;
                                                            epu1tekla = epu1tekla - 1;
                                                            isole = true;
                                                            break;
                                                        }
                                                    }
                                                } while (isole);
                                            }

                                            // With oteTekla non-zero, the mesh is dropped whole
                                            // when its longest edge, measured without rounding, is
                                            // shorter than oteTekla: with oteTekla 50, a longest
                                            // edge of 49.9 removes the block.
                                            if (oteTekla != 0)
                                            {
                                                q = 0d;
                                                int z16 = default;
                                                for (i1 = epu1 - epu1tekla + 1, z16 = epu1; i1 <= z16; i1++)
                                                {
                                                    x1 = epu[i1, 1];
                                                    y1 = epu[i1, 2];
                                                    z1 = epu[i1, 3];
                                                    x2 = epu[i1, 4];
                                                    y2 = epu[i1, 5];
                                                    z2 = epu[i1, 6];
                                                    L = Math.Sqrt(Math.Pow(x2 - x1, 2d) + Math.Pow(y2 - y1, 2d) + Math.Pow(z2 - z1, 2d));
                                                    if (L > q)
                                                        q = L;
                                                }

                                                if (q < oteTekla)
                                                {
                                                    epu1 = epu1 - epu1tekla;
                                                    epu1tekla = 0;
                                                }
                                            }
                                        }

                                        // SEQEND closes the polyline once the cleanup is done.
                                        finPolyligne = true;
                                        break;
                                    }
                                    else if (Q1do == "AcDbFaceRecord")
                                    {
                                        // Another face record sends control back to the top of the
                                        // face loop to read it.
                                        autreFace = true;
                                        break;
                                    }
                                }
                            }
                        }
                        else if (Q1do == "AcDbPolyFaceMesh")
                        {
                            // A mesh header starts a new block: the block count and vertex counter
                            // go back to 0, so edges from earlier meshes fall outside the cleanup
                            // range.
                            epu1tekla = 0;
                            E11 = 0;
                            Nxsteel = Nxsteel + 1;
                            StatusBarPanel2.Text = " Import barre N° " + Conversions.ToString(Nxsteel);
                        }
                        else if (Q1do == "AcDbPolyFaceMeshVertex")
                        {
                            // Vertex x, y and z are read as three blind code and value pairs; E11
                            // advances even when the row is out of range and the vertex is not
                            // stored.
                            E11 = E11 + 1;
                            Q1do = reader.ReadLine();
                            double vx = Conversion.Val(reader.ReadLine());
                            Q1do = reader.ReadLine();
                            double vy = Conversion.Val(reader.ReadLine());
                            Q1do = reader.ReadLine();
                            double vz = Conversion.Val(reader.ReadLine());
                            if (E11 >= 0 && E11 <= E1.GetUpperBound(0))
                            {
                                E1[E11, 1] = vx;
                                E1[E11, 2] = vy;
                                E1[E11, 3] = vz;
                            }
                        }
                    }
                }
            }

            reader.Close();
            // Scans every row in epu, including rows present before this import, for the largest
            // first-endpoint x, starting from -100000. Example: a largest x of 401.3 times 1.5
            // gives 601.95, floored to 601 for TextBox3 and NumericUpDown21; 601 * 2 / 3 = 400.67
            // floors to 400 for NumericUpDown20.
            q = -100000d;
            int z17 = default;
            for (i = 1, z17 = epu1; i <= z17; i++)
            {
                if (epu[i, 1] > q)
                    q = epu[i, 1];
            }

            q = Conversion.Int(q * 1.5d);
            TextBox3.Text = Conversions.ToString(q);
            NumericUpDown21.Value = new decimal(Math.Abs(q));
            NumericUpDown20.Value = new decimal(Math.Abs(Conversion.Int(q * 2d / 3d)));
            regeneretout();
        }


        /// <summary>
        /// Reads LINE, POLYLINE and LWPOLYLINE entities into epu through ImportLigne, one edge per
        /// straight segment; other entity types are passed over line by line.
        /// </summary>
        void ouvrirDXF()
        {
            System.IO.StreamReader reader = new System.IO.StreamReader(cheminDXF, System.Text.Encoding.Default);
            Qdo = "";
            LigneDXF = 1;
            CoulDXF = 3;
            EpDXF = 1;
            // When CheckBox47 is ticked the header is not skipped, and the scan starts at the
            // first line of the file.
            if (CheckBox47.Checked == false)
            {
                while (Qdo != null && Qdo != "ENTITIES")
                {
                    try 
                    {
                    Qdo = reader.ReadLine();
                    } catch (Exception ex) 
                    {
                    }
                }
            }

            StatusBarPanel2.Text = "Lecture en cours ...";
            while (Qdo != null && Qdo != "EOF")
            {
                try 
                {
                Qdo = reader.ReadLine();
                } catch (Exception ex) 
                {
                }
                if (Conversion.Val(Qdo) == 62D)
                    CoulDXF = (int)Math.Round(Conversion.Val(reader.ReadLine()));
                else if (Conversion.Val(Qdo) == 6D)
                {
                    Qdo = reader.ReadLine();
                    if (Qdo == "CONTINU" & Qdo == "CONTINUOUS")
                        LigneDXF = 1;
                    else if (Qdo == "AXE" | Qdo == "AXES")
                        LigneDXF = 2;
                    else
                        LigneDXF = 1;
                }
                else if (Qdo == "LINE")
                {
                    // Reads up to the LINE's group 10; groups 6 and 62 met first still apply. The
                    // start and end coordinates are then taken as six code and value pairs in a
                    // fixed order, without checking the codes, and the entity ends after one edge.
                    while (true)
                    {
                        Q1do = reader.ReadLine();
                        if (Q1do == null)
                            break;
                        if (Conversion.Val(Q1do) == 6D)
                        {
                            Q1do = reader.ReadLine();
                            if (Q1do == "CONTINU" & Q1do == "CONTINUOUS")
                                LigneDXF = 1;
                            else if (Q1do == "AXE" | Q1do == "AXES")
                                LigneDXF = 2;
                            else
                                LigneDXF = 1;
                        }
                        else if (Conversion.Val(Q1do) == 62D)
                            CoulDXF = (int)Math.Round(Conversion.Val(reader.ReadLine()));
                        else if (Conversion.Val(Q1do) == 10D)
                        {
                            x1 = Conversion.Val(reader.ReadLine());
                            Q1do = reader.ReadLine();
                            y1 = Conversion.Val(reader.ReadLine());
                            Q1do = reader.ReadLine();
                            z1 = Conversion.Val(reader.ReadLine());
                            Q1do = reader.ReadLine();
                            x2 = Conversion.Val(reader.ReadLine());
                            Q1do = reader.ReadLine();
                            y2 = Conversion.Val(reader.ReadLine());
                            Q1do = reader.ReadLine();
                            z2 = Conversion.Val(reader.ReadLine());
                            ImportLigne();
                            break;
                        }
                    }
                }
                else if (Qdo == "POLYLINE")
                {
                    // q marks whether the first vertex has been seen, and qq whether the polyline
                    // is closed (bit 1 of group 70 set). Flag values such as 9 also count as
                    // closed.
                    q = 0d;
                    qq = 0d;
                    while (true)
                    {
                        Q1do = reader.ReadLine();
                        if (Q1do == null)
                            break;
                        if (Conversion.Val(Q1do) == 62D)
                            CoulDXF = (int)Math.Round(Conversion.Val(reader.ReadLine()));
                        else if (Conversion.Val(Q1do) == 70D)
                        {
                            if (((long)Math.Round(Conversion.Val(reader.ReadLine())) & 1L) == 1L)
                                qq = 1d;
                        }
                        else if (Q1do == "SEQEND")
                        {
                            // The closing edge runs from the last vertex, still held in x1 to z1,
                            // back to the first vertex saved in x3 to z3.
                            if (qq == 1d)
                            {
                                x2 = x3;
                                y2 = y3;
                                z2 = z3;
                                ImportLigne();
                            }

                            break; // On arrive a la fin de la polyligne
                        }
                        else if (Q1do == "VERTEX")
                        {
                            // Each VERTEX is read up to its group 10, then its x, y and z; the
                            // first vertex only sets the start point, and each later one adds an
                            // edge from the previous vertex.
                            while (true)
                            {
                                Q1do = reader.ReadLine();
                                if (Q1do == null)
                                    break;
                                if (Conversion.Val(Q1do) == 10D)
                                {
                                    if (q == 0d)
                                    {
                                        x1 = Conversion.Val(reader.ReadLine());
                                        Q1do = reader.ReadLine();
                                        y1 = Conversion.Val(reader.ReadLine());
                                        Q1do = reader.ReadLine();
                                        z1 = Conversion.Val(reader.ReadLine());
                                        q = 1d;
                                        x3 = x1; // memorise la 1ere coordonnee
                                        y3 = y1;  // au cas ou polyligne fermee....
                                        z3 = z1;
                                    }
                                    else
                                    {
                                        x2 = Conversion.Val(reader.ReadLine());
                                        Q1do = reader.ReadLine();
                                        y2 = Conversion.Val(reader.ReadLine());
                                        Q1do = reader.ReadLine();
                                        z2 = Conversion.Val(reader.ReadLine());
                                        // Example: with gDXF at 10, a vertex x of 5 is stored as
                                        // 50; without this copy the next edge would start at 50
                                        // and be scaled again to 500.
                                        double x2lu = x2, y2lu = y2, z2lu = z2;
                                        ImportLigne();
                                        x1 = x2lu;
                                        y1 = y2lu;
                                        z1 = z2lu;
                                    }

                                    break;
                                }
                            }
                        }
                    }
                }
                else if (Qdo == "LWPOLYLINE")
                {
                    // q counts vertices read, qq marks a closed polyline, and qqq holds the vertex
                    // count from group 90.
                    q = 0d;
                    qq = 0d;
                    qqq = 0d;
                    while (true)
                    {
                        Q1do = reader.ReadLine();
                        if (Q1do == null)
                            break;
                        if (Conversion.Val(Q1do) == 62D)
                            CoulDXF = (int)Math.Round(Conversion.Val(reader.ReadLine()));
                        else if (Conversion.Val(Q1do) == 90D)
                            qqq = Conversion.Val(reader.ReadLine());
                        else if (Conversion.Val(Q1do) == 70D)
                        {
                            Q1do = reader.ReadLine();
                            if (((long)Math.Round(Conversion.Val(Q1do)) & 1L) == 1L)
                                qq = 1d;
                        }
                        else if (Conversion.Val(Q1do) == 10D)
                        {
                            if (q == 0d)
                            {
                                x1 = Conversion.Val(reader.ReadLine());
                                Q1do = reader.ReadLine();
                                y1 = Conversion.Val(reader.ReadLine());
                                // Only x and y are read for lightweight polylines, so z is set to
                                // 0.
                                z1 = 0d;
                                q = 1d;
                                x3 = x1; // memorise la 1ere coordonnee
                                y3 = y1;  // au cas ou polyligne fermee....
                                z3 = z1;
                            }
                            else
                            {
                                x2 = Conversion.Val(reader.ReadLine());
                                Q1do = reader.ReadLine();
                                y2 = Conversion.Val(reader.ReadLine());
                                z2 = 0d;
                                double x2lu = x2, y2lu = y2, z2lu = z2;
                                ImportLigne();
                                x1 = x2lu;
                                y1 = y2lu;
                                z1 = z2lu;
                                q = q + 1d;
                            }

                            // The loop ends at the vertex whose count reaches qqq: when group 90
                            // gives 4, four vertices add three edges, plus the closing edge when
                            // bit 1 of group 70 is set. Groups 90 and 70 take effect only before
                            // the first group 10; without group 90, qqq stays 0 and reading stops
                            // after the first vertex.
                            if (q < qqq)
                                continue;
                            if (qq == 1d)
                            {
                                x2 = x3;
                                y2 = y3;
                                z2 = z3;
                                ImportLigne();
                            }

                            break;
                        }
                    }
                }
            }

            reader.Close();
            // Same sizing as after the mesh reader, taken over every row in epu, including rows
            // present before this import.
            q = -100000d;
            int z18 = default;
            for (i = 1, z18 = epu1; i <= z18; i++)
            {
                if (epu[i, 1] > q)
                    q = epu[i, 1];
            }

            q = Conversion.Int(q * 1.5d);
            TextBox3.Text = Conversions.ToString(q);
            NumericUpDown21.Value = new decimal(Math.Abs(q));
            NumericUpDown20.Value = new decimal(Math.Abs(Conversion.Int(q * 2d / 3d)));
            regeneretout();
        }

        /// <summary>
        /// True when r can serve as an E1 row by magnitude; int.MinValue is excluded because
        /// Math.Abs throws OverflowException on it, and 0 passes.
        /// </summary>
        private bool IndiceSommetValide(int r)
        {
            return r != int.MinValue && Math.Abs(r) <= E1.GetUpperBound(0);
        }

        void ImportLigne()
        {
            // Once epu1 passes 40000, further edges are dropped without notice; row 40001 is the
            // last one written.
            if (epu1 <= 40000)
            {
                // Scaling comes before the minimum-length test, so DxfMini is measured in scaled
                // units. It is done in place, so the polyline loops carry on each vertex as read.
                if (gDXF != 1d)
                {
                    x1 = x1 * gDXF;
                    y1 = y1 * gDXF;
                    z1 = z1 * gDXF;
                    x2 = x2 * gDXF;
                    y2 = y2 * gDXF;
                    z2 = z2 * gDXF;
                }

                if (DxfMini != 0)
                {
                    L = Math.Sqrt(Math.Pow(x2 - x1, 2d) + Math.Pow(y2 - y1, 2d) + Math.Pow(z2 - z1, 2d));
                    if (L < DxfMini)
                        return;
                }

                // Both counters rise together, so edges from ouvrirDXF also raise epu1tekla, which
                // the mesh reader resets at each mesh header.
                epu1 = epu1 + 1;
                epu1tekla = epu1tekla + 1;
                // With DxfPlanEleva non-zero, y and z are swapped as stored: a point read as (1,
                // 2, 3) is stored as (1, 3, 2).
                if (DxfPlanEleva == 0)
                {
                    epu[epu1, 1] = x1;
                    epu[epu1, 2] = y1;
                    epu[epu1, 3] = z1;
                    epu[epu1, 4] = x2;
                    epu[epu1, 5] = y2;
                    epu[epu1, 6] = z2;
                }
                else
                {
                    epu[epu1, 1] = x1;
                    epu[epu1, 2] = z1;
                    epu[epu1, 3] = y1;
                    epu[epu1, 4] = x2;
                    epu[epu1, 5] = z2;
                    epu[epu1, 6] = y2;
                }

                epu[epu1, 7] = LigneDXF;
                // Colours above 255 are stored as 214; all other values, including 0 and
                // negatives, are kept as read.
                if (CoulDXF > 255)
                    epu[epu1, 8] = 214d;
                else
                    epu[epu1, 8] = CoulDXF;
                epu[epu1, 9] = EpDXF;
            }
        }

        void MenuItem22_Click(object sender, EventArgs e)
        {
            // Sets the two export fields before calling exportDXF14.
            tydxf = "DXF R14";
            sensdxf = "normal";
            exportDXF14();
        }
    }
}
