/*
 * Puts the drawing into a paper page layout, then prints it, previews it or leaves the layout.
 * Button78_Click reads the paper format and scale, saves the on-screen extents, switches to a
 * fixed 990 × 700 page grid and derives the pixel-per-millimetre ratios, text zoom and base ratio
 * before redrawing. Button77_Click (print) and Button422_Click (preview) both call SR77a to gather
 * the title-block, colour and grid options and set Imprime to 1. They then save the screen with
 * StockEcranVisu, restore it with LiEcranVisu and recompute the same zoom values. Button79_Click
 * leaves the layout, restoring the original screen through LiEcranOri when Cadre is 1.
 */
using System;
using System.Windows.Forms;
using System.ComponentModel;
using System.Drawing.Printing;
using Microsoft.VisualBasic;

namespace DravaVia
{
    public partial class Form1 : Form
    {
        /// <summary>
        /// Screen pixels per millimetre: Button78_Click divides the screen width in pixels by it to
        /// get millimetres on screen, then multiplies by the scale to get the drawing width.
        /// </summary>
        private double pixelPmm;
        /// <summary>
        /// Centre of the clip window in drawing millimetres; Button78_Click moves the current
        /// view's window onto it while keeping the window's width and height.
        /// </summary>
        private double Xmmi;
        private double Ymmi;
        /// <summary>
        /// Set in SR77a to 1 when RadioButton4 is checked and 0 otherwise.
        /// </summary>
        private double PrintCouleur;
        private string Labelcartouche;
        private string Noplan;
        /// <summary>
        /// SR77a resets it to 0 each time it runs.
        /// </summary>
        private int Cadrecartouche;
        private int Typecartouche;
        private int PanelPrint;
        /// <summary>
        /// Set in SR77a to 1 when RadioButton7 is checked and 0 otherwise.
        /// </summary>
        private int GrillePrint;

        /// <summary>
        /// Leaves the page layout and returns the view to screen drawing with zoom and base ratio
        /// back at 1.
        /// </summary>
        private void Button79_Click(object sender, EventArgs e)
        {
            // With CheckBox64 checked, the print settings are buffered and a message is shown
            // before the view is redrawn.
            if (CheckBox64.Checked)
            {
                MemImprime = 1;
                MemVueImpr = 41;
                StockeMemImprime();
                Qdo = "Vous avez coché la case de mise en mémoire tampon des paramètres d'impression... ";
                Qdo = Qdo+("c'est certainement que vous voulez mémoriser définitivement cette vue.");
                Qdo = Qdo+("\r\nNous ouvrons donc le menu de mémorisation de vues !");
                Interaction.MsgBox(Qdo, MsgBoxStyle.OkOnly, "Mémorisation de cette vue ?");
            }

            ZoomTxt2 = 1;
            RatioBase = 1;
            Panel7.Visible = false;
            PanelPrint = 0;

            // Cadre is 1 only after Button78_Click replaced the screen extents with the page grid;
            // LiEcranOri puts the screen back, and clearing Cadre stops a second exit from
            // restoring it again.
            if (Cadre == 1)
            {
                LiEcranOri();
                Cadre = 0;
            }

            Imprime = 0;
            regenere();
            StatusBarPanel1.Text = "";
                            // Button456bis runs after regenere, so it sees the restored screen
                            // view. The checkbox is cleared afterwards so that a later exit does
                            // not repeat the buffering.
                            if (CheckBox64.Checked)
                {
                    Button456bis();
                }
                CheckBox64.Checked = false;
                Button48.Focus();
            }

        /// <summary>
        /// Enters the page layout for the chosen paper format and scale. The drawing window is
        /// sized to the paper width times the scale, and the screen extents are saved before being
        /// replaced.
        /// </summary>
        private void Button78_Click(object sender, EventArgs e)
        {
            MemImprime = 0;
            VisuDoc1 = 0;

            // When several format buttons are checked, the last matching test wins; with none
            // checked, FormatPrint keeps its earlier value.
            if (RadioButton6.Checked)
            {
                FormatPrint = "A4";
            }
            if (RadioButton5.Checked)
            {
                FormatPrint = "A3";
            }
            if (RadioButton19.Checked)
            {
                FormatPrint = "A2";
            }
            if (RadioButton20.Checked)
            {
                FormatPrint = "A1";
            }
            if (RadioButton21.Checked)
            {
                FormatPrint = "A0";
            }

            // First pass: the ratios come from the current screen width, so IniMarges and regenere
            // work at the scale entered in NumericUpDown18 before the page grid is set.
            EchSous1 = Convert.ToDouble(NumericUpDown18.Value);
            RatioImprime = Convert.ToDouble(NumericUpDown26.Value);
            Xtotmm = (Module1.Xtotpix / pixelPmm) * EchSous1;
            rapix = Module1.Xtotpix / Xtotmm;
            rapixP = rapix;
            rapixQ = rapix;
            rapixL = rapix;
            rapixT = rapix;
            rapixS = rapix;
            IniMarges();
            regenere();
            efface();
            Cadre = 1;
            Xtotmmsos = Xtotmm;
            Xtotpixsos = Module1.Xtotpix;
            Ytotpixsos = Module1.Ytotpix;
            // The on-screen width and height are saved just above, before they are replaced with
            // the fixed 990 × 700 page grid. Keep that order: the print takes its scale from the
            // saved values (leaving the layout restores the screen from LiEcranOri).
            Module1.Xtotpix = 990;
            Module1.Ytotpix = 700;
            RatioEcri = 1;
            // Conversion.Val reads the leading number of TextBox3's text, and a text with no
            // leading number gives 0.
            ValTB3 = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Conversion.Val(TextBox3.Text));

