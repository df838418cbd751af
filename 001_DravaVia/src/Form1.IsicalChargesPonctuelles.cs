/*
 * Handles point and distributed loads for the form and maps nodes onto a 2D frame. Pontauto
 * appends sixteen six-value load records to CH1, spread over four consecutive case numbers, and
 * advances the counters C4i and Ncc as it goes. The button handlers each prepare the shared
 * NumericUpDown74 entry and store a load type code in TypCC and a caption in NomCC. Noeuds3Den2D
 * needs Stx0..Stz1, NN3d and N1i set first. It projects every node in NN3d onto the line of a
 * reference segment, writes a signed position along the segment and an offset from it into NN2d,
 * then copies NN2d into NN1 divided by 1000.
 */
using System;
using System.Windows.Forms;

namespace DravaVia
{
    public partial class Form1 : Form
    {
        /// <summary>
        /// Together with Stx0 and Stx1, these give the Y and Z of the two ends of the reference
        /// segment that Noeuds3Den2D projects onto.
        /// </summary>
        double Sty0, Stz0, Sty1, Stz1;
        /// <summary>
        /// Ljj is the unrounded segment length and LgSt the same length rounded. Lj1 and Lj2 are a
        /// node's distances to the start and end. LgSt0 and LgSt1 are the rounded distances from
        /// the node's projected point to the start and end.
        /// </summary>
        double Ljj, Lj1, Lj2, LgSt, LgSt0, LgSt1;
        /// <summary>
        /// Rows 1..N1i are used and row 0 and column 0 are not, so N1i must stay at or below
        /// 100000. NN3d holds X, Y, Z in columns 1–3, and NN2d and NN1 hold along-segment position
        /// and offset in columns 1–2.
        /// </summary>
        double[,] NN3d = new double[100001, 4], NN2d = new double[100001, 3], NN1 = new double[100001, 3];
        /// <summary>
        /// Flat record table: record k occupies indices k*6+1 to k*6+6, so index 0 is never written
        /// and C4i must stay at or below 99999 when a record is written.
        /// </summary>
        double[] CH1 = new double[600001];

