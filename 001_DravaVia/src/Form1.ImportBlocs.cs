/*
 * Appends a block read from a .dv3 text file whose first line is "Atomcad" to the current
 * project's point and line rows (epu), polygon slots (Polyg) and bar rows (Pex), then lets the
 * user accept, discard, duplicate, move, rotate or mirror it. The block always sits in the last
 * ImpEpu1, ImpPolyg1 and ImpPex1 entries of those arrays. Removing it only lowers the counts epu1,
 * Polyg1 and Pex1, and MirImporXYZ works on those tail ranges. MenuItem55_Click loads the file and
 * asks for confirmation, QuestImpXYZ asks which action to take and sets the Imp* flags, and
 * OKDeplaImp loops over the results menu. Every dialog goes through the shared Module1 fields: the
 * caller fills MsQuest, MsNBt and MsBtLab, calls MyMsgBox.ShowDialog and reads the chosen button
 * from MsBtResu, which the next dialog overwrites.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.IO;
using System.Windows.Forms;

namespace DravaVia
{
    public partial class Form1 : Form
    {
        /// <summary>
        /// Combined with dtBack to build the backup file name shown to the user after SRback().
        /// </summary>
        private string AffaireNunu;
        private string cheminbloc;
        private string BlocNu;
        private string BlocNunu;
        /// <summary>
        /// Raw text of each epu value line, kept before Conversion.Val turns it into a number.
        /// </summary>
        private string lignetxt;


        private string dtBack;
        /// <summary>
        /// Polygon counter for the mirror pass over imported polygons in MirImporXYZ.
        /// </summary>
        private int Ni1;
        private int lenw;
        /// <summary>
        /// While this is 1, the import is refused before any dialog or file is opened.
        /// </summary>
        private int IsicalEnCours;

        /// <summary>
        /// Move offsets entered with "par XYZ". They are reset to 0 for each new import and for
        /// "clic 2 points", and otherwise prefill the next prompt.
        /// </summary>
        private double ImpX;
        private double ImpY;
        private double ImpZ;
        /// <summary>
        /// Coordinate of the mirror plane on each axis; MirImporXYZ maps a value v to 2c - v around
        /// it.
        /// </summary>
        private double ImpSRX;
        private double ImpSRY;
        private double ImpSRZ;
        /// <summary>
        /// Rotation angles in degrees for the X, Y and XY planes, as named in the prompts; each
        /// prompt starts from the previous value.
        /// </summary>
        private double ImpRX;
        private double ImpRY;
        private double ImpRXY;
        /// <summary>
        /// Number of epu rows, 70-slot polygons and Pex rows added by the latest import or
        /// duplicate, so they locate the block at the end of each array.
        /// </summary>
        private int ImpEpu1;
        private int ImpPolyg1;
        private int ImpPex1;
        /// <summary>
        /// 0 means no move, 1 a move by two clicked points, 2 a move by typed X, Y, Z offsets.
        /// </summary>
        private int ImpDep2pt;
        private int ImpSym1pt;
        /// <summary>
        /// Mirror axis as the button number chosen in QuestImpXYZ: 4 for X, 5 for Y, 6 for Z.
        /// </summary>
        private int ImpSymXYZ;
        private int ImpRot1pt;
        /// <summary>
        /// Set to 1 when the user picks RETOUR instead of an action.
        /// </summary>
        private int ImpRetour;
        /// <summary>
        /// QuestImpXYZ sets this to 1 for any choice but RETOUR. It is cleared on a new import and
        /// after "Idem ailleurs"; "OK + FIN" drops the block while it is 0.
        /// </summary>
        private int ImpAction;
        /// <summary>
        /// Once 1, the warning about bar accuracy in MirImporXYZ is not shown again.
        /// </summary>
        private int Messa1Bloc;

        /// <summary>
        /// Imports a block of points, lines and bars into the current project.
        /// </summary>
        private void MenuItem55_Click(object sender, EventArgs e)
        {
            int w = 0;

            // The import is blocked while the ISICAL calculation is flagged as open.
            if (IsicalEnCours == 1)
            {
                Interaction.MsgBox(
                    "Il faut fermer le programme de calcul ISICAL !",
                    MsgBoxStyle.OkOnly,
                    "Atomcad");
                return;
            }

            Module1.MsTitre = " Importation de blocs d'éléments :";
            My.MyProject.Forms.MyMsgBox.Text = Module1.MsTitre;
            AideDO = "Aide_Import1.bmp";
            Aide();

            // MsBtResu is cleared before each ShowDialog so that the test after it reads this
            // dialog's answer, not one left by an earlier dialog.
            Module1.MsStyle = Conversions.ToString(0);
            Module1.MsQuest = "Importer des blocs de POINTS, LIGNES et BARRES dans l'affaire en cours ? \n( 'Oui + Sauve' sauve dans " +
                Module1.dossinstal + "\\Back\\ cette affaire avant import )";
            Module1.MsNBt = 3;
            Module1.MsBtLab[1] = "Oui";
            Module1.MsBtLab[2] = "Oui + sauve";
            Module1.MsBtLab[3] = "Abandon";
            Module1.MsBtFocus = 1;
            Module1.MsBtResu = 0;
            My.MyProject.Forms.MyMsgBox.ShowDialog();

            // "Oui + sauve" backs the project up first and then goes on exactly like "Oui".
            if (Module1.MsBtResu == 2)
            {
                // Sauvegarde de l'affaire actuelle dans Back
                SRback();

                Module1.MsStyle = Conversions.ToString(3);
                Module1.MsQuest = "Affaire en cours sauvegardée dans : \n\n   " +
                    Module1.dossinstal + "\\Back\\" + AffaireNunu + dtBack + ".dv3";
                My.MyProject.Forms.MyMsgBox.ShowDialog();
            }

            if (Module1.MsBtResu == 3)
            {
                PictureBox68.Visible = false;
                return;
            }

            PictureBox68.Visible = false;

            var OpenFileDialog1 = new OpenFileDialog();
            cheminbloc = "";
            // ReadLine gives null on an empty file, and VB CompareString treats null as "", so an
            // empty file or empty first line falls back to the Blocs folder; the value is then
            // replaced by the chosen file name.
            var read = new StreamReader(Module1.dossinstal + "\\adressebloc.txt");
            cheminbloc = read.ReadLine();
            if (Operators.CompareString(cheminbloc, "", false) == 0)
            {
                cheminbloc = Module1.dossinstal + "\\Blocs";
            }
            read.Close();

            // The dialog opens on the Blocs folder whatever path was stored.
            OpenFileDialog1.InitialDirectory = Module1.dossinstal + "\\Blocs";
            OpenFileDialog1.Filter = "blocs (.dv3)|*.dv3";
            OpenFileDialog1.FilterIndex = 1;
            OpenFileDialog1.RestoreDirectory = true;

            if (OpenFileDialog1.ShowDialog() == DialogResult.OK)
            {
                // The stream only proves the file opens; it is closed once the path has been saved
                // for the next import.
                Stream myStream = OpenFileDialog1.OpenFile();
                if (myStream != null)
                {
                    cheminbloc = OpenFileDialog1.FileName;
                    var sw = new StreamWriter(Module1.dossinstal + "\\adressebloc.txt");
                    sw.WriteLine(cheminbloc);
                    sw.Close();
                    myStream.Close();

                    // Scans backwards for the last "\" or "/". For "C:\a\Blocs\pont.dv3" this
                    // gives BlocNu "pont.dv3" and BlocNunu "pont".
                    lenw = Strings.Len(cheminbloc);
                    i = lenw - 1;
                    while (i >= 0)
                    {
                        if (Operators.CompareString(Conversions.ToString(cheminbloc[i]), "\\", false) == 0 || cheminbloc[i] == '/')
                        {
                            BlocNu = cheminbloc.Remove(0, i + 1);
                            BlocNunu = BlocNu.Remove(BlocNu.Length - 4, 4);
                            break;
                        }
                        i += -1;
                    }

                    w = 23598;
                }
            }
            else
            {
                // Cancelling the file dialog leaves the arrays and counts untouched.
                return;
            }

            // Expected layout: "Atomcad", a version line, the epu row count, 13 values per row,
            // then optional sections each led by a "Polyg1" or "Pex1" marker line and a count.
            var reader = new StreamReader(cheminbloc);
            Qdo = "";
            try
            {
                Qdo = reader.ReadLine();
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex, w);
                Exception LectAtomInconnu1 = ex;
                ProjectData.ClearProjectError();
                return;
            }

            // Formattage Atomcad
            if (Operators.CompareString(Qdo, "Atomcad", false) == 0)
            {
                try
                {
                    Module1.NomVersionLu = reader.ReadLine();
                }
                catch (Exception ex)
                {
                    ProjectData.SetProjectError(ex, w);
                    Exception LectVersionInc1 = ex;
                    Module1.NomVersionLu = "";
                    ProjectData.ClearProjectError();
                }
            }
            else
            {
                return;
            }

            ImpEpu1 = 0;
            Qdo = "";
            try
            {
                Qdo = reader.ReadLine();
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex, w);
                Exception LectImpEpu = ex;
                ProjectData.ClearProjectError();
            }

            ImpEpu1 = Conversions.ToInteger(Qdo);
            // New rows go after the current ones. With epu1 = 40 and ImpEpu1 = 5, rows 41 to 45
            // are filled from 65 lines.
            i = epu1 + 1;
            int s = checked(ImpEpu1 + epu1);
            while (i <= s)
            {
                j = 1;
                do
                {
                    lignetxt = reader.ReadLine();
                    // Val returns 0 for a line without a leading number, so a bad value becomes 0
                    // instead of raising.
                    epu[i, j] = Conversion.Val(lignetxt);
                    j += 1;
                }
                while (j <= 13);
                i += 1;
            }

            // The count is raised only after all rows are read, so epu1 - ImpEpu1 + 1 to epu1 is
            // exactly the imported range.
            epu1 = epu1 + ImpEpu1;

            // Polygraphie et/ou Fond de plan Pex
            ImpPolyg1 = 0;
            ImpPex1 = 0;
            // CompareString treats null as "", so the section scan stops at end of file or at the
            // first empty line.
            while (Operators.CompareString(Qdo, null, false) != 0)
            {
                try
                {
                    Qdo = reader.ReadLine();
                    if (Operators.CompareString(Qdo, "Polyg1", false) == 0)
                    {
                        try
                        {
                            ImpPolyg1 = Conversions.ToInteger(reader.ReadLine());
                            // Each polygon takes 70 slots. With Polyg1 = 3 and ImpPolyg1 = 2,
                            // slots 211 to 350 are read.
                            i = checked(Polyg1 * 70 + 1);
                            int v = checked((ImpPolyg1 + Polyg1) * 70);
                            while (i <= v)
                            {
                                Polyg[i] = Conversions.ToDouble(reader.ReadLine());
                                i += 1;
                            }

                            // Polyg1 grows only after every slot is read. On failure ImpPolyg1
                            // becomes 0, so later subtractions cannot remove existing polygons,
                            // and partly written slots stay beyond Polyg1.
                            Polyg1 = Polyg1 + ImpPolyg1;
                        }
                        catch (Exception ex)
                        {
                            ProjectData.SetProjectError(ex, w);
                            Exception LectImpPolyg = ex;
                            ImpPolyg1 = 0;
                            ProjectData.ClearProjectError();
                        }
                    }

                    if (Operators.CompareString(Qdo, "Pex1", false) == 0)
                    {
                        try
                        {
                            ImpPex1 = Conversions.ToInteger(reader.ReadLine());
                            i = Pex1 + 1;
                            int u = checked(ImpPex1 + Pex1);
                            while (i <= u)
                            {
                                j = 1;
                                do
                                {
                                    Pex[i, j] = Conversions.ToDouble(reader.ReadLine());
                                    j += 1;
                                }
                                while (j <= 100);
                                i += 1;
                            }

                            Pex1 = Pex1 + ImpPex1;
                        }
                        catch (Exception ex)
                        {
                            ProjectData.SetProjectError(ex, w);
                            Exception LectImpPex = ex;
                            ImpPex1 = 0;
                            ProjectData.ClearProjectError();
                        }
                    }
                }
                catch (Exception ex)
                {
                    // Read errors outside the two sections are swallowed, and the scan goes on to
                    // the next line.
                    ProjectData.SetProjectError(ex, w);
                    Exception LectPolyg1Inc = ex;
                    ProjectData.ClearProjectError();
                }
            }

            reader.Close();
            // The block is drawn before the user is asked whether it is the right one.
            regenere();

            Module1.MsStyle = Conversions.ToString(0);
            Module1.MsQuest = "' " + BlocNu + " '  est la bonne importation ? \n( avant déplacement, rotation, symétrie et duplication )";
            Module1.MsNBt = 2;
            Module1.MsBtLab[1] = "Oui";
            Module1.MsBtLab[2] = "Non";
            Module1.MsBtFocus = 1;
            Module1.MsBtResu = 0;
            My.MyProject.Forms.MyMsgBox.ShowDialog();

            // "Non" lowers the counts, which drops the tail entries; their values stay in the
            // arrays but lie past the counts.
            if (Module1.MsBtResu == 2)
            {
                epu1 = epu1 - ImpEpu1;
                if (ImpPolyg1 != 0) Polyg1 = Polyg1 - ImpPolyg1;
                if (ImpPex1 != 0) Pex1 = Pex1 - ImpPex1;
                regenere();
            }
            else
            {
                // Clearing ImpAction and the offsets makes the first XYZ prompt for this block
                // start at 0.
                ImpAction = 0;
                ImpX = ImpY = ImpZ = 0;
                QuestImpXYZ();
                // RETOUR skips any action and goes straight to the results menu.
                if (ImpRetour == 1)
                {
                    OKDeplaImp();
                }
                else if (ImpDep2pt == 1 | ImpSym1pt == 1 | ImpRot1pt == 1)
                {
                    return;
                }
                else if (ImpDep2pt == 2)
                {
                    // After DeplaImporXYZ the block is redrawn and the results menu is offered.
                    DeplaImporXYZ();
                    regenere();
                    OKDeplaImp();
                }
            }
        }

        /// <summary>
        /// Results menu loop: each pass shows four buttons, "continue" shows the menu again and
        /// "break" ends the import session.
        /// </summary>
        private void OKDeplaImp()
        {
            int a;
            while (true)
            {
                Module1.MsStyle = Conversions.ToString(0);
                Module1.MsQuest = "RESULTATS de l'action : ";
                Module1.MsNBt = 4;
                Module1.MsBtLab[1] = "OK + FIN";
                Module1.MsBtLab[2] = "Idem ailleurs";
                Module1.MsBtLab[3] = "Autre action";
                Module1.MsBtLab[4] = "Annuler";
                Module1.MsBtFocus = 1;
                Module1.MsBtResu = 0;
                My.MyProject.Forms.MyMsgBox.ShowDialog();

                if (Module1.MsBtResu == 1)
                {
                    ImpDep2pt = 0;
                    ImpSym1pt = 0;
                    ImpRot1pt = 0;
                    // With no action taken since ImpAction was cleared, the block is removed. For
                    // example, RETOUR right after loading, then "OK + FIN", keeps nothing; the
                    // counts are clamped at 0.
                    if (ImpAction == 0)
                    {
                        epu1 = epu1 - ImpEpu1;
                        if (epu1 < 0) epu1 = 0;
                        Polyg1 = Polyg1 - ImpPolyg1;
                        if (Polyg1 < 0) Polyg1 = 0;
                        Pex1 = Pex1 - ImpPex1;
                        if (Pex1 < 0) Pex1 = 0;
                    }

                    if (epu1 > 0)
                    {
                        // bt505SR leaves counts in q and qq, reported as removed points and lines;
                        // the message appears only when one is nonzero.
                        bt505SR();
                        if (q != 0 | qq != 0)
                        {
                            Interaction.MsgBox(Conversions.ToString(q) + " points et " + Conversions.ToString(qq) + " lignes supprimées ! ", MsgBoxStyle.OkOnly, null);
                        }
                    }

                    if (Pex1 > 0)
                    {
                        // nettoyage reuses q and qq as the counts of overlapping and removed bars.
                        nettoyage();
                        if (q != 0 | qq != 0)
                        {
                            Interaction.MsgBox(Conversions.ToString(q) + " barres superposées ont été effacées !\n" +
                                Conversions.ToString(qq) + " barres ont été définitivement effacées !", MsgBoxStyle.OkOnly, "Barres");
                        }
                    }

                    regenere();
                    break;
                }

                // Offsets are not reset here, so the XYZ prompts offer the previous values again.
                if (Module1.MsBtResu == 3)
                {
                    ImpDep2pt = 0;
                    ImpSym1pt = 0;
                    ImpRot1pt = 0;
                    QuestImpXYZ();
                    if (ImpRetour == 1)
                    {
                        // RETOUR from the action menu brings back the results menu.
                        continue;
                    }
                    else if (ImpDep2pt == 1 | ImpSym1pt == 1 | ImpRot1pt == 1)
                    {
                        break;
                    }
                    else if (ImpDep2pt == 2)
                    {
                        DeplaImporXYZ();
                        regenere();
                        continue;
                    }
                }

                // Only the latest tail is removed: after "Idem ailleurs" the copy goes, and the
                // first import stays. Qec1 and the status text left by click prompts are cleared
                // too.
                if (Module1.MsBtResu == 4)
                {
                    epu1 = epu1 - ImpEpu1;
                    if (epu1 < 0) epu1 = 0;
                    Polyg1 = Polyg1 - ImpPolyg1;
                    if (Polyg1 < 0) Polyg1 = 0;
                    Pex1 = Pex1 - ImpPex1;
                    if (Pex1 < 0) Pex1 = 0;
                    Qec1 = 0;
                    StatusBarPanel1.Text = "";
                    regenere();
                    ImpDep2pt = 0;
                    ImpSym1pt = 0;
                    ImpRot1pt = 0;
                    break;
                }

                if (Module1.MsBtResu == 2)
                {
                    // Duplicates the tail right after itself. With epu1 = 45 and ImpEpu1 = 5, rows
                    // 46 to 50 copy rows 41 to 45, in their current, possibly moved, positions.
                    i = epu1 + 1;
                    a = checked(epu1 + ImpEpu1);
                    while (i <= a)
                    {
                        j = 1;
                        do
                        {
                            epu[i, j] = epu[i - ImpEpu1, j];
                            j += 1;
                        }
                        while (j <= 13);
                        i += 1;
                    }

                    epu1 = epu1 + ImpEpu1;

                    if (ImpPolyg1 != 0)
                    {
                        i = Polyg1 * 70 + 1;
                        int bb = checked((ImpPolyg1 + Polyg1) * 70);
                        while (i <= bb)
                        {
                            // The source is ImpPolyg1 * 70 slots back. With ImpPolyg1 = 2 each
                            // slot copies the one 140 slots earlier.
                            Polyg[i] = Polyg[i - ImpPolyg1 * 70];
                            i += 1;
                        }

                        Polyg1 = Polyg1 + ImpPolyg1;
                    }

                    if (ImpPex1 != 0)
                    {
                        i = Pex1 + 1;
                        int bc = checked(Pex1 + ImpPex1);
                        while (i <= bc)
                        {
                            j = 1;
                            do
                            {
                                // Bar rows are copied whole, all 100 columns, from ImpPex1 rows
                                // back.
                                Pex[i, j] = Pex[i - ImpPex1, j];
                                j += 1;
                            }
                            while (j <= 100);
                            i += 1;
                        }

                        Pex1 = Pex1 + ImpPex1;
                    }

                    Interaction.MsgBox(
                        "Le 'Idem ailleurs' est superposé au précédent ... \n... en attendant d'être déplacé; retourné, etc ...",
                        MsgBoxStyle.OkOnly,
                        " Importation de blocs d'éléments :");
                    // RETOUR re-asks here, so the user must pick an action for the copy, and
                    // ImpAction becomes 1.
                    ImpAction = 0;
                    while (true)
                    {
                        QuestImpXYZ();
                        if (ImpRetour == 1)
                        {
                            continue;
                        }

                        break;
                    }

                    // MsBtResu now holds the answer from QuestImpXYZ, so the flags decide what
                    // happens next rather than the results-menu button.
                    if (ImpDep2pt == 1 | ImpSym1pt == 1 | ImpRot1pt == 1)
                    {
                        break;
                    }
                    else if (ImpDep2pt == 2)
                    {
                        DeplaImporXYZ();
                        regenere();
                        continue;
                    }

                    break;
                }

                // Any other answer from the results menu closes it without changes.
                break;
            }
        }

        private void QuestImpXYZ()
        {
            // All flags are cleared first so that only the chosen action's flag is set when this
            // returns.
            ImpDep2pt = 0;
            ImpSym1pt = 0;
            ImpRot1pt = 0;
            ImpRetour = 0;

            Module1.MsStyle = Conversions.ToString(0);
            Module1.MsQuest =
                "Travail sur cette importation : \n    - Déplacement par X,Y,Z ou par 2 points \n    - Rotation XYZ - Miroirs XYZ";
            Module1.MsNBt = 7;
            Module1.MsBtLab[1] = "par XYZ";
            Module1.MsBtLab[2] = "clic 2 points";
            Module1.MsBtLab[3] = "Rotation XYZ";
            Module1.MsBtLab[4] = "Miroir X";
            Module1.MsBtLab[5] = "Miroir Y";
            Module1.MsBtLab[6] = "Miroir Z";
            Module1.MsBtLab[7] = "RETOUR";
            Module1.MsBtFocus = 7;
            Module1.MsBtResu = 0;
            My.MyProject.Forms.MyMsgBox.ShowDialog();

            if (Module1.MsBtResu == 7)
            {
                ImpDep2pt = 0;
                ImpSym1pt = 0;
                ImpRot1pt = 0;
                ImpRetour = 1;
            }
            else
            {
                // ImpAction is set as soon as an action is chosen, before it is applied, including
                // click actions that still wait for a point.
                ImpAction = 1;

                if (Module1.MsBtResu == 1) // par X,Y,Z
                {
                    // Each prompt starts from the current offset and stores the typed value back.
                    ImpDep2pt = 2;
                    while (true)
                    {
                        Module1.MsStyle = Conversions.ToString(11);
                        Module1.MsDeci = 0;
                        Module1.MsQuest = "Déplacement de l'importation en X ? ";
                        Module1.MsInput = ImpX;
                        My.MyProject.Forms.MyMsgBox.ShowDialog();
                        ImpX = Module1.MsInput;

                        Module1.MsQuest = "Déplacement de l'importation en Y ? \n( dépla X = " + Conversions.ToString(ImpX) + " )";
                        Module1.MsInput = ImpY;
                        My.MyProject.Forms.MyMsgBox.ShowDialog();
                        ImpY = Module1.MsInput;

                        Module1.MsQuest = "Déplacement de l'importation en Z ? \n( dépla X = " + Conversions.ToString(ImpX) +
                            " )\n( dépla Y = " + Conversions.ToString(ImpY) + " )";
                        Module1.MsInput = ImpZ;
                        My.MyProject.Forms.MyMsgBox.ShowDialog();
                        ImpZ = Module1.MsInput;

                        // Zero on all three axes needs confirmation. "Non" is the default focus
                        // and asks for X, Y and Z again.
                        if (ImpX == 0 & ImpY == 0 & ImpZ == 0)
                        {
                            Module1.MsStyle = Conversions.ToString(0);
                            Module1.MsQuest = "Confirmez les 3 valeurs X, Y, Z à 0 ! ";
                            Module1.MsNBt = 2;
                            Module1.MsBtLab[1] = "Oui";
                            Module1.MsBtLab[2] = "Non";
                            Module1.MsBtFocus = 2;
                            Module1.MsBtResu = 0;
                            My.MyProject.Forms.MyMsgBox.ShowDialog();
                            if (Module1.MsBtResu == 2)
                            {
                                continue;
                            }
                        }

                        break;
                    }
                }
                else if (Module1.MsBtResu == 2) // 2 points
                {
                    // The offsets are cleared, and TypMesure 2 with the status text wait for the
                    // user to click the start point of the move.
                    ImpX = ImpY = ImpZ = 0;
                    ImpDep2pt = 1;
                    Question();
                    TypMesure = 2;
                    StatusBarPanel1.Text = " Cliquer sur point DEPART DEPLACEMENT ... ";
                }
                else if (Module1.MsBtResu == 3) // Rot XYZ
                {
                    // Angles are asked in the order X plane, Y plane, XY plane, each prompt
                    // showing the ones already given.
                    ImpRot1pt = 1;
                    Module1.MsStyle = Conversions.ToString(11);
                    Module1.MsDeci = 1;
                    Module1.MsQuest = "Angle de rotation en ° sur plan vertical X ?";
                    Module1.MsInput = ImpRX;
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                    ImpRX = Module1.MsInput;

                    Module1.MsQuest = "Angle de rotation en ° sur plan vertical Y ?\n( angle sur X = " + Conversions.ToString(ImpRX) + " )";
                    Module1.MsInput = ImpRY;
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                    ImpRY = Module1.MsInput;

                    Module1.MsQuest = "Angle de rotation en ° sur plan horizontal XY ?\n( angle sur X = " + Conversions.ToString(ImpRX) +
                        " )\n( angle sur Y = " + Conversions.ToString(ImpRY) + " )";
                    Module1.MsInput = ImpRXY;
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                    ImpRXY = Module1.MsInput;

                    Question();
                    TypMesure = 1;
                    StatusBarPanel1.Text = " Cliquer sur le point de ROTATION ... ";
                }
                else if (Module1.MsBtResu == 4 | Module1.MsBtResu == 5 | Module1.MsBtResu == 6) // Miroirs XYZ
                {
                    // The button number doubles as the axis code tested in MirImporXYZ.
                    ImpSymXYZ = Module1.MsBtResu;
                    ImpSym1pt = 1;
                    Question();
                    TypMesure = 1;
                    StatusBarPanel1.Text = " Cliquer sur le point de MIROIR ... ";
                }
            }
        }

        /// <summary>
        /// Reflects the last imported epu rows, polygons and bars across the plane ImpSRX, ImpSRY
        /// or ImpSRZ. Each value v becomes v + (c - v) * 2 = 2c - v: with c = 10, v = 3 gives 17,
        /// and a value on the plane stays put.
        /// </summary>
        private void MirImporXYZ()
        {
            // With epu1 = 45 and ImpEpu1 = 5 this pass covers rows 41 to 45.
            i = epu1 - ImpEpu1 + 1;
            int a = epu1;

            while (i <= a)
            {
                // Column 7 selects how many coordinate columns move. For X these are 1, 4 and 10
                // (Y uses 2, 5, 11; Z uses 3, 6, 12): type 0 moves the first, types 1 to 3 the
                // first two, type 5 all three, and other types are left alone.
                if (ImpSymXYZ == 4)
                {
                    if (epu[i, 7] == 0) epu[i, 1] = epu[i, 1] + (ImpSRX - epu[i, 1]) * 2;
                    if (epu[i, 7] == 1 | epu[i, 7] == 2 | epu[i, 7] == 3)
                    {
                        epu[i, 1] = epu[i, 1] + (ImpSRX - epu[i, 1]) * 2;
                        epu[i, 4] = epu[i, 4] + (ImpSRX - epu[i, 4]) * 2;
                    }
                    // For type 4, column 5 (and column 6 on the Y and Z passes) is negated rather
                    // than reflected, so the plane position does not enter.
                    if (epu[i, 7] == 4)
                    {
                        epu[i, 1] = epu[i, 1] + (ImpSRX - epu[i, 1]) * 2;
                        epu[i, 5] = epu[i, 5] * -1;
                    }
                    if (epu[i, 7] == 5)
                    {
                        epu[i, 1] = epu[i, 1] + (ImpSRX - epu[i, 1]) * 2;
                        epu[i, 4] = epu[i, 4] + (ImpSRX - epu[i, 4]) * 2;
                        epu[i, 10] = epu[i, 10] + (ImpSRX - epu[i, 10]) * 2;
                    }
                }

                if (ImpSymXYZ == 5)
                {
                    if (epu[i, 7] == 0) epu[i, 2] = epu[i, 2] + (ImpSRY - epu[i, 2]) * 2;
                    if (epu[i, 7] == 1 | epu[i, 7] == 2 | epu[i, 7] == 3)
                    {
                        epu[i, 2] = epu[i, 2] + (ImpSRY - epu[i, 2]) * 2;
                        epu[i, 5] = epu[i, 5] + (ImpSRY - epu[i, 5]) * 2;
                    }
                    if (epu[i, 7] == 4)
                    {
                        epu[i, 2] = epu[i, 2] + (ImpSRY - epu[i, 2]) * 2;
                        epu[i, 6] = epu[i, 6] * -1;
                    }
                    if (epu[i, 7] == 5)
                    {
                        epu[i, 2] = epu[i, 2] + (ImpSRY - epu[i, 2]) * 2;
                        epu[i, 5] = epu[i, 5] + (ImpSRY - epu[i, 5]) * 2;
                        epu[i, 11] = epu[i, 11] + (ImpSRY - epu[i, 11]) * 2;
                    }
                }

                if (ImpSymXYZ == 6)
                {
                    if (epu[i, 7] == 0) epu[i, 3] = epu[i, 3] + (ImpSRZ - epu[i, 3]) * 2;
                    if (epu[i, 7] == 1 | epu[i, 7] == 2 | epu[i, 7] == 3)
                    {
                        epu[i, 3] = epu[i, 3] + (ImpSRZ - epu[i, 3]) * 2;
                        epu[i, 6] = epu[i, 6] + (ImpSRZ - epu[i, 6]) * 2;
                    }
                    if (epu[i, 7] == 4)
                    {
                        epu[i, 3] = epu[i, 3] + (ImpSRZ - epu[i, 3]) * 2;
                        epu[i, 5] = epu[i, 5] * -1;
                        epu[i, 6] = epu[i, 6] * -1;
                    }
                    if (epu[i, 7] == 5)
                    {
                        epu[i, 3] = epu[i, 3] + (ImpSRZ - epu[i, 3]) * 2;
                        epu[i, 6] = epu[i, 6] + (ImpSRZ - epu[i, 6]) * 2;
                        epu[i, 12] = epu[i, 12] + (ImpSRZ - epu[i, 12]) * 2;
                    }
                }

                i += 1;
            }

            if (ImpPolyg1 != 0)
            {
                // Nq starts on slot 1 of the first imported polygon. With Polyg1 = 5 and ImpPolyg1
                // = 2 it is 211, and Ni1 runs from 4 to 5.
                Nq = checked(1 + (Polyg1 - ImpPolyg1) * 70);
                Ni1 = checked(Polyg1 - ImpPolyg1 + 1);
                int b = Polyg1;
                while (Ni1 <= b)
                {
                    // Nq starts on the count, the first of 10 header slots of each 70-slot
                    // polygon. Then 20 X, Y, Z triples follow: 10 + 60 = 70.
                    Nq = Nq + 9;
                    i = 1;
                    do
                    {
                        // Each coordinate is stepped over even when its axis is not mirrored. From
                        // Nq = 220 the first X, Y, Z are slots 221 to 223 and the last Z is 280;
                        // the final +1 moves to 281, the next polygon's slot 1.
                        Nq = Nq + 1;
                        if (ImpSymXYZ == 4) Polyg[Nq] = Polyg[Nq] + (ImpSRX - Polyg[Nq]) * 2;
                        Nq = Nq + 1;
                        if (ImpSymXYZ == 5) Polyg[Nq] = Polyg[Nq] + (ImpSRY - Polyg[Nq]) * 2;
                        Nq = Nq + 1;
                        if (ImpSymXYZ == 6) Polyg[Nq] = Polyg[Nq] + (ImpSRZ - Polyg[Nq]) * 2;
                        i += 1;
                    }
                    while (i <= 20);
                    Nq = Nq + 1;
                    Ni1 += 1;
                }
            }

            if (ImpPex1 != 0)
            {
                // This warning is shown only while Messa1Bloc is not yet 1.
                if (Messa1Bloc != 1)
                {
                    Interaction.MsgBox(
                        "Les BARRES ne sont exactes que VISUELLEMENT et QUANTITATIVEMENT pour les miroirs et rotations ... ",
                        MsgBoxStyle.OkOnly,
                        " Importation de blocs d'éléments ");
                    Messa1Bloc = 1;
                }

                i = Pex1 - ImpPex1 + 1;
                int c = Pex1;
                while (i <= c)
                {
                    if (ImpSymXYZ == 4)
                    {
                        // Twelve X values, columns 15 to 48 in steps of 3; Y and Z use the same
                        // pattern shifted by 1 and 2.
                        for (j = 15; j <= 48; j += 3)
                        {
                            Pex[i, j] = Pex[i, j] + (ImpSRX - Pex[i, j]) * 2;
                        }
                    }
                    if (ImpSymXYZ == 5)
                    {
                        for (j = 16; j <= 49; j += 3)
                        {
                            Pex[i, j] = Pex[i, j] + (ImpSRY - Pex[i, j]) * 2;
                        }
                    }
                    if (ImpSymXYZ == 6)
                    {
                        for (j = 17; j <= 50; j += 3)
                        {
                            Pex[i, j] = Pex[i, j] + (ImpSRZ - Pex[i, j]) * 2;
                        }
                    }
                    // Rows whose column 3 holds 9 carry eight more coordinate triples in columns
                    // 55 to 78; all other columns are left as they are.
                    if (Pex[i, 3] == 9)
                    {
                        if (ImpSymXYZ == 4)
                        {
                            for (j = 55; j <= 76; j += 3)
                            {
                                Pex[i, j] = Pex[i, j] + (ImpSRX - Pex[i, j]) * 2;
                            }
                        }
                        if (ImpSymXYZ == 5)
                        {
                            for (j = 56; j <= 77; j += 3)
                            {
                                Pex[i, j] = Pex[i, j] + (ImpSRY - Pex[i, j]) * 2;
                            }
                        }
                        if (ImpSymXYZ == 6)
                        {
                            for (j = 57; j <= 78; j += 3)
                            {
                                Pex[i, j] = Pex[i, j] + (ImpSRZ - Pex[i, j]) * 2;
                            }
                        }
                    }

                    i += 1;
                }
            }
        }
    }
}