            // Each format sets the drawing width to the paper's long side in millimetres times the
            // scale. For example, A3 at scale 100 gives Xtotmm = 420 × 100 = 42000. With TextBox3
            // at 21000, RatioEcri = 21000 / 42000 = 0.5.
            if (Strings.StrComp(FormatPrint, "A4") == 0)
            {
                Xtotmm = (297 * EchSous1);
                RatioEcri = ValTB3 / (297 * EchSous1);
            }
            if (Strings.StrComp(FormatPrint, "A3") == 0)
            {
                Xtotmm = (420 * EchSous1);
                RatioEcri = ValTB3 / (420 * EchSous1);
            }
            if (Strings.StrComp(FormatPrint, "A2") == 0)
            {
                Xtotmm = (594 * EchSous1);
                RatioEcri = ValTB3 / (594 * EchSous1);
            }
            if (Strings.StrComp(FormatPrint, "A1") == 0)
            {
                Xtotmm = (840 * EchSous1);
                RatioEcri = ValTB3 / (840 * EchSous1);
            }
            if (Strings.StrComp(FormatPrint, "A0") == 0)
            {
                Xtotmm = (1188 * EchSous1);
                RatioEcri = ValTB3 / (1188 * EchSous1);
            }

            NumericUpDown31.Value = (decimal)RatioEcri;

            // Second pass, now on the 990-pixel page. At A3 scale 100 this gives rapix = 990 /
            // 42000 ≈ 0.0236 pixels per millimetre, and that value is copied to each view type.
            rapix = Module1.Xtotpix / Xtotmm;
            rapixP = rapix;
            rapixQ = rapix;
            rapixL = rapix;
            rapixT = rapix;
            rapixS = rapix;
            IniMarges();

            // When clipping is active, the centre is cliX1mm plus half of cliX2mm, and cliY1mm
            // minus half of cliY2mm.
            if (Cliping == 1)
            {
                Xmmi = cliX1mm + cliX2mm / 2;
                Ymmi = cliY1mm - cliY2mm / 2;

                // The window for the current drawing type keeps its size and is centred on the
                // clip point. For example, Xgmm 0 and Xdmm 100 with Xmmi 500 become 450 and 550.
                if (Strings.StrComp(typdess, "PLAN") == 0)
                {
                    q = -XgmmP + XdmmP;
                    XgmmP = -q / 2 + Xmmi;
                    XdmmP = XgmmP + q;
                    q = -YbmmP + YhmmP;
                    YbmmP = -q / 2 + Ymmi;
                    YhmmP = YbmmP + q;
                }

                if (Strings.StrComp(typdess, "LONG") == 0)
                {
                    q = -XgmmL + XdmmL;
                    XgmmL = -q / 2 + Xmmi;
                    XdmmL = XgmmL + q;
                    q = -YbmmL + YhmmL;
                    YbmmL = -q / 2 + Ymmi;
                    YhmmL = YbmmL + q;
                }

                if (Strings.StrComp(typdess, "TRANS") == 0)
                {
                    q = -XgmmT + XdmmT;
                    XgmmT = -q / 2 + Xmmi;
                    XdmmT = XgmmT + q;
                    q = -YbmmT + YhmmT;
                    YbmmT = -q / 2 + Ymmi;
                    YhmmT = YbmmT + q;
                }

                if (Strings.StrComp(typdess, "3D") == 0)
                {
                    q = -XgmmS + XdmmS;
                    XgmmS = -q / 2 + Xmmi;
                    XdmmS = XgmmS + q;
                    q = -YbmmS + YhmmS;

                    // Both branches of the conique test recentre the vertical range in the same
                    // way.
                    if (conique == 0)
                    {
                        YbmmS = -q / 2 + Ymmi;
                        YhmmS = YbmmS + q;
                    }
                    else
                    {
                        YbmmS = -q / 2 + Ymmi;
                        YhmmS = YbmmS + q;
                    }
                }

                if (Strings.StrComp(typdess, "QQ") == 0)
                {
                    q = -XgmmQ + XdmmQ;
                    XgmmQ = -q / 2 + Xmmi;
                    XdmmQ = XgmmQ + q;
                    q = -YbmmQ + YhmmQ;
                    YbmmQ = -q / 2 + Ymmi;
                    YhmmQ = YbmmQ + q;
                }
            }