        /// <summary>
        /// Writes four cases, Ncc to Ncc+3, of four records each. In each case, J1isi and J2isi
        /// both get a code-2 record with a negated Pontv value and a code-1 record with a Ponth
        /// value. The codes match the TypCC numbers 1 and 2 that the node-load buttons set.
        /// Afterwards C4i has grown by 16 but Ncc only by 3, so Ncc names the last case written.
        /// </summary>
        void Pontauto()
        {
            // Record fields: case number, type code, the J value, the magnitude, then 9999 in
            // fields 5 and 6.
            CH1[C4i * 6 + 1] = Ncc;
            CH1[C4i * 6 + 2] = 2;
            CH1[C4i * 6 + 3] = J1isi;
            CH1[C4i * 6 + 4] = -Pontvmaxi;
            CH1[C4i * 6 + 5] = 9999;
            CH1[C4i * 6 + 6] = 9999;
            C4i = C4i + 1;
            CH1[C4i * 6 + 1] = Ncc;
            CH1[C4i * 6 + 2] = 1;
            CH1[C4i * 6 + 3] = J1isi;
            CH1[C4i * 6 + 4] = Ponthmaxi;
            CH1[C4i * 6 + 5] = 9999;
            CH1[C4i * 6 + 6] = 9999;
            C4i = C4i + 1;
            CH1[C4i * 6 + 1] = Ncc;
            CH1[C4i * 6 + 2] = 2;
            CH1[C4i * 6 + 3] = J2isi;
            CH1[C4i * 6 + 4] = -Pontvmini;
            CH1[C4i * 6 + 5] = 9999;
            CH1[C4i * 6 + 6] = 9999;
            C4i = C4i + 1;
            CH1[C4i * 6 + 1] = Ncc;
            CH1[C4i * 6 + 2] = 1;
            CH1[C4i * 6 + 3] = J2isi;
            CH1[C4i * 6 + 4] = Ponthmini;
            CH1[C4i * 6 + 5] = 9999;
            CH1[C4i * 6 + 6] = 9999;
            C4i = C4i + 1;
            // Second case: same values, but J1isi now takes the minimum pair and J2isi the maximum
            // pair.
            Ncc = Ncc + 1;
            CH1[C4i * 6 + 1] = Ncc;
            CH1[C4i * 6 + 2] = 2;
            CH1[C4i * 6 + 3] = J1isi;
            CH1[C4i * 6 + 4] = -Pontvmini;
            CH1[C4i * 6 + 5] = 9999;
            CH1[C4i * 6 + 6] = 9999;
            C4i = C4i + 1;
            CH1[C4i * 6 + 1] = Ncc;
            CH1[C4i * 6 + 2] = 1;
            CH1[C4i * 6 + 3] = J1isi;
            CH1[C4i * 6 + 4] = Ponthmini;
            CH1[C4i * 6 + 5] = 9999;
            CH1[C4i * 6 + 6] = 9999;
            C4i = C4i + 1;
            CH1[C4i * 6 + 1] = Ncc;
            CH1[C4i * 6 + 2] = 2;
            CH1[C4i * 6 + 3] = J2isi;
            CH1[C4i * 6 + 4] = -Pontvmaxi;
            CH1[C4i * 6 + 5] = 9999;
            CH1[C4i * 6 + 6] = 9999;
            C4i = C4i + 1;
            CH1[C4i * 6 + 1] = Ncc;
            CH1[C4i * 6 + 2] = 1;
            CH1[C4i * 6 + 3] = J2isi;
            CH1[C4i * 6 + 4] = Ponthmaxi;
            CH1[C4i * 6 + 5] = 9999;
            CH1[C4i * 6 + 6] = 9999;
            C4i = C4i + 1;
            // Third case repeats the first with the horizontal values negated.
            Ncc = Ncc + 1;
            CH1[C4i * 6 + 1] = Ncc;
            CH1[C4i * 6 + 2] = 2;
            CH1[C4i * 6 + 3] = J1isi;
            CH1[C4i * 6 + 4] = -Pontvmaxi;
            CH1[C4i * 6 + 5] = 9999;
            CH1[C4i * 6 + 6] = 9999;
            C4i = C4i + 1;
            CH1[C4i * 6 + 1] = Ncc;
            CH1[C4i * 6 + 2] = 1;
            CH1[C4i * 6 + 3] = J1isi;
            CH1[C4i * 6 + 4] = -Ponthmaxi;
            CH1[C4i * 6 + 5] = 9999;
            CH1[C4i * 6 + 6] = 9999;
            C4i = C4i + 1;
            CH1[C4i * 6 + 1] = Ncc;
            CH1[C4i * 6 + 2] = 2;
            CH1[C4i * 6 + 3] = J2isi;
            CH1[C4i * 6 + 4] = -Pontvmini;
            CH1[C4i * 6 + 5] = 9999;
            CH1[C4i * 6 + 6] = 9999;
            C4i = C4i + 1;
            CH1[C4i * 6 + 1] = Ncc;
            CH1[C4i * 6 + 2] = 1;
            CH1[C4i * 6 + 3] = J2isi;
            CH1[C4i * 6 + 4] = -Ponthmini;
            CH1[C4i * 6 + 5] = 9999;
            CH1[C4i * 6 + 6] = 9999;
            C4i = C4i + 1;
            // Fourth case repeats the second with the horizontal values negated.
            Ncc = Ncc + 1;
            CH1[C4i * 6 + 1] = Ncc;
            CH1[C4i * 6 + 2] = 2;
            CH1[C4i * 6 + 3] = J1isi;
            CH1[C4i * 6 + 4] = -Pontvmini;
            CH1[C4i * 6 + 5] = 9999;
            CH1[C4i * 6 + 6] = 9999;
            C4i = C4i + 1;
            CH1[C4i * 6 + 1] = Ncc;
            CH1[C4i * 6 + 2] = 1;
            CH1[C4i * 6 + 3] = J1isi;
            CH1[C4i * 6 + 4] = -Ponthmini;
            CH1[C4i * 6 + 5] = 9999;
            CH1[C4i * 6 + 6] = 9999;
            C4i = C4i + 1;
            CH1[C4i * 6 + 1] = Ncc;
            CH1[C4i * 6 + 2] = 2;
            CH1[C4i * 6 + 3] = J2isi;
            CH1[C4i * 6 + 4] = -Pontvmaxi;
            CH1[C4i * 6 + 5] = 9999;
            CH1[C4i * 6 + 6] = 9999;
            C4i = C4i + 1;
            CH1[C4i * 6 + 1] = Ncc;
            CH1[C4i * 6 + 2] = 1;
            CH1[C4i * 6 + 3] = J2isi;
            CH1[C4i * 6 + 4] = -Ponthmaxi;
            CH1[C4i * 6 + 5] = 9999;
            CH1[C4i * 6 + 6] = 9999;
            // Ncc is not advanced after this group, so a later call reuses this case number unless
            // the caller increments Ncc first.
            C4i = C4i + 1;
        }

