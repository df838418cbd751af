/*
 * Saves the state of the current drawing view as text in one row of the shared table MemDo, so it
 * can be recalled later. StockMemDo fills the row picked by rounding MemVue: the view type, the
 * scale and window bounds for that type, display flags, clipping, slice limits and the VueCalepi
 * settings. When MemImprime is 1, it also copies columns 101 to 133 from row 41. StockeMemImprime
 * fills those same columns 101 to 133, in the row picked by MemVueImpr, from the print controls
 * and the current scale fields. Columns behind a false condition keep whatever the row already
 * held.
 */
using System;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Windows.Forms;
using System.Runtime.CompilerServices;

namespace DravaVia
{
    public partial class Form1 : Form
    {
        #region "variables"
        /// <summary>
        /// Pixel sizes saved only by StockeMemImprime, in columns 132 and 133 of the print row.
        /// </summary>
        private int Xtotpixsos;
        private int Ytotpixsos;

        /// <summary>
        /// Saved in column 2 of a view row and in column 120 of a print row.
        /// </summary>
        private double Xtotmm;

        /// <summary>
        /// Saved in column 131 of a print row.
        /// </summary>
        private double Xtotmmsos;

        /// <summary>
        /// Saved in column 15 of a view row.
        /// </summary>
        private int grid;
        /// <summary>
        /// Each suffix pairs with one typdess value: P with PLAN, L with LONG, T with TRANS, S with
        /// 3D and Q with QQ. The matching rapix value goes to column 3 of a view row and to column
        /// 122 of a print row.
        /// </summary>
        private double rapixP, rapixL, rapixT, rapixS, rapixQ;
        /// <summary>
        /// Xgmm, Xdmm, Yhmm and Ybmm of the active view type go, in that order, to columns 4 to 7
        /// of a view row and to columns 123 to 126 of a print row.
        /// </summary>
        private double XgmmP, XdmmP, YhmmP, YbmmP;

        private double XgmmQ, XdmmQ, YhmmQ, YbmmQ;
        private double XgmmL, XdmmL, YhmmL, YbmmL;
        private double XgmmT, XdmmT, YhmmT, YbmmT;
        private double XgmmS, XdmmS, YhmmS, YbmmS;


        /// <summary>
        /// Saved in columns 16, 24, 19 and 20 in declaration order.
        /// </summary>
        private int PointsVus, LignesVues, Cote3dVu, CotaVue3Dpasvu;

        private double EchSous1;
        /// <summary>
        /// Three x, y, z triples, saved in columns 141 to 149 only when typdess is QQ.
        /// </summary>
        private double QQ1x, QQ1y, QQ1z;
        private double QQ2x, QQ2y, QQ2z;
        private double QQ3x, QQ3y, QQ3z;
        /// <summary>
        /// Saved in columns 59 and 60.
        /// </summary>
        private int CacheCoul, VoitCoul;

        /// <summary>
        /// Column 28 holds this flag. The pixel corners (columns 29 to 32) and the millimetre
        /// corners (columns 33 to 36) are written only when it equals 1.
        /// </summary>
        private int Cliping;
        private int cliX1, cliY1, cliX2, cliY2;
        private double cliX1mm, cliY1mm, cliX2mm, cliY2mm;

        /// <summary>
        /// Saved in columns 41, 44, 47 and 40 in declaration order.
        /// </summary>
        private int TrancheV, TrancheH, TrancheT, Tranche;

        /// <summary>
        /// The three 3D slice switches sit together in columns 50 to 52, while their six limits
        /// follow in 53 to 58.
        /// </summary>
        private int TrancheV3D, TrancheH3D, TrancheT3D;

        /// <summary>
        /// Saved in pairs after their switches: 42 and 43 after TrancheV, 45 and 46 after TrancheH,
        /// 48 and 49 after TrancheT.
        /// </summary>
        private int Niveaub, Niveauh, Longbas, Longhaut, Largau, Lardroi;

        private int Niveaub3D, Niveauh3D, Longbas3D, Longhaut3D, Largau3D, Lardroi3D;

        /// <summary>
        /// Edge2 goes to column 17 and Edge1 to column 18.
        /// </summary>
        private int Edge1, Edge2;
        private int ValTB3, Nplancot, Plancot, PasPointi, PexFilaire, FullPex, AffiRepBa;
        private int VueCalepi, OssaBardVu, SelecPlan, ListePlan1;