            // Text zoom is the print ratio times the writing ratio. The base ratio compares the
            // 990-pixel page width with Xtotpixori, and the double casts keep that division in
            // floating point.
            ZoomTxt2 = RatioImprime * RatioEcri;

            RatioBase = (double)Module1.Xtotpix / (double)Xtotpixori;

            regenere();
            Panel7.Visible = false;
            PanelPrint = 0;
            Button77.Enabled = true;
        }

        /// <summary>
        /// Prints the current layout. SR77a sets Imprime to 1 and StockEcranVisu saves the screen
        /// state before the dialog opens. The screen state is restored and the zoom values are
        /// recomputed whether or not the user confirms.
        /// </summary>
        private void Button77_Click(object sender, EventArgs e)
        {
            SR77a();
            StockEcranVisu();

            var PrintDialog1 = new PrintDialog
            {
                Document = PrintDocument1
            };
            DialogResult result = PrintDialog1.ShowDialog();

            if ((result == DialogResult.OK))
            {
                // Only A4 and A3 switch to landscape; for the other formats this code leaves
                // PrintDocument1's orientation as it stands.
                if (Strings.StrComp(FormatPrint, "A4") == 0 | Strings.StrComp(FormatPrint, "A3") == 0) PrintDocument1.DefaultPageSettings.Landscape = true;
                PrintDocument1.Print();
            }

            LiEcranVisu();

            Imprime = 0;
            ZoomTxt2 = RatioImprime * RatioEcri;

            RatioBase = (double)Module1.Xtotpix / (double)Xtotpixori;

            regenere();
            Panel7.Visible = true;
        }

        /// <summary>
        /// Opens a print preview of the layout. VisuDoc1 is 1 only while the preview dialog is
        /// open.
        /// </summary>
        private void Button422_Click(object sender, EventArgs e)
        {
            SR77a();
            StockEcranVisu();
            VisuDoc1 = 1;

            var printPreviewDialog1 = new PrintPreviewDialog();
            // A4 and A3 get a landscape page and a fixed 1500 × 1030 window at a manual position;
            // the larger formats open maximised.
            if (FormatPrint == "A4" | FormatPrint == "A3")
            {
                PrintDocument1.DefaultPageSettings.Landscape = true;
                printPreviewDialog1.Height = 1030;
                printPreviewDialog1.Width = 1500;
                printPreviewDialog1.StartPosition = FormStartPosition.Manual;
            }
            else
            {
                printPreviewDialog1.WindowState = FormWindowState.Maximized;
            }

            printPreviewDialog1.Document = PrintDocument1;
            DialogResult result = printPreviewDialog1.ShowDialog();

            VisuDoc1 = 0;

            LiEcranVisu();

            Imprime = 0;
            ZoomTxt2 = RatioImprime * RatioEcri;

            RatioBase = (double)Module1.Xtotpix / (double)Xtotpixori;

            regenere();
            Panel7.Visible = true;
        }

        /// <summary>
        /// Collects the print options from the controls before printing or previewing, and sets
        /// Imprime to 1 as its last step.
        /// </summary>
        private void SR77a()
        {
            ZoomTxt2 = 1;
            RatioBase = 1;
            Panel7.Visible = false;
            PanelPrint = 0;

            // The second test overrides the first, so PrintCouleur ends as 1 exactly when
            // RadioButton4 is checked. The same holds for GrillePrint and RadioButton7 below.
            if (RadioButton3.Checked) PrintCouleur = 0;
            else
            {
                PrintCouleur = 1;
            }

            if (RadioButton4.Checked) PrintCouleur = 1;
            else
            {
                PrintCouleur = 0;
            }

            // The format is read again here, which changes the orientation choice. Xtotmm and the
            // ratios keep the values computed by Button78_Click.
            if (RadioButton6.Checked)
            {
                FormatPrint = "A4";
            }
            if (RadioButton5.Checked)
            {
                FormatPrint = "A3";
            }
            if (RadioButton19.Checked)
            {
                FormatPrint = "A2";
            }
            if (RadioButton20.Checked)
            {
                FormatPrint = "A1";
            }
            if (RadioButton21.Checked)
            {
                FormatPrint = "A0";
            }

            if (RadioButton8.Checked) GrillePrint = 0;
            else
            {
                GrillePrint = 1;
            }

            if (RadioButton7.Checked) GrillePrint = 1;
            else
            {
                GrillePrint = 0;
            }


            if (CheckBox4.Checked) Typecartouche = 1;
            else
            {
                Typecartouche = 0;
            }

            Cadrecartouche = 0;
            // Title block position, label and plan number are taken from the page layout panel.
            posicaX = Convert.ToInt32(NumericUpDown50.Value);
            posicay = Convert.ToInt32(NumericUpDown51.Value);
            Labelcartouche = TextBox12.Text;
            Noplan = TextBox13.Text;
            Imprime = 1;

        }

