/*
 * Drives the entry of 3D objects into the drawing: a text file of object lines is picked, its
 * lines are loaded into sybdo, the user clicks one or more positions, and the parameters and
 * positions are stored as one row of Peri plus a perso.N file holding the lines. MenuPanel16
 * carries the state between clicks: 1 shows the similar, modify and delete choices, 2 (set by
 * selectionOB) or 22 moves on to position entry, 3 waits for saving or extra positions, and 4
 * writes an edited row back. The orientation, mirror and scale controls are copied into shared
 * fields by actuaParaGlobaux and reset by remiseà0, and each change is followed by regenere,
 * objets3d or panelparametres to redraw. A preview image lying beside the text file is shown by
 * AffichePB16 and copied into the BMP folder when a new object is saved.
 */
#pragma warning disable 1591

namespace DravaVia
{
    using Microsoft.VisualBasic;
    using Microsoft.VisualBasic.CompilerServices;
    using System;
    using System.Drawing;
    using System.IO;
    using System.Runtime.CompilerServices;
    using System.Text;
    using System.Windows.Forms;

    public partial class Form1 : System.Windows.Forms.Form
    {
        /// <summary>
        /// Path of the last chosen object file; it is read from and written to adresseobjets.txt in
        /// the install folder, and ouvrirOB opens this path, so it must be set before that call.
        /// </summary>
        private string cheminOB;
        /// <summary>
        /// Same file name as cheminOB after a dialog pick; ouvrirOB derives the image path and the
        /// bare name NomNu from it.
        /// </summary>
        private string fichierOB;
        /// <summary>
        /// Scratch string used while cutting the extension and folder off the file name.
        /// </summary>
        private string chaine;
        private string nomtxt;
        /// <summary>
        /// Path of the .bmp lying beside the chosen .txt; CopierBMP copies it on save.
        /// </summary>
        private string nombmp;
        /// <summary>
        /// Image path that AffichePB16 loads, set either to nombmp or to the copy kept in
        /// Objets3D\BMP.
        /// </summary>
        private string nomfiche;
        /// <summary>
        /// Set to 1 or 0 from RadioButton25 and RadioButton24 in actuaParaGlobaux, and reset to 0
        /// whenever an object is loaded.
        /// </summary>
        private int parasecond;
        /// <summary>
        /// Row count that sizes Panel17 in panelparametres, at 13 pixels per row.
        /// </summary>
        private int npara;
        /// <summary>
        /// Set to 1 or 0 from RadioButton30 and RadioButton29 in actuaParaGlobaux.
        /// </summary>
        private int regechaque;
        /// <summary>
        /// Corner and size of Panel18, which panelparametres pins to the bottom-right corner of the
        /// drawing area.
        /// </summary>
        private int PobLX2;
        private int PobLY2;
        private int XpixOB2;
        private int YpixOB2;
        /// <summary>
        /// Row of Peri being edited; affipourmodif loads from it and the MenuPanel16 == 4 branch of
        /// Button133_Click writes back into it.
        /// </summary>
        private int NmodiOB;
        /// <summary>
        /// Row of Peri used as the model for a similar object; affipoursimi copies its lines and
        /// first position.
        /// </summary>
        private int NsimiOB;
        /// <summary>
        /// File name without folder or extension, e.g. Chaise for C:\O\Chaise.txt; stored in column
        /// 3 of Peri and used to name the copied .bmp.
        /// </summary>
        private string NomNu;
        /// <summary>
        /// 0 shows the preview image at its own size, 1 stretches it to 350 pixels wide; toggled by
        /// Button136.
        /// </summary>
        private int TaillePB16;
        /// <summary>
        /// Current and largest height of Panel17 as worked out in panelparametres.
        /// </summary>
        private int Hpanel17;
        private int MAXpanel17;
        /// <summary>
        /// Clicked positions of the object, row i holding x, y and z in columns 1 to 3; ouvrirOB
        /// clears rows 1 to 50 and NOBxyz counts the rows in use.
        /// </summary>
        private double[,] OBxyz;