        /// <summary>
        /// conique is always saved in column 9. The other four go to columns 10 to 13 only for a 3D
        /// view with conique equal to 1.
        /// </summary>
        private int conique, Doeil, Hoeil, Aoeil, Rott;


        #endregion

        #region "procedures diverses"
        /// <summary>
        /// Writes the current view into row Math.Round(MemVue) of MemDo. The index is rounded on
        /// every write, and Math.Round defaults to rounding halves to even, so MemVue 2.5 gives row
        /// 2 and 3.5 gives row 4. Nothing is cleared first, so any column whose condition is false
        /// here keeps the value from whatever view was stored in that row before.
        /// </summary>
        private void StockMemDo()
        {

            MemDo[Convert.ToInt32(Math.Round(MemVue)), 1] = typdess;

            MemDo[Convert.ToInt32(Math.Round(MemVue)), 2] = Conversions.ToString(Xtotmm);

            // Only the block whose string matches typdess runs. The comparison is binary and
            // case-sensitive, so "plan" matches nothing, and any unmatched type leaves columns 3
            // to 7 as they were.
            if (Operators.CompareString(typdess, "PLAN", false) == 0)
            {
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 3] = Conversions.ToString(rapixP);
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 4] = Conversions.ToString(XgmmP);
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 5] = Conversions.ToString(XdmmP);
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 6] = Conversions.ToString(YhmmP);
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 7] = Conversions.ToString(YbmmP);
            }

            if (Operators.CompareString(typdess, "LONG", false) == 0)
            {
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 3] = Conversions.ToString(rapixL);
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 4] = Conversions.ToString(XgmmL);
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 5] = Conversions.ToString(XdmmL);
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 6] = Conversions.ToString(YhmmL);
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 7] = Conversions.ToString(YbmmL);
            }

            if (Operators.CompareString(typdess, "TRANS", false) == 0)
            {
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 3] = Conversions.ToString(rapixT);
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 4] = Conversions.ToString(XgmmT);
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 5] = Conversions.ToString(XdmmT);
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 6] = Conversions.ToString(YhmmT);
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 7] = Conversions.ToString(YbmmT);
            }

            // Besides the usual five values, a QQ view also stores its three reference points in
            // the high columns 141 to 149.
            if (Operators.CompareString(typdess, "QQ", false) == 0)
            {
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 3] = Conversions.ToString(rapixQ);
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 4] = Conversions.ToString(XgmmQ);
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 5] = Conversions.ToString(XdmmQ);
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 6] = Conversions.ToString(YhmmQ);
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 7] = Conversions.ToString(YbmmQ);
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 141] = Conversions.ToString(QQ1x);
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 142] = Conversions.ToString(QQ1y);
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 143] = Conversions.ToString(QQ1z);
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 144] = Conversions.ToString(QQ2x);
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 145] = Conversions.ToString(QQ2y);
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 146] = Conversions.ToString(QQ2z);
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 147] = Conversions.ToString(QQ3x);
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 148] = Conversions.ToString(QQ3y);
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 149] = Conversions.ToString(QQ3z);
            }

            if (Operators.CompareString(typdess, "3D", false) == 0)
            {

                MemDo[Convert.ToInt32(Math.Round(MemVue)), 3] = Conversions.ToString(rapixS);
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 4] = Conversions.ToString(XgmmS);
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 5] = Conversions.ToString(XdmmS);
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 6] = Conversions.ToString(YhmmS);
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 7] = Conversions.ToString(YbmmS);
            }

            MemDo[Convert.ToInt32(Math.Round(MemVue)), 9] = Conversions.ToString(conique);
            // The single & evaluates both operands. The eye parameters are written only when the
            // projection is conic and the view is 3D.
            if (conique == 1 & Operators.CompareString(typdess, "3D", false) == 0)
            {
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 10] = Conversions.ToString(Doeil);
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 11] = Conversions.ToString(Hoeil);
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 12] = Conversions.ToString(Aoeil);
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 13] = Conversions.ToString(Rott);
            }

            MemDo[Convert.ToInt32(Math.Round(MemVue)), 15] = Conversions.ToString(grid);
            MemDo[Convert.ToInt32(Math.Round(MemVue)), 16] = Conversions.ToString(PointsVus);
            // Column 24 is written between 16 and 17. Only the column number matters, not the
            // order of the writes.
            MemDo[Convert.ToInt32(Math.Round(MemVue)), 24] = Conversions.ToString(LignesVues);
            MemDo[Convert.ToInt32(Math.Round(MemVue)), 17] = Conversions.ToString(Edge2);
            MemDo[Convert.ToInt32(Math.Round(MemVue)), 18] = Conversions.ToString(Edge1);
            MemDo[Convert.ToInt32(Math.Round(MemVue)), 19] = Conversions.ToString(Cote3dVu);
            MemDo[Convert.ToInt32(Math.Round(MemVue)), 20] = Conversions.ToString(CotaVue3Dpasvu);
            MemDo[Convert.ToInt32(Math.Round(MemVue)), 21] = Conversions.ToString(PexFilaire);
            MemDo[Convert.ToInt32(Math.Round(MemVue)), 22] = Conversions.ToString(PasPointi);
            MemDo[Convert.ToInt32(Math.Round(MemVue)), 23] = Conversions.ToString(AffiRepBa);
            MemDo[Convert.ToInt32(Math.Round(MemVue)), 25] = Conversions.ToString(FullPex);

            MemDo[Convert.ToInt32(Math.Round(MemVue)), 28] = Conversions.ToString(Cliping);
            // With Cliping 0, columns 29 to 36 keep any rectangle stored earlier in this row.
            if (Cliping == 1)
            {
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 29] = Conversions.ToString(cliX1);
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 30] = Conversions.ToString(cliY1);
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 31] = Conversions.ToString(cliX2);
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 32] = Conversions.ToString(cliY2);
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 33] = Conversions.ToString(cliX1mm);
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 34] = Conversions.ToString(cliY1mm);
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 35] = Conversions.ToString(cliX2mm);
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 36] = Conversions.ToString(cliY2mm);
            }

            MemDo[Convert.ToInt32(Math.Round(MemVue)), 40] = Conversions.ToString(Tranche);
            MemDo[Convert.ToInt32(Math.Round(MemVue)), 41] = Conversions.ToString(TrancheV);
            MemDo[Convert.ToInt32(Math.Round(MemVue)), 42] = Conversions.ToString(Niveaub);
            MemDo[Convert.ToInt32(Math.Round(MemVue)), 43] = Conversions.ToString(Niveauh);
            MemDo[Convert.ToInt32(Math.Round(MemVue)), 44] = Conversions.ToString(TrancheH);
            MemDo[Convert.ToInt32(Math.Round(MemVue)), 45] = Conversions.ToString(Longbas);
            MemDo[Convert.ToInt32(Math.Round(MemVue)), 46] = Conversions.ToString(Longhaut);
            MemDo[Convert.ToInt32(Math.Round(MemVue)), 47] = Conversions.ToString(TrancheT);
            MemDo[Convert.ToInt32(Math.Round(MemVue)), 48] = Conversions.ToString(Largau);
            MemDo[Convert.ToInt32(Math.Round(MemVue)), 49] = Conversions.ToString(Lardroi);

            // The 3D switch columns are 50 to 52 (V, H, T), and the limits are 53 to 58 in the
            // same V, H, T grouping as the 2D set.
            MemDo[Convert.ToInt32(Math.Round(MemVue)), 50] = Conversions.ToString(TrancheV3D);
            MemDo[Convert.ToInt32(Math.Round(MemVue)), 53] = Conversions.ToString(Niveaub3D);
            MemDo[Convert.ToInt32(Math.Round(MemVue)), 54] = Conversions.ToString(Niveauh3D);
            MemDo[Convert.ToInt32(Math.Round(MemVue)), 51] = Conversions.ToString(TrancheH3D);
            MemDo[Convert.ToInt32(Math.Round(MemVue)), 55] = Conversions.ToString(Longbas3D);
            MemDo[Convert.ToInt32(Math.Round(MemVue)), 56] = Conversions.ToString(Longhaut3D);
            MemDo[Convert.ToInt32(Math.Round(MemVue)), 52] = Conversions.ToString(TrancheT3D);
            MemDo[Convert.ToInt32(Math.Round(MemVue)), 57] = Conversions.ToString(Largau3D);
            MemDo[Convert.ToInt32(Math.Round(MemVue)), 58] = Conversions.ToString(Lardroi3D);

            MemDo[Convert.ToInt32(Math.Round(MemVue)), 59] = Conversions.ToString(CacheCoul);
            MemDo[Convert.ToInt32(Math.Round(MemVue)), 60] = Conversions.ToString(VoitCoul);
            MemDo[Convert.ToInt32(Math.Round(MemVue)), 64] = Conversions.ToString(Nplancot);
            MemDo[Convert.ToInt32(Math.Round(MemVue)), 65] = Conversions.ToString(Plancot);

            // Column 68 receives the same FullPex value as column 25.
            MemDo[Convert.ToInt32(Math.Round(MemVue)), 68] = Conversions.ToString(FullPex);
            // Check boxes become "1" or "0", so both states are always written here, unlike the
            // print flags in StockeMemImprime.
            if (CheckBox24.Checked) MemDo[Convert.ToInt32(Math.Round(MemVue)), 69] = Conversions.ToString(1); else MemDo[Convert.ToInt32(Math.Round(MemVue)), 69] = Conversions.ToString(0);
            if (CheckBox26.Checked) MemDo[Convert.ToInt32(Math.Round(MemVue)), 70] = Conversions.ToString(1); else MemDo[Convert.ToInt32(Math.Round(MemVue)), 70] = Conversions.ToString(0);

            MemDo[Convert.ToInt32(Math.Round(MemVue)), 73] = Conversions.ToString(VueCalepi);
            // Columns 74 to 95 are touched only when VueCalepi is 1. The plan list and types are
            // written only when ListePlan1 is not zero.
            if (VueCalepi == 1)
            {
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 74] = Conversions.ToString(SelecPlan);
                MemDo[Convert.ToInt32(Math.Round(MemVue)), 76] = Conversions.ToString(ListePlan1);

                if (ListePlan1 != 0)
                {


                    // At most ten list entries fit in columns 77 to 86. For example, ListePlan1 =
                    // 14 gives qq = 10 and stores ListePlan[1] to ListePlan[10], while ListePlan1
                    // = 3 fills 77 to 79 and leaves 80 to 86 unchanged.
                    if (ListePlan1 > 10) qq = 10; else { qq = ListePlan1; }

                    // i and qq are not declared in this method, so calling it changes their values
                    // for any other code that reads them.
                    for (i = 1; i <= Convert.ToInt32(Math.Round(qq)); i++)
                    {
                        checked
                        {
                            // ListePlan is read from index 1 upward. 76 + i maps entry 1 to column
                            // 77.
                            MemDo[Convert.ToInt32(Math.Round(MemVue)), 76 + i] = Conversions.ToString(ListePlan[i]);
                        }
                    }

                    // paravuecalepi runs before TypCalepi is read, so what it leaves in
                    // TypCalepi[1] to TypCalepi[8] is what lands in columns 87 to 94.
                    paravuecalepi();

                    for (i = 1; i <= 8; i++)
                    {
                        checked
                        {
                            MemDo[Convert.ToInt32(Math.Round(MemVue)), 86 + i] = Conversions.ToString(TypCalepi[i]);
                        }
                    }
                    // OssaBardVu is saved only inside this branch, so a view without a plan list
                    // keeps the old column 95.
                    MemDo[Convert.ToInt32(Math.Round(MemVue)), 95] = Conversions.ToString(OssaBardVu);

                }

            }

            // Column 100 records whether the print block was attached to this view.
            MemDo[Convert.ToInt32(Math.Round(MemVue)), 100] = Conversions.ToString(MemImprime);
            if (MemImprime == 1d)
            {
                // Copies the print settings column by column from row 41 into this row. For
                // example, column 101 (paper format) of row 41 becomes column 101 here, through
                // column 133.
                for (i = 101; i <= 133; i++)
                {
                    MemDo[Convert.ToInt32(Math.Round(MemVue)), i] = MemDo[41, i];
                }
                // Clearing the flag means the print block is copied only on the first save after
                // MemImprime is set to 1.
                MemImprime = 0d;
            }

        }

        /// <summary>
        /// Fills columns 101 to 133 of row Math.Round(MemVueImpr) from the print-page controls and
        /// the current scale and size fields. These are the same columns that StockMemDo copies
        /// from row 41 when MemImprime is 1. Columns 107, 109, 114, 115 and 127 to 130 are not
        /// written here.
        /// </summary>
        private void StockeMemImprime()
        {
            // Each checked button overwrites column 101, so if several were checked the last one
            // tested wins. If none is checked, the column keeps its earlier text.
            if (RadioButton6.Checked) MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 101] = "A4";
            if (RadioButton5.Checked) MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 101] = "A3";
            if (RadioButton19.Checked) MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 101] = "A2";
            if (RadioButton20.Checked) MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 101] = "A1";
            if (RadioButton21.Checked) MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 101] = "A0";

            // Column 102 is "0" when RadioButton3 is checked and "1" otherwise, so it is always
            // written.
            if (RadioButton3.Checked) MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 102] = Conversions.ToString(0); else MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 102] = Conversions.ToString(1);

            // Columns 103, 104 and 108 are set only to "1" when checked. An unchecked box leaves
            // whatever the row held, so a "1" from an earlier save stays.
            if (CheckBox25.Checked) MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 103] = Conversions.ToString(1);
            if (CheckBox42.Checked) MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 104] = Conversions.ToString(1);

            // The numeric box values are decimals converted to text.
            MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 105] = Conversions.ToString(NumericUpDown18.Value);
            MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 106] = Conversions.ToString(NumericUpDown26.Value);

            if (CheckBox4.Checked) MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 108] = Conversions.ToString(1);

            MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 110] = TextBox12.Text;
            MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 111] = TextBox13.Text;
            MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 112] = Conversions.ToString(NumericUpDown50.Value);
            MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 113] = Conversions.ToString(NumericUpDown51.Value);

            // Screen size in pixels comes from Module1, while the "sos" sizes from this form go to
            // columns 131 to 133.
            MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 116] = Conversions.ToString(Module1.Xtotpix);
            MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 117] = Conversions.ToString(Module1.Ytotpix);
            MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 118] = Conversions.ToString(EchSous1);
            MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 119] = Conversions.ToString(ValTB3);
            MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 120] = Conversions.ToString(Xtotmm);

            MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 121] = Conversions.ToString(RatioEcri);

            // Uses the same five-way choice on typdess as StockMemDo, shifted to columns 122 to
            // 126. Any other type leaves those columns unchanged.
            if (Operators.CompareString(typdess, "PLAN", false) == 0)
            {
                MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 122] = Conversions.ToString(rapixP);
                MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 123] = Conversions.ToString(XgmmP);
                MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 124] = Conversions.ToString(XdmmP);
                MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 125] = Conversions.ToString(YhmmP);
                MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 126] = Conversions.ToString(YbmmP);
            }

            if (Operators.CompareString(typdess, "LONG", false) == 0)
            {
                MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 122] = Conversions.ToString(rapixL);
                MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 123] = Conversions.ToString(XgmmL);
                MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 124] = Conversions.ToString(XdmmL);
                MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 125] = Conversions.ToString(YhmmL);
                MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 126] = Conversions.ToString(YbmmL);
            }

            if (Operators.CompareString(typdess, "TRANS", false) == 0)
            {
                MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 122] = Conversions.ToString(rapixT);
                MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 123] = Conversions.ToString(XgmmT);
                MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 124] = Conversions.ToString(XdmmT);
                MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 125] = Conversions.ToString(YhmmT);
                MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 126] = Conversions.ToString(YbmmT);
            }

            if (Operators.CompareString(typdess, "QQ", false) == 0)
            {
                MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 122] = Conversions.ToString(rapixQ);
                MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 123] = Conversions.ToString(XgmmQ);
                MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 124] = Conversions.ToString(XdmmQ);
                MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 125] = Conversions.ToString(YhmmQ);
                MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 126] = Conversions.ToString(YbmmQ);
            }

            if (Operators.CompareString(typdess, "3D", false) == 0)
            {
                MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 122] = Conversions.ToString(rapixS);
                MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 123] = Conversions.ToString(XgmmS);
                MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 124] = Conversions.ToString(XdmmS);
                MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 125] = Conversions.ToString(YhmmS);
                MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 126] = Conversions.ToString(YbmmS);
            }

            // Written unconditionally at the end of the block copied by StockMemDo.
            MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 131] = Conversions.ToString(Xtotmmsos);
            MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 132] = Conversions.ToString(Xtotpixsos);
            MemDo[Convert.ToInt32(Math.Round(MemVueImpr)), 133] = Conversions.ToString(Ytotpixsos);

        }
        #endregion
    }
}
