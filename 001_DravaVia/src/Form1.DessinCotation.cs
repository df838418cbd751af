/*
 * Walks the flat Co3s array record by record and draws each dimension, graduation or label whose
 * view code fits the drawing type held in typdess. In each record, slot i1+1 holds the kind and
 * slot i1+2 the view code. The kind sets how the record is drawn and how far i1 jumps to the next
 * record. Drawing goes through the shared world coordinates Rx1..Rz2 and ligne(), the shared pixel
 * ends x1p..y2p, and TexteCote() for the text, once LgCotedo, Csize, Lorg, Ldir and xpm/ypm (or
 * Rx1DXF..Rz1DXF) are set. Each drawn item also appends points to axy and axym, while Imprime and
 * expDXF choose between drawing on graph, filling LigneP or LigneC, or writing DXF rows.
 */
#pragma warning disable
using System;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
    public partial class Form1 : System.Windows.Forms.Form
    {

        /// <summary>
        /// Text scale factor: the full width Xtotmm divided by the mm width of the current view's
        /// window; it multiplies the record's text size to give the tick half-length.
        /// </summary>
        double ZoomTxt;
        /// <summary>
        /// Rx1DXF..Rz1DXF hold the world point used as the text anchor when expDXF is 1, chosen
        /// before TexteCote runs.
        /// </summary>
        double Rx1DXF;
        double Ry1DXF;
        double Rz1DXF;
        /// <summary>
        /// xpm/ypm hold the pixel anchor of the text for the current record.
        /// </summary>
        int xpm;
        int ypm;
        /// <summary>
        /// x1pMi/y1pMi hold the pixel position of one dimension end, the centre of the short tick
        /// drawn there in LRappel mode 3.
        /// </summary>
        int x1pMi;
        int y1pMi;
        /// <summary>
        /// axy rows hold pixel x,y in columns 1-2, world x,y,z in 3-5 and two zeros; each dimension
        /// adds two rows, and axy1 is incremented before each write.
        /// </summary>
        double[,] axy;
        /// <summary>
        /// axym gets one row per drawn item: pixel x,y, the code 998, two zeros, and i1+2, the Co3s
        /// index of the record's view code, which ties the row back to its record.
        /// </summary>
        double[,] axym;
        /// <summary>
        /// rb1-rb3 are red, green and blue taken from columns 1-3 of rgbstand for the record's
        /// colour index.
        /// </summary>
        int rb1;
        int rb2;
        int rb3;
        /// <summary>
        /// LigneP1 is the last filled row of LigneP, kept as a double and rounded for every index;
        /// it is incremented before each print line is stored.
        /// </summary>
        double LigneP1;
        /// <summary>
        /// LigneC1 is the row of LigneC marked for a circled label in print mode; it is not
        /// advanced in this method.
        /// </summary>
        double LigneC1;
        /// <summary>
        /// EpLigne is the thickness stored in LigneP column 7: 1.0 for solid graduations, 0.5 for
        /// dashed graduations and for dimension ticks.
        /// </summary>
        double EpLigne;
        /// <summary>
        /// LigneP is the print buffer of lines: colour index, x1, y1, x2, y2, the constant 1,
        /// thickness and the constant 0 in columns 1-8.
        /// </summary>
        double[,] LigneP;
        string[,] LigneC;
        /// <summary>
        /// LgCote is the true 3D distance between the two dimension ends, rounded to one decimal;
        /// LgCotedo is the text handed to TexteCote.
        /// </summary>
        double LgCote;
        string LgCotedo;
        Pen myPen = new Pen(Color.Black, 1f);
        /// <summary>
        /// Dash lengths in units of pen width: 5 on, 3 off, 10 on, 3 off; used for dashed
        /// graduations and extension lines.
        /// </summary>
        float[] TraitMixte = { 5f, 3f, 10f, 3f };
        /// <summary>
        /// Csize is the text size read from the record; Csize2 is the half-length of a tick in
        /// pixels.
        /// </summary>
        int Csize;
        int Csize2;
        /// <summary>
        /// Ldir is the text angle in degrees: for dimensions it comes from the pixel slope, for
        /// labels it is read from the record.
        /// </summary>
        double Ldir;
        /// <summary>
        /// Nco3s is the number of used slots in Co3s; the loop stops at Nco3s-3.
        /// </summary>
        int Nco3s;
        /// <summary>
        /// Lorg is the text anchor code: 0 for the midpoint, 30 for the first point, 90 for the
        /// second; kind 4 labels whose leader runs right to left get 9.
        /// </summary>
        int Lorg;
        int TailleS10;
        /// <summary>
        /// When LRappel is 3, dimensions of kinds 1 and 2 get short solid ticks at their ends
        /// instead of dashed extension lines, except in 3D.
        /// </summary>
        int LRappel;
        /// <summary>
        /// ItIsCote is 1 while an item with view code 4 is being drawn and is reset to 0 when that
        /// item is done.
        /// </summary>
        int ItIsCote;
        /// <summary>
        /// Co3s is the flat record store; as the break tests show, view code 1 is PLAN, 2 LONG, 3
        /// TRANS and 4 QQ.
        /// </summary>
        double[] Co3s;
        /// <summary>
        /// lignedo is the line type name written to the DXF row of a circled label.
        /// </summary>
        string lignedo;
        double[,] f =new double[40000,20];

        ////////////////////////////////////////////////////////////////////////////////
        private void DessinCotation()
        { // ..................................................... DessinCotation
            DesacTranche = 1;
            // i1 points at the start of a record; each branch adds the record length minus one,
            // and the loop's own ++ supplies the last step. A kind that matches no branch, for
            // example 8, moves i1 by a single slot.
            for (i1 = 0; i1 <= Nco3s - 3; i1++)
            {  // ..................... Passage dans les elements cotés
                // View code 0 passes this test, but every drawing branch below also needs a
                // nonzero code, so such records are only stepped over. In 3D none of these tests
                // breaks, so any nonzero code draws.
                if (Co3s[i1 + 2] != 0)
                {
                    // A nonzero view code that doesn't match the current drawing type ends the
                    // whole loop, not just this record. Records after it are never drawn, and
                    // DesacTranche is put back to 0 by the reset at the end.
                    if (typdess == "PLAN" & Co3s[i1 + 2] != 1) break;
                    if (typdess == "LONG" & Co3s[i1 + 2] != 2) break;
                    if (typdess == "TRANS" & Co3s[i1 + 2] != 3) break;
                    if (typdess == "QQ" & Co3s[i1 + 2] != 4) break;
                }
                // Kind 6 is a graduation of 20 slots: ends at +3..+5 and +6..+8, colour index at
                // +9 and line type at +10.
                if (Co3s[i1 + 1] == 6)
                {
                    // ................................................ graduations
                    Style1Cote = 0;
                    EpLigne = 1.0f;
                    // Graduations are not drawn in 3D or with view code 0, but the 20-slot jump
                    // below still applies.
                    if (Co3s[i1 + 2] != 0 & typdess != "3D")
                    {
                        if (Co3s[i1 + 2] == 4) ItIsCote = 1; else
                            ItIsCote = 0;
                        // The colour index selects a row of rgbstand; for example, index 3 uses
                        // rgbstand[3,1..3] as red, green and blue. A new Pen is made for each
                        // record.
                        coul = (int)Math.Round(Co3s[i1 + 9]);
                        rb1 = (int)Math.Round(rgbstand[coul, 1 + (0)]);
                        rb2 = (int)Math.Round(rgbstand[coul, 1 + (1)]);
                        rb3 = (int)Math.Round(rgbstand[coul, 1 + (2)]);
                        myPen = new Pen(Color.FromArgb(rb1, rb2, rb3), 1.0f);
                        myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid;
                        TypeLigne = Co3s[i1 + 10];
                        // Line type 2 gives the mixed dashed pattern and the thinner print
                        // thickness 0.5; any other value keeps a solid 1.0 line.
                        if (TypeLigne == 2)
                        {
                            myPen.DashPattern = TraitMixte;
                            EpLigne = 0.5f;
                        }
                        Rx1 = Co3s[i1 + 3 + (0)];
                        Ry1 = Co3s[i1 + 3 + (1)];
                        Rz1 = Co3s[i1 + 3 + (2)];
                        Rx2 = Co3s[i1 + 6 + (0)];
                        Ry2 = Co3s[i1 + 6 + (1)];
                        Rz2 = Co3s[i1 + 6 + (2)];
                        // No is 1 only for this call. The axym row below uses x1p..y2p as they
                        // stand after ligne(), since nothing in this branch sets them.
                        No = 1; ligne(); No = 0;
                        axy1m = axy1m + 1;
                        axym[axy1m, 1] = (x1p + x2p) / 2.0;
                        axym[axy1m, 2] = (y1p + y2p) / 2.0;
                        axym[axy1m, 3] = 998;
                        axym[axy1m, 4] = 0;
                        axym[axy1m, 5] = 0;
                        axym[axy1m, 6] = i1 + 2;
                        ItIsCote = 0;
                    }
                    // A graduation takes 20 slots: 19 are added here and the loop adds the last
                    // one.
                    i1 = i1 + 20 - 1;
                }
                else
                {
                    // Kinds 1, 2 and 3, and any value below 4, are dimensions of 20 slots: ends at
                    // +3 and +6, extension line ends at +9 and +12, colour at +15, text size at
                    // +16 and anchor at +17.
                    if (Co3s[i1 + 1] < 4)
                    {
                        Style1Cote = 0;
                        EpLigne = 0.5f;
                        if (Co3s[i1 + 2] != 0)
                        {
                            if (Co3s[i1 + 2] == 4) ItIsCote = 1; else
                                ItIsCote = 0;
                            // Dimensions read their colour from +15, not from +9 as graduations
                            // do.
                            coul = (int)Math.Round(Co3s[i1 + 15]);
                            rb1 = (int)Math.Round(rgbstand[coul, 1 + (0)]);
                            rb2 = (int)Math.Round(rgbstand[coul, 1 + (1)]);
                            rb3 = (int)Math.Round(rgbstand[coul, 1 + (2)]);
                            myPen = new Pen(Color.FromArgb(rb1, rb2, rb3), 1.0f);
                            EpLigne = 0.5f;
                            // The pen starts dashed for the extension lines; each tick branch
                            // switches it to solid, and it is set solid again before the dimension
                            // line itself.
                            myPen.DashPattern = TraitMixte;
                            TypeLigne = 2;
                            // No stays 1 through both extension lines and the dimension line, and
                            // drops to 0 only after them.
                            No = 1;
                            // ZoomTxt grows as the view window narrows: with Xtotmm 400 and a view
                            // 200 mm wide it is 2. If typdess is none of these, the previous value
                            // is kept.
                            if (typdess == "PLAN") ZoomTxt = Xtotmm / (XdmmP - XgmmP);
                            if (typdess == "LONG") ZoomTxt = Xtotmm / (XdmmL - XgmmL);
                            if (typdess == "TRANS") ZoomTxt = Xtotmm / (XdmmT - XgmmT);
                            if (typdess == "3D") ZoomTxt = Xtotmm / (XdmmS - XgmmS);
                            if (typdess == "QQ") ZoomTxt = Xtotmm / (XdmmQ - XgmmQ);
                            try
                            {
                                // For example, size 10, ZoomTxt 2, ZoomTxt2 1 and RatioBase 1 give
                                // 20, which is halved to 10 below, so a tick spans 20 pixels
                                // centred on the end.
                                Csize2 = (int)Math.Round(Co3s[i1 + 16] * ZoomTxt * ZoomTxt2 * RatioBase);
                            }
                            catch (Exception ex54)
                            {
                                // On an exception the size falls back to 1; halving gives 0.5,
                                // which .NET rounds half to even to 0, so the tick has zero
                                // length.
                                Csize2 = 1; ZoomTxt = 1;
                            }
                            Csize2 = (int)Math.Round(Csize2 / 2.0);
                            // Tick mode needs LRappel 3, a kind other than 3 and a 2D view;
                            // otherwise the dashed extension line from +3 to +9 is drawn through
                            // ligne().
                            if (LRappel == 3 & Co3s[i1 + 1] != 3 & typdess != "3D")
                            {
                                myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid;
                                if (typdess == "PLAN")
                                {
                                    // The view decides which two world coordinates reach the
                                    // screen: x,y in PLAN and QQ, x,z in LONG, y,z in TRANS.
                                    // Screen y grows downward, so the world value is subtracted
                                    // from Yhpix.
                                    x1pMi = (int)Math.Round(Xgpix + Co3s[i1 + 3] * rapixP);
                                    y1pMi = (int)Math.Round(Yhpix - Co3s[i1 + 4] * rapixP);
                                }
                                if (typdess == "QQ")
                                {
                                    x1pMi = (int)Math.Round(Xgpix + Co3s[i1 + 3] * rapixQ);
                                    y1pMi = (int)Math.Round(Yhpix - Co3s[i1 + 4] * rapixQ);
                                }
                                if (typdess == "LONG")
                                {
                                    x1pMi = (int)Math.Round(Xgpix + Co3s[i1 + 3] * rapixL);
                                    y1pMi = (int)Math.Round(Yhpix - Co3s[i1 + 5] * rapixL);
                                }
                                if (typdess == "TRANS")
                                {
                                    x1pMi = (int)Math.Round(Xgpix + Co3s[i1 + 4] * rapixT);
                                    y1pMi = (int)Math.Round(Yhpix - Co3s[i1 + 5] * rapixT);
                                }
                                // Kind 1 gets a vertical tick and kind 2 a horizontal one; with
                                // Csize2 10 at (100,50), kind 1 draws from (100,60) to (100,40).
                                if (Co3s[i1 + 1] == 1)
                                {
                                    x1p = x1pMi;
                                    y1p = y1pMi + Csize2;
                                    x2p = x1pMi;
                                    y2p = y1pMi - Csize2;
                                }
                                if (Co3s[i1 + 1] == 2)
                                {
                                    x1p = x1pMi + Csize2;
                                    y1p = y1pMi;
                                    x2p = x1pMi - Csize2;
                                    y2p = y1pMi;
                                }
                                // On screen the tick is drawn only when expDXF is not 1; in print
                                // mode it is queued as the next LigneP row.
                                if (Imprime == 0)
                                {
                                    if (expDXF != 1)
                                        graph.DrawLine(myPen, x1p, y1p, x2p, y2p);
                                }
                                else
                                {
                                    LigneP1 = LigneP1 + 1;
                                    LigneP[(int)Math.Round(LigneP1), 1] = coul;
                                    LigneP[(int)Math.Round(LigneP1), 2] = x1p;
                                    LigneP[(int)Math.Round(LigneP1), 3] = y1p;
                                    LigneP[(int)Math.Round(LigneP1), 4] = x2p;
                                    LigneP[(int)Math.Round(LigneP1), 5] = y2p;
                                    LigneP[(int)Math.Round(LigneP1), 6] = 1;
                                    LigneP[(int)Math.Round(LigneP1), 7] = EpLigne;
                                    LigneP[(int)Math.Round(LigneP1), 8] = 0;
                                }
                            }
                            else
                            {
                                Rx1 = Co3s[i1 + 3 + (0)];
                                Ry1 = Co3s[i1 + 3 + (1)];
                                Rz1 = Co3s[i1 + 3 + (2)];
                                Rx2 = Co3s[i1 + 9 + (0)];
                                Ry2 = Co3s[i1 + 9 + (1)];
                                Rz2 = Co3s[i1 + 9 + (2)];
                                ligne();
                            }
                            // The same test is repeated for the second end of the dimension,
                            // stored at +6..+8.
                            if (LRappel == 3 & Co3s[i1 + 1] != 3 & typdess != "3D")
                            {
                                myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid;
                                try
                                {
                                    if (typdess == "PLAN")
                                    {
                                        x1pMi = (int)Math.Round(Xgpix + Co3s[i1 + 6 + (0)] * rapixP);
                                        y1pMi = (int)Math.Round(Yhpix - Co3s[i1 + 6 + (1)] * rapixP);
                                    }
                                    if (typdess == "QQ")
                                    {
                                        x1pMi = (int)Math.Round(Xgpix + Co3s[i1 + 6 + (0)] * rapixQ);
                                        y1pMi = (int)Math.Round(Yhpix - Co3s[i1 + 6 + (1)] * rapixQ);
                                    }
                                    if (typdess == "LONG")
                                    {
                                        x1pMi = (int)Math.Round(Xgpix + Co3s[i1 + 6 + (0)] * rapixL);
                                        // Co3s[i1+7+(1)] is slot +8, the z of the second end,
                                        // which matches the x,z pair of LONG; in TRANS, +7 and +8
                                        // are y and z.
                                        y1pMi = (int)Math.Round(Yhpix - Co3s[i1 + 7 + (1)] * rapixL);
                                    }
                                    if (typdess == "TRANS")
                                    {
                                        x1pMi = (int)Math.Round(Xgpix + Co3s[i1 + 7 + (0)] * rapixT);
                                        y1pMi = (int)Math.Round(Yhpix - Co3s[i1 + 7 + (1)] * rapixT);
                                    }
                                    if (Co3s[i1 + 1] == 1)
                                    {
                                        x1p = x1pMi;
                                        y1p = y1pMi + Csize2;
                                        x2p = x1pMi;
                                        y2p = y1pMi - Csize2;
                                    }
                                    if (Co3s[i1 + 1] == 2)
                                    {
                                        x1p = x1pMi + Csize2;
                                        y1p = y1pMi;
                                        x2p = x1pMi - Csize2;
                                        y2p = y1pMi;
                                    }
                                    if (Imprime == 0) graph.DrawLine(myPen, x1p, y1p, x2p, y2p);
                                    else
                                    {
                                        LigneP1 = LigneP1 + 1;
                                        LigneP[(int)Math.Round(LigneP1), 1] = coul;
                                        LigneP[(int)Math.Round(LigneP1), 2] = x1p;
                                        LigneP[(int)Math.Round(LigneP1), 3] = y1p;
                                        LigneP[(int)Math.Round(LigneP1), 4] = x2p;
                                        LigneP[(int)Math.Round(LigneP1), 5] = y2p;
                                        LigneP[(int)Math.Round(LigneP1), 6] = 1;
                                        LigneP[(int)Math.Round(LigneP1), 7] = EpLigne;
                                        LigneP[(int)Math.Round(LigneP1), 8] = 0;
                                    }
                                }
                                catch (Exception ex11)
                                {
                                }
                            }
                            else
                            {
                                // The second extension line runs from the second end at +6 to +12.
                                Rx1 = Co3s[i1 + 6 + (0)];
                                Ry1 = Co3s[i1 + 6 + (1)];
                                Rz1 = Co3s[i1 + 6 + (2)];
                                Rx2 = Co3s[i1 + 12 + (0)];
                                Ry2 = Co3s[i1 + 12 + (1)];
                                Rz2 = Co3s[i1 + 12 + (2)];
                                ligne();
                            }
                            myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid;
                            // The dimension line itself is drawn solid from the first end to the
                            // second, with Style1Cote set to 1 only for this ligne() call.
                            Rx1 = Co3s[i1 + 3 + (0)];
                            Ry1 = Co3s[i1 + 3 + (1)];
                            Rz1 = Co3s[i1 + 3 + (2)];
                            Rx2 = Co3s[i1 + 6 + (0)];
                            Ry2 = Co3s[i1 + 6 + (1)];
                            Rz2 = Co3s[i1 + 6 + (2)];
                            TypeLigne = 1;
                            Style1Cote = 1;
                            ligne();
                            Style1Cote = 0;
                            // The pixel ends are recomputed from the world ends for the point
                            // lists and the text anchor. The QQ block is empty, so for QQ x1p..y2p
                            // keep the values they have at this point.
                            if (typdess == "PLAN")
                            {
                                x1p = (int)Math.Round(Xgpix + Rx1 * rapixP);
                                y1p = (int)Math.Round(Yhpix - Ry1 * rapixP);
                                x2p = (int)Math.Round(Xgpix + Rx2 * rapixP);
                                y2p = (int)Math.Round(Yhpix - Ry2 * rapixP);
                            }
                            if (typdess == "LONG")
                            {
                                x1p = (int)Math.Round(Xgpix + Rx1 * rapixL);
                                y1p = (int)Math.Round(Yhpix - Rz1 * rapixL);
                                x2p = (int)Math.Round(Xgpix + Rx2 * rapixL);
                                y2p = (int)Math.Round(Yhpix - Rz2 * rapixL);
                            }
                            if (typdess == "QQ")
                            {
                            }
                            if (typdess == "TRANS")
                            {
                                x1p = (int)Math.Round(Xgpix + Ry1 * rapixT);
                                y1p = (int)Math.Round(Yhpix - Rz1 * rapixT);
                                x2p = (int)Math.Round(Xgpix + Ry2 * rapixT);
                                y2p = (int)Math.Round(Yhpix - Rz2 * rapixT);
                            }
                            No = 0;
                            // Both ends go into axy with their world coordinates, then the pixel
                            // midpoint goes into axym.
                            axy1 = axy1 + 1; axy[axy1, 1] = x1p; axy[axy1, 2] = y1p; axy[axy1, 3] = Rx1; axy[axy1, 4] = Ry1; axy[axy1, 5] = Rz1;
                            axy[axy1, 6] = 0;
                            axy[axy1, 7] = 0;
                            axy1 = axy1 + 1; axy[axy1, 1] = x2p; axy[axy1, 2] = y2p; axy[axy1, 3] = Rx2; axy[axy1, 4] = Ry2; axy[axy1, 5] = Rz2;
                            axy[axy1, 6] = 0;
                            axy[axy1, 7] = 0;
                            axy1m = axy1m + 1;
                            axym[axy1m, 1] = (x1p + x2p) / 2.0;
                            axym[axy1m, 2] = (y1p + y2p) / 2.0;
                            axym[axy1m, 3] = 998;
                            axym[axy1m, 4] = 0;
                            axym[axy1m, 5] = 0;
                            axym[axy1m, 6] = i1 + 2;
                            // The length uses all three coordinates whatever the view: ends
                            // (0,0,0) and (3,4,0) give 5, shown as "5"; (0,0,0) to (1,1,1) gives
                            // 1.732…, rounded to 1.7.
                            LgCote = Math.Sqrt(Math.Pow(Rx1 - Rx2, 2) + Math.Pow(Ry1 - Ry2, 2) + Math.Pow(Rz1 - Rz2, 2));
                            LgCote = Math.Round((LgCote), 1);
                            LgCotedo = Conversions.ToString(LgCote);
                            Csize = (int)Math.Round(Co3s[i1 + 16]);
                            Lorg = (int)Math.Round(Co3s[i1 + 17]);
                            // Lorg picks the text anchor: 0 for the pixel midpoint, 30 for the
                            // first end, 90 for the second; any other value leaves xpm/ypm from
                            // the previous item.
                            if (Lorg == 0)
                            {
                                xpm = (int)Math.Round((x1p + x2p) / 2.0);
                                ypm = (int)Math.Round((y1p + y2p) / 2.0);
                            }
                            if (Lorg == 30)
                            {
                                xpm = x1p;
                                ypm = y1p;
                            }
                            if (Lorg == 90)
                            {
                                xpm = x2p;
                                ypm = y2p;
                            }
                            // Ldir comes from the pixel slope: ends (100,200) and (200,100) give
                            // atan(-1) = -0.785 rad, so -45 degrees. A vertical line uses -1.57
                            // rad, about -89.95 degrees, and atan keeps the result between -90 and
                            // 90 whichever end comes first.
                            Ldir = 0;
                            if (x2p == x1p)
                                Ldir = -1.57;
                            else
                            {
                                Ldir = Math.Atan(((double)y2p - y1p) / (x2p - x1p));
                            }
                            Ldir = Ldir * 180 / Math.PI;
                            // A QQ dimension in 3D gets no text; its lines and axy/axym rows are
                            // already done.
                            if (Co3s[i1 + 2] == 4 & typdess == "3D")
                            {
                            }
                            else
                            {
                                // For DXF the anchor is taken in world coordinates with the same
                                // Lorg choice, and the angle is negated because pixel y runs
                                // downward.
                                if (expDXF == 1)
                                {
                                    if (Lorg == 0)
                                    {
                                        Rx1DXF = (Rx1 + Rx2) / 2.0;
                                        Ry1DXF = (Ry1 + Ry2) / 2.0;
                                        Rz1DXF = (Rz1 + Rz2) / 2.0;
                                    }
                                    if (Lorg == 30)
                                    {
                                        Rx1DXF = Rx1;
                                        Ry1DXF = Ry1;
                                        Rz1DXF = Rz1;
                                    }
                                    if (Lorg == 90)
                                    {
                                        Rx1DXF = Rx2;
                                        Ry1DXF = Ry2;
                                        Rz1DXF = Rz2;
                                    }
                                    Ldir = -Ldir;
                                }
                                TexteCote();
                            }
                            ItIsCote = 0;
                        }
                        // This is also a 20-slot jump, taken even when the record drew nothing.
                        i1 = i1 + 20 - 1;
                    }
                    else
                    {
                        // These are labels. Kind 5 puts text at one point, kind 4 puts it at the
                        // end of a leader from the first point to +6..+8, and kind 7 puts a value
                        // or character inside a circle. q at +15 is the character count; text size
                        // is at +10, anchor at +11 and angle at +12.
                        if ((Co3s[i1 + 1] == 4) | (Co3s[i1 + 1] == 5) | (Co3s[i1 + 1] == 7))
                        {
                            Style1Cote = 0;
                            q = Co3s[i1 + 15];
                            // Labels are not drawn in 3D, but i1 still skips the whole record
                            // below.
                            if (typdess == "3D")
                            {
                            }
                            else
                            {
                                if (Co3s[i1 + 2] != 0)
                                {
                                    coul = (int)Math.Round(Co3s[i1 + 9]);
                                    rb1 = (int)Math.Round(rgbstand[coul, 1 + (0)]);
                                    rb2 = (int)Math.Round(rgbstand[coul, 1 + (1)]);
                                    rb3 = (int)Math.Round(rgbstand[coul, 1 + (2)]);
                                    myPen = new Pen(Color.FromArgb(rb1, rb2, rb3), 1f);
                                    myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid;
                                    Rx1 = Co3s[i1 + 3 + (0)];
                                    Ry1 = Co3s[i1 + 3 + (1)];
                                    Rz1 = Co3s[i1 + 3 + (2)];
                                    if (typdess == "PLAN")
                                    {
                                        x1p = (int)Math.Round(Xgpix + Rx1 * rapixP);
                                        y1p = (int)Math.Round(Yhpix - Ry1 * rapixP);
                                        xpm = x1p;
                                        ypm = y1p;
                                        // Qdo starts empty, or as one space for a leader label,
                                        // before the characters are appended.
                                        Qdo = "";
                                        if (Co3s[i1 + 1] == 4)
                                        {
                                            Rx2 = Co3s[i1 + 6 + (0)];
                                            Ry2 = Co3s[i1 + 6 + (1)];
                                            Rz2 = Co3s[i1 + 6 + (2)];
                                            x2p = (int)Math.Round(Xgpix + Rx2 * rapixP);
                                            y2p = (int)Math.Round(Yhpix - Ry2 * rapixP);
                                            // The leader is drawn through ligne(), and the text
                                            // anchor then moves to its far end.
                                            ligne();
                                            xpm = x2p;
                                            ypm = y2p;
                                            Qdo = " ";
                                        }
                                    }
                                    if (typdess == "QQ")
                                    {
                                        x1p = (int)Math.Round(Xgpix + Rx1 * rapixQ);
                                        y1p = (int)Math.Round(Yhpix - Ry1 * rapixQ);
                                        xpm = x1p;
                                        ypm = y1p;
                                        Qdo = "";
                                        if (Co3s[i1 + 1] == 4)
                                        {
                                            Rx2 = Co3s[i1 + 6 + (0)];
                                            Ry2 = Co3s[i1 + 6 + (1)];
                                            Rz2 = Co3s[i1 + 6 + (2)];
                                            x2p = (int)Math.Round(Xgpix + Rx2 * rapixQ);
                                            y2p = (int)Math.Round(Yhpix - Ry2 * rapixQ);
                                            // In QQ any record that gets this far has view code 4,
                                            // so this matches the flag the other branches set from
                                            // the code.
                                            ItIsCote = 1;
                                            ligne();
                                            xpm = x2p;
                                            ypm = y2p;
                                            Qdo = " ";
                                        }
                                    }
                                    if (typdess == "LONG")
                                    {
                                        x1p = (int)Math.Round(Xgpix + Rx1 * rapixL);
                                        y1p = (int)Math.Round(Yhpix - Rz1 * rapixL);
                                        xpm = x1p;
                                        ypm = y1p;
                                        Qdo = "";
                                        if (Co3s[i1 + 1] == 4)
                                        {
                                            Rx2 = Co3s[i1 + 6 + (0)];
                                            Ry2 = Co3s[i1 + 6 + (1)];
                                            Rz2 = Co3s[i1 + 6 + (2)];
                                            x2p = (int)Math.Round(Xgpix + Rx2 * rapixL);
                                            y2p = (int)Math.Round(Yhpix - Rz2 * rapixL);
                                            ligne();
                                            xpm = x2p;
                                            ypm = y2p;
                                            Qdo = " ";
                                        }
                                    }
                                    if (typdess == "TRANS")
                                    {
                                        x1p = (int)Math.Round(Xgpix + Ry1 * rapixT);
                                        y1p = (int)Math.Round(Yhpix - Rz1 * rapixT);
                                        xpm = x1p;
                                        ypm = y1p;
                                        Qdo = "";
                                        if (Co3s[i1 + 1] == 4)
                                        {
                                            Rx2 = Co3s[i1 + 6 + (0)];
                                            Ry2 = Co3s[i1 + 6 + (1)];
                                            Rz2 = Co3s[i1 + 6 + (2)];
                                            x2p = (int)Math.Round(Xgpix + Ry2 * rapixT);
                                            y2p = (int)Math.Round(Yhpix - Rz2 * rapixT);
                                            ligne();
                                            xpm = x2p;
                                            ypm = y2p;
                                            Qdo = " ";
                                        }
                                    }
                                    // Each label adds one axym row, placed at the text anchor
                                    // rather than at a midpoint.
                                    axy1m = axy1m + 1;
                                    axym[axy1m, 1] = xpm;
                                    axym[axy1m, 2] = ypm;
                                    axym[axy1m, 3] = 998;
                                    axym[axy1m, 4] = 0;
                                    axym[axy1m, 5] = 0;
                                    axym[axy1m, 6] = i1 + 2;
                                    Csize = (int)Math.Round(Co3s[i1 + 10]);
                                    Lorg = (int)Math.Round(Co3s[i1 + 11]);
                                    // The angle is stored in the record; it is negated for the
                                    // screen, whose y axis points down, and kept as stored for
                                    // DXF.
                                    if (expDXF == 1)
                                        Ldir = Co3s[i1 + 12]; else Ldir = -Co3s[i1 + 12];
                                    // For kind 7 with +16 equal to 1, the number at +17 is shown,
                                    // for example 12 gives "12"; otherwise +17 is a character
                                    // code, for example 65 gives "A".
                                    if (Co3s[i1 + 1] == 7)
                                    {
                                        if (Co3s[i1 + 16] == 1) Qdo = Conversions.ToString(Co3s[i1 + 17]);
                                        else
                                        {
                                            Qdo = (Conversions.ToString(Strings.Chr((int)Math.Round(Co3s[i1 + 17]))));
                                        }
                                    }
                                    else{
                                    // The characters are codes in slots +16 to +15+q; for example,
                                    // q 2 with 72 and 105 gives "Hi ". Only the next line is
                                    // inside the loop, so the trailing space is added once, and q
                                    // 0 gives just " ".
                                    for (i = 0; i <= ((int)Math.Round(q - 1)); i++)
                                        Qdo = Qdo + (Conversions.ToString(Strings.Chr((int) Math.Round(Co3s[i1 + 15 + 1 + i]))));
                                        Qdo = Qdo + " ";
                                    }
                                    LgCotedo = Qdo;
                                    // A leader that runs right to left switches the anchor code to
                                    // 9.
                                    if (Co3s[i1 + 1] == 4)
                                    {
                                        if (x1p > x2p) Lorg = 9;
                                    }
                                    // The DXF anchor is the point itself for kinds 5 and 7, and
                                    // the leader's far end for kind 4.
                                    if (expDXF == 1)
                                    {
                                        if ((Co3s[i1 + 1] == 5) | (Co3s[i1 + 1] == 7))
                                        {
                                            Rx1DXF = Rx1;
                                            Ry1DXF = Ry1;
                                            Rz1DXF = Rz1;
                                        }
                                        if (Co3s[i1 + 1]== 4)
                                        {
                                            Rx1DXF = Rx2;
                                            Ry1DXF = Ry2;
                                            Rz1DXF = Rz2;
                                        }
                                    }
                                    TexteCote();
                                    // Kind 7 also gets its circle: as a DXF row of type 5, on
                                    // screen with DrawArc, or in print mode by setting column 8 of
                                    // LigneC row LigneC1 to "1".
                                    if (Co3s[i1 + 1] == 7)
                                    {
                                        if (expDXF == 1)
                                        {
                                            lignedo = "CONTINU";
                                            pas = "0.75";
                                            Pdxf1 = Pdxf1 + 1;
                                            Pdxf[Pdxf1, 63] = Conversions.ToString(5);
                                            Pdxf[Pdxf1, 1] = Conversions.ToString(Rx1);
                                            Pdxf[Pdxf1, 2] = Conversions.ToString(Ry1);
                                            Pdxf[Pdxf1, 3] = Conversions.ToString(Rz1);
                                            // The DXF row holds the centre at the world point, the
                                            // size Csize*1.6 (16 for size 10), the colour index,
                                            // the line type name and "0.75".
                                            Pdxf[Pdxf1, 6] = Conversions.ToString(Csize * 1.6);
                                            Pdxf[Pdxf1, 7] = Conversions.ToString(coul); ;
                                            Pdxf[Pdxf1, 8] = lignedo;
                                            Pdxf[Pdxf1, 9] = pas;
                                        }
                                        else
                                        {
                                            if (Imprime == 0)
                                            {
                                                // The circle has diameter 2.2*Csize. For Csize 10 at
                                                // (100,50), the box starts at (90,39) and is 22
                                                // wide, because 89.5 rounds to the even 90, so it
                                                // centres about (101,50).
                                                TailleS10 = (int)Math.Round(Csize * 2.2);
                                                xp = (int)Math.Round(x1p - (Csize * 1.05));
                                                yp = (int)Math.Round(y1p - (Csize * 1.1));
                                                // A size near 0 would give an empty box, so the
                                                // diameter is kept at 1 or more.
                                                if (TailleS10 < 1) TailleS10 = 1;
                                                graph.DrawArc(myPen, xp, yp, TailleS10, TailleS10, 0, 360);
                                            }
                                            else
                                                LigneC[(int)Math.Round(LigneC1), 8] = Conversions.ToString(1);
                                        }
                                    }
                                    ItIsCote = 0;
                                }
                            }

                            // A label record is 15+q slots long: q 3 makes 18, so i1 moves 17 here
                            // and the loop adds one. q is read even in 3D and with view code 0, so
                            // the skip still lands on the next record.
                            i1 = (int)Math.Round(i1 + 15 + q - 1);
                        }
                    }
                }
            }
            // Reached when the loop runs to the end and when it stops at a view mismatch.
            DesacTranche = 0;
        }
    }
}