        /// <summary>
        /// Shows the unit and prompt, resets the entry to 0 and records TypCC 1 with its caption
        /// for a horizontal load on a node. The other handlers follow the same steps with their own
        /// codes.
        /// </summary>
        private void Button291_Click(object sender, EventArgs e)
        {
            Label192.Text = "Kg";
            Label193.Text = "Charge horizontale sur noeud (positive de gauche à droite)";
            Label192.Visible = true;
            NumericUpDown74.Visible = true;
            Label193.Visible = true;
            NumericUpDown74.Value = 0;
            NumericUpDown74.Focus();
            // Selecting up to 20 characters covers the whole displayed 0, so the first keystroke
            // replaces it instead of appending.
            NumericUpDown74.Select(0, 20);
            TypCC = 1;
            NomCC = "Charge horizontale Kg ";
            Button296.Enabled = false;
        }

        /// <summary>
        /// TypCC 2, vertical load on a node, positive upward according to the prompt.
        /// </summary>
        private void Button288_Click(object sender, EventArgs e)
        {
            Label192.Text = "Kg";
            Label193.Text = "Charge verticale sur noeud (positive de bas en haut)";
            Label192.Visible = true;
            NumericUpDown74.Visible = true;
            Label193.Visible = true;
            NumericUpDown74.Value = 0;
            NumericUpDown74.Focus();
            NumericUpDown74.Select(0, 20);
            TypCC = 2;
            NomCC = "Charge verticale Kg ";
            Button296.Enabled = false;
        }

        /// <summary>
        /// TypCC 3, moment on a node; the unit label switches to M.Kg.
        /// </summary>
        private void Button292_Click(object sender, EventArgs e)
        {
            Label192.Text = "M.Kg";
            Label193.Text = "Moment sur noeud (positive sens trigonométrique)";
            Label192.Visible = true;
            NumericUpDown74.Visible = true;
            Label193.Visible = true;
            NumericUpDown74.Value = 0;
            NumericUpDown74.Focus();
            NumericUpDown74.Select(0, 20);
            TypCC = 3;
            NomCC = "Moment M.Kg ";
            Button296.Enabled = false;
        }

        /// <summary>
        /// TypCC 7, moment on a bar. NomCC is the same text as for code 3, so only TypCC tells the
        /// two apart.
        /// </summary>
        private void Button371_Click(object sender, EventArgs e)
        {
            Label192.Text = "M.Kg";
            Label193.Text = "Moment sur barre (positive sens trigonométrique)";
            Label192.Visible = true;
            NumericUpDown74.Visible = true;
            Label193.Visible = true;
            NumericUpDown74.Value = 0;
            NumericUpDown74.Focus();
            NumericUpDown74.Select(0, 20);
            TypCC = 7;
            NomCC = "Moment M.Kg ";
            Button296.Enabled = false;
        }

