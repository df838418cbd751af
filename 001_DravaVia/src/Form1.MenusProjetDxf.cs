/*
 * Handles the main form's parameter-list editing, the start and save of a fixed 3D object, the
 * help-text and project-status views, and the DXF import panel. A parameter edited in TextBox2
 * goes back into listepara and ListBox1, and it reaches the sybdo token sequence either on every
 * edit or when the user types ACTUALISE, followed by regenere and dessinelistere. DXF import is a
 * sequence of steps. MenuItem41_Click picks the file and records epu1 in epu1sos. Button235 or
 * Button239 runs the import. Button238 shifts the imported elements, and Button236 discards them
 * while Button237 keeps them. All methods share Form1 fields, including the loop counters i and j.
 */
using System;
using System.Drawing;
using System.Text;
using System.Windows.Forms;
using System.IO;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
    public partial class Form1 : Form
    {


        /// <summary>
        /// Read by Button239_Click to choose StyleTekla; if neither button is checked, StyleTekla
        /// keeps its previous value.
        /// </summary>
        internal virtual RadioButton RadioButton69 { get; set; }
        internal virtual RadioButton RadioButton70 { get; set; }
        internal virtual CheckBox CheckBox21 { get; set; }
        /// <summary>
        /// Read by Button235_Click into gDXF before ouvrirDXF runs.
        /// </summary>
        internal virtual NumericUpDown NumericUpDown61 { get; set; }


        /// <summary>
        /// Full path of the fixed 3D object file, first proposed from the install folder and
        /// NomOb3d, then replaced by the path chosen in the save dialog.
        /// </summary>
        private string cheminMesOb3D;
        /// <summary>
        /// Last chosen DXF path, persisted in adresseDXF.txt under the install folder so it
        /// survives restarts.
        /// </summary>
        private string cheminDXF;
        private string fichierDXF;
        /// <summary>
        /// Compared with whsyb in TextBox2_KeyPress; an Enter press does nothing when whsyb equals
        /// ntot - 2.
        /// </summary>
        private int ntot;
        private string NomOb3d;
        /// <summary>
        /// Length of the longest parameter name, used to align the "=" column in ListBox1.
        /// </summary>
        private int lenmax;
        private int StyleTekla;
        private int CorniTekla;
        private int DxfPlanEleva;
        private int DxfMini;
        private int oteTekla;
        private double gDXF;
        /// <summary>
        /// Ncalepi and Nisical are only displayed by EtatProjet here.
        /// </summary>
        private int Ncalepi;
        private int Nisical;

        /// <summary>
        /// regechaque is refreshed from the radio buttons on every key press, before the Enter
        /// check; if neither is checked, it keeps its last value.
        /// </summary>
        private void TextBox2_KeyPress(System.Object sender, System.Windows.Forms.KeyPressEventArgs e)
        {
            int keyCode;
            if (RadioButton30.Checked)
                regechaque = 1;
            if (RadioButton29.Checked)
                regechaque = 0;

            // Character code 13 is Enter; every other key is left to the text box.
            keyCode = Strings.Asc(e.KeyChar);
            if (keyCode == 13)
            {
                if (whsyb == checked(ntot - 2))
                {
                    return;
                }
                // Typing ACTUALISE changes no value; it pushes every current value in listepara
                // into sybdo and redraws.
                if (Operators.CompareString(TextBox2.Text, "ACTUALISE", false) == 0)
                {
                    var loopTo = syb1;
                    // In sybdo, a "pa" token is followed by a parameter name at i + 1 and its
                    // value slot at i + 2. For example, "pa", "h", "3" becomes "pa", "h", "12"
                    // when listepara holds h = 12. If several listepara rows carry the same name,
                    // the last one wins.
                    for (i = 1; i <= loopTo; i++)
                    {
                        if (Operators.CompareString(sybdo[i], "pa", false) == 0)
                        {
                            var loopTo1 = npara;
                            for (j = 1; j <= loopTo1; j++)
                            {
                                if (Operators.CompareString(listepara[j, 1], sybdo[i + 1], false) == 0)
                                    sybdo[i + 2] = listepara[j, 2];
                            }

                        }

                    }

                    AffiLBox1 = 0;
                    PictureBox1.Image = BMP;
                    regenere();
                    dessinelistere();
                    AffiLBox1 = 0;
                }
                else
                {
                    // ListBox1 is zero-based and listepara is one-based, so list item whsyb is row
                    // whsyb + 1. Conversion.Val keeps only a leading number, so text such as "abc"
                    // stores "0".
                    listepara[whsyb + 1, 2] = Conversions.ToString(Conversion.Val(TextBox2.Text));
                    lenmax = 0;
                    var loopTo2 = npara;
                    for (i = 1; i <= loopTo2; i++)
                    {
                        if (Strings.Len(listepara[i, 1]) > lenmax)
                            lenmax = Strings.Len(listepara[i, 1]);
                    }

                    ligneOB = listepara[whsyb + 1, 1];
                    lenw = Strings.Len(ligneOB);
                    var loopTo3 = lenmax;
                    // The loop runs from lenw to lenmax inclusive, so it adds lenmax - lenw + 1
                    // spaces. For example, a name of length 1 with lenmax 5 gets 5 spaces, giving
                    // 6 characters before "= ".
                    for (i = lenw; i <= loopTo3; i++)
                    {
                        ligneOB += " ";
                    }

                    ligneOB = ligneOB + "= " + listepara[whsyb + 1, 2];
                    // Rows whose column 3 equals 1 are marked with a trailing " *" in the list.
                    if (Conversions.ToDouble(listepara[whsyb + 1, 3]) == 1d)
                        ListBox1.Items[whsyb] = ligneOB + " *";
                    else
                    {
                        ListBox1.Items[whsyb] = ligneOB;
                    }

                    // The value is propagated and the drawing rebuilt only when per-edit
                    // regeneration is selected. Otherwise sybdo keeps old values until ACTUALISE
                    // is typed.
                    if (regechaque == 1)
                    {
                        var loopTo4 = syb1;
                        for (i = 1; i <= loopTo4; i++)
                        {
                            if (Operators.CompareString(sybdo[i], "pa", false) == 0)
                            {
                                var loopTo5 = npara;
                                for (j = 1; j <= loopTo5; j++)
                                {
                                    if (Operators.CompareString(listepara[j, 1], sybdo[i + 1], false) == 0)
                                        sybdo[i + 2] = listepara[j, 2];
                                }

                            }

                        }

                        PictureBox1.Image = BMP;
                        AffiLBox1 = 0;
                        regenere();
                        dessinelistere();
                        // This branch leaves AffiLBox1 at 1, whereas the ACTUALISE branch leaves
                        // it at 0.
                        AffiLBox1 = 1;
                    }
                }
            }
        }

        /// <summary>
        /// Starts recording a fixed 3D object: asks for a name and whether clickable points are
        /// included, writes the header line, then hands over to epure.
        /// </summary>
        private void MenuItem42_Click(System.Object sender, System.EventArgs e)
        {
            DateTime now = DateTime.Now;
            Nwh = 0;
            CreeOb3D = 1;
            Nli3D = 1;
            NomOb3d = Interaction.InputBox("Donner un nom à votre Objet", "Création d'un Objet3D fixe :   ", "");
            Reponse = Interaction.MsgBox("Enregistre aussi les points d'épures ? ", MsgBoxStyle.YesNo, "Avec WH (points cliquables) :");
            if (Reponse == MsgBoxResult.Yes)
                whOK = 1;
            else
            {
                whOK = 0;
            }

            pasWH = 0;
            // Cob3D[1] holds a "! name - date" header and Cob3D[2] a blank line. Nli3D ends at 2,
            // the index of the last filled line.
            Cob3D[Nli3D] = "! " + NomOb3d + " - " + Conversions.ToString(now);
            Nli3D = checked(Nli3D + 1);
            Cob3D[Nli3D] = "";
            // Colour and line type are reset to 0 for the new object.
            CoulO3D = 0;
            TyliO3D = 0;
            epure();
        }

        /// <summary>
        /// Writes lines Cob3D[1] through Cob3D[Nli3D], so Nli3D must count the filled lines. The
        /// default name comes from NomOb3d, which MenuItem42_Click sets.
        /// </summary>
        private void EnregistreOb3Dfixe()
        {
            SaveFileDialog dialog = new SaveFileDialog();
            cheminMesOb3D = Module1.dossinstal + "\\Objets3D\\Mes Objets\\" + NomOb3d;
            dialog.InitialDirectory = Module1.dossinstal + "\\Objets3D\\Mes Objets";
            dialog.Filter = "Objets3D (.txt)|*.txt";
            dialog.FilterIndex = 1;
            dialog.RestoreDirectory = true;
            dialog.FileName = cheminMesOb3D;
            if (dialog.ShowDialog() == DialogResult.OK)
            {
                cheminMesOb3D = dialog.FileName;
                // The StreamWriter overwrites any existing file at the chosen path.
                StreamWriter writer = new StreamWriter(cheminMesOb3D);
                var loopTo = Nli3D;
                for (i = 1; i <= loopTo; i++)
                {
                    writer.WriteLine(Cob3D[i]);
                }

                writer.Close();
                Interaction.MsgBox("L'objet  '" + NomOb3d + "'  a bien été enregistré sous : " + cheminMesOb3D, MsgBoxStyle.Information, "Objet3D fixe ");
            }
            else
            {
                // On cancel, nothing is written and the picture box is reset to BMP.
                PictureBox1.Image = BMP;
            }
        }

        private void MenuItem98_Click(System.Object sender, System.EventArgs e)
        {
            My.MyProject.Forms.Form4.ShowDialog();
        }

        private void MenuItem31_Click(System.Object sender, System.EventArgs e)
        {
            Form2 form = new Form2();
            form.ShowDialog();
        }

        /// <summary>
        /// Shows the update notes from aide\DorvivelMAJ.txt in RichTextBox1, scrolled to the end.
        /// </summary>
        private void MenuItem33_Click(System.Object sender, System.EventArgs e)
        {
            int emptyCount;
            string line;
            StreamReader reader = new StreamReader(Module1.dossinstal + "\\aide\\DorvivelMAJ.txt", System.Text.Encoding.Default);
            emptyCount = 0;
            RichTextBox1.Text = "";
            RichTextBox1.Visible = true;
            // CompareString treats null as an empty string, so blank lines and end of file both
            // count. Reading stops after three consecutive ones, each adding a "\r". After end of
            // file ReadLine keeps returning null, so the loop ends.
            while (emptyCount != 3)
            {
                line = reader.ReadLine();
                if (Operators.CompareString(line, null, false) != 0)
                {
                    RichTextBox1.Text = RichTextBox1.Text + line + "\r";
                    emptyCount = 0;
                }
                else
                {
                    RichTextBox1.Text = RichTextBox1.Text + "\r";
                    emptyCount = checked(emptyCount + 1);
                }
            }

            RichTextBox1.Focus();
            RichTextBox1.SelectionStart = RichTextBox1.TextLength;
            RichTextBox1.ScrollToCaret();
            reader.Close();
        }

        private void MenuItem48_Click(System.Object sender, System.EventArgs e)
        {
            EtatProjet();
        }

        /// <summary>
        /// Rebuilds RichTextBox2 from scratch as a text report of project metadata and element
        /// counts. The counts are only read, except the split of the Tol rows.
        /// </summary>
        private void EtatProjet()
        {
            RichTextBox2.Text = "";
            RichTextBox2.Visible = true;
            PanneauDevant(RichTextBox2, EventArgs.Empty);
            RichTextBox2.Text = RichTextBox2.Text + "Etat du projet en cours\r";
            RichTextBox2.Text = RichTextBox2.Text + "=======================\r";
            RichTextBox2.Text = RichTextBox2.Text + "\r";
            RichTextBox2.Text = RichTextBox2.Text + " Le       : " + Module1.Tdate1 + "\r";
            RichTextBox2.Text = RichTextBox2.Text + " Affaire  : " + Module1.Taff1 + "\r";
            RichTextBox2.Text = RichTextBox2.Text + " Nom      : " + Module1.Tnom1 + "\r";
            RichTextBox2.Text = RichTextBox2.Text + " Adresse  : " + Module1.Tville1 + "\r";
            RichTextBox2.Text = RichTextBox2.Text + " Réf.     : " + Module1.Tref[1] + "\r";
            RichTextBox2.Text = RichTextBox2.Text + "\r";
            RichTextBox2.Text = RichTextBox2.Text + " Sismique : " + Module1.Tref[10] + "  " + Module1.Tref[9] + "\r";
            RichTextBox2.Text = RichTextBox2.Text + "\r";
            RichTextBox2.Text = RichTextBox2.Text + " Eléments d'épures   :  ";
            RichTextBox2.Text = RichTextBox2.Text + Conversions.ToString(epu1) + "\r";
            RichTextBox2.Text = RichTextBox2.Text + " Polygones           :  ";
            RichTextBox2.Text = RichTextBox2.Text + Conversions.ToString(Polyg1) + "\r";
            RichTextBox2.Text = RichTextBox2.Text + " Plans de cotation   :  ";
            RichTextBox2.Text = RichTextBox2.Text + Conversions.ToString(Nplancot) + "\r";
            RichTextBox2.Text = RichTextBox2.Text + " Objet3D             :  ";
            RichTextBox2.Text = RichTextBox2.Text + Conversions.ToString(Nperi) + "\r";
            RichTextBox2.Text = RichTextBox2.Text + " Barres              :  ";
            RichTextBox2.Text = RichTextBox2.Text + Conversions.ToString(Pex1) + "\r";
            RichTextBox2.Text = RichTextBox2.Text + " Plans calepinage    :  ";
            RichTextBox2.Text = RichTextBox2.Text + Conversions.ToString(Ncalepi) + "\r";
            RichTextBox2.Text = RichTextBox2.Text + " Tôles + accessoires :  ";
            if (TOL1 != 0)
            {
                // Uses the shared fields i, j and jj as counters, overwriting whatever they held.
                j = 0;
                jj = 0;
                var loopTo = TOL1;
                // Rows with column 9 equal to 0 are counted in j and the others in jj. For
                // example, TOL1 = 3 with column 9 values 0, 2, 0 prints "2 + 1".
                for (i = 1; i <= loopTo; i++)
                {
                    if (Tol[i, 9] == 0d)
                        j = checked(j + 1);
                    else
                    {
                        jj = checked(jj + 1);
                    }
                }

                RichTextBox2.Text = RichTextBox2.Text + Conversions.ToString(j) + " + " + Conversions.ToString(jj) + "\r";
            }
            else
            {
                RichTextBox2.Text = RichTextBox2.Text + Conversions.ToString(TOL1) + "\r";
            }

            RichTextBox2.Text = RichTextBox2.Text + " Calculs ISICAL      :  ";
            RichTextBox2.Text = RichTextBox2.Text + Conversions.ToString(Nisical) + "\r";
            RichTextBox2.Text = RichTextBox2.Text + " Vues mémorisées       :  ";
            RichTextBox2.Text = RichTextBox2.Text + Conversions.ToString(NmemVue) + "\r";
            RichTextBox2.Text = RichTextBox2.Text + " Compositions de vues  :  ";
            RichTextBox2.Text = RichTextBox2.Text + Conversions.ToString(NtotCompo) + "\r";
        }

        private void MenuItem41_Click(System.Object sender, System.EventArgs e)
        {
            PictureBox68.Visible = false;
            Stream stream;
            OpenFileDialog dialog = new OpenFileDialog();
            StreamReader reader;
            StreamWriter writer;
            bool ok;
            // cheminDXF is loaded only once, when still empty.
            if (Operators.CompareString(cheminDXF, "", false) == 0)
            {
                ok = File.Exists(Module1.dossinstal + "\\adresseDXF.txt");
                if (ok)
                {
                    reader = new StreamReader(Module1.dossinstal + "\\adresseDXF.txt");
                    cheminDXF = reader.ReadLine();
                    // An empty first line, or a null one from an empty file (CompareString treats
                    // null as ""), falls back to the install folder.
                    ok = Operators.CompareString(cheminDXF, "", false) == 0;
                    if (ok)
                        cheminDXF = Module1.dossinstal;
                    reader.Close();
                }
                else
                {
                    cheminDXF = Module1.dossinstal;
                }
            }

            // The dialog always opens in the "DXF export" folder, whatever cheminDXF holds.
            dialog.InitialDirectory = Module1.dossinstal + "\\DXF export";
            dialog.Filter = "fichiers DXF (*.dxf)|*.dxf";
            dialog.FilterIndex = 1;
            dialog.RestoreDirectory = true;
            ok = dialog.ShowDialog() == DialogResult.OK;
            if (ok)
            {
                // The file is opened only to confirm it can be opened; the stream is closed once
                // the path is stored.
                stream = dialog.OpenFile();
                ok = stream != null;
                if (ok)
                {
                    cheminDXF = dialog.FileName;
                    writer = new StreamWriter(Module1.dossinstal + "\\adresseDXF.txt");
                    writer.WriteLine(cheminDXF);
                    writer.Close();
                    fichierDXF = dialog.FileName;
                    stream.Close();
                    Panel34.Visible = true;
                    Label135.Text = fichierDXF;
                    // The shift and keep buttons stay disabled until an import has run.
                    Button238.Enabled = false;
                    Button237.Enabled = false;
                    GroupBox61.Enabled = false;
                    // Records the element count before import. Every element after epu1sos counts
                    // as imported, for both Button238 (shift) and Button236 (discard).
                    epu1sos = epu1;
                }
            }
        }

        /// <summary>
        /// Plain DXF import. DxfPlanEleva is 0 when RadioButton67 is checked, otherwise 1.
        /// </summary>
        private void Button235_Click(System.Object sender, System.EventArgs e)
        {
            if (RadioButton67.Checked)
                DxfPlanEleva = 0;
            else
            {
                DxfPlanEleva = 1;
            }

            DxfMini = Conversions.ToInteger(NumericUpDown56.Value);
            gDXF = Conversions.ToDouble(NumericUpDown61.Value);
            ouvrirDXF();
            Button238.Enabled = true;
            Button237.Enabled = true;
            GroupBox61.Enabled = true;
        }

        /// <summary>
        /// Tekla 3D DXF import with its own options. gDXF is forced to 1 instead of being read from
        /// NumericUpDown61.
        /// </summary>
        private void Button239_Click(System.Object sender, System.EventArgs e)
        {
            if (RadioButton67.Checked)
                DxfPlanEleva = 0;
            else
            {
                DxfPlanEleva = 1;
            }

            DxfMini = Conversions.ToInteger(NumericUpDown56.Value);
            oteTekla = Conversions.ToInteger(NumericUpDown60.Value);
            if (RadioButton69.Checked)
                StyleTekla = 1;
            if (RadioButton70.Checked)
                StyleTekla = 0;
            if (CheckBox21.Checked)
                CorniTekla = 1;
            else
            {
                CorniTekla = 0;
            }

            gDXF = 1d;
            ouvrirDXF_TEKLA_3D();
            Button238.Enabled = true;
            Button237.Enabled = true;
            GroupBox61.Enabled = true;
        }

        /// <summary>
        /// Discards the import by restoring the element count. The imported rows stay in epu but
        /// lie beyond epu1, outside the range the loops read.
        /// </summary>
        private void Button236_Click(System.Object sender, System.EventArgs e)
        {
            epu1 = epu1sos;
            regenere();
            Panel34.Visible = false;
        }

        /// <summary>
        /// Keeps the imported elements as they are and closes the panel.
        /// </summary>
        private void Button237_Click(System.Object sender, System.EventArgs e)
        {
            regenere();
            Panel34.Visible = false;
        }

        /// <summary>
        /// Adds the offset from NumericUpDown57 to 59 to both coordinate triples, columns 1-3 and
        /// 4-6, of each imported element. Repeated clicks add up: a start point (0, 0, 0) with
        /// offset (100, 0, 50) moves to (100, 0, 50), then to (200, 0, 100).
        /// </summary>
        private void Button238_Click(System.Object sender, System.EventArgs e)
        {
            x = Conversions.ToDouble(NumericUpDown57.Value);
            y = Conversions.ToDouble(NumericUpDown58.Value);
            z = Conversions.ToDouble(NumericUpDown59.Value);
            var loopTo = epu1;
            checked
            {
                for (i = epu1sos + 1; i <= loopTo; i++)
                {
                    // Only elements whose column 7 is 1 or 2 are moved; all other imported
                    // elements stay in place.
                    if (epu[i, 7] == 1d | epu[i, 7] == 2d)
                    {
                        epu[i, 1] = epu[i, 1] + x;
                        epu[i, 2] = epu[i, 2] + y;
                        epu[i, 3] = epu[i, 3] + z;
                        epu[i, 4] = epu[i, 4] + x;
                        epu[i, 5] = epu[i, 5] + y;
                        epu[i, 6] = epu[i, 6] + z;
                    }
                }
            }

            regenere();
        }
    }
}
