/*
 * Draws a rectangular table frame centred on (xp, yp) onto the shared graph surface and, when
 * Imprime is 1, appends matching shape records to LigneS. It also finds the bar rows in BB1 that
 * lead from node J1isi toward node J2isi. Neither method takes parameters or returns a value:
 * TableauBase reads its centre, size, brushes and Typetableau from form fields and writes the
 * rounded corners into PosiAna row i1. NbJ1aJ2 reports through Nbj1, Cotej1, Nbj2 and Cotej2, so
 * every input field must be set before either call.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace DravaVia
{
    public partial class Form1 : Form
    {
        private int x2p;
        private int y2p;
        private int i1;
        private int xp;
        private int yp;
        /// <summary>
        /// Indexed by i1: columns 1 and 2 hold the centre, and columns 3 to 6 hold the top-left and
        /// bottom-right corners after rounding.
        /// </summary>
        private double[,] PosiAna;
        private int Nfin;
        /// <summary>
        /// A value of 0 selects FillTab for the background, and any other value selects FillTab2.
        /// </summary>
        private int CouFondIsi;
        /// <summary>
        /// Height and width of the frame, which is centred on xp and yp.
        /// </summary>
        private int Htab;
        private int Ltab;
        /// <summary>
        /// Results of NbJ1aJ2: the bar row found at each node, and which end of that bar touches
        /// the node (1 for its first node column, 2 for its second).
        /// </summary>
        private double Nbj1;
        private double Cotej1;
        private double Nbj2;
        private double Cotej2;
        private double Ndeb;
        /// <summary>
        /// Angles in radians from Math.Atan, which NbJ1aJ2 compares after rounding to one decimal.
        /// </summary>
        private double Ag1;
        private double Ag2;
        private double Jj1;
        private double Jj2;
        private Pen LineTab;
        private SolidBrush FillTab;
        private SolidBrush FillTab2;

        private void TableauBase()
        {
            // Math.Round rounds halves to even, so with xp 100 and Ltab 41, x1p is Round(79.5) =
            // 80 and x2p is Round(120.5) = 120, giving a frame 40 wide, not 41.
            x1p = (int)Math.Round((double)xp - (double)Ltab / 2.0);
            y1p = (int)Math.Round((double)yp - (double)Htab / 2.0);
            x2p = (int)Math.Round((double)xp + (double)Ltab / 2.0);
            y2p = (int)Math.Round((double)yp + (double)Htab / 2.0);

            // Typetableau 3 gets no background fill and no LigneS records, but its border below is
            // still drawn.
            if (Typetableau != 3)
            {
                // The fill extends 5 pixels beyond the border on every side, hence the -5 offset
                // and the +10 on each size.
                if (CouFondIsi == 0)
                    graph.FillRectangle(FillTab, x1p - 5, y1p - 5, Ltab + 10, Htab + 10);
                else
                    graph.FillRectangle(FillTab2, x1p - 5, y1p - 5, Ltab + 10, Htab + 10);
            }

            // LigneS1 is incremented before writing, so each record takes the next row, and it is
            // rounded to form the integer index.
            if (Imprime == 1 && Typetableau != 3)
            {
                LigneS1++;
                LigneS[(int)Math.Round(LigneS1), 1] = Convert.ToString(12);
                LigneS[(int)Math.Round(LigneS1), 2] = Convert.ToString(254);
                LigneS[(int)Math.Round(LigneS1), 3] = Convert.ToString(0);
                LigneS[(int)Math.Round(LigneS1), 4] = Convert.ToString(0);
                LigneS[(int)Math.Round(LigneS1), 5] = Convert.ToString(x1p - 5);
                LigneS[(int)Math.Round(LigneS1), 6] = Convert.ToString(y1p - 5);
                LigneS[(int)Math.Round(LigneS1), 7] = Convert.ToString(Ltab + 10);
                LigneS[(int)Math.Round(LigneS1), 8] = Convert.ToString(Htab + 10);
                LigneS[(int)Math.Round(LigneS1), 9] = Convert.ToString(0);
            }

            // The corners are stored after rounding, so PosiAna matches the pixels actually drawn.
            PosiAna[i1, 1] = xp;
            PosiAna[i1, 2] = yp;
            PosiAna[i1, 3] = x1p;
            PosiAna[i1, 4] = y1p;
            PosiAna[i1, 5] = x2p;
            PosiAna[i1, 6] = y2p;

            // The border is drawn clockwise: top, right, bottom, then left. Each edge gets its own
            // record with codes 13 and 76 and its endpoints in columns 5 to 8. Columns 3, 4 and 9
            // are not written for these rows.
            graph.DrawLine(LineTab, x1p, y1p, x2p, y1p);
            if (Imprime == 1 && Typetableau != 3)
            {
                LigneS1++;
                LigneS[(int)Math.Round(LigneS1), 1] = Convert.ToString(13);
                LigneS[(int)Math.Round(LigneS1), 2] = Convert.ToString(76);
                LigneS[(int)Math.Round(LigneS1), 5] = Convert.ToString(x1p);
                LigneS[(int)Math.Round(LigneS1), 6] = Convert.ToString(y1p);
                LigneS[(int)Math.Round(LigneS1), 7] = Convert.ToString(x2p);
                LigneS[(int)Math.Round(LigneS1), 8] = Convert.ToString(y1p);
            }

            graph.DrawLine(LineTab, x2p, y1p, x2p, y2p);
            if (Imprime == 1 && Typetableau != 3)
            {
                LigneS1++;
                LigneS[(int)Math.Round(LigneS1), 1] = Convert.ToString(13);
                LigneS[(int)Math.Round(LigneS1), 2] = Convert.ToString(76);
                LigneS[(int)Math.Round(LigneS1), 5] = Convert.ToString(x2p);
                LigneS[(int)Math.Round(LigneS1), 6] = Convert.ToString(y1p);
                LigneS[(int)Math.Round(LigneS1), 7] = Convert.ToString(x2p);
                LigneS[(int)Math.Round(LigneS1), 8] = Convert.ToString(y2p);
            }

            graph.DrawLine(LineTab, x2p, y2p, x1p, y2p);
            if (Imprime == 1 && Typetableau != 3)
            {
                LigneS1++;
                LigneS[(int)Math.Round(LigneS1), 1] = Convert.ToString(13);
                LigneS[(int)Math.Round(LigneS1), 2] = Convert.ToString(76);
                LigneS[(int)Math.Round(LigneS1), 5] = Convert.ToString(x2p);
                LigneS[(int)Math.Round(LigneS1), 6] = Convert.ToString(y2p);
                LigneS[(int)Math.Round(LigneS1), 7] = Convert.ToString(x1p);
                LigneS[(int)Math.Round(LigneS1), 8] = Convert.ToString(y2p);
            }

            // The closing edge returns to the top-left corner where the top edge began.
            graph.DrawLine(LineTab, x1p, y2p, x1p, y1p);
            if (Imprime == 1 && Typetableau != 3)
            {
                LigneS1++;
                LigneS[(int)Math.Round(LigneS1), 1] = Convert.ToString(13);
                LigneS[(int)Math.Round(LigneS1), 2] = Convert.ToString(76);
                LigneS[(int)Math.Round(LigneS1), 5] = Convert.ToString(x1p);
                LigneS[(int)Math.Round(LigneS1), 6] = Convert.ToString(y2p);
                LigneS[(int)Math.Round(LigneS1), 7] = Convert.ToString(x1p);
                LigneS[(int)Math.Round(LigneS1), 8] = Convert.ToString(y1p);
            }
        }

        /// <summary>
        /// The fields Nbj1, Cotej1, Nbj2 and Cotej2 are never cleared here. On a rejection message,
        /// or when no bar matches, they keep whatever values they held before the call.
        /// </summary>
        private void NbJ1aJ2()
        {
            // j is a form field rather than a local, so its last value stays set after return. BB1
            // rows run from 1 to B1i.
            for (j = 1; j <= B1i; j++)
            {
                if (BB1[j, 1] == J1isi && BB1[j, 2] == J2isi)
                {
                    // Equal NN2d column-1 values (to three decimals) mark the aligned case.
                    // Typetableau 17 refuses that case and Typetableau 15 refuses the other, each
                    // showing a message and returning at once.
                    if (Math.Round(NN2d[J1isi, 1], 3) == Math.Round(NN2d[J2isi, 1], 3))
                    {
                        if (Typetableau == 17)
                        {
                            Microsoft.VisualBasic.Interaction.MsgBox("Pas sur poteaux !");
                            return;
                        }
                    }
                    else
                    {
                        if (Typetableau == 15)
                        {
                            Microsoft.VisualBasic.Interaction.MsgBox("Pas sur traverses !");
                            return;
                        }
                    }
                    // One direct bar serves both ends. Cotej1 is 1 because J1isi sits in the bar's
                    // first column.
                    Nbj1 = j;
                    Cotej1 = 1;
                    Nbj2 = j;
                    Cotej2 = 2;
                    return;
                }
                // Same bar stored the other way round, so the end numbers swap.
                if (BB1[j, 2] == J1isi && BB1[j, 1] == J2isi)
                {
                    if (Math.Round(NN2d[J1isi, 1], 3) == Math.Round(NN2d[J2isi, 1], 3))
                    {
                        if (Typetableau == 17)
                        {
                            Microsoft.VisualBasic.Interaction.MsgBox("Pas sur poteaux !");
                            return;
                        }
                    }
                    else
                    {
                        if (Typetableau == 15)
                        {
                            Microsoft.VisualBasic.Interaction.MsgBox("Pas sur traverses !");
                            return;
                        }
                    }
                    Nbj1 = j;
                    Cotej1 = 2;
                    Nbj2 = j;
                    Cotej2 = 1;
                    return;
                }
            }

            // No single bar joins the nodes, so each node gets its own bar, matched by the same
            // alignment test as above.
            if (Math.Round(NN2d[J1isi, 1], 3) == Math.Round(NN2d[J2isi, 1], 3))
            {
                if (Typetableau == 17)
                {
                    Microsoft.VisualBasic.Interaction.MsgBox("Pas sur poteaux !");
                    return;
                }

                // This loop examines only bars whose first node is J1isi. The far node must have a
                // larger NN1 column-2 value and an equal NN1 column-1 value to three decimals. The
                // first such row wins.
                for (j = 1; j <= B1i; j++)
                {
                    Ndeb = BB1[j, 1];
                    Nfin = (int)Math.Round(BB1[j, 2]);
                    if (Ndeb == J1isi
                        && NN1[Nfin, 2] > NN1[(int)Math.Round(Ndeb), 2]
                        && Math.Round(NN1[(int)Math.Round(Ndeb), 1], 3) == Math.Round(NN1[Nfin, 1], 3))
                    {
                        Nbj1 = j;
                        Cotej1 = 1;
                        break;
                    }
                }

                // This is the mirror search: the bar must end at J2isi and start at a node with a
                // smaller NN1 column-2 value and the same column-1 value.
                for (j = 1; j <= B1i; j++)
                {
                    Ndeb = BB1[j, 1];
                    Nfin = (int)Math.Round(BB1[j, 2]);
                    if (Nfin == J2isi
                        && NN1[(int)Math.Round(Ndeb), 2] < NN1[Nfin, 2]
                        && Math.Round(NN1[(int)Math.Round(Ndeb), 1], 3) == Math.Round(NN1[Nfin, 1], 3))
                    {
                        Nbj2 = j;
                        Cotej2 = 2;
                        return;
                    }
                }
            }
            else
            {
                if (Typetableau == 15)
                {
                    Microsoft.VisualBasic.Interaction.MsgBox("Pas sur traverses !");
                    return;
                }

                // This is the reference slope angle from J1isi to J2isi. The denominator cannot be
                // zero here, because the rounded column-1 values already differ.
                Ag1 = Math.Atan((NN2d[J2isi, 2] - NN2d[J1isi, 2]) / (NN2d[J2isi, 1] - NN2d[J1isi, 1]));

                for (j = 1; j <= B1i; j++)
                {
                    Jj1 = BB1[j, 1];
                    Jj2 = BB1[j, 2];
                    if (Jj1 == J1isi)
                    {
                        int n2 = (int)Math.Round(Jj2);
                        // The neighbour must lie strictly between J1isi and J2isi in NN1 column 1.
                        // When J2isi's value is below J1isi's, nothing can satisfy this test and
                        // Nbj1 is left untouched.
                        if (NN1[n2, 1] > NN1[J1isi, 1] && NN1[n2, 1] < NN1[J2isi, 1])
                        {
                            Ag2 = Math.Atan((NN2d[n2, 2] - NN2d[J1isi, 2]) / (NN2d[n2, 1] - NN2d[J1isi, 1]));
                            // Slopes match when they round to the same tenth of a radian. For
                            // example, 0.36 and 0.44 both round to 0.4 and match, while 0.44 and
                            // 0.46 round to 0.4 and 0.5 and do not.
                            if (Math.Round(Ag1, 1) == Math.Round(Ag2, 1))
                            {
                                Nbj1 = j;
                                Cotej1 = 1;
                                break;
                            }
                        }
                    }
                    // The bar may be stored with J1isi as its second node. Cotej1 is then 2, and
                    // the loop stops at the first accepted row either way.
                    if (Jj2 == J1isi)
                    {
                        int n1 = (int)Math.Round(Jj1);
                        if (NN1[n1, 1] > NN1[J1isi, 1] && NN1[n1, 1] < NN1[J2isi, 1])
                        {
                            Ag2 = Math.Atan((NN2d[n1, 2] - NN2d[J1isi, 2]) / (NN2d[n1, 1] - NN2d[J1isi, 1]));
                            if (Math.Round(Ag1, 1) == Math.Round(Ag2, 1))
                            {
                                Nbj1 = j;
                                Cotej1 = 2;
                                break;
                            }
                        }
                    }
                }

                // The J2isi side measures the slope from the neighbour toward J2isi. The angle
                // tests the same line as Ag1, and the neighbour must again fall between the two
                // nodes.
                for (j = 1; j <= B1i; j++)
                {
                    Jj1 = BB1[j, 1];
                    Jj2 = BB1[j, 2];
                    if (Jj2 == J2isi)
                    {
                        int n1 = (int)Math.Round(Jj1);
                        if (NN1[n1, 1] < NN1[J2isi, 1] && NN1[n1, 1] > NN1[J1isi, 1])
                        {
                            Ag2 = Math.Atan((NN2d[J2isi, 2] - NN2d[n1, 2]) / (NN2d[J2isi, 1] - NN2d[n1, 1]));
                            if (Math.Round(Ag1, 1) == Math.Round(Ag2, 1))
                            {
                                Nbj2 = j;
                                Cotej2 = 2;
                                // Cotej2 is 2 when J2isi is the bar's second node and 1 when it is
                                // the first. The first accepted row ends the method.
                                return;
                            }
                        }
                    }
                    if (Jj1 == J2isi)
                    {
                        int n2 = (int)Math.Round(Jj2);
                        if (NN1[n2, 1] < NN1[J2isi, 1] && NN1[n2, 1] > NN1[J1isi, 1])
                        {
                            Ag2 = Math.Atan((NN2d[J2isi, 2] - NN2d[n2, 2]) / (NN2d[J2isi, 1] - NN2d[n2, 1]));
                            if (Math.Round(Ag1, 1) == Math.Round(Ag2, 1))
                            {
                                Nbj2 = j;
                                Cotej2 = 1;
                                return;
                            }
                        }
                    }
                }
            }
        }
    }
}