        /// <summary>
        /// Like the other control properties here, get and set are Synchronized, so each call locks
        /// on the form instance, and they only read or write the backing field.
        /// </summary>
        internal virtual System.Windows.Forms.StatusBarPanel StatusBarPanel1
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _StatusBarPanel1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _StatusBarPanel1 = value;
            }
        }
        internal virtual System.Windows.Forms.Panel Panel16
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _Panel16;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Panel16 = value;
            }
        }
        internal virtual System.Windows.Forms.PictureBox PictureBox16
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _PictureBox16;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _PictureBox16 = value;
            }
        }
        internal virtual System.Windows.Forms.Panel Panel17
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _Panel17;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Panel17 = value;
            }
        }
        internal virtual System.Windows.Forms.RadioButton RadioButton24
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _RadioButton24;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _RadioButton24 = value;
            }
        }
        internal virtual System.Windows.Forms.RadioButton RadioButton25
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _RadioButton25;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _RadioButton25 = value;
            }
        }
        internal virtual System.Windows.Forms.Panel Panel18
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _Panel18;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Panel18 = value;
            }
        }
        internal virtual System.Windows.Forms.RadioButton RadioButton26
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _RadioButton26;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _RadioButton26 = value;
            }
        }
        internal virtual System.Windows.Forms.RadioButton RadioButton27
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _RadioButton27;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _RadioButton27 = value;
            }
        }
        internal virtual System.Windows.Forms.RadioButton RadioButton28
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _RadioButton28;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _RadioButton28 = value;
            }
        }
        internal virtual System.Windows.Forms.NumericUpDown NumericUpDown27
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _NumericUpDown27;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _NumericUpDown27 = value;
            }
        }
        internal virtual System.Windows.Forms.NumericUpDown NumericUpDown28
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _NumericUpDown28;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _NumericUpDown28 = value;
            }
        }
        internal virtual System.Windows.Forms.NumericUpDown NumericUpDown29
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _NumericUpDown29;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _NumericUpDown29 = value;
            }
        }
        internal virtual System.Windows.Forms.NumericUpDown NumericUpDown30
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _NumericUpDown30;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _NumericUpDown30 = value;
            }
        }
        internal virtual System.Windows.Forms.RadioButton RadioButton29
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _RadioButton29;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _RadioButton29 = value;
            }
        }
        internal virtual System.Windows.Forms.RadioButton RadioButton30
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _RadioButton30;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _RadioButton30 = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label49
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _Label49;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label49 = value;
            }
        }

        /// <summary>
        /// AccessedThroughProperty marks each backing field below as the store of the property with
        /// the given name.
        /// </summary>
        [AccessedThroughProperty("Label49")]
        private System.Windows.Forms.Label _Label49;

        [AccessedThroughProperty("Button135")]
        private System.Windows.Forms.Button _Button135;

        [AccessedThroughProperty("Button134")]
        private System.Windows.Forms.Button _Button134;

        [AccessedThroughProperty("Button133")]
        private System.Windows.Forms.Button _Button133;

        [AccessedThroughProperty("RadioButton30")]
        private System.Windows.Forms.RadioButton _RadioButton30;

        [AccessedThroughProperty("RadioButton29")]
        private System.Windows.Forms.RadioButton _RadioButton29;

        [AccessedThroughProperty("NumericUpDown30")]
        private System.Windows.Forms.NumericUpDown _NumericUpDown30;

        [AccessedThroughProperty("CheckBox11")]
        private System.Windows.Forms.CheckBox _CheckBox11;

        [AccessedThroughProperty("CheckBox6")]
        private System.Windows.Forms.CheckBox _CheckBox6;

        [AccessedThroughProperty("CheckBox13")]
        private System.Windows.Forms.CheckBox _CheckBox13;

        [AccessedThroughProperty("CheckBox12")]
        private System.Windows.Forms.CheckBox _CheckBox12;

        [AccessedThroughProperty("CheckBox15")]
        private System.Windows.Forms.CheckBox _CheckBox15;

        [AccessedThroughProperty("CheckBox14")]
        private System.Windows.Forms.CheckBox _CheckBox14;

        [AccessedThroughProperty("Button132")]
        private System.Windows.Forms.Button _Button132;

        [AccessedThroughProperty("NumericUpDown29")]
        private System.Windows.Forms.NumericUpDown _NumericUpDown29;

        [AccessedThroughProperty("NumericUpDown28")]
        private System.Windows.Forms.NumericUpDown _NumericUpDown28;

        [AccessedThroughProperty("NumericUpDown27")]
        private System.Windows.Forms.NumericUpDown _NumericUpDown27;

        [AccessedThroughProperty("RadioButton28")]
        private System.Windows.Forms.RadioButton _RadioButton28;

        [AccessedThroughProperty("RadioButton27")]
        private System.Windows.Forms.RadioButton _RadioButton27;

        [AccessedThroughProperty("RadioButton26")]
        private System.Windows.Forms.RadioButton _RadioButton26;

        [AccessedThroughProperty("Button131")]
        private System.Windows.Forms.Button _Button131;

        [AccessedThroughProperty("RadioButton25")]
        private System.Windows.Forms.RadioButton _RadioButton25;

        [AccessedThroughProperty("RadioButton24")]
        private System.Windows.Forms.RadioButton _RadioButton24;

        [AccessedThroughProperty("Button130")]
        private System.Windows.Forms.Button _Button130;

        [AccessedThroughProperty("Panel16")]
        private System.Windows.Forms.Panel _Panel16;

        [AccessedThroughProperty("StatusBarPanel1")]
        private System.Windows.Forms.StatusBarPanel _StatusBarPanel1;


        [AccessedThroughProperty("PictureBox16")]
        private System.Windows.Forms.PictureBox _PictureBox16;

        [AccessedThroughProperty("Panel17")]
        private System.Windows.Forms.Panel _Panel17;

        [AccessedThroughProperty("Panel18")]
        private System.Windows.Forms.Panel _Panel18;

        /// <summary>
        /// Acts on MenuPanel16: 1 starts picking a model for a similar object, 2 or 22 records the
        /// first position and moves to 3, 3 appends a new Peri row and writes its lines, 4 writes
        /// an edited row back. The 2/22 and 3 branches are an if/else, so one click moves from 2 to
        /// 3 without also saving; the 3 branch sets MenuPanel16 to 0, so the 4 branch is not
        /// reached on that same click.
        /// </summary>
        private void Button133_Click(object sender, System.EventArgs e)
        {
            StreamWriter sw1;
            StreamWriter sw2;

            if ((MenuPanel16 == 1))
            {
                // selectOB is 1 only during the selectionligne call and is back to 0 right after
                // it.
                selectOB = 1;
                selectionligne();
                selectOB = 0;
                Question();
                // TypModif and the status-bar prompt are left set and the panel hidden, so the
                // chosen action is finished after this handler returns.
                TypModif = "SIMIOB";
                StatusBarPanel1.Text = " Cliquer sur l'OBJET3D servant de modèle ... ";
                Panel16.Visible = false;
            }
            if ((MenuPanel16 == 2) || (MenuPanel16 == 22))
            {
                // The parameter panels and preview are hidden and the buttons relabelled:
                // Button133 now saves and ends, Button134 asks for more positions.
                Panel17.Visible = false;
                Panel18.Visible = false;
                PictureBox16.Visible = false;
                TypSaisie = "";
                StatusBarPanel1.Text = "";
                MenuPanel16 = 3;
                Button130.Visible = false;
                Button131.Visible = false;
                Button133.Text = "Enregistre et FIN";
                Button133.Visible = true;
                Button134.Text = "Autres positions";
                Button134.Visible = true;
                // The position last clicked becomes the first row of OBxyz, restarting the count
                // at 1.
                NOBxyz = 1;
                OBxyz[NOBxyz, 1] = xOB;
                OBxyz[NOBxyz, 2] = yOB;
                OBxyz[NOBxyz, 3] = zOB;
            }
            else if ((MenuPanel16 == 3))
            {
                // A new row is appended at Nperi + 1; Peri needs room for that row and for 20 + 3
                // × NOBxyz columns.
                Nperi++;
                // Row layout: column 1 holds 1, 2 the row's own number (also the perso file
                // suffix), 3 the bare name, 4 to 7 the angles, 8 to 10 the mirror signs, 11 the
                // scale, 12 the line count, 13 to 15 repXOB to repZOB, 16 to 19 stay empty and 20
                // the position count.
                Peri[Nperi, 1] = Conversions.ToString(1);
                Peri[Nperi, 2] = Conversions.ToString(Nperi);
                Peri[Nperi, 3] = NomNu;
                Peri[Nperi, 4] = Conversions.ToString(Aghpre);
                Peri[Nperi, 5] = Conversions.ToString(Agvx);
                Peri[Nperi, 6] = Conversions.ToString(Agvy);
                Peri[Nperi, 7] = Conversions.ToString(Agsyh);
                Peri[Nperi, 8] = Conversions.ToString(SymX);
                Peri[Nperi, 9] = Conversions.ToString(SymY);
                Peri[Nperi, 10] = Conversions.ToString(SymZ);
                Peri[Nperi, 11] = Conversions.ToString(grossissement3D);
                Peri[Nperi, 12] = Conversions.ToString(syb1);
                Peri[Nperi, 13] = Conversions.ToString(repXOB);
                Peri[Nperi, 14] = Conversions.ToString(repYOB);
                Peri[Nperi, 15] = Conversions.ToString(repZOB);
                Peri[Nperi, 16] = "";
                Peri[Nperi, 17] = "";
                Peri[Nperi, 18] = "";
                Peri[Nperi, 19] = "";
                Peri[Nperi, 20] = Conversions.ToString(NOBxyz);

                // Position i fills the three columns after 20 + 3(i − 1): i = 1 gives 21, 22, 23
                // and i = 2 gives 24, 25, 26, which is where affipourmodif and affipoursimi read
                // the first position.
                for (i = 1; i <= NOBxyz; i++)
                {
                    Peri[Nperi, 20 + i * 3 - 3 + 1] = Conversions.ToString(OBxyz[i, 1]);
                    Peri[Nperi, 20 + i * 3 - 3 + 2] = Conversions.ToString(OBxyz[i, 2]);
                    Peri[Nperi, 20 + i * 3 - 3 + 3] = Conversions.ToString(OBxyz[i, 3]);
                }

                // The object's lines go to perso.N in tempOB, N being the new row number, so row
                // and file stay paired; syb1 lines are written, including the empty slots ouvrirOB
                // counted past the end of the file.
                sw1 = new StreamWriter(Module1.dossinstal + "\\Objets3D\\tempOB\\perso." + Conversions.ToString(Nperi));

                for (i = 1; i <= syb1; i++)
                {
                    sw1.WriteLine(sybdo[i]);
                }

                sw1.Close();
                // The preview .bmp is copied under the bare name, which affipourmodif and
                // affipoursimi later load.
                CopierBMP();
                // Entry flags and the input mode are cleared, the drawing is regenerated and
                // Button132 is enabled again.
                AffiLBox1 = 0;
                OBenTrain = 0;
                MenuPanel16 = 0;
                Panel16.Visible = false;
                rapidOB = 0;
                TypSaisie = "";
                StatusBarPanel1.Text = "";
                regenere();
                Button132.Enabled = true;
            }

            // Edit save: only the first position is written back, into columns 21 to 23, while
            // column 20 takes NOBxyz, and the lines are rewritten to the row's existing perso file
            // named by column 2. Columns 1 to 3, 16 to 19 and any from 24 on keep their values.
            if ((MenuPanel16 == 4))
            {
                Peri[NmodiOB, 4] = Conversions.ToString(Aghpre);
                Peri[NmodiOB, 5] = Conversions.ToString(Agvx);
                Peri[NmodiOB, 6] = Conversions.ToString(Agvy);
                Peri[NmodiOB, 7] = Conversions.ToString(Agsyh);
                Peri[NmodiOB, 8] = Conversions.ToString(SymX);
                Peri[NmodiOB, 9] = Conversions.ToString(SymY);
                Peri[NmodiOB, 10] = Conversions.ToString(SymZ);
                Peri[NmodiOB, 11] = Conversions.ToString(grossissement3D);
                Peri[NmodiOB, 12] = Conversions.ToString(syb1);
                Peri[NmodiOB, 13] = Conversions.ToString(repXOB);
                Peri[NmodiOB, 14] = Conversions.ToString(repYOB);
                Peri[NmodiOB, 15] = Conversions.ToString(repZOB);
                Peri[NmodiOB, 20] = Conversions.ToString(NOBxyz);
                Peri[NmodiOB, 21] = Conversions.ToString(xOB);
                Peri[NmodiOB, 22] = Conversions.ToString(yOB);
                Peri[NmodiOB, 23] = Conversions.ToString(zOB);
                sw2 = new StreamWriter(Module1.dossinstal + "\\Objets3D\\tempOB\\perso." + Peri[NmodiOB, 2]);

                for (i = 1; i <= syb1; i++)
                {
                    sw2.WriteLine(sybdo[i]);
                }

                sw2.Close();
                AffiLBox1 = 0;
                OBenTrain = 0;
                MenuPanel16 = 0;
                Panel16.Visible = false;
                Panel17.Visible = false;
                Panel18.Visible = false;
                PictureBox16.Visible = false;
                rapidOB = 0;
                TypSaisie = "";
                StatusBarPanel1.Text = "";
                regenere();
                Button132.Enabled = true;
            }
        }

        /// <summary>
        /// Copies nombmp into Objets3D\BMP as NomNu.bmp, overwriting a file of the same name. Any
        /// failure, such as the source image not existing, is recorded and cleared through
        /// ProjectData and ignored, so saving goes on without a picture and AffichePB16 later shows
        /// its placeholder.
        /// </summary>
        private void CopierBMP()
        {
            string sourceFile;
            string destinationFile;

            destinationFile = Module1.dossinstal + "\\Objets3D\\BMP\\" + NomNu + ".bmp";
            sourceFile = nombmp;

            try
            {
                File.Copy(sourceFile, destinationFile, true);
            }
            catch (Exception exephemere)
            {
                ProjectData.SetProjectError
                (exephemere);
                ProjectData.ClearProjectError();
            }
        }

        /// <summary>
        /// In state 1 starts choosing an object to modify; in state 3 asks for further positions of
        /// the object being entered, using TypSaisie POSIOBIS rather than POSIOB.
        /// </summary>
        private void Button134_Click(object sender, System.EventArgs e)
        {
            if ((MenuPanel16 == 1))
            {
                selectOB = 1;
                selectionligne();
                selectOB = 0;
                Question();
                TypModif = "MODIOB";
                StatusBarPanel1.Text = " Cliquer sur l'OBJET3D à MODIFIER ... ";
                Panel16.Visible = false;
            }
            if ((MenuPanel16 == 3))
            {
                Question();
                TypSaisie = "POSIOBIS";
                StatusBarPanel1.Text = " Cliquer sur AUTRES POSITIONS de cet OBJET3D ... ";
            }
        }

        /// <summary>
        /// Starts deleting an object, following the same steps as the other choices with TypModif
        /// SUPPOB, and without checking MenuPanel16.
        /// </summary>
        private void Button135_Click(object sender, System.EventArgs e)
        {
            selectOB = 1;
            selectionligne();
            selectOB = 0;
            Question();
            TypModif = "SUPPOB";
            StatusBarPanel1.Text = " Cliquer sur l'OBJET3D à EFFACER ... ";
            Panel16.Visible = false;
        }

        /// <summary>
        /// Clears the text of Button130, 131, 133, 134 and 135 and hides them; Button132 is left as
        /// it is.
        /// </summary>
        private void panel16boutonsà0()
        {
            Button130.Text = "";
            Button130.Visible = false;

            Button131.Text = "";
            Button131.Visible = false;

            Button133.Text = "";
            Button133.Visible = false;

            Button134.Text = "";
            Button134.Visible = false;

            Button135.Text = "";
            Button135.Visible = false;
        }

        /// <summary>
        /// Lets the user pick an object .txt file, remembers its path in adresseobjets.txt, loads
        /// it through ouvrirOB and sets MenuPanel16 to 2. Cancelling the dialog changes nothing.
        /// </summary>
        private void selectionOB()
        {
            Stream myStreamOB;
            OpenFileDialog openFileDialog1 = new OpenFileDialog();
            StreamReader sr;
            StreamWriter sw;

            // On the first call cheminOB is filled from the first line of adresseobjets.txt,
            // falling back to the Objets3D folder when that file is missing or its first line is
            // empty or absent, since CompareString treats null as an empty string.
            if ((Operators.CompareString(cheminOB, "", false) == 0))
            {
                if (File.Exists(Module1.dossinstal + "\\adresseobjets.txt"))
                {
                    sr = new StreamReader(Module1.dossinstal + @"\adresseobjets.txt");
                    cheminOB = sr.ReadLine();
                    if ((Operators.CompareString(cheminOB, "", false) == 0)) cheminOB = Module1.dossinstal + "\\Objets3D";
                    sr.Close();
                }
                else
                {
                    cheminOB = Module1.dossinstal + "\\Objets3D";
                }
            }

            // The dialog always opens in the Objets3D folder of the install directory, whatever
            // cheminOB holds.
            openFileDialog1.InitialDirectory = Module1.dossinstal + "\\Objets3D";
            openFileDialog1.Filter = "txt files (*.txt)|*.txt";
            openFileDialog1.FilterIndex = 1;
            openFileDialog1.RestoreDirectory = true;

            if ((openFileDialog1.ShowDialog() == DialogResult.OK))
            {
                // OpenFile only shows the file can be opened; the stream is closed again and
                // ouvrirOB reopens the file through cheminOB.
                myStreamOB = openFileDialog1.OpenFile();
                if (!(myStreamOB == null))
                {
                    // cheminOB is assigned before ouvrirOB is called, because that method reads
                    // from it.
                    cheminOB = openFileDialog1.FileName;
                    sw = new StreamWriter(Module1.dossinstal + @"\adresseobjets.txt");
                    sw.WriteLine(cheminOB);
                    sw.Close();
                    fichierOB = openFileDialog1.FileName;
                    myStreamOB.Close();
                    ouvrirOB();
                    MenuPanel16 = 2;
                }
            }
        }

        /// <summary>
        /// Loads the chosen object file: derives the preview image path and bare name, shows the
        /// preview, reads every line into sybdo with syb1 as the count, clears positions and
        /// parameters, and then asks for the first position click before drawing the object and its
        /// parameter panel.
        /// </summary>
        private void ouvrirOB()
        {
            StreamReader sr;
            int numeroLigne;
            sr = new StreamReader(cheminOB, Encoding.Default);
            nomtxt = fichierOB;
            chaine = fichierOB;
            // Name cutting, e.g. C:\O\Chaise.txt: removing three characters gives C:\O\Chaise., so
            // nombmp is C:\O\Chaise.bmp; removing the dot gives C:\O\Chaise, and the backward scan
            // keeps what follows the last \ or /, Chaise. The extension is taken to be three
            // letters, and with no separator NomNu keeps its earlier value.
            chaine = chaine.Remove(chaine.Length - 3, 3);
            nombmp = chaine + "bmp";
            chaine = chaine.Remove(chaine.Length - 1, 1);
            lenw = Strings.Len(chaine);

            for (i = lenw - 1; i >= 0; i += -1)
            {

                if ((Operators.CompareString(Conversions.ToString(chaine[i]), "\\", false) == 0) || chaine[i] == '/')
                {
                    NomNu = chaine.Remove(0, i + 1);
                    break;

                }
            }

            numeroLigne = 19680;
            Label49.Text = NomNu;
            // The preview of a newly loaded object starts unstretched.
            TaillePB16 = 0;
            nomfiche = nombmp;
            AffichePB16();
            fin = 0;
            syb1 = 0;

            // All 9000 slots of sybdo are blanked first, so slots past the end of the file read as
            // empty strings.
            for (i1ob = 1; i1ob <= 9000; i1ob++)
            {
                sybdo[i1ob] = "";
            }
            ;

            // Reading stops after five null results in a row; syb1 grows on each read, null or
            // not, so it ends five above the number of lines, e.g. 8 for a three-line file, with
            // those five extra slots left empty.
            do
            {
                // A read error is recorded and cleared through ProjectData and the loop goes on.
                try
                {
                    ligneOB = sr.ReadLine();
                }
                catch (Exception exephemere)
                {
                    ProjectData.SetProjectError
                    (exephemere, numeroLigne);
                    ProjectData.ClearProjectError();
                }

                if ((Operators.CompareString(ligneOB, null, false) == 0)) fin++; else { fin = 0; sybdo[syb1 + 1] = ligneOB; };
                syb1 = syb1 + 1;
            }
            while ((fin < 5));
            // Positions are reset before any are clicked; OBxyz needs at least 51 rows for this
            // loop.
            NOBxyz = 0;

            for (i = 1; i <= 50; i++)
            {
                OBxyz[i, 1] = 0;
                OBxyz[i, 2] = 0;
                OBxyz[i, 3] = 0;
            }
            ;
            remiseà0();
            parasecond = 0;
            // AffiLBox1 and OBenTrain are set to 1 while an object is being entered, and the
            // drawing's image is put back into PictureBox1 before the first position is asked for.
            AffiLBox1 = 1;
            OBenTrain = 1;
            PictureBox1.Image = BMP;
            xOB = 0;
            yOB = 0;
            zOB = 0;
            // positionOB leaves TypSaisie at POSIOB for the position click that follows; the
            // drawing and panel calls then run in that order.
            positionOB();
            objets3d();
            panelparametres();
            dessinelistere();
        }

        /// <summary>
        /// Switches the drawing to 3D, redraws it and prompts for the object's position click with
        /// TypSaisie POSIOB; Button139_Click repeats the same steps.
        /// </summary>
        private void positionOB()
        {
            typdess = "3D";
            regenere();
            Question();
            TypSaisie = "POSIOB";
            StatusBarPanel1.Text = " Cliquer sur POINT DE POSITION de l'OBJET3D ... ";
        }

        /// <summary>
        /// Places the parameter panel Panel17 just below the top-left of the drawing area and the
        /// button panel Panel18 in its bottom-right corner, then brings both to the front.
        /// </summary>
        private void panelparametres()
        {
            // Height is 98 pixels plus 13 per row, capped at Ytotpix − 118: with npara = 10 that
            // is 228, and with Ytotpix = 600 the cap is 482.
            MAXpanel17 = (Module1.Ytotpix - 48) - 70;
            Hpanel17 = (59 + npara * 13) + 39;
            if ((Hpanel17 > MAXpanel17)) Hpanel17 = MAXpanel17;
            Panel17.Location = new Point(Pb1LX, (Pb1LY + 48));
            Panel17.Size = new Size(226, Hpanel17);
            // Under Mono the list keeps its scroll when it grows, which hid its first rows.
            ListBox1.TopIndex = 0;
            Panel17.Visible = true;
            PanneauDevant(Panel17, EventArgs.Empty);
            // Panel18 keeps its own size; its corner is worked out so its right and bottom edges
            // meet those of the drawing area, less one pixel.
            XpixOB2 = Panel18.Size.Width;
            YpixOB2 = Panel18.Size.Height;
            PobLX2 = (Pb1LX + Module1.Xtotpix) - XpixOB2;
            PobLY2 = (Pb1LY + Module1.Ytotpix) - YpixOB2;
            Panel18.Location = new Point((PobLX2 - 1), (PobLY2 - 1));
            Panel18.Visible = true;
            PanneauDevant(Panel18, EventArgs.Empty);
        }

        /// <summary>
        /// Copies the controls into the shared fields used for drawing. The three spinners are
        /// stored negated, so a spinner at 30 gives an angle of −30; remiseà0 and affipourmodif set
        /// them back with the sign flipped again. When no button of a radio group is checked the
        /// field keeps its earlier value.
        /// </summary>
        private void actuaParaGlobaux()
        {
            if ((RadioButton25.Checked)) parasecond = 1;
            if ((RadioButton24.Checked)) parasecond = 0;

            // Only 0, 90 and −90 can reach Aghpre from here.
            if ((RadioButton28.Checked)) Aghpre = 0;
            if ((RadioButton27.Checked)) Aghpre = 90;
            if ((RadioButton26.Checked)) Aghpre = -90;

            // A checked mirror box gives −1, otherwise 1, for SymX, SymY and SymZ.
            if ((CheckBox11.Checked)) SymX = -1; else { SymX = 1; };
            if ((CheckBox13.Checked)) SymY = -1; else { SymY = 1; };
            if ((CheckBox15.Checked)) SymZ = -1; else { SymZ = 1; };

            grossissement3D = Convert.ToDouble(NumericUpDown30.Value);

            Agvx = Convert.ToDouble(decimal.Negate(NumericUpDown29.Value));
            Agvy = Convert.ToDouble(decimal.Negate(NumericUpDown28.Value));
            Agsyh = Convert.ToDouble(decimal.Negate(NumericUpDown27.Value));

            if ((RadioButton30.Checked)) regechaque = 1;
            if ((RadioButton29.Checked)) regechaque = 0;
        }

        /// <summary>
        /// Resets the parameters to defaults and redraws; unlike Button138 it does not call
        /// objets3d or panelparametres.
        /// </summary>
        private void Button137_Click(object sender, System.EventArgs e)
        {
            remiseà0();
            regenere();
            dessinelistere();
        }

        /// <summary>
        /// Resets mirror signs to 1, scale to 1 and all angles to 0 and makes the controls match.
        /// Each mirror pair goes through its CheckedChanged handlers, which keep the two boxes
        /// opposite.
        /// </summary>
        private void remiseà0()
        {
            SymX = 1;
            CheckBox11.Checked = false;
            CheckBox6.Checked = true;

            SymY = 1;
            CheckBox13.Checked = false;
            CheckBox12.Checked = true;

            SymZ = 1;
            CheckBox15.Checked = false;
            CheckBox14.Checked = true;

            grossissement3D = 1;
            NumericUpDown30.Value = new decimal(grossissement3D);

            Aghpre = 0;
            RadioButton28.Checked = true;
            RadioButton27.Checked = false;
            RadioButton26.Checked = false;

            Agvx = 0;
            Agvy = 0;
            Agsyh = 0;
            NumericUpDown29.Value = 0;
            NumericUpDown28.Value = 0;
            NumericUpDown27.Value = 0;
        }

        /// <summary>
        /// Loads row NmodiOB of Peri into the fields and controls for editing: name, angles,
        /// mirrors, scale, line count, the lines of its perso file and its first position, then
        /// redraws the object and shows the parameter panel.
        /// </summary>
        private void affipourmodif()
        {
            StreamReader sr;

            NomNu = Peri[NmodiOB, 3];

            Aghpre = Conversions.ToDouble(Peri[NmodiOB, 4]);
            Agvx = Conversions.ToDouble(Peri[NmodiOB, 5]);
            Agvy = Conversions.ToDouble(Peri[NmodiOB, 6]);
            Agsyh = Conversions.ToDouble(Peri[NmodiOB, 7]);
            SymX = Conversions.ToInteger(Peri[NmodiOB, 8]);
            SymY = Conversions.ToInteger(Peri[NmodiOB, 9]);
            SymZ = Conversions.ToInteger(Peri[NmodiOB, 10]);
            grossissement3D = Conversions.ToDouble(Peri[NmodiOB, 11]);

            // syb1 from column 12 sets how many ReadLine calls are made on the row's perso file,
            // named by column 2.
            syb1 = Conversions.ToInteger(Peri[NmodiOB, 12]);

            Label49.Text = NomNu;
            TaillePB16 = 0;
            nomfiche = Module1.dossinstal + "\\Objets3D\\BMP\\" + NomNu + ".bmp";
            AffichePB16();

            sr = new StreamReader(Module1.dossinstal + "\\Objets3D\\tempOB\\perso." + Peri[NmodiOB, 2]);

            for (i1ob = 1; i1ob <= syb1; i1ob++)
            {
                sybdo[i1ob] = "";
            }

            for (i = 1; i <= syb1; i++)
            {
                ligneOB = sr.ReadLine();
                sybdo[i] = ligneOB;
            }

            sr.Close();
            // Only the first position, columns 21 to 23, is loaded, while NOBxyz takes the full
            // count from column 20.
            NOBxyz = Conversions.ToInteger(Peri[NmodiOB, 20]);
            xOB = Conversions.ToDouble(Peri[NmodiOB, 21]);
            yOB = Conversions.ToDouble(Peri[NmodiOB, 22]);
            zOB = Conversions.ToDouble(Peri[NmodiOB, 23]);
            parasecond = 0;
            AffiLBox1 = 1;
            OBenTrain = 1;

            // Mirror boxes follow the stored signs; a value other than 1 or −1 leaves that pair as
            // it was.
            if ((SymX == 1))
            {
                CheckBox11.Checked = false;
                CheckBox6.Checked = true;
            }

            if ((SymY == 1))
            {
                CheckBox13.Checked = false;
                CheckBox12.Checked = true;
            }

            if ((SymZ == 1))
            {
                CheckBox15.Checked = false;
                CheckBox14.Checked = true;
            }

            if ((SymX == -1))
            {
                CheckBox11.Checked = true;
                CheckBox6.Checked = false;
            }

            if ((SymY == -1))
            {
                CheckBox13.Checked = true;
                CheckBox12.Checked = false;
            }

            if ((SymZ == -1))
            {
                CheckBox15.Checked = true;
                CheckBox14.Checked = false;
            }

            NumericUpDown30.Value = new decimal(grossissement3D);

            // All three turn radios are cleared first, so an Aghpre other than 0, 90 or −90 leaves
            // none checked.
            RadioButton28.Checked = false;
            RadioButton27.Checked = false;
            RadioButton26.Checked = false;

            if ((Aghpre == 0)) RadioButton28.Checked = true;
            if ((Aghpre == 90)) RadioButton27.Checked = true;
            if ((Aghpre == -90)) RadioButton26.Checked = true;

            // Spinners show the negated angles, undoing the sign flip made by actuaParaGlobaux.
            NumericUpDown29.Value = new decimal(-Agvx);
            NumericUpDown28.Value = new decimal(-Agvy);
            NumericUpDown27.Value = new decimal(-Agsyh);

            objets3d();
            panelparametres();
        }

        /// <summary>
        /// Starts a new object modelled on row NsimiOB: takes its name, line count, lines and first
        /// position into xOB, yOB and zOB, but resets orientation, mirrors and scale to defaults
        /// with remiseà0 rather than copying them. NOBxyz is set to 1.
        /// </summary>
        private void affipoursimi()
        {
            StreamReader sr;

            NomNu = Peri[NsimiOB, 3];

            syb1 = Conversions.ToInteger(Peri[NsimiOB, 12]);

            Label49.Text = NomNu;
            TaillePB16 = 0;
            nomfiche = Module1.dossinstal + "\\Objets3D\\BMP\\" + NomNu + ".bmp";
            AffichePB16();

            sr = new StreamReader(Module1.dossinstal + "\\Objets3D\\tempOB\\perso." + Peri[NsimiOB, 2]);

            for (i1ob = 1; i1ob <= syb1; i1ob++)
            {
                sybdo[i1ob] = "";
            }

            for (i = 1; i <= syb1; i++)
            {
                ligneOB = sr.ReadLine();
                sybdo[i] = ligneOB;
            }

            sr.Close();
            NOBxyz = 1;
            xOB = Conversions.ToDouble(Peri[NsimiOB, 21]);
            yOB = Conversions.ToDouble(Peri[NsimiOB, 22]);
            zOB = Conversions.ToDouble(Peri[NsimiOB, 23]);
            parasecond = 0;
            AffiLBox1 = 1;
            OBenTrain = 1;
            remiseà0();
            objets3d();
            panelparametres();
        }
        /// <summary>
        /// Toggles the preview between its own size and a 350-pixel width and shows it again.
        /// </summary>
        private void Button136_Click(object sender, System.EventArgs e)
        {
            if ((TaillePB16 == 0)) TaillePB16 = 1; else { TaillePB16 = 0; };
            AffichePB16();
        } private void AffichePB16()
        {
            try
            {
                // Under Mono a hidden box takes its AutoSize size only once shown, so it is shown first.
                PictureBox16.Visible = true;
                // Backslashes are turned into forward slashes, which both Windows and Mono accept
                // as separators.
                PictureBox16.Image = Image.FromFile(nomfiche.Replace("\\", "/"));
                // Read before resizing so a stretch keeps the proportions; coming from AutoSize, a
                // 700 × 400 image gives 350 × round(350 × 400 / 700) = 350 × 200.
                XpixOB = PictureBox16.Size.Width;
                YpixOB = PictureBox16.Size.Height;
                if ((TaillePB16 == 1))
                {
                    PictureBox16.SizeMode = PictureBoxSizeMode.StretchImage;
                    PictureBox16.Size = new Size(350, checked((int)Math.Round(350 * (YpixOB / (double)XpixOB))));
                }
                else
                {
                    PictureBox16.SizeMode = PictureBoxSizeMode.AutoSize;
                }

                XpixOB = PictureBox16.Size.Width;
                YpixOB = PictureBox16.Size.Height;
                // The box's right edge meets the drawing area's right edge and its top sits at the
                // area's top, each shifted by one pixel.
                PobLX = (Pb1LX + Module1.Xtotpix) - XpixOB;
                PobLY = Pb1LY;
                PictureBox16.Location = new Point((PobLX - 1), (PobLY + 1));
                PictureBox16.Visible = true;
            }
            catch (Exception exeOB)
            {
                ProjectData.SetProjectError
                (exeOB);
                // The placeholder is always shown at its own size, whatever TaillePB16 holds.
                nomfiche = Module1.dossinstal + "\\pasdimage.bmp";
                PictureBox16.Image = Image.FromFile(nomfiche.Replace("\\", "/"));
                PictureBox16.SizeMode = PictureBoxSizeMode.AutoSize;
                XpixOB = PictureBox16.Size.Width;
                YpixOB = PictureBox16.Size.Height;
                PobLX = (Pb1LX + Module1.Xtotpix) - XpixOB;
                PobLY = Pb1LY;
                PictureBox16.Location = new Point((PobLX - 1), (PobLY + 1));
                PictureBox16.Visible = true;
                ProjectData.ClearProjectError();
            }
        }

        /// <summary>
        /// Applies the controls to the shared parameters, then redraws the drawing, the object and
        /// the panels.
        /// </summary>
        private void Button138_Click(object sender, System.EventArgs e)
        {
            actuaParaGlobaux();
            regenere();
            objets3d();
            panelparametres();
            dessinelistere();
        }

        /// <summary>
        /// Asks again for the object's position click, using the same steps as positionOB.
        /// </summary>
        private void Button139_Click(object sender, System.EventArgs e)
        {
            typdess = "3D";
            regenere();
            Question();
            TypSaisie = "POSIOB";
            StatusBarPanel1.Text = " Cliquer sur POINT DE POSITION de l'OBJET3D ... ";
        }

        /// <summary>
        /// CheckBox11 and CheckBox6 form a pair holding opposite values; setting the partner raises
        /// its handler, which sets this box to the value it already has, so no further event
        /// follows and the pair settles.
        /// </summary>
        private void CheckBox11_CheckedChanged(object sender, System.EventArgs e)
        {
            if ((CheckBox11.Checked))
                CheckBox6.Checked = false;
            else
            {
                CheckBox6.Checked = true;
            }
        }

        /// <summary>
        /// Partner of CheckBox11_CheckedChanged, keeping the same pair opposite from this side.
        /// </summary>
        private void CheckBox6_CheckedChanged(object sender, System.EventArgs e)
        {
            if ((CheckBox6.Checked))
                CheckBox11.Checked = false;
            else
            {
                CheckBox11.Checked = true;
            }
        }

        /// <summary>
        /// CheckBox13 and CheckBox12 form the Y mirror pair, kept opposite the same way as the X
        /// pair.
        /// </summary>
        private void CheckBox13_CheckedChanged(object sender, System.EventArgs e)
        {
            if ((CheckBox13.Checked))
                CheckBox12.Checked = false;
            else
            {
                CheckBox12.Checked = true;
            }
        }

        /// <summary>
        /// Partner of CheckBox13_CheckedChanged for the Y mirror pair.
        /// </summary>
        private void CheckBox12_CheckedChanged(object sender, System.EventArgs e)
        {
            if ((CheckBox12.Checked))
                CheckBox13.Checked = false;
            else
            {
                CheckBox13.Checked = true;
            }
        }

        /// <summary>
        /// CheckBox15 and CheckBox14 form the Z mirror pair, kept opposite the same way.
        /// </summary>
        private void CheckBox15_CheckedChanged(object sender, System.EventArgs e)
        {
            if ((CheckBox15.Checked))
                CheckBox14.Checked = false;
            else
            {
                CheckBox14.Checked = true;
            }
        }

        /// <summary>
        /// Partner of CheckBox15_CheckedChanged for the Z mirror pair.
        /// </summary>
        private void CheckBox14_CheckedChanged(object sender, System.EventArgs e)
        {
            if ((CheckBox14.Checked))
                CheckBox15.Checked = false;
            else
            {
                CheckBox15.Checked = true;
            }
        }
    }
}