        private void NumericUpDown18_ValueMouseHover(Object eventSender, EventArgs eventArgs)
        {
            {
                NumericUpDown18.Focus();
                NumericUpDown18.Select(0, 10);
            }
        }

        /// <summary>
        /// Pressing Enter (key code 13) in the scale box moves focus to the layout button.
        /// </summary>
        private void NumericUpDown18_KeyPress(Object eventSender, KeyPressEventArgs keyAscii)
        {
            {
                int KeyAscii = (int)keyAscii.KeyChar; if (KeyAscii == 13) Button78.Focus();
            }
        }

        /// <summary>
        /// The title-block options group is usable only while CheckBox4 is checked.
        /// </summary>
        private void CheckBox4_CheckedChanged(Object eventSender, EventArgs eventArgs)
        {
            {
                if (CheckBox4.Checked) GroupBox72.Enabled = true;
                else
                {
                    GroupBox72.Enabled = false;
                }
            }
        }

        private void TextBox12_TextMouseHover(Object eventSender, EventArgs eventArgs)
        {
            {
                TextBox12.Focus();
                TextBox12.Select(0, 100);
            }
        }

        /// <summary>
        /// Enter moves through the title-block fields in order: TextBox12, TextBox13,
        /// NumericUpDown50, then NumericUpDown51, selecting the next field's text each time.
        /// </summary>
        private void TextBox12_KeyPress(Object eventSender, KeyPressEventArgs keyAscii)
        {
            {
                int KeyAscii = (int)keyAscii.KeyChar; if (KeyAscii == 13)
                {
                    TextBox13.Focus();
                    TextBox13.Select(0, 100);
                }
            }
        }

        private void TextBox13_KeyPress(Object eventSender, KeyPressEventArgs keyAscii)
        {
            {
                int KeyAscii = (int)keyAscii.KeyChar; if (KeyAscii == 13)
                {
                    NumericUpDown50.Focus();
                    NumericUpDown50.Select(0, 10);
                }
            }
        }

        private void NumericUpDown50_KeyPress(Object eventSender, KeyPressEventArgs keyAscii)
        {
            {
                int KeyAscii = (int)keyAscii.KeyChar; if (KeyAscii == 13)
                {
                    NumericUpDown51.Focus();
                    NumericUpDown51.Select(0, 10);
                }
            }
        }

        /// <summary>
        /// Shows help by naming the help image in AideDO before calling Aide.
        /// </summary>
        private void Button222_Click(object sender, EventArgs e)
        {
            AideDO = "AideLogo.bmp";
            Aide();
        }

        // Champs provenant du Designer


        internal virtual Button Button48 { get; set; }

        /// <summary>
        /// Shared by Button77_Click and Button422_Click, so the landscape setting made by one
        /// remains for the other.
        /// </summary>
        internal virtual PrintDocument PrintDocument1 { get; set; }

        internal virtual Panel Panel7 { get; set; }

        internal virtual Button Button77 { get; set; }

        internal virtual RadioButton RadioButton3 { get; set; }

        internal virtual RadioButton RadioButton4 { get; set; }

        internal virtual RadioButton RadioButton5 { get; set; }

        internal virtual RadioButton RadioButton6 { get; set; }

        internal virtual NumericUpDown NumericUpDown18 { get; set; }

        internal virtual Button Button78 { get; set; }

        internal virtual RadioButton RadioButton7 { get; set; }

        internal virtual RadioButton RadioButton8 { get; set; }

        internal virtual RadioButton RadioButton19 { get; set; }

        internal virtual RadioButton RadioButton20 { get; set; }

        internal virtual RadioButton RadioButton21 { get; set; }

        internal virtual NumericUpDown NumericUpDown26 { get; set; }








    }
}