        /// <summary>
        /// TypCC 5, vertical load on a bar. NomCC matches code 2, so TypCC is the distinguishing
        /// value.
        /// </summary>
        private void Button372_Click(object sender, EventArgs e)
        {
            Label192.Text = "Kg";
            Label193.Text = "Charge verticale sur barre (positive de bas en haut)";
            Label192.Visible = true;
            NumericUpDown74.Visible = true;
            Label193.Visible = true;
            NumericUpDown74.Value = 0;
            NumericUpDown74.Focus();
            NumericUpDown74.Select(0, 20);
            TypCC = 5;
            NomCC = "Charge verticale Kg ";
            Button296.Enabled = false;
        }

        /// <summary>
        /// TypCC 4, horizontal load on a bar. NomCC matches code 1.
        /// </summary>
        private void Button373_Click(object sender, EventArgs e)
        {
            Label192.Text = "Kg";
            Label193.Text = "Charge horizontale sur barre (positive de gauche à droite)";
            Label192.Visible = true;
            NumericUpDown74.Visible = true;
            Label193.Visible = true;
            NumericUpDown74.Value = 0;
            NumericUpDown74.Focus();
            NumericUpDown74.Select(0, 20);
            TypCC = 4;
            NomCC = "Charge horizontale Kg ";
            Button296.Enabled = false;
        }

        /// <summary>
        /// TypCC 6, point load perpendicular to a bar.
        /// </summary>
        private void Button374_Click(object sender, EventArgs e)
        {
            Label192.Text = "Kg";
            Label193.Text = "Charge perpendiculaire à une barre (positive sens trigonométrique)";
            Label192.Visible = true;
            NumericUpDown74.Visible = true;
            Label193.Visible = true;
            NumericUpDown74.Value = 0;
            NumericUpDown74.Focus();
            NumericUpDown74.Select(0, 20);
            TypCC = 6;
            NomCC = "Charge perpendiculaire Kg ";
            Button296.Enabled = false;
        }

        /// <summary>
        /// TypCC 8, uniform horizontal load along a bar, in Kg/ml.
        /// </summary>
        private void Button293_Click(object sender, EventArgs e)
        {
            Label192.Text = "Kg/ml";
            Label193.Text = "Charge uniforme horizontale sur barre (positive de gauche à droite)";
            Label192.Visible = true;
            NumericUpDown74.Visible = true;
            Label193.Visible = true;
            NumericUpDown74.Value = 0;
            NumericUpDown74.Focus();
            NumericUpDown74.Select(0, 20);
            TypCC = 8;
            NomCC = "Charge X uniforme Kg/ml ";
            Button296.Enabled = false;
        }

        /// <summary>
        /// TypCC 9, uniform vertical load along a bar, in Kg/ml.
        /// </summary>
        private void Button289_Click(object sender, EventArgs e)
        {
            Label192.Text = "Kg/ml";
            Label193.Text = "Charge uniforme verticale sur barre (positive de bas en haut)";
            Label192.Visible = true;
            NumericUpDown74.Visible = true;
            Label193.Visible = true;
            NumericUpDown74.Value = 0;
            NumericUpDown74.Focus();
            NumericUpDown74.Select(0, 20);
            TypCC = 9;
            NomCC = "Charge Y uniforme Kg/ml ";
            Button296.Enabled = false;
        }

        /// <summary>
        /// TypCC 10, uniform perpendicular load along a bar, in Kg/ml.
        /// </summary>
        private void Button290_Click(object sender, EventArgs e)
        {
            Label192.Text = "Kg/ml";
            Label193.Text = "Charge uniforme perpendiculaire sur barre (positive de bas en haut)";
            Label192.Visible = true;
            NumericUpDown74.Visible = true;
            Label193.Visible = true;
            NumericUpDown74.Value = 0;
            NumericUpDown74.Focus();
            NumericUpDown74.Select(0, 20);
            TypCC = 10;
            NomCC = "Charge P uniforme Kg/ml ";
            Button296.Enabled = false;
        }

