/*
 * Turns typed instructions into drawing entries. Each instruction adds points or lines to the
 * shared epu table, or moves a cursor start point held in GXd, GYd, GZd; a key handler also splits
 * a line into equal parts. Button129_Click starts Bt129SR, which loops over instructions entered
 * in MyMsgBox. It handles control codes itself (undo, recording, line style, help) and sends
 * drawing codes to ActionGenerateur. ActionGenerateur appends rows to epu, and to EpuGen while a
 * sequence is being recorded, then moves the cursor and calls regenere and CarrePosi to redraw.
 * The loop ends on empty input, or on 's', 'l' or 'c', which hand control to a mouse click or a
 * panel.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
namespace DravaVia
{
    public partial class Form1 : Form
    {
        /// <summary>
        /// Index for the third axis/value level in Bt129SR's parser; it is a field rather than a
        /// local, like i and ii.
        /// </summary>
        private int iii;
        /// <summary>
        /// Set to 0 by 'tf', 1 by 'tm' and 2 by 'te', matching the Button22 image each of them
        /// loads.
        /// </summary>
        private int Btn22;
        /// <summary>
        /// Number of equal parts the DIV1 line is split into, read from NumericUpDown8.
        /// </summary>
        private double Nsg;
        /// <summary>
        /// Per-part step along X; Psgy and Psgz hold the same step for Y and Z.
        /// </summary>
        private double Psgx;
        private double Psgy;
        private double Psgz;
        /// <summary>
        /// Characters collected for the value that follows the current axis letter; they are passed
        /// to Conversion.Val, which reads only the leading number.
        /// </summary>
        private string carw;
        /// <summary>
        /// Rows of the recorded sequence, using epu's 13-column layout and starting at row 1; 'ts'
        /// replays them translated.
        /// </summary>
        private double[,] EpuGen;
        /// <summary>
        /// Index into Gst0 while parsing: first the axis letter's position, then the first digit
        /// after it.
        /// </summary>
        private int Igst;
        /// <summary>
        /// Set to 1 by 'c' and back to 0 each time Button129 reopens the generator.
        /// </summary>
        private int GenCou;
        /// <summary>
        /// 1 while a sequence is being recorded, between 'ds' and 'fs'; while it is 1, 'p', 'dr',
        /// 'id' and 'e' also update EpuGen.
        /// </summary>
        private int Gends;
        /// <summary>
        /// Set to 1 by 'fs'; 'ts' replays only when it is 1, and the prompt then shows the sequence
        /// length.
        /// </summary>
        private int Genfs;
        /// <summary>
        /// 1 right after a 'ts' replay, so the next 'e' removes the whole replayed block at once;
        /// any other instruction clears it.
        /// </summary>
        private int Gents;
        /// <summary>
        /// Number of rows currently held in EpuGen.
        /// </summary>
        private int Epu1Gen;
        /// <summary>
        /// Block size that a following 'e' removes in one step after 'bo'; cleared by every other
        /// instruction.
        /// </summary>
        private int Genpp;
        private int GenLi;
        /// <summary>
        /// Raw instruction text as typed; Gst holds the code being run, and Gst1 the axis letter
        /// being parsed.
        /// </summary>
        private string Gst0;
        private string Gst;
        private string Gst1;
        /// <summary>
        /// Values parsed from the last instruction for X, Y, Z. All three are reset to 0 before
        /// parsing, so an axis left out reads as zero.
        /// </summary>
        private double GX0;
        private double GY0;
        private double GZ0;
        /// <summary>
        /// Offsets of the last 'id' that had values; a bare 'id' reuses them.
        /// </summary>
        private double GXid;
        private double GYid;
        private double GZid;
        /// <summary>
        /// Offsets of the last 'im' that had values; a bare 'im' reuses them.
        /// </summary>
        private double GXim;
        private double GYim;
        private double GZim;
        /// <summary>
        /// Cursor position when 'ds' started recording; 'ts' shifts each replayed row by the
        /// cursor's move since then.
        /// </summary>
        private double GXdd;
        private double GYdd;
        private double GZdd;

        private void NumericUpDown8_KeyPress(object sender, KeyPressEventArgs e)
        {
            int touche = Strings.Asc(e.KeyChar);
            // Acts only on Enter (code 13) and only while the DIV1 step, which supplied x1..z2, is
            // active.
            if (touche == 13 && Operators.CompareString(this.TypSaisie, "DIV1", false) == 0)
            {
                this.Nsg = Convert.ToDouble(this.NumericUpDown8.Value);
                this.Ex1 = this.x1;
                this.Ey1 = this.y1;
                this.Ez1 = this.z1;
                // Step per part. For example, x1=0, x2=10 and Nsg=4 give a step of 2.5, and the
                // loop below adds points at 2.5, 5 and 7.5.
                this.Psgx = (this.x2 - this.x1) / this.Nsg;
                this.Psgy = (this.y2 - this.y1) / this.Nsg;
                this.Psgz = (this.z2 - this.z1) / this.Nsg;
                this.AnnuReta();
                // Only Nsg-1 inner points are added, because the two ends already exist; with
                // Nsg=1 the loop does not run.
                int dernier = checked((int)Math.Round(this.Nsg - 1.0));
                for (this.i = 1; this.i <= dernier; this.i = checked(this.i + 1))
                {
                    this.Ex1 += this.Psgx;
                    this.Ey1 += this.Psgy;
                    this.Ez1 += this.Psgz;
                    this.epu1 = checked(this.epu1 + 1);
                    // Each new row is zeroed first so no data from an earlier entry is left in it;
                    // column 7 = 0 marks the row as a point.
                    for (this.j = 1; this.j <= 13; this.j = checked(this.j + 1))
                        this.epu[this.epu1, this.j] = 0.0;
                    this.epu[this.epu1, 1] = this.Ex1;
                    this.epu[this.epu1, 2] = this.Ey1;
                    this.epu[this.epu1, 3] = this.Ez1;
                    this.epu[this.epu1, 7] = 0.0;
                }
                this.regenere();
                this.Question();
                this.Panel4.Visible = false;
                // Moves to the DIV2 step, which waits for the origin of the next line to divide.
                this.TypSaisie = "DIV2";
                this.StatusBarPanel1.Text = " Cliquer sur ORIGINE autre LIGNE à diviser ... ";
            }
        }

        private void Button129_Click(object sender, EventArgs e)
        {
            // Leaves the help picture visible only when it shows the generator's own help.
            if (Operators.CompareString(this.AideDO, "Aide_GeneAuto.bmp", false) != 0)
                this.PictureBox68.Visible = false;
            this.GenCou = 0;
            this.Gst0 = "";
            this.Bt129SR();
        }

        private void Bt129SR()
        {
            this.CarrePosi();
            Module1.MsTitre = " Générateur d'épures ";
            DravaVia.My.MyProject.Forms.MyMsgBox.Text = Module1.MsTitre;
            // Each pass shows the prompt, reads one instruction and either handles it and asks
            // again, or breaks out when the next step needs the mouse, a panel or an end.
            while (true)
            {
                Module1.MsStyle = Conversions.ToString(22);
                if (this.Genfs == 1)
                    Module1.MsQuest = "Tapez instruction  ou  RIEN  ou  ?  \n\n" + this.Gst0 + "       ( séquence en cours " + Conversions.ToString(this.Epu1Gen) + "/200 )";
                else
                    Module1.MsQuest = "Tapez instruction  ou  RIEN  ou  ?  \n\n" + this.Gst0;
                Module1.MsBtResu = 0;
                Module1.MsInputSt = "";
                DravaVia.My.MyProject.Forms.MyMsgBox.Size = new Size(408, 160);
                DravaVia.My.MyProject.Forms.MyMsgBox.ShowDialog();
                // An empty answer closes the generator. bt505SR runs, its counters q and qq are
                // reported when either is nonzero, and the GenSpt and GenLi modes are cleared.
                if (Operators.CompareString(Module1.MsInputSt, "", false) == 0)
                {
                    this.bt505SR();
                    if (this.q != 0.0 || this.qq != 0.0)
                        this.StatusBarPanel1.Text = Conversions.ToString(this.q) + " points et " + Conversions.ToString(this.qq) + " lignes supprimées ! ";
                    else
                        this.StatusBarPanel1.Text = "";
                    this.StatusBarPanel2.Text = "";
                    this.regenere();
                    this.GenSpt = 0;
                    this.GenLi = 0;
                    // Restores the default dialog width, which was narrowed to 408 for the
                    // generator prompt.
                    DravaVia.My.MyProject.Forms.MyMsgBox.Size = new Size(600, 160);
                    break;
                }
                this.Gst0 = Module1.MsInputSt;
                if (Operators.CompareString(this.Gst0, "?", false) == 0)
                {
                    this.AideDO = "Aide_GeneAuto.bmp";
                    this.Aide();
                    continue;
                }
                // 'e' undoes a block only right after 'ts' or 'bo'; otherwise it falls through to
                // ActionGenerateur, which removes a single row.
                if (Operators.CompareString(this.Gst0, "e", false) == 0)
                {
                    if (this.Gents == 1)
                    {
                        // Lowering epu1 is enough to drop the replayed rows, since regenere is
                        // then called with the smaller count.
                        this.epu1 = checked(this.epu1 - this.Epu1Gen);
                        this.regenere();
                        this.CarrePosi();
                        this.Gents = 0;
                        continue;
                    }
                    if (this.Genpp != 0)
                    {
                        // After 'bo', the Genpp rows it added are dropped; while recording, the
                        // same count is taken off Epu1Gen too.
                        this.epu1 = checked(this.epu1 - this.Genpp);
                        if (this.Gends == 1)
                        {
                            this.Epu1Gen = checked(this.Epu1Gen - this.Genpp);
                            this.StatusBarPanel2.Text = " Séquence " + Conversions.ToString(this.Epu1Gen) + "/200  en cours ... ";
                        }
                        this.regenere();
                        this.CarrePosi();
                        this.Genpp = 0;
                        continue;
                    }
                }
                // Any other instruction ends the chance to undo a block, so a later 'e' removes
                // one row at a time.
                this.Gents = 0;
                this.Genpp = 0;
                if (Operators.CompareString(this.Gst0, "p", false) == 0 || Operators.CompareString(this.Gst0, "t", false) == 0 || Operators.CompareString(this.Gst0, "e", false) == 0)
                {
                    this.Gst = this.Gst0;
                    this.ActionGenerateur();
                }
                else if (Operators.CompareString(this.Gst0, "s", false) == 0)
                {
                    this.Gst = this.Gst0;
                    // Leaves the loop so the user can click a new start point; GenSpt marks that
                    // the click comes from the generator.
                    this.GenSpt = 1;
                    this.Question();
                    this.TypMesure = 1;
                    this.StatusBarPanel1.Text = " Cliquer sur un NOUVEAU POINT de DEPART ... ";
                    break;
                }
                else if (Operators.CompareString(this.Gst0, "l", false) == 0)
                {
                    this.Gst = this.Gst0;
                    // Leaves the loop and switches to the TRL input step, so the next clicks
                    // define a line.
                    this.GenLi = 1;
                    Module1.MouseMo = 0;
                    this.Question();
                    this.TypSaisie = "TRL";
                    this.StatusBarPanel1.Text = " Cliquer sur ORIGINE de la LIGNE ... ";
                    break;
                }
                else if (Operators.CompareString(this.Gst0, "ds", false) == 0 || Operators.CompareString(this.Gst0, "fs", false) == 0 || Operators.CompareString(this.Gst0, "ts", false) == 0)
                {
                    this.Gst = this.Gst0;
                    if (Operators.CompareString(this.Gst, "ds", false) == 0)
                    {
                        this.StatusBarPanel2.Text = " Début d'une nouvelle séquence enclanchée ... ";
                        // Starts a fresh recording: the sequence count is reset and the current
                        // cursor is stored as the reference point for later replays.
                        this.Gends = 1;
                        this.Epu1Gen = 0;
                        this.GXdd = this.GXd;
                        this.GYdd = this.GYd;
                        this.GZdd = this.GZd;
                    }
                    else if (Operators.CompareString(this.Gst, "fs", false) == 0)
                    {
                        this.StatusBarPanel2.Text = " Séquence " + Conversions.ToString(this.Epu1Gen) + "/200  en cours ...";
                        this.Gends = 0;
                        this.Genfs = 1;
                    }
                    else if (Operators.CompareString(this.Gst, "ts", false) == 0 && this.Genfs == 1 && this.Epu1Gen != 0)
                    {
                        this.Gents = 1;
                        // q serves here as a 1-based row counter into EpuGen while new epu rows
                        // are filled after the current last one.
                        this.q = 1.0;
                        int fin = checked(this.epu1 + this.Epu1Gen);
                        for (this.i = checked(this.epu1 + 1); this.i <= fin; this.i = checked(this.i + 1))
                        {
                            for (this.j = 1; this.j <= 13; this.j = checked(this.j + 1))
                                this.epu[this.i, this.j] = this.EpuGen[checked((int)Math.Round(this.q)), this.j];
                            // Translates by the cursor's move since 'ds'. For example, a point
                            // recorded at (1,2,0) with GXdd=(0,0,0) is replayed at (6,2,0) when
                            // the cursor is at (5,0,0).
                            this.epu[this.i, 1] = this.epu[this.i, 1] + this.GXd - this.GXdd;
                            this.epu[this.i, 2] = this.epu[this.i, 2] + this.GYd - this.GYdd;
                            this.epu[this.i, 3] = this.epu[this.i, 3] + this.GZd - this.GZdd;
                            // Only rows with line code 1 or 2 in column 7 have an end point in
                            // columns 4–6, so only those rows get their end point shifted.
                            if (this.epu[this.i, 7] == 1.0 || this.epu[this.i, 7] == 2.0)
                            {
                                this.epu[this.i, 4] = this.epu[this.i, 4] + this.GXd - this.GXdd;
                                this.epu[this.i, 5] = this.epu[this.i, 5] + this.GYd - this.GYdd;
                                this.epu[this.i, 6] = this.epu[this.i, 6] + this.GZd - this.GZdd;
                            }
                            this.q += 1.0;
                        }
                        // The cursor itself is not moved by a replay.
                        this.epu1 = checked(this.epu1 + this.Epu1Gen);
                        this.regenere();
                    }
                }
                else if (Operators.CompareString(this.Gst0, "c", false) == 0)
                {
                    this.GenCou = 1;
                    this.Panel8.Visible = true;
                    this.Button109.Visible = false;
                    break;
                }
                else if (Operators.CompareString(this.Gst0, "tf", false) == 0)
                {
                    // 'tf', 'te' and 'tm' choose the line type and thickness stored in column 7
                    // and 9 of later 'dr' and 'id' rows; the matching image is loaded from the
                    // install folder.
                    this.Btn22 = 0;
                    this.LigneEnCours = 1;
                    this.EpEnCours = 1;
                    this.Button22.Image = Image.FromFile((Module1.dossinstal + "\\aide\\Bt22a.bmp").Replace("\\", "/"));
                }
                else if (Operators.CompareString(this.Gst0, "te", false) == 0)
                {
                    this.Btn22 = 2;
                    this.LigneEnCours = 1;
                    this.EpEnCours = 2;
                    this.Button22.Image = Image.FromFile((Module1.dossinstal + "\\aide\\Bt22c.bmp").Replace("\\", "/"));
                }
                else if (Operators.CompareString(this.Gst0, "tm", false) == 0)
                {
                    this.Btn22 = 1;
                    this.LigneEnCours = 2;
                    this.EpEnCours = 1;
                    this.Button22.Image = Image.FromFile((Module1.dossinstal + "\\aide\\Bt22b.bmp").Replace("\\", "/"));
                }
                else if (Operators.CompareString(this.Gst0, "im", false) == 0 || Operators.CompareString(this.Gst0, "id", false) == 0)
                {
                    // A bare 'im' or 'id' skips parsing, and ActionGenerateur reuses the stored
                    // offsets.
                    this.Gst = this.Gst0;
                    this.ActionGenerateur();
                }
                else
                {
                    // Any other text must be a two-letter code followed by one to three axis/value
                    // pairs, such as 'drx10y5'.
                    bool conforme = false;
                    this.lenw = Strings.Len(this.Gst0);
                    if (this.lenw > 2)
                    {
                        // Text of length 1 or 2 that matched nothing above skips this block, so
                        // conforme stays false and the rejection message is shown.
                        this.Gst = Conversions.ToString(this.Gst0[0]) + Conversions.ToString(this.Gst0[1]);
                        if (Operators.CompareString(this.Gst, "dr", false) == 0 || Operators.CompareString(this.Gst, "id", false) == 0 || Operators.CompareString(this.Gst, "mo", false) == 0 || Operators.CompareString(this.Gst, "im", false) == 0 || Operators.CompareString(this.Gst, "bo", false) == 0)
                        {
                            this.GX0 = 0.0;
                            this.GY0 = 0.0;
                            this.GZ0 = 0.0;
                            this.Igst = 2;
                            conforme = true;
                            // If the third character is not a letter, the instruction is still
                            // accepted, with all three values left at 0.
                            if (char.IsLetter(this.Gst0, this.Igst))
                            {
                                this.Gst1 = Conversions.ToString(this.Gst0[this.Igst]);
                                conforme = Operators.CompareString(this.Gst1, "x", false) == 0 || Operators.CompareString(this.Gst1, "y", false) == 0 || Operators.CompareString(this.Gst1, "z", false) == 0;
                                if (conforme)
                                {
                                    this.Igst = checked(this.Igst + 1);
                                    this.carw = "";
                                    // The three nested loops read up to three pairs. Each adds
                                    // characters until the string ends or a letter appears, then
                                    // hands the collected text to Val and steps to the next axis.
                                    for (this.i = this.Igst; this.i <= checked(this.lenw - 1); this.i = checked(this.i + 1))
                                    {
                                        this.carw += Conversions.ToString(this.Gst0[this.i]);
                                        if (this.i == checked(this.lenw - 1))
                                        {
                                            if (Operators.CompareString(this.Gst1, "x", false) == 0)
                                                this.GX0 = Conversion.Val(this.carw);
                                            if (Operators.CompareString(this.Gst1, "y", false) == 0)
                                                this.GY0 = Conversion.Val(this.carw);
                                            if (Operators.CompareString(this.Gst1, "z", false) == 0)
                                                this.GZ0 = Conversion.Val(this.carw);
                                            break;
                                        }
                                        // Trace of 'drx10y5': carw grows to '10y', and Val gives
                                        // GX0=10 at 'y'. The inner loop then reads '5' to the end,
                                        // which gives GY0=5, and GZ0 stays 0.
                                        if (char.IsLetter(this.Gst0, this.i))
                                        {
                                            if (Operators.CompareString(this.Gst1, "x", false) == 0)
                                                this.GX0 = Conversion.Val(this.carw);
                                            if (Operators.CompareString(this.Gst1, "y", false) == 0)
                                                this.GY0 = Conversion.Val(this.carw);
                                            if (Operators.CompareString(this.Gst1, "z", false) == 0)
                                                this.GZ0 = Conversion.Val(this.carw);
                                            this.Igst = this.i;
                                            this.Gst1 = Conversions.ToString(this.Gst0[this.Igst]);
                                            // A letter other than x, y or z after a number rejects
                                            // the whole instruction.
                                            if (Operators.CompareString(this.Gst1, "x", false) != 0 && Operators.CompareString(this.Gst1, "y", false) != 0 && Operators.CompareString(this.Gst1, "z", false) != 0)
                                            {
                                                conforme = false;
                                                break;
                                            }
                                            this.Igst = checked(this.Igst + 1);
                                            this.carw = "";
                                            for (this.ii = this.Igst; this.ii <= checked(this.lenw - 1); this.ii = checked(this.ii + 1))
                                            {
                                                this.carw += Conversions.ToString(this.Gst0[this.ii]);
                                                if (this.ii == checked(this.lenw - 1))
                                                {
                                                    if (Operators.CompareString(this.Gst1, "x", false) == 0)
                                                        this.GX0 = Conversion.Val(this.carw);
                                                    if (Operators.CompareString(this.Gst1, "y", false) == 0)
                                                        this.GY0 = Conversion.Val(this.carw);
                                                    if (Operators.CompareString(this.Gst1, "z", false) == 0)
                                                        this.GZ0 = Conversion.Val(this.carw);
                                                    break;
                                                }
                                                if (char.IsLetter(this.Gst0, this.ii))
                                                {
                                                    if (Operators.CompareString(this.Gst1, "x", false) == 0)
                                                        this.GX0 = Conversion.Val(this.carw);
                                                    if (Operators.CompareString(this.Gst1, "y", false) == 0)
                                                        this.GY0 = Conversion.Val(this.carw);
                                                    if (Operators.CompareString(this.Gst1, "z", false) == 0)
                                                        this.GZ0 = Conversion.Val(this.carw);
                                                    this.Igst = this.ii;
                                                    this.Gst1 = Conversions.ToString(this.Gst0[this.Igst]);
                                                    if (Operators.CompareString(this.Gst1, "x", false) != 0 && Operators.CompareString(this.Gst1, "y", false) != 0 && Operators.CompareString(this.Gst1, "z", false) != 0)
                                                    {
                                                        conforme = false;
                                                        break;
                                                    }
                                                    this.Igst = checked(this.Igst + 1);
                                                    this.carw = "";
                                                    // This is the last level; letters found here are
                                                    // only collected, so Val drops everything after the
                                                    // third value's number.
                                                    for (this.iii = this.Igst; this.iii <= checked(this.lenw - 1); this.iii = checked(this.iii + 1))
                                                    {
                                                        this.carw += Conversions.ToString(this.Gst0[this.iii]);
                                                        if (this.iii == checked(this.lenw - 1))
                                                        {
                                                            if (Operators.CompareString(this.Gst1, "x", false) == 0)
                                                                this.GX0 = Conversion.Val(this.carw);
                                                            if (Operators.CompareString(this.Gst1, "y", false) == 0)
                                                                this.GY0 = Conversion.Val(this.carw);
                                                            if (Operators.CompareString(this.Gst1, "z", false) == 0)
                                                                this.GZ0 = Conversion.Val(this.carw);
                                                            break;
                                                        }
                                                    }
                                                    break;
                                                }
                                            }
                                            // Every path out of the inner levels ends parsing, so
                                            // the outer loop never resumes after the first letter
                                            // it meets.
                                            break;
                                        }
                                    }
                                }
                            }
                        }
                    }
                    if (conforme)
                        this.ActionGenerateur();
                    else
                        Interaction.MsgBox("Cette instruction n'est  pas conforme : \n\n" + this.Gst0, MsgBoxStyle.OkOnly, " Générateur d'épures :");
                }
            }
        }

        private void Button538_Click(object sender, EventArgs e)
        {
            this.AideDO = "Aide_GeneAuto.bmp";
            this.Aide();
        }

        /// <summary>
        /// Shows the generator help and a message pointing to the 'bo' instruction for boxes and
        /// rectangles.
        /// </summary>
        private void Button3_Click(object sender, EventArgs e)
        {
            this.AideDO = "Aide_GeneAuto.bmp";
            this.Aide();
            Module1.MsTitre = " Création de BOITES et RECTANGLES ";
            DravaVia.My.MyProject.Forms.MyMsgBox.Text = Module1.MsTitre;
            Module1.MsStyle = Conversions.ToString(3);
            Module1.MsQuest = "\nOuvrez le générateur d'épures automatisé et utilisez la fonction 'bo' ";
            DravaVia.My.MyProject.Forms.MyMsgBox.ShowDialog();
            this.PictureBox68.Visible = false;
        }

        private void CarrePosi()
        {
            // pointepure is called with Rx1, Ry1, Rz1 set to the cursor, and its resulting x1p,
            // y1p become the centre of the square.
            this.Rx1 = this.GXd;
            this.Ry1 = this.GYd;
            this.Rz1 = this.GZd;
            this.pointepure();
            this.myPen = new Pen(Color.FromArgb(0, 255, 0), 1f);
            this.myPen.DashStyle = DashStyle.Solid;
            // Shifts to the top-left corner so the square of side rech is centred on the point.
            // For example, rech=10 and x1p=100 give a left edge of 95.
            this.x1p = checked((int)Math.Round(this.x1p - this.rech / 2.0));
            this.y1p = checked((int)Math.Round(this.y1p - this.rech / 2.0));
            this.graph.DrawRectangle(this.myPenBlack, this.x1p, this.y1p, this.rech, this.rech);
            this.graph.DrawRectangle(this.myPen, this.x1p, this.y1p, this.rech, this.rech);
            this.PictureBox1.Refresh();
            // The status bar shows the cursor rounded to one decimal place.
            this.StatusBarPanel1.Text = "Le point départ est en X=" + Conversions.ToString(Math.Round(this.GXd, 1)) + "  Y=" + Conversions.ToString(Math.Round(this.GYd, 1)) + "   Z=" + Conversions.ToString(Math.Round(this.GZd, 1));
        }

        private void ActionGenerateur()
        {
            // Undo of one row: the cursor returns to the start of the row being removed, so
            // undoing a 'dr' or 'id' puts it back where that line began.
            if (Operators.CompareString(this.Gst, "e", false) == 0)
            {
                this.GXd = this.epu[this.epu1, 1];
                this.GYd = this.epu[this.epu1, 2];
                this.GZd = this.epu[this.epu1, 3];
                // GXsos, GYsos and GZsos keep the position the cursor had before its latest
                // change.
                this.GXsos = this.GXd;
                this.GYsos = this.GYd;
                this.GZsos = this.GZd;
                for (this.j = 1; this.j <= 13; this.j = checked(this.j + 1))
                    this.epu[this.epu1, this.j] = 0.0;
                this.epu1 = checked(this.epu1 - 1);
                // While recording, the last EpuGen row is cleared as well, so the sequence matches
                // epu.
                if (this.Gends == 1)
                {
                    for (this.j = 1; this.j <= 13; this.j = checked(this.j + 1))
                        this.EpuGen[this.Epu1Gen, this.j] = 0.0;
                    this.Epu1Gen = checked(this.Epu1Gen - 1);
                    this.StatusBarPanel2.Text = " Séquence  en cours de mémorisation : " + Conversions.ToString(this.Epu1Gen) + "/200 ";
                }
                this.regenere();
                this.CarrePosi();
            }
            else if (Operators.CompareString(this.Gst, "p", false) == 0)
            {
                // Appends a point (column 7 = 0) at the cursor without moving it; while recording,
                // the same point is copied to EpuGen.
                this.epu1 = checked(this.epu1 + 1);
                for (this.j = 1; this.j <= 13; this.j = checked(this.j + 1))
                    this.epu[this.epu1, this.j] = 0.0;
                this.epu[this.epu1, 1] = this.GXd;
                this.epu[this.epu1, 2] = this.GYd;
                this.epu[this.epu1, 3] = this.GZd;
                this.epu[this.epu1, 7] = 0.0;
                this.GXsos = this.GXd;
                this.GYsos = this.GYd;
                this.GZsos = this.GZd;
                if (this.Gends == 1)
                {
                    this.Epu1Gen = checked(this.Epu1Gen + 1);
                    for (this.j = 1; this.j <= 13; this.j = checked(this.j + 1))
                        this.EpuGen[this.Epu1Gen, this.j] = 0.0;
                    this.EpuGen[this.Epu1Gen, 1] = this.GXd;
                    this.EpuGen[this.Epu1Gen, 2] = this.GYd;
                    this.EpuGen[this.Epu1Gen, 3] = this.GZd;
                    this.EpuGen[this.Epu1Gen, 7] = 0.0;
                    this.StatusBarPanel2.Text = " Séquence  en cours de mémorisation : " + Conversions.ToString(this.Epu1Gen) + "/200 ";
                }
                // Sets the drawing state (yellow pen, colour 2, thickness 1, type 1) before
                // pointepure draws the new point.
                this.myPen = new Pen(Color.Yellow, 1f);
                this.myPen.DashStyle = DashStyle.Solid;
                this.coul = 2;
                this.EpLigne = 1.0;
                this.TypeLigne = 1.0;
                this.Rx1 = this.epu[this.epu1, 1];
                this.Ry1 = this.epu[this.epu1, 2];
                this.Rz1 = this.epu[this.epu1, 3];
                this.pointepure();
                this.CarrePosi();
            }
            else if (Operators.CompareString(this.Gst, "bo", false) == 0)
            {
                // Genpp is zeroed first; whatever count GenppSR1 leaves in it is what a following
                // 'e' removes at once.
                this.Genpp = 0;
                this.GenppSR1();
                this.regenere();
                this.CarrePosi();
            }
            else if (Operators.CompareString(this.Gst, "mo", false) == 0)
            {
                // Absolute move: 'mox5' puts the cursor at (5,0,0), because any axis not given was
                // reset to 0 during parsing.
                this.GXd = this.GX0;
                this.GYd = this.GY0;
                this.GZd = this.GZ0;
                this.CarrePosi();
            }
            else if (Operators.CompareString(this.Gst, "dr", false) == 0)
            {
                // Absolute line from the cursor to (GX0, GY0, GZ0), stored with the current line
                // type, pen and thickness in columns 7–9; the cursor then moves to its end.
                this.epu1 = checked(this.epu1 + 1);
                for (this.j = 1; this.j <= 13; this.j = checked(this.j + 1))
                    this.epu[this.epu1, this.j] = 0.0;
                this.epu[this.epu1, 1] = this.GXd;
                this.epu[this.epu1, 2] = this.GYd;
                this.epu[this.epu1, 3] = this.GZd;
                this.epu[this.epu1, 4] = this.GX0;
                this.epu[this.epu1, 5] = this.GY0;
                this.epu[this.epu1, 6] = this.GZ0;
                this.epu[this.epu1, 7] = this.LigneEnCours;
                this.epu[this.epu1, 8] = this.PlumeEnCours;
                this.epu[this.epu1, 9] = this.EpEnCours;
                if (this.Gends == 1)
                {
                    this.Epu1Gen = checked(this.Epu1Gen + 1);
                    for (this.j = 1; this.j <= 13; this.j = checked(this.j + 1))
                        this.EpuGen[this.Epu1Gen, this.j] = this.epu[this.epu1, this.j];
                    this.StatusBarPanel2.Text = " Séquence  en cours de mémorisation : " + Conversions.ToString(this.Epu1Gen) + "/200 ";
                }
                this.GXsos = this.GXd;
                this.GYsos = this.GYd;
                this.GZsos = this.GZd;
                this.GXd = this.GX0;
                this.GYd = this.GY0;
                this.GZd = this.GZ0;
                this.regenere();
                this.CarrePosi();
            }
            else if (Operators.CompareString(this.Gst, "im", false) == 0)
            {
                // Relative move: a bare 'im' reuses the last offsets, and 'im' with values stores
                // them. For example, from (1,1,0), 'imx2' gives (3,1,0) and a following 'im' gives
                // (5,1,0).
                if (Operators.CompareString(this.Gst0, "im", false) == 0)
                {
                    this.GX0 = this.GXim;
                    this.GY0 = this.GYim;
                    this.GZ0 = this.GZim;
                }
                else
                {
                    this.GXim = this.GX0;
                    this.GYim = this.GY0;
                    this.GZim = this.GZ0;
                }
                this.GXsos = this.GXd;
                this.GYsos = this.GYd;
                this.GZsos = this.GZd;
                this.GXd += this.GX0;
                this.GYd += this.GY0;
                this.GZd += this.GZ0;
                this.regenere();
                this.CarrePosi();
            }
            else if (Operators.CompareString(this.Gst, "id", false) == 0)
            {
                // Relative line: its offsets are stored or reused as with 'im'. The line runs from
                // the cursor to the cursor plus the offsets, and the cursor then moves to that
                // end.
                if (Operators.CompareString(this.Gst0, "id", false) == 0)
                {
                    this.GX0 = this.GXid;
                    this.GY0 = this.GYid;
                    this.GZ0 = this.GZid;
                }
                else
                {
                    this.GXid = this.GX0;
                    this.GYid = this.GY0;
                    this.GZid = this.GZ0;
                }
                this.epu1 = checked(this.epu1 + 1);
                for (this.j = 1; this.j <= 13; this.j = checked(this.j + 1))
                    this.epu[this.epu1, this.j] = 0.0;
                this.epu[this.epu1, 1] = this.GXd;
                this.epu[this.epu1, 2] = this.GYd;
                this.epu[this.epu1, 3] = this.GZd;
                this.epu[this.epu1, 4] = this.GXd + this.GX0;
                this.epu[this.epu1, 5] = this.GYd + this.GY0;
                this.epu[this.epu1, 6] = this.GZd + this.GZ0;
                this.epu[this.epu1, 7] = this.LigneEnCours;
                this.epu[this.epu1, 8] = this.PlumeEnCours;
                this.epu[this.epu1, 9] = this.EpEnCours;
                if (this.Gends == 1)
                {
                    this.Epu1Gen = checked(this.Epu1Gen + 1);
                    for (this.j = 1; this.j <= 13; this.j = checked(this.j + 1))
                        this.EpuGen[this.Epu1Gen, this.j] = this.epu[this.epu1, this.j];
                    this.StatusBarPanel2.Text = " Séquence  en cours de mémorisation : " + Conversions.ToString(this.Epu1Gen) + "/200 ";
                }
                this.GXsos = this.GXd;
                this.GYsos = this.GYd;
                this.GZsos = this.GZd;
                // The cursor moves only after the row, and its EpuGen copy while recording, have
                // been written with the old start point.
                this.GXd += this.GX0;
                this.GYd += this.GY0;
                this.GZd += this.GZ0;
                this.regenere();
                this.CarrePosi();
            }
        }
    }
}
