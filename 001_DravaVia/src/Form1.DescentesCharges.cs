/*
 * Draws and records a load table for the node selected by NTab, renumbers nodes in coordinate
 * order and rewrites every array holding node numbers, finds the bar with the widest end-node gap,
 * and checks marked bars for column-4 values of both signs. DescentesCharges draws on graph. When
 * Imprime is 1, it also appends one LigneS row per drawn item, advancing the shared counter
 * LigneS1 before each write. In Renum_rdm, Rn1 (new to old) and Rn11 (old to new) are built first.
 * Node data arrays are then permuted through Rn1, and stored node numbers are mapped through Rn11.
 * All methods share the form-level loop counters j, jj and jjj, so the value left in j by a search
 * loop is an input to the code after it.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
	public partial class Form1 : System.Windows.Forms.Form
	{
		// Members
        #region Members
        private double qqq;
        /// <summary>
        /// Per-node flag for Renum_rdm: 1.0 once the node has received its new number. It is reset
        /// to 0.0 at the start of each call so every node is a candidate again.
        /// </summary>
        private double[] Fait;
        /// <summary>
        /// Smallest second-column coordinate found in the current scan. It is an int, so later
        /// candidates are compared with the rounded value, and 1000 means no candidate was found.
        /// </summary>
        private int py1;
        private int C1i;
        /// <summary>
        /// Count of 6-slot records in CH1; loops walk CH1 in strides of 6.
        /// </summary>
        private int C4i;
        /// <summary>
        /// Largest absolute difference between the two end node numbers of any bar, set by K_rdm.
        /// Kbarre keeps the first bar that reaches it.
        /// </summary>
        private int Ki;
        private int Kbarre;
        /// <summary>
        /// When 1, Renum_rdm also remaps the node numbers stored in Ana and CH1.
        /// </summary>
        private int ChaFait;
        /// <summary>
        /// Smallest first-column coordinate among unnumbered nodes in the current scan; 1000.0
        /// means none is left.
        /// </summary>
        private double Px1;
        /// <summary>
        /// Two values per bar: column 1 marks the bars Tendue45023 checks, and column 2 receives
        /// that check's result.
        /// </summary>
        private double[,] TEN;
        /// <summary>
        /// Two values per node, reordered with the nodes by Renum_rdm.
        /// </summary>
        private double[,] DN1;
        /// <summary>
        /// Maps an old node number to its new number; it is the inverse of Rn1, which maps a new
        /// number to the old one.
        /// </summary>
        private double[] Rn11;
        /// <summary>
        /// Copies of NN1, NN2d and NN3d taken before renumbering, so the permutation reads old
        /// positions while the originals are overwritten.
        /// </summary>
        private double[,] On1;
        private double[,] On2;
        private double[,] On3;
        /// <summary>
        /// Selects the numbering order: 1 sorts by NN1 column 1 then column 2; any other value
        /// sorts by rounded column 2 then column 1.
        /// </summary>
        private int Renum;
        /// <summary>
        /// Last new number handed out, which is also the count of nodes numbered so far.
        /// </summary>
        private int Newn1;
        /// <summary>
        /// Index of the node holding the current minimum, which is the next node to be numbered.
        /// </summary>
        private int Npy1;
        /// <summary>
        /// Original start and end node numbers and AR1 values of the bar whose orientation is being
        /// checked.
        /// </summary>
        private int Ndep;
        private int Adep;
        private int Afin;
        /// <summary>
        /// Rows tagged by bar number in column 1; Tendue45023 reads column 4 over the 2*C1i rows
        /// starting at a bar's first row.
        /// </summary>
        private double[,] Men;
        /// <summary>
        /// Rows tagged in column 1 and compared with NTab; DescentesCharges reads columns 3, 4 and
        /// 5 over the C1i rows starting at the first match.
        /// </summary>
        private double[,] Mdc;
        /// <summary>
        /// Bar index of the Tendue45023 loop; after the early return it still holds the bar that
        /// stopped the check.
        /// </summary>
        private int Nb;
        /// <summary>
        /// Ana table index from 1 to 10, kept as a double and rounded on each use.
        /// </summary>
        private double Ftab1;
        /// <summary>
        /// A value of 1 or 2 also triggers the Ana remapping in Renum_rdm, even when ChaFait is not
        /// 1.
        /// </summary>
        private int ModiAvantCha;
        /// <summary>
        /// Becomes 1.0 in Tendue45023 as soon as any bar has TEN[bar,1] equal to 1.
        /// </summary>
        private double Tendu;
        /// <summary>
        /// Stays 1.0 unless Tendue45023 finds a marked bar with column-4 values of both signs.
        /// </summary>
        private double Tok;
        /// <summary>
        /// Largest positive and most negative column-4 value for one bar. Both start at 0, so each
        /// stays 0 when no value of its sign occurs.
        /// </summary>
        private double Enormal1;
        private double Enormal2;
        #endregion

        /// <summary>
        /// Draws the grid, title, row labels and headers, then three value columns with one row per
        /// load row for the node NTab. Positions derive from x1p, y1p, y2p, Lc, Hc and Hc1. Headers
        /// sit at y1p+Hc1+Hc, and data rows start one Hc lower.
        /// </summary>
        private void DescentesCharges()
        {
            // Horizontal rules: C1i+1 lines, the first at y1p+Hc and each one Hc below the
            // previous. For example, y1p=100, Hc=20 and C1i=3 give lines at 120, 140, 160 and 180.
            this.ipy = this.y1p;

            int end2 = checked(this.C1i + 1);
            for (this.j = 1; this.j <= end2; this.j = checked(this.j + 1))
            {
                this.ipy = checked(this.ipy + this.Hc);
                this.graph.DrawLine(this.LineTab, this.x1p, this.ipy, this.x2p, this.ipy);
                // Each recorded item takes the next LigneS row, because LigneS1 is incremented
                // before writing. For lines, columns 5 to 8 hold the two end points.
                if (this.Imprime == 1.0)
                {
                    this.LigneS1 += 1.0;
                    this.LigneS[checked((int)Math.Round(this.LigneS1)), 1] = Conversions.ToString(13);
                    this.LigneS[checked((int)Math.Round(this.LigneS1)), 2] = Conversions.ToString(76);
                    this.LigneS[checked((int)Math.Round(this.LigneS1)), 5] = Conversions.ToString(this.x1p);
                    this.LigneS[checked((int)Math.Round(this.LigneS1)), 6] = Conversions.ToString(this.ipy);
                    this.LigneS[checked((int)Math.Round(this.LigneS1)), 7] = Conversions.ToString(this.x2p);
                    this.LigneS[checked((int)Math.Round(this.LigneS1)), 8] = Conversions.ToString(this.ipy);
                }
            }

            // Three vertical dividers 8*Lc apart, at x1p+8Lc, x1p+16Lc and x1p+24Lc, each running
            // from the first rule down to y2p.
            this.ipx = this.x1p;
            this.j = 1;
            do
            {
                this.ipx = checked(this.ipx + (8 * this.Lc));
                this.graph.DrawLine(this.LineTab, this.ipx, checked(this.y1p + this.Hc), this.ipx, this.y2p);
                if (this.Imprime == 1.0)
                {
                    this.LigneS1 += 1.0;
                    this.LigneS[checked((int)Math.Round(this.LigneS1)), 1] = Conversions.ToString(13);
                    this.LigneS[checked((int)Math.Round(this.LigneS1)), 2] = Conversions.ToString(76);
                    this.LigneS[checked((int)Math.Round(this.LigneS1)), 5] = Conversions.ToString(this.ipx);
                    this.LigneS[checked((int)Math.Round(this.LigneS1)), 6] = Conversions.ToString(checked(this.y1p + this.Hc));
                    this.LigneS[checked((int)Math.Round(this.LigneS1)), 7] = Conversions.ToString(this.ipx);
                    this.LigneS[checked((int)Math.Round(this.LigneS1)), 8] = Conversions.ToString(this.y2p);
                }

                this.j = checked(this.j + 1);
            }
            while (this.j <= 3);

            // The title and row labels start half an Lc in from the left edge.
            this.ipx = checked((int)Math.Round((double)this.x1p + (double)this.Lc / 2.0));
            this.ipy = checked(this.y1p + this.Hc1);
            this.graph.DrawString("DESCENTES CHARGES (non pondéré)", this.FontTab, this.EcriTab1, (float)this.ipx, (float)this.ipy);
            if (this.Imprime == 1.0)
            {
                this.LigneS1 += 1.0;
                this.LigneS[checked((int)Math.Round(this.LigneS1)), 1] = Conversions.ToString(14);
                this.LigneS[checked((int)Math.Round(this.LigneS1)), 2] = Conversions.ToString(1);
                this.LigneS[checked((int)Math.Round(this.LigneS1)), 3] = "DESCENTES CHARGES (non pondéré)";
                this.LigneS[checked((int)Math.Round(this.LigneS1)), 4] = Conversions.ToString(0);
                this.LigneS[checked((int)Math.Round(this.LigneS1)), 5] = Conversions.ToString(this.ipx);
                this.LigneS[checked((int)Math.Round(this.LigneS1)), 6] = Conversions.ToString(this.ipy);
            }

            // Because ipy is advanced before each draw, the first label lands one Hc below the
            // header row, level with the first data row.
            this.ipy = checked(checked(this.y1p + this.Hc1) + this.Hc);
            for (this.j = 1; this.j <= this.C1i; this.j = checked(this.j + 1))
            {
                this.ipy = checked(this.ipy + this.Hc);
                this.ipx = checked((int)Math.Round((double)this.x1p + (double)this.Lc / 2.0));
                // An empty Ccdo entry falls back to a generated label; for example, row 2 becomes
                // "Cc 2".
                if (Operators.CompareString(this.Ccdo[this.j], "", false) == 0)
                    this.Qdo = "Cc " + Conversions.ToString(this.j);
                else
                {
                    this.Qdo = this.Ccdo[this.j];
                }

                this.graph.DrawString(this.Qdo, this.FontTab, this.EcriTab1, (float)this.ipx, (float)this.ipy);
                if (this.Imprime == 1.0)
                {
                    this.LigneS1 += 1.0;
                    this.LigneS[checked((int)Math.Round(this.LigneS1)), 1] = Conversions.ToString(14);
                    this.LigneS[checked((int)Math.Round(this.LigneS1)), 2] = Conversions.ToString(1);
                    this.LigneS[checked((int)Math.Round(this.LigneS1)), 3] = this.Qdo;
                    this.LigneS[checked((int)Math.Round(this.LigneS1)), 4] = Conversions.ToString(0);
                    this.LigneS[checked((int)Math.Round(this.LigneS1)), 5] = Conversions.ToString(this.ipx);
                    this.LigneS[checked((int)Math.Round(this.LigneS1)), 6] = Conversions.ToString(this.ipy);
                }
            }

            // Each header sits one Lc to the right of a divider, at x1p+9Lc, x1p+17Lc and
            // x1p+25Lc.
            this.ipx = checked(this.x1p + (8 * this.Lc) + this.Lc);
            this.ipy = checked(checked(this.y1p + this.Hc1) + this.Hc);
            this.graph.DrawString("V kg", this.FontTab, this.EcriTab1, (float)this.ipx, (float)this.ipy);
            if (this.Imprime == 1.0)
            {
                this.LigneS1 += 1.0;
                this.LigneS[checked((int)Math.Round(this.LigneS1)), 1] = Conversions.ToString(14);
                this.LigneS[checked((int)Math.Round(this.LigneS1)), 2] = Conversions.ToString(1);
                this.LigneS[checked((int)Math.Round(this.LigneS1)), 3] = "V kg";
                this.LigneS[checked((int)Math.Round(this.LigneS1)), 4] = Conversions.ToString(0);
                this.LigneS[checked((int)Math.Round(this.LigneS1)), 5] = Conversions.ToString(this.ipx);
                this.LigneS[checked((int)Math.Round(this.LigneS1)), 6] = Conversions.ToString(this.ipy);
            }

            this.ipx = checked(this.ipx + (8 * this.Lc));
            this.graph.DrawString("H kg", this.FontTab, this.EcriTab1, (float)this.ipx, (float)this.ipy);
            if (this.Imprime == 1.0)
            {
                this.LigneS1 += 1.0;
                this.LigneS[checked((int)Math.Round(this.LigneS1)), 1] = Conversions.ToString(14);
                this.LigneS[checked((int)Math.Round(this.LigneS1)), 2] = Conversions.ToString(1);
                this.LigneS[checked((int)Math.Round(this.LigneS1)), 3] = "H kg";
                this.LigneS[checked((int)Math.Round(this.LigneS1)), 4] = Conversions.ToString(0);
                this.LigneS[checked((int)Math.Round(this.LigneS1)), 5] = Conversions.ToString(this.ipx);
                this.LigneS[checked((int)Math.Round(this.LigneS1)), 6] = Conversions.ToString(this.ipy);
            }

            this.ipx = checked(this.ipx + (8 * this.Lc));
            this.graph.DrawString("M mkg", this.FontTab, this.EcriTab1, (float)this.ipx, (float)this.ipy);
            if (this.Imprime == 1.0)
            {
                this.LigneS1 += 1.0;
                this.LigneS[checked((int)Math.Round(this.LigneS1)), 1] = Conversions.ToString(14);
                this.LigneS[checked((int)Math.Round(this.LigneS1)), 2] = Conversions.ToString(1);
                this.LigneS[checked((int)Math.Round(this.LigneS1)), 3] = "M mkg";
                this.LigneS[checked((int)Math.Round(this.LigneS1)), 4] = Conversions.ToString(0);
                this.LigneS[checked((int)Math.Round(this.LigneS1)), 5] = Conversions.ToString(this.ipx);
                this.LigneS[checked((int)Math.Round(this.LigneS1)), 6] = Conversions.ToString(this.ipy);
            }

            // Leaves j on the first Mdc row whose column 1 equals NTab. The C1i rows starting
            // there are read below as Mdc[j-1+jj].
            int end3 = checked(this.N1i * this.C1i);
            for (this.j = 1; this.j <= end3; this.j = checked(this.j + 1))
            {
                if (this.Mdc[this.j, 1] == (double)this.NTab)
                    break;
            }

            this.ipx = checked(this.x1p + (8 * this.Lc) + this.Lc);
            this.ipy = checked(this.y1p + (this.Hc * 2) + this.Hc1);
            // First value column, under "V kg": Mdc column 4 of row jj for this node plus the
            // matching CH1 amount qqq.
            for (this.jj = 1; this.jj <= this.C1i; this.jj = checked(this.jj + 1))
            {
                // qqq takes slot 4 of the last CH1 record whose first three slots are case jj,
                // type 2 and node NTab, or 0 when none match. For example, CH1[1..4] = 2, 2, NTab,
                // 150 adds 150 to row 2.
                this.qqq = 0.0;
                int end5 = checked(this.C4i * 6);
                for (this.jjj = 1; this.jjj <= end5; this.jjj = checked(this.jjj + 6))
                {
                    if (this.CH1[this.jjj] == (double)this.jj & this.CH1[checked(this.jjj + 1)] == 2.0 & this.CH1[checked(this.jjj + 2)] == (double)this.NTab)
                        this.qqq = this.CH1[checked(this.jjj + 3)];
                }

                // Math.Round with 0 digits rounds halves to even, so 150.5 shows as 150 and 151.5
                // as 152.
                this.Qdo = Conversions.ToString(Math.Round(this.Mdc[checked(checked(this.j - 1) + this.jj), 4] + this.qqq, 0));
                this.graph.DrawString(this.Qdo, this.FontTab, this.EcriTab2, (float)this.ipx, (float)this.ipy);
                if (this.Imprime == 1.0)
                {
                    this.LigneS1 += 1.0;
                    this.LigneS[checked((int)Math.Round(this.LigneS1)), 1] = Conversions.ToString(14);
                    this.LigneS[checked((int)Math.Round(this.LigneS1)), 2] = Conversions.ToString(2);
                    this.LigneS[checked((int)Math.Round(this.LigneS1)), 3] = this.Qdo;
                    this.LigneS[checked((int)Math.Round(this.LigneS1)), 4] = Conversions.ToString(0);
                    this.LigneS[checked((int)Math.Round(this.LigneS1)), 5] = Conversions.ToString(this.ipx);
                    this.LigneS[checked((int)Math.Round(this.LigneS1)), 6] = Conversions.ToString(this.ipy);
                }

                this.ipy = checked(this.ipy + this.Hc);
            }

            // Second value column, under "H kg", reads Mdc column 3 one divider further right; ipy
            // is reset so its rows line up with the first column.
            this.ipx = checked(this.ipx + (8 * this.Lc));
            this.ipy = checked(this.y1p + (this.Hc * 2) + this.Hc1);
            for (this.jj = 1; this.jj <= this.C1i; this.jj = checked(this.jj + 1))
            {
                this.Qdo = Conversions.ToString(Math.Round(this.Mdc[checked(checked(this.j - 1) + this.jj), 3], 0));
                this.graph.DrawString(this.Qdo, this.FontTab, this.EcriTab2, (float)this.ipx, (float)this.ipy);
                if (this.Imprime == 1.0)
                {
                    this.LigneS1 += 1.0;
                    this.LigneS[checked((int)Math.Round(this.LigneS1)), 1] = Conversions.ToString(14);
                    this.LigneS[checked((int)Math.Round(this.LigneS1)), 2] = Conversions.ToString(2);
                    this.LigneS[checked((int)Math.Round(this.LigneS1)), 3] = this.Qdo;
                    this.LigneS[checked((int)Math.Round(this.LigneS1)), 4] = Conversions.ToString(0);
                    this.LigneS[checked((int)Math.Round(this.LigneS1)), 5] = Conversions.ToString(this.ipx);
                    this.LigneS[checked((int)Math.Round(this.LigneS1)), 6] = Conversions.ToString(this.ipy);
                }

                this.ipy = checked(this.ipy + this.Hc);
            }

            // Third value column, under "M mkg", reads Mdc column 5.
            this.ipx = checked(this.ipx + (8 * this.Lc));
            this.ipy = checked(this.y1p + (this.Hc * 2) + this.Hc1);
            for (this.jj = 1; this.jj <= this.C1i; this.jj = checked(this.jj + 1))
            {
                this.Qdo = Conversions.ToString(Math.Round(this.Mdc[checked(checked(this.j - 1) + this.jj), 5], 0));
                this.graph.DrawString(this.Qdo, this.FontTab, this.EcriTab2, (float)this.ipx, (float)this.ipy);
                if (this.Imprime == 1.0)
                {
                    this.LigneS1 += 1.0;
                    this.LigneS[checked((int)Math.Round(this.LigneS1)), 1] = Conversions.ToString(14);
                    this.LigneS[checked((int)Math.Round(this.LigneS1)), 2] = Conversions.ToString(2);
                    this.LigneS[checked((int)Math.Round(this.LigneS1)), 3] = this.Qdo;
                    this.LigneS[checked((int)Math.Round(this.LigneS1)), 4] = Conversions.ToString(0);
                    this.LigneS[checked((int)Math.Round(this.LigneS1)), 5] = Conversions.ToString(this.ipx);
                    this.LigneS[checked((int)Math.Round(this.LigneS1)), 6] = Conversions.ToString(this.ipy);
                }

                this.ipy = checked(this.ipy + this.Hc);
            }
        }

        /// <summary>
        /// Finds the bar whose two end node numbers in BB1 differ most; for example, nodes 3 and 7
        /// give 4. Ties keep the first bar because the test is strict, and with no bars Ki stays 0.
        /// It then sets the label text for TypCal 0, 1 or 2 and shows the label.
        /// </summary>
        private void K_rdm()
        {
            this.Ki = 0;

            int end2 = this.B1i;
            for (this.j = 1; this.j <= end2; this.j = checked(this.j + 1))
            {
                int num = checked((int)Math.Round(Math.Abs(this.BB1[this.j, 1] - this.BB1[this.j, 2])));
                if (this.Ki < num)
                {
                    this.Ki = num;
                    this.Kbarre = this.j;
                }
            }

            if (this.TypCal == 0)
                this.Label229.Text = "RDM classique";
            if (this.TypCal == 1)
                this.Label229.Text = "CM66";
            if (this.TypCal == 2)
                this.Label229.Text = "EUROCODE";
            this.Label229.Visible = true;
        }

        /// <summary>
        /// Numbers the nodes by coordinate order and rewrites node data and node references to
        /// match. The maps Rn1 and Rn11 must be complete before any rewriting starts, because every
        /// stored old number is looked up in Rn11.
        /// </summary>
        private void Renum_rdm()
        {
            // Snapshot of each node's data, plus clearing Fait so every node can be picked.
            int end8 = this.N1i;
            for (this.j = 1; this.j <= end8; this.j = checked(this.j + 1))
            {
                this.jj = 1;
                do
                {
                    this.On1[this.j, this.jj] = this.NN1[this.j, this.jj];
                    this.On2[this.j, this.jj] = this.NN2d[this.j, this.jj];
                    this.jj = checked(this.jj + 1);
                }
                while (this.jj <= 2);
                this.jj = 1;
                do
                {
                    this.On3[this.j, this.jj] = this.NN3d[this.j, this.jj];
                    this.jj = checked(this.jj + 1);
                }
                while (this.jj <= 3);
                this.Fait[this.j] = 0.0;
            }

            this.Newn1 = 0;
            bool flag;
            // With Renum 1, the outer loop takes the smallest column-1 value left, and the inner
            // loop numbers every node with exactly that value in ascending column 2. For example,
            // nodes 1 (5,0), 2 (0,3) and 3 (0,1) get new numbers 3, 2 and 1.
            if (this.Renum == 1)
            {
                while (true)
                {
                    this.Px1 = 1000.0;
                    int end2 = this.N1i;
                    for (this.j = 1; this.j <= end2; this.j = checked(this.j + 1))
                    {
                        if (this.Fait[this.j] != 1.0 && this.NN1[this.j, 1] < this.Px1)
                            this.Px1 = this.NN1[this.j, 1];
                    }

                    // Scanning stops once no unnumbered node has a value below 1000.
                    if (this.Px1 != 1000.0)
                    {
                        while (true)
                        {
                            this.py1 = 1000;
                            int end4 = this.N1i;
                            for (this.j = 1; this.j <= end4; this.j = checked(this.j + 1))
                            {
                                if (this.Fait[this.j] != 1.0 && this.NN1[this.j, 1] == this.Px1)
                                {
                                    flag = this.NN1[this.j, 2] < (double)this.py1;
                                    if (flag)
                                    {
                                        // py1 keeps the rounded value, so later candidates are
                                        // compared against that integer.
                                        this.py1 = checked((int)Math.Round(this.NN1[this.j, 2]));
                                        this.Npy1 = this.j;
                                    }
                                }
                            }

                            flag = this.py1 != 1000;
                            if (flag)
                            {
                                // The mapping is stored both ways, and the node is marked done so
                                // later scans skip it.
                                this.Newn1 = checked(this.Newn1 + 1);
                                this.Rn1[this.Newn1] = (double)this.Npy1;
                                this.Rn11[this.Npy1] = (double)this.Newn1;
                                this.Fait[this.Npy1] = 1.0;
                            }
                            else
                                break;
                        }
                    }
                    else
                        break;
                }
            }
            else
            {
                // Otherwise, a row is the set of nodes whose column 2 rounds to the same integer;
                // rows are taken from lowest to highest, each in ascending column 1. With the same
                // three nodes, nodes 1, 3 and 2 receive new numbers 1, 2 and 3.
                while (true)
                {
                    this.py1 = 1000;
                    int end7 = this.N1i;
                    for (this.j = 1; this.j <= end7; this.j = checked(this.j + 1))
                    {
                        if (this.Fait[this.j] != 1.0 && this.NN1[this.j, 2] < (double)this.py1)
                            this.py1 = checked((int)Math.Round(this.NN1[this.j, 2]));
                    }

                    if (this.py1 != 1000)
                    {
                        while (true)
                        {
                            this.Px1 = 1000.0;
                            int end9 = this.N1i;
                            for (this.j = 1; this.j <= end9; this.j = checked(this.j + 1))
                            {
                                if (this.Fait[this.j] != 1.0 && Math.Round(this.NN1[this.j, 2]) == (double)this.py1)
                                {
                                    flag = this.NN1[this.j, 1] < this.Px1;
                                    if (flag)
                                    {
                                        this.Px1 = this.NN1[this.j, 1];
                                        this.Npy1 = this.j;
                                    }
                                }
                            }

                            flag = this.Px1 != 1000.0;
                            if (flag)
                            {
                                this.Newn1 = checked(this.Newn1 + 1);
                                this.Rn1[this.Newn1] = (double)this.Npy1;
                                this.Rn11[this.Npy1] = (double)this.Newn1;
                                this.Fait[this.Npy1] = 1.0;
                            }
                            else
                                break;
                        }
                    }
                    else
                        break;
                }
            }

            // New node j takes the data of old node Rn1[j], read from the snapshots because NN1,
            // NN2d and NN3d are overwritten here.
            int end10 = this.N1i;
            for (this.j = 1; this.j <= end10; this.j = checked(this.j + 1))
            {
                this.NN1[this.j, 1] = this.On1[checked((int)Math.Round(this.Rn1[this.j])), 1];
                this.NN1[this.j, 2] = this.On1[checked((int)Math.Round(this.Rn1[this.j])), 2];
                this.NN2d[this.j, 1] = this.On2[checked((int)Math.Round(this.Rn1[this.j])), 1];
                this.NN2d[this.j, 2] = this.On2[checked((int)Math.Round(this.Rn1[this.j])), 2];
                this.NN3d[this.j, 1] = this.On3[checked((int)Math.Round(this.Rn1[this.j])), 1];
                this.NN3d[this.j, 2] = this.On3[checked((int)Math.Round(this.Rn1[this.j])), 2];
                this.NN3d[this.j, 3] = this.On3[checked((int)Math.Round(this.Rn1[this.j])), 3];
            }

            // Ana holds 10 tables of 50 entries. For each entry whose slot 1 is 1, the slots
            // holding node numbers depend on the type in slot 2 and are mapped through Rn11.
            if (this.ChaFait == 1 | this.ModiAvantCha == 1 | this.ModiAvantCha == 2)
            {
                this.Ftab1 = 1.0;
                double num;
                do
                {
                    this.j = 1;
                    do
                    {
                        if (this.Ana[checked((int)Math.Round(this.Ftab1)), this.j, 1] == 1.0)
                        {
                            this.q = this.Ana[checked((int)Math.Round(this.Ftab1)), this.j, 2];
                            // Types -1, 1, 2 and 5 keep one node number in slot 5.
                            if (this.q == -1.0 | this.q == 1.0 | this.q == 2.0 | this.q == 5.0 | this.q == 2.0)
                                this.Ana[checked((int)Math.Round(this.Ftab1)), this.j, 5] = this.Rn11[checked((int)Math.Round(this.Ana[checked((int)Math.Round(this.Ftab1)), this.j, 5]))];
                            // Type 7 keeps up to ten node numbers in slots 13 to 22, and type 15
                            // keeps up to eight in slots 13 to 20; a slot holding 0 is left
                            // unchanged.
                            if (this.q == 7.0)
                            {
                                this.jj = 13;
                                int end14;
                                do
                                {
                                    if (this.Ana[checked((int)Math.Round(this.Ftab1)), this.j, this.jj] != 0.0)
                                        this.Ana[checked((int)Math.Round(this.Ftab1)), this.j, this.jj] = this.Rn11[checked((int)Math.Round(this.Ana[checked((int)Math.Round(this.Ftab1)), this.j, this.jj]))];
                                    this.jj = checked(this.jj + 1);
                                    end14 = 22;
                                }
                                while (this.jj <= end14);
                            }

                            if (this.q == 15.0)
                            {
                                this.jj = 13;
                                int end15;
                                do
                                {
                                    if (this.Ana[checked((int)Math.Round(this.Ftab1)), this.j, this.jj] != 0.0)
                                        this.Ana[checked((int)Math.Round(this.Ftab1)), this.j, this.jj] = this.Rn11[checked((int)Math.Round(this.Ana[checked((int)Math.Round(this.Ftab1)), this.j, this.jj]))];
                                    this.jj = checked(this.jj + 1);
                                    end15 = 20;
                                }
                                while (this.jj <= end15);
                            }

                            // Types 8, 9 and 17 keep two node numbers, in slots 13 and 14, and
                            // both are mapped without a zero test.
                            if (this.q == 8.0 | this.q == 9.0 | this.q == 17.0)
                            {
                                this.jj = 13;
                                int end17;
                                do
                                {
                                    this.Ana[checked((int)Math.Round(this.Ftab1)), this.j, this.jj] = this.Rn11[checked((int)Math.Round(this.Ana[checked((int)Math.Round(this.Ftab1)), this.j, this.jj]))];
                                    this.jj = checked(this.jj + 1);
                                    end17 = 14;
                                }
                                while (this.jj <= end17);
                            }
                        }

                        this.j = checked(this.j + 1);
                    }
                    while (this.j <= 50);

                    this.Ftab1 += 1.0;
                    num = this.Ftab1;
                }
                while (num <= 10.0);
            }

            // Bar ends are renumbered, then each bar is turned so its start has the lower number,
            // swapping AR1 along with it so each AR1 value stays with its end. For example, ends 7
            // and 2 become 2 and 7.
            int end3 = this.B1i;
            for (this.j = 1; this.j <= end3; this.j = checked(this.j + 1))
            {
                this.BB1[this.j, 1] = this.Rn11[checked((int)Math.Round(this.BB1[this.j, 1]))];
                this.BB1[this.j, 2] = this.Rn11[checked((int)Math.Round(this.BB1[this.j, 2]))];
            }

            int end11 = this.B1i;
            for (this.j = 1; this.j <= end11; this.j = checked(this.j + 1))
            {
                this.Ndep = checked((int)Math.Round(this.BB1[this.j, 1]));
                this.Nfin = checked((int)Math.Round(this.BB1[this.j, 2]));
                this.Adep = checked((int)Math.Round(this.AR1[this.j, 1]));
                this.Afin = checked((int)Math.Round(this.AR1[this.j, 2]));
                if (this.Ndep > this.Nfin)
                {
                    this.BB1[this.j, 1] = (double)this.Nfin;
                    this.BB1[this.j, 2] = (double)this.Ndep;
                    this.AR1[this.j, 1] = (double)this.Afin;
                    this.AR1[this.j, 2] = (double)this.Adep;
                }
            }

            // The S1i node numbers in NS1 are mapped the same way.
            int end6 = this.S1i;
            for (this.j = 1; this.j <= end6; this.j = checked(this.j + 1))
                this.NS1[this.j] = this.Rn11[checked((int)Math.Round(this.NS1[this.j]))];
            // DN1 is permuted like NN1, reusing On1 as scratch because its earlier copy has
            // already been consumed.
            int end12 = this.N1i;
            for (this.j = 1; this.j <= end12; this.j = checked(this.j + 1))
            {
                this.On1[this.j, 1] = this.DN1[this.j, 1];
                this.On1[this.j, 2] = this.DN1[this.j, 2];
            }

            int end13 = this.N1i;
            for (this.j = 1; this.j <= end13; this.j = checked(this.j + 1))
            {
                this.DN1[this.j, 1] = this.On1[checked((int)Math.Round(this.Rn1[this.j])), 1];
                this.DN1[this.j, 2] = this.On1[checked((int)Math.Round(this.Rn1[this.j])), 2];
            }

            // CH1 is remapped only when ChaFait is 1; ModiAvantCha alone does not trigger it.
            if (!(this.ChaFait == 1))
                return;

            // j advances by 6 per pass (5 in the body plus 1 in the loop header). So j+2 and j+3
            // are the type and node slots of the record starting at j+1, and types 1, 2 and 3
            // carry a node number.
            int end16 = checked(this.C4i * 6);
            for (this.j = 0; this.j <= end16; this.j = checked(this.j + 1))
            {
                if (this.CH1[checked(this.j + 2)] == 1.0 | this.CH1[checked(this.j + 2)] == 2.0 | this.CH1[checked(this.j + 2)] == 3.0)
                    this.CH1[checked(this.j + 3)] = this.Rn11[checked((int)Math.Round(this.CH1[checked(this.j + 3)]))];
                this.j = checked(this.j + 5);
            }

            return;
        }

        /// <summary>
        /// Sorts each marked bar by the signs of its column-4 values in Men. TEN[bar,2] becomes 1.0
        /// for negatives with no positives, and stays 0.0 for positives only or all zeros. A bar
        /// with both signs shows a message, sets Tok to 0 and ends the check.
        /// </summary>
        private void Tendue45023()
        {
            // TEN[bar,2] is cleared for all bars first, so bars left unchecked after the early
            // return read 0.0.
            int end2 = this.B1i;
            for (this.j = 1; this.j <= end2; this.j = checked(this.j + 1))
                this.TEN[this.j, 2] = 0.0;
            this.Tendu = 0.0;
            this.Tok = 1.0;
            int end3 = this.B1i;
            for (this.Nb = 1; this.Nb <= end3; this.Nb = checked(this.Nb + 1))
            {
                this.TEN[this.Nb, 2] = 0.0;
                if (this.TEN[this.Nb, 1] == 1.0)
                {
                    this.Tendu = 1.0;
                    // Leaves j on the first Men row tagged with this bar; the following 2*C1i rows
                    // are scanned for it.
                    int num = checked(this.B1i * 2 * this.C1i);
                    for (this.j = 1; this.j <= num; this.j = checked(this.j + 1))
                    {
                        if (this.Men[this.j, 1] == (double)this.Nb)
                            break;
                    }

                    this.Enormal1 = 0.0;
                    this.Enormal2 = 0.0;
                    int end6 = checked(this.C1i * 2);
                    for (this.jj = 1; this.jj <= end6; this.jj = checked(this.jj + 1))
                    {
                        if (this.Men[checked(checked(this.j - 1) + this.jj), 4] > this.Enormal1)
                            this.Enormal1 = this.Men[checked(checked(this.j - 1) + this.jj), 4];
                        if (this.Men[checked(checked(this.j - 1) + this.jj), 4] < this.Enormal2)
                            this.Enormal2 = this.Men[checked(checked(this.j - 1) + this.jj), 4];
                    }

                    // Negatives with no positives, for example 0, -120 and -40, set TEN[bar,2] to
                    // 1.0.
                    if (this.Enormal1 == 0.0 & this.Enormal2 < 0.0)
                        this.TEN[this.Nb, 2] = 1.0;
                    // Positives only, or all zeros, move on to the next bar with TEN[bar,2] left
                    // at 0.0.
                    if (this.Enormal1 > 0.0 & this.Enormal2 == 0.0)
                        continue;

                    if (this.Enormal1 == 0.0)
                    {
                        if (this.Enormal2 == 0.0)
                            continue;
                    }

                    // Both signs, for example 80 and -30, show the warning, set Tok to 0 and
                    // return without checking the remaining bars.
                    if (this.Enormal1 > 0.0)
                    {
                        if (this.Enormal2 < 0.0)
                        {
                            Interaction.MsgBox(("BARRE N° " + Conversions.ToString(this.Nb) + " TENDUE et COMPRIMEE... ON NE PEUT PAS LA DESACTIVER DU CALCUL, REVOIR LES CAS DE CHARGES !"), MsgBoxStyle.OkOnly, "Dorvivel");
                            this.Tok = 0.0;
                            return;
                        }
                    }
                }
            }
        }
    }
}