        /// <summary>
        /// For each node 1..N1i, finds its position along the segment Stx0..Stz1 and its distance
        /// from that line. It then fills NN2d and NN1. The shared fields j, x1..z3, Xx..Zz and A
        /// are overwritten.
        /// </summary>
        void Noeuds3Den2D()
        {
            // Ici    Stx0 ,Sty0 ,Stz0  -  Stx1  , Sty1  , Stz1 sont les cod 3d du segment 2D Stx1     Sty1      Stz1
            // A tout moment Lj1,Lj2,Ljj sont les longueur des triangles d'un noed
            LgSt = System.Math.Round(System.Math.Sqrt(System.Math.Pow(Stx1 - Stx0, 2) + System.Math.Pow(Sty1 - Sty0, 2) + System.Math.Pow(Stz1 - Stz0, 2)), 0);
            // The unrounded length feeds the flat-triangle test, while the rounded LgSt is used
            // for output and for the position comparisons below.
            Ljj = System.Math.Sqrt(System.Math.Pow(Stx1 - Stx0, 2) + System.Math.Pow(Sty1 - Sty0, 2) + System.Math.Pow(Stz1 - Stz0, 2));
            for (j = 1; j <= N1i; j++)
            {
                x1 = Stx0;
                y1 = Sty0;
                z1 = Stz0;
                x2 = Stx1;
                y2 = Sty1;
                z2 = Stz1;
                x3 = NN3d[j, 1];
                y3 = NN3d[j, 2];
                z3 = NN3d[j, 3];
                // A node exactly at the start maps to the origin (0, 0); the match needs exact
                // equality on all three coordinates.
                if (x3 == Stx0 & y3 == Sty0 & z3 == Stz0)
                {
                    NN2d[j, 1] = 0;
                    NN2d[j, 2] = 0;
                }
                else
                if (x3 == Stx1 & y3 == Sty1 & z3 == Stz1)
                {
                    // A node exactly at the end maps to (LgSt, 0).
                    NN2d[j, 1] = LgSt;
                    NN2d[j, 2] = 0;
                }
                else
                {
                    Lj1 = System.Math.Sqrt(System.Math.Pow(x3 - Stx0, 2) + System.Math.Pow(y3 - Sty0, 2) + System.Math.Pow(z3 - Stz0, 2));
                    Lj2 = System.Math.Sqrt(System.Math.Pow(x3 - Stx1, 2) + System.Math.Pow(y3 - Sty1, 2) + System.Math.Pow(z3 - Stz1, 2));
                    // The node is on the segment's line when, to two decimals, Lj1+Lj2 or
                    // |Lj1−Lj2| equals the length. For example, with a length of 1000: Lj1=300 and
                    // Lj2=700 give a sum of 1000, and Lj1=1500 and Lj2=500 give a difference of
                    // 1000.
                    if (System.Math.Round(Lj1 + Lj2, 2) == System.Math.Round(Ljj, 2) | System.Math.Round(Lj1 - Lj2, 2) == System.Math.Round(Ljj, 2) | System.Math.Round(Lj2 - Lj1, 2) == System.Math.Round(Ljj, 2))
                    {
                        // On the line the node is its own projected point, so its distances serve
                        // directly as LgSt0 and LgSt1 and the offset is 0.
                        LgSt0 = System.Math.Round(Lj1, 0);
                        LgSt1 = System.Math.Round(Lj2, 0);
                        NN2d[j, 2] = 0;
                    // Le noeud est en position dans le cas ou le triangle est plat
                    }
                    else
                    {
                        // Le noeud est hors du point Stx0,... ,  Stx1,... donc la composition en deux trianges ne donne pas le  triangle mini
                        //   en continuit?

                        do
                        {
                            x3 = NN3d[j, 1];
                            y3 = NN3d[j, 2];
                            z3 = NN3d[j, 3];
                            // x1..z3 hold the two segment ends and the node at this call. The Xx,
                            // Yy, Zz left afterwards are used as the candidate foot point on the
                            // line.
                            Ht_triangle();
                            // celule noeud en 3D triangle 1
                            x1sos = x1;
                            y1sos = y1;
                            z1sos = z1;
                            x2sos = x2;
                            y2sos = y2;
                            z2sos = z2;
                            // Builds a second triangle from the node, the candidate point and one
                            // saved segment end, so the angle at the candidate point can be
                            // checked.
                            x1 = x3;
                            y1 = y3;
                            z1 = z3;
                            x2 = Xx;
                            y2 = Yy;
                            z2 = Zz;
                            // The first saved end is used only when all three of its coordinates
                            // differ from the candidate's; otherwise the second end is used. This
                            // keeps the third vertex off the candidate point.
                            if (x1sos != Xx & y1sos != Yy & z1sos != Zz)
                            {
                                x3 = x1sos;
                                y3 = y1sos;
                                z3 = z1sos;
                            }
                            else
                            {
                                x3 = x2sos;
                                y3 = y2sos;
                                z3 = z2sos;
                            }

                            Triangle_3d();
                            A = System.Math.Abs(A);
                            // The loop exits only when |A|, rounded to one decimal, equals 90.
                            // There is no other exit.
                            if (System.Math.Round(A, 1) == 90)
                            {
                                break;
                            }
                            else
                            {
                                // If the check fails, the segment ends are swapped and the
                                // projection is retried from the other end.
                                x1 = x2sos;
                                y1 = y2sos;
                                z1 = z2sos;
                                x2 = x1sos;
                                y2 = y1sos;
                                z2 = z1sos;
                            }
                        }
                        while (true);
                        // Restores the segment ends and the node so that the distances below start
                        // from known values.
                        x1 = Stx0;
                        y1 = Sty0;
                        z1 = Stz0;
                        x2 = Stx1;
                        y2 = Sty1;
                        z2 = Stz1;
                        x3 = NN3d[j, 1];
                        y3 = NN3d[j, 2];
                        z3 = NN3d[j, 3];
                        // The offset is the rounded distance from the node to the foot point. It
                        // is never negative, so nodes on either side of the line get the same
                        // value.
                        NN2d[j, 2] = System.Math.Round(System.Math.Sqrt(System.Math.Pow(x3 - Xx, 2) + System.Math.Pow(y3 - Yy, 2) + System.Math.Pow(z3 - Zz, 2)), 0);
                        // Rounded distances from the foot point to each end decide the sign of the
                        // along-segment position below.
                        LgSt0 = System.Math.Round(System.Math.Sqrt(System.Math.Pow(Xx - Stx0, 2) + System.Math.Pow(Yy - Sty0, 2) + System.Math.Pow(Zz - Stz0, 2)), 0);
                        LgSt1 = System.Math.Round(System.Math.Sqrt(System.Math.Pow(Xx - Stx1, 2) + System.Math.Pow(Yy - Sty1, 2) + System.Math.Pow(Zz - Stz1, 2)), 0);
                        // Le noeud est en position
                    }

                    // With LgSt=1000: a foot at 300 from both-sides-inside gives +300. A foot 300
                    // before the start (LgSt0=300, LgSt1=1300) gives −300. A foot 2000 before the
                    // start (2000 and 3000) gives −2000. A foot beyond the end (2500 and 1500)
                    // gives +2500. A foot at the end (1000 and 0) falls to the last branch, giving
                    // +1000.
                    if (LgSt0 < LgSt & LgSt1 < LgSt)
                        NN2d[j, 1] = LgSt0; // Le noeud est placé sur le segment
                    else
                    if (LgSt0 < LgSt & LgSt1 > LgSt)
                        NN2d[j, 1] = -LgSt0; // Le noeud est placé en amont
                    else
                    if (LgSt0 > LgSt & LgSt1 > LgSt & LgSt0 < LgSt1)
                        NN2d[j, 1] = -LgSt0;  // Le noeud est placé en amont
                    else
                        NN2d[j, 1] = LgSt0;     // Le noeud est placé en aval

                }
            }

            // Same row range as above. Dividing by 1000 turns, for example, 1500 into 1.5; column
            // 0 of NN1 is left untouched.
            for (j = 1; j <= N1i; j++)
            {
                NN1[j, 1] = NN2d[j, 1] / (float)1000;
                NN1[j, 2] = NN2d[j, 2] / (float)1000;
            }
        }
    }
}
