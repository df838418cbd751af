/*
 * Saves the open project as a .dv3 file, prompts for a save when the form closes, prepares the
 * form at startup and resets the view flags. MenuItem6_Click asks for a path and, if that file
 * already exists, copies it into a timestamped file in the Back folder before overwriting it.
 * Form1_Closing compares four item counts with snapshots taken at the last save, writes a
 * timestamped backup through SRback, then asks about an open ISICAL calculation and about saving.
 * All saves and backups go through StockeDansChemin, which writes every value of the form's arrays
 * on its own line. The methods share the fields chemin, i and j, so a call to StockeDansChemin
 * overwrites those loop counters.
 */
namespace DravaVia
{
    /// <summary>
    /// The Form1 class.
    /// </summary>
    public partial class Form1 : System.Windows.Forms.Form
    {
        /// <summary>
        /// Save-as handler: the chosen path replaces chemin, then the old file on that path is
        /// copied to Back before it is overwritten.
        /// </summary>
        private void MenuItem6_Click(object sender, System.EventArgs e)
        {
            System.Windows.Forms.SaveFileDialog saveDialog = new System.Windows.Forms.SaveFileDialog();
            saveDialog.InitialDirectory = DravaVia.Module1.dossinstal + "\\Affaires";
            saveDialog.Filter = "affaires (.dv3)|*.dv3";
            saveDialog.FilterIndex = 1;
            saveDialog.RestoreDirectory = true;
            // Starts the dialog on the current project path, so accepting it unchanged saves over
            // the same file, after it has been backed up.
            saveDialog.FileName = this.chemin;
            if (saveDialog.ShowDialog() == System.Windows.Forms.DialogResult.OK)
            {
                this.chemin = saveDialog.FileName;
                // modif de l'affichage du chemin :
                this.lenw = this.chemin.Length;
                // Scans backwards for the last '\' or '/'. For "...\Affaires\pont.dv3", AffaireNu
                // becomes "pont.dv3" and AffaireNunu becomes "pont". If no separator is found,
                // both keep their previous values.
                for (this.i = this.lenw - 1; this.i >= 0; this.i += -1)
                {
                    if (string.Compare(this.chemin[this.i].ToString(), "\\", false) == 0 || this.chemin[this.i] == '/')
                    {
                        this.AffaireNu = this.chemin.Remove(0, this.i + 1);
                        // Drops the last four characters, which is the ".dv3" extension the dialog
                        // filter gives.
                        this.AffaireNunu = this.AffaireNu.Remove(this.AffaireNu.Length - 4, 4);
                        break;
                    }
                }
                // Passed as the error number to SetProjectError in both catch blocks below.
                int OKerr = 5670;
                System.IO.StreamWriter s;
                // Overwrites adressepures.txt so it holds only the path of the latest save.
                s = new System.IO.StreamWriter(DravaVia.Module1.dossinstal + "\\adressepures.txt");
                s.WriteLine(this.chemin);
                s.Close();

                // The backup is only needed when a file is about to be replaced. It must happen
                // before StockeDansChemin, which truncates chemin.
                if (System.IO.File.Exists(this.chemin) == true)
                {
                    // DateString and TimeString give MM-dd-yyyy and HH:mm:ss. The next steps turn
                    // them into "_MM_dd_yyyy_HHhmmhss", and then cut the last three characters to
                    // get "_MM_dd_yyyy_HHhmm", with no seconds.
                    this.dtBack = Microsoft.VisualBasic.DateAndTime.DateString + "_" + Microsoft.VisualBasic.DateAndTime.TimeString;
                    this.dtBack = this.dtBack.Replace(":", "h");
                    this.dtBack = this.dtBack.Replace("-", "_");
                    this.dtBack = "_" + this.dtBack;
                    this.dtBack = this.dtBack.Remove(this.dtBack.Length - 3, 3);
                    // For project "pont", the backup name is Back\pont_MM_dd_yyyy_HHhmm.dv3 under
                    // the install folder.
                    this.cheminBack = DravaVia.Module1.dossinstal + "\\Back\\" + this.AffaireNunu + this.dtBack + ".dv3";
                    // If creating the folder fails, the message is shown and the copy below is
                    // still tried; its own catch reports that failure too.
                    if (System.IO.Directory.Exists(DravaVia.Module1.dossinstal + "\\Back\\") == false)
                    {
                        try
                        {
                            System.IO.Directory.CreateDirectory(DravaVia.Module1.dossinstal + "\\Back\\");
                        }
                        catch (System.Exception ex1)
                        {
                            Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(ex1, OKerr);
                            Microsoft.VisualBasic.Interaction.MsgBox("Il faut des droits ADMINISTRATEUR pour créer le dossier de sauvegarde '......\\Back'", Microsoft.VisualBasic.MsgBoxStyle.OkOnly, "Atomcad");
                            Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
                        }
                    }
                    try
                    {
                        // File.Copy does not overwrite. A second backup of the same project within
                        // the same minute targets an existing name, throws, and shows the catch's
                        // message.
                        System.IO.File.Copy(this.chemin, this.cheminBack);
                    }
                    catch (System.Exception ex2)
                    {
                        Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(ex2, OKerr);
                        Microsoft.VisualBasic.Interaction.MsgBox("Il faut des droits ADMINISTRATEUR pour sauvegarder dans le dossier '......\\Back'", Microsoft.VisualBasic.MsgBoxStyle.OkOnly, "Atomcad");
                        Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
                    }
                }

                // Writes the whole project to chemin, which is now the newly chosen path.
                this.StockeDansChemin();
                this.PictureBox1.Image = this.BMP;
                // Clears the modified flag and takes new snapshots of the four counts.
                // Form1_Closing compares against these snapshots to decide whether anything
                // changed since this save.
                this.IlyaDesModifs = 0;
                this.Epu1Ouv = this.epu1;
                this.Polyg1Ouv = this.Polyg1;
                this.NplancotOuv = this.Nplancot;
                this.Pex1Ouv = this.Pex1;
                // The form is refreshed after the save; nomForm1 runs last, once chemin and
                // AffaireNu hold the new values.
                this.Button48.Focus();
                this.nomForm1();
            }
            else
            {
                // Restores the picture box image when the dialog is cancelled, the same as after a
                // save.
                this.PictureBox1.Image = this.BMP;
            }

        }

        /// <summary>
        /// Close handler: flags changes, always backs up a changed project, then asks about ISICAL
        /// and about saving. Setting e.Cancel keeps the form open. Yes or No on the save prompt
        /// ends the application through EndApp.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.NoOptimization)]
        private void Form1_Closing(object sender, System.ComponentModel.CancelEventArgs e)
        {
            // Only the counts are compared. An edit that keeps all four counts equal is caught
            // only if IlyaDesModifs was already set to 1.
            if ((this.epu1 != this.Epu1Ouv) ||
                (this.Polyg1 != this.Polyg1Ouv) ||
                (this.Nplancot != this.NplancotOuv) ||
                (this.Pex1 != this.Pex1Ouv)) this.IlyaDesModifs = 1;

            // The backup is written before any prompt, so it exists even if the user later answers
            // No or Cancel.
            if (this.IlyaDesModifs == 1) this.SRback();
            if (this.IsicalEnCours == 1)
            {
                // The Yes button means "go and close the calculation", so it stops the shutdown
                // and returns. Cancel also stops the shutdown there; No goes on to the save
                // prompt below.
                this.result = Microsoft.VisualBasic.Interaction.MsgBox("Un calcul ISICAL n'a pas été fermé complètement... OUI  il faut aller le fermer", Microsoft.VisualBasic.MsgBoxStyle.YesNoCancel, "Fermeture de ATOMCAD :");
                // MsgBox returns a MsgBoxResult boxed in result. Its Yes, No and Cancel share
                // their numeric values with DialogResult, so these object comparisons match.
                if (Microsoft.VisualBasic.CompilerServices.Operators.ConditionalCompareObjectEqual(this.result, System.Windows.Forms.DialogResult.Yes, false))
                {
                    e.Cancel = true;
                    return;
                }
                if (Microsoft.VisualBasic.CompilerServices.Operators.ConditionalCompareObjectEqual(this.result, System.Windows.Forms.DialogResult.Cancel, false))
                {
                    e.Cancel = true;
                    return;
                }
            }
            // When the count comparison finds no change and the flag is 0, nothing is prompted and
            // the form closes normally.
            if (this.IlyaDesModifs == 1)
            {
                // et maintenant sauvegarde :
                // à présent, pour affiner, on demande à l'utilisateur :
                this.result = Microsoft.VisualBasic.Interaction.MsgBox("Sauvegarder l'affaire en cours avant de quitter ?", Microsoft.VisualBasic.MsgBoxStyle.YesNoCancel, "AFFAIRE en cours : " + this.AffaireNu);
                // Yes saves through a dialog like the menu's, but it makes no copy of the file
                // being replaced. The timestamped backup from SRback above has already been
                // written.
                if (Microsoft.VisualBasic.CompilerServices.Operators.ConditionalCompareObjectEqual(this.result, System.Windows.Forms.DialogResult.Yes, false))
                {
                    System.Windows.Forms.SaveFileDialog saveDialog = new System.Windows.Forms.SaveFileDialog();
                    saveDialog.InitialDirectory = DravaVia.Module1.dossinstal + "\\Affaires";
                    saveDialog.Filter = "affaires (.dv3)|*.dv3";
                    saveDialog.FilterIndex = 1;
                    saveDialog.RestoreDirectory = true;
                    saveDialog.FileName = this.chemin;
                    // If the user cancels the dialog, the method sets e.Cancel and returns, so the
                    // form stays open, unsaved.
                    if (saveDialog.ShowDialog() == System.Windows.Forms.DialogResult.OK)
                    {
                        this.chemin = saveDialog.FileName;
                        System.IO.StreamWriter sw;
                        sw = new System.IO.StreamWriter(Module1.dossinstal + "\\adressepures.txt");
                        sw.WriteLine(this.chemin);
                        sw.Close();
                        this.StockeDansChemin();
                    }
                    else
                    {
                        e.Cancel = true;
                        return;
                    }
                    // Reached only after a successful save, because a cancelled dialog returns
                    // above.
                    Microsoft.VisualBasic.CompilerServices.ProjectData.EndApp();
                }
                else if (Microsoft.VisualBasic.CompilerServices.Operators.ConditionalCompareObjectEqual(this.result, System.Windows.Forms.DialogResult.No, false))
                {
                    // No ends the application without saving; the backup written by SRback
                    // remains.
                    Microsoft.VisualBasic.CompilerServices.ProjectData.EndApp();
                }
                // Cancel on the save prompt keeps the form open. The backup written above stays on
                // disk.
                if (Microsoft.VisualBasic.CompilerServices.Operators.ConditionalCompareObjectEqual(this.result, System.Windows.Forms.DialogResult.Cancel, false))
                {
                    e.Cancel = true;
                }
            }
        }

        /// <summary>
        /// Sauvegarder Sans Remplacement.
        /// </summary>
        private void SRback()
        {
            // Builds the same "_MM_dd_yyyy_HHhmm" suffix as the save handler, so backups from both
            // paths share one naming scheme.
            this.dtBack = Microsoft.VisualBasic.DateAndTime.DateString + "_" + Microsoft.VisualBasic.DateAndTime.TimeString;
            this.dtBack = this.dtBack.Replace(":", "h");
            this.dtBack = this.dtBack.Replace("-", "_");
            this.dtBack = "_" + this.dtBack;
            this.dtBack = this.dtBack.Remove(this.dtBack.Length - 3, 3);
            // chemin is swapped so that StockeDansChemin writes to the backup path. cheminBack
            // holds the project path until it is restored at the end.
            this.cheminBack = this.chemin;
            // The name uses AffaireNunu, which is set when a path is parsed in MenuItem6_Click.
            // Its value comes from the last parsed path.
            this.chemin = DravaVia.Module1.dossinstal + "\\Back\\" + this.AffaireNunu + this.dtBack + ".dv3";
            if (System.IO.Directory.Exists(DravaVia.Module1.dossinstal + "\\Back\\") == false)
            {
                try
                {
                    System.IO.Directory.CreateDirectory(DravaVia.Module1.dossinstal + "\\Back\\");
                }
                catch (System.Exception ex3)
                {
                    Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(ex3);
                    Microsoft.VisualBasic.Interaction.MsgBox("Il faut des droits ADMINISTRATEUR pour créer le dossier de sauvegarde '......\\Back'", Microsoft.VisualBasic.MsgBoxStyle.OkOnly, "Atomcad");
                    Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
                }
            }

            // Runs even when the Back folder could not be created. A backup that cannot be written
            // is told as the save's copy is, and chemin goes back to the project's path either way.
            try
            {
                this.StockeDansChemin();
            }
            catch (System.Exception ex4)
            {
                Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(ex4);
                Microsoft.VisualBasic.Interaction.MsgBox("Il faut des droits ADMINISTRATEUR pour sauvegarder dans le dossier '......\\Back'", Microsoft.VisualBasic.MsgBoxStyle.OkOnly, "Atomcad");
                Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
            }
            // Restores the project path, so later saves and the close prompt use the real file
            // again.
            this.chemin = this.cheminBack;
        }

        /// <summary>
        /// Writes the project to chemin, one value per line, in the order and with the fixed widths
        /// below. Changing any order or width changes the file layout. It uses the fields i, j and
        /// q as counters, so their values change for any caller.
        /// </summary>
        private void StockeDansChemin()
        {
            // Opening the writer creates or truncates the file at chemin.
            System.IO.StreamWriter sw = new System.IO.StreamWriter(this.chemin);
            sw.WriteLine("Atomcad");
            sw.WriteLine(Module1.NomVersion);
            // Each of the epu1 rows is written as 13 values, with no section marker. For example,
            // epu1 = 2 gives 26 lines after the count.
            sw.WriteLine(this.epu1);
            this.i = 1;
            int nbEpu = this.epu1;
            for (this.i = 1; i <= nbEpu; this.i = checked(this.i + 1))
            {
                this.j = 1;
                int nbColonnes = 13;
                for (this.j = 1; j <= nbColonnes; this.j = checked(this.j + 1))
                {
                    sw.WriteLine(this.epu[this.i, this.j]);
                }
            }
            // Each optional section follows the same pattern: a marker line, its count, then its
            // data. The section is left out entirely when the count is 0.
            if (this.Polyg1 != 0)
            {
                sw.WriteLine("Polyg1");
                sw.WriteLine(this.Polyg1);
                this.i = 1;
                // Polyg is flat, with 70 values per polygon. For example, Polyg1 = 2 writes
                // Polyg[1] to Polyg[140].
                int nbPolyg = (int)(this.Polyg1 * 70);
                for (this.i = 1; i <= nbPolyg; this.i = checked(this.i + 1))
                {
                    sw.WriteLine(this.Polyg[this.i]);
                }
            }
            // Unlike the other sections, this one writes no fixed width.
            if (this.Nplancot != 0)
            {
                sw.WriteLine("Nplancot");
                sw.WriteLine(this.Nplancot);
                this.q = 1;
                int nbPlancot = this.Nplancot;
                for (this.i = 1; i <= nbPlancot; this.i = checked(this.i + 1))
                {
                    // MatCo3 holds packed blocks: a length at index q, followed by that many
                    // values. The output is therefore MatCo3 from index 1 onward, copied block by
                    // block.
                    this.Nco3 = (int)System.Math.Round(this.MatCo3[(int)System.Math.Round(this.q)]);
                    sw.WriteLine(this.Nco3);
                    this.j = 1;
                    int nbCotes = this.Nco3;
                    for (this.j = 1; j <= nbCotes; this.j = checked(this.j + 1))
                    {
                        sw.WriteLine(this.MatCo3[(int)System.Math.Round(this.q + this.j)]);
                    }
                    // Skips past the length cell and its values. For example, blocks
                    // [2,a,b][3,c,d,e] start at q = 1, then q = 4, then q = 8.
                    this.q = this.q + this.Nco3 + 1;
                }
            }
            if (this.Nperi != 0)
            {
                sw.WriteLine("Nperi");
                sw.WriteLine(this.Nperi);
                this.i = 1;
                int nbPeri = this.Nperi;
                for (this.i = 1; i <= nbPeri; this.i = checked(this.i + 1))
                {
                    this.j = 1;
                    do
                    {
                        // The first 20 cells of every entry are always written, and this includes
                        // the point count held in cell 20.
                        sw.WriteLine(this.Peri[this.i, this.j]);
                        this.j = checked(this.j + 1);
                    }
                    while (this.j <= 20);

                    this.j = 1;
                    int nbPoints = (int)System.Math.Round(Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(this.Peri[this.i, 20]) * 3);
                    for (this.j = 1; j <= nbPoints; this.j = checked(this.j + 1))
                    {
                        sw.WriteLine(this.Peri[this.i, checked(20 + this.j)]);
                    }
                }
                // The contents of the object files come after all Peri rows, in the same entry
                // order.
                this.i = 1;
                int nbPeriFichiers = this.Nperi;
                for (this.i = 1; i <= nbPeriFichiers; this.i = checked(this.i + 1))
                {
                    System.IO.StreamReader objReader;
                    // Each entry's file is tempOB\perso. followed by the text in cell 2. Cell 12
                    // gives how many lines are copied from it.
                    objReader = new System.IO.StreamReader(DravaVia.Module1.dossinstal + "\\Objets3D\\tempOB\\perso." + this.Peri[this.i, 2]);
                    this.j = 1;
                    int nbLignes = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(this.Peri[this.i, 12]);
                    for (this.j = 1; j <= nbLignes; this.j = checked(this.j + 1))
                    {
                        // ReadLine returns null at end of file, and WriteLine of a null string
                        // writes an empty line. A file shorter than cell 12 therefore pads the
                        // project with blank lines.
                        this.ligneOB = objReader.ReadLine();
                        sw.WriteLine(this.ligneOB);
                    }
                    objReader.Close();
                }
            }
            // Pex, Bd and Tol rows are written at fixed widths of 100, 660 and 70 values each,
            // whatever the rows contain.
            if (this.Pex1 != 0)
            {
                sw.WriteLine("Pex1");
                sw.WriteLine(this.Pex1);
                this.i = 1;
                int nbPex = this.Pex1;
                for (this.i = 1; i <= nbPex; this.i = checked(this.i + 1))
                {
                    this.j = 1;
                    do
                    {
                        sw.WriteLine(this.Pex[this.i, this.j]);
                        this.j = checked(this.j + 1);
                    }
                    while (this.j <= 100);
                }
            }
            if (this.Ncalepi != 0)
            {
                sw.WriteLine("Ncalepi");
                sw.WriteLine(this.Ncalepi);
                this.i = 1;
                int ncalepi = this.Ncalepi;
                for (this.i = 1; i <= ncalepi; this.i = checked(this.i + 1))
                {
                    this.j = 1;
                    do
                    {
                        sw.WriteLine(this.Bd[this.i, this.j]);
                        this.j = checked(this.j + 1);
                    }
                    while (this.j <= 660);
                }
            }
            if (this.TOL1 != 0)
            {
                sw.WriteLine("Tol1");
                sw.WriteLine(this.TOL1);
                this.i = 1;
                int nbTol = this.TOL1;
                for (this.i = 1; i <= nbTol; this.i = checked(this.i + 1))
                {
                    this.j = 1;
                    do
                    {
                        sw.WriteLine(this.Tol[this.i, this.j]);
                        this.j = checked(this.j + 1);
                    }
                    while (this.j <= 70);
                }
                // These fixed tables of 100, 100 and 256 values are written only inside the Tol1
                // section, so they are left out whenever TOL1 is 0.
                sw.WriteLine(this.Bito1);
                this.i = 1;
                do
                {
                    sw.WriteLine(this.Bitodo[this.i]);
                    this.i = checked(this.i + 1);
                }
                while (this.i <= 100);
                this.i = 1;
                do
                {
                    sw.WriteLine(this.Bitolu[this.i]);
                    this.i = checked(this.i + 1);
                }
                while (this.i <= 100);
                this.i = 1;
                do
                {
                    sw.WriteLine(this.Bicodo[this.i]);
                    this.i = checked(this.i + 1);
                }
                while (this.i <= 256);
            }
            if (this.Nisical != 0)
            {
                sw.WriteLine("Isical");
                sw.WriteLine(this.Nisical);
                this.i = 1;
                int nisical = this.Nisical;
                for (this.i = 1; i <= nisical; this.i = checked(this.i + 1))
                {
                    // Cell 1 of each Sisi row holds the row's own length, including itself. For
                    // example, Sisi[i,1] = 5 writes Sisi[i,1] to Sisi[i,5].
                    this.Ns = (int)System.Math.Round(this.Sisi[this.i, 1]);
                    this.j = 1;
                    int nbSisi = this.Ns;
                    for (this.j = 1; j <= nbSisi; this.j = checked(this.j + 1))
                    {
                        sw.WriteLine(this.Sisi[this.i, this.j]);
                    }
                }
                // After all variable-length Sisi rows come 30 SisiCcdo values and then 100
                // SisiHypodo values per calculation.
                this.i = 1;
                int nbCcdo = this.Nisical;
                for (this.i = 1; i <= nbCcdo; this.i = checked(this.i + 1))
                {
                    this.j = 1;
                    do
                    {
                        sw.WriteLine(this.SisiCcdo[this.i, this.j]);
                        this.j = checked(this.j + 1);
                    }
                    while (this.j <= 30);
                }
                this.i = 1;
                int nbHypodo = this.Nisical;
                for (this.i = 1; i <= nbHypodo; this.i = checked(this.i + 1))
                {
                    this.j = 1;
                    do
                    {
                        sw.WriteLine(this.SisiHypodo[this.i, this.j]);
                        this.j = checked(this.j + 1);
                    }
                    while (this.j <= 100);
                }
            }
            // The Cartou block has no count and is always written: four Module1 values followed by
            // Tref[1] to Tref[10].
            sw.WriteLine("Cartou");
            sw.WriteLine(Module1.Taff1);
            sw.WriteLine(Module1.Tdate1);
            sw.WriteLine(Module1.Tnom1);
            sw.WriteLine(Module1.Tville1);
            this.i = 1;

            do
            {
                sw.WriteLine(Module1.Tref[this.i]);
                this.i = checked(this.i + 1);
            }
            while (this.i <= 10);
            // NmemVue and NtotCompo are doubles, rounded to get the number of rows. The rows are
            // written at fixed widths of 200 and 41 values.
            if (this.NmemVue != 0d)
            {
                sw.WriteLine("NmemVue");
                sw.WriteLine(this.NmemVue);
                this.i = 1;
                int nbVues = (int)System.Math.Round(this.NmemVue);
                for (this.i = 1; i <= nbVues; this.i = checked(this.i + 1))
                {
                    this.j = 1;
                    do
                    {
                        sw.WriteLine(this.MemDo[this.i, this.j]);
                        this.j = checked(this.j + 1);
                    }
                    while (this.j <= 200);
                }
            }
            if (this.NtotCompo != 0d)
            {
                sw.WriteLine("NtotCompo");
                sw.WriteLine(this.NtotCompo);
                this.i = 1;
                int ntotCompo = (int)System.Math.Round(this.NtotCompo);
                for (this.i = 1; i <= ntotCompo; this.i = checked(this.i + 1))
                {
                    this.j = 1;
                    do
                    {
                        sw.WriteLine(this.MemCo[this.i, this.j]);
                        this.j = checked(this.j + 1);
                    }
                    while (this.j <= 41);
                }
            }
            // Whenever Biac1 is not 0, all 100 Biacdo values and the full 100 by 50 Biac table are
            // written, whatever the value of Biac1.
            if (this.Biac1 != 0d)
            {
                sw.WriteLine("Biac1");
                sw.WriteLine(this.Biac1);
                this.i = 1;
                do
                {
                    sw.WriteLine(this.Biacdo[this.i]);
                    this.i = checked(this.i + 1);
                }
                while (this.i <= 100);
                this.i = 1;
                do
                {
                    this.j = 1;
                    do
                    {
                        sw.WriteLine(this.Biac[this.i, this.j]);
                        this.j = checked(this.j + 1);
                    }
                    while (this.j <= 50);

                    this.i = checked(this.i + 1);
                }
                while (this.i <= 100);
            }
            // Closing flushes the buffered lines. An exception thrown earlier leaves this line
            // unreached.
            sw.Close();
        }

        /// <summary>
        /// Startup preparation: sets the drawing cursor, shows the trial message, loads two colour
        /// tables from the install folder and places the overlaid panels.
        /// </summary>
        private void preliminaires()
        {
            // The cursor file name has no folder, so it is resolved against the process's current
            // directory.
            this.PictureBox1.Cursor = new System.Windows.Forms.Cursor("Reticule1.cur");
            System.IO.StreamReader objReader;
            System.DateTime maintenant = System.DateTime.Now;
            // When the trial has ended, only a message is shown here; no state is changed by this
            // method.
            if (Module1.OKbase == 0)
            {
                if (System.DateTime.Compare(maintenant, Module1.OKbaseDATE) > 0)
                {
                    Microsoft.VisualBasic.Interaction.MsgBox("Suite à la fin de la période d'essais vous venez de passer en mode 'Atomcad réduit' !", Microsoft.VisualBasic.MsgBoxStyle.Critical, "ATOMCAD :");
                }
            }
            // coulestand.dvy is read as 255 records of 5 lines each: a skipped line, three values
            // and another skipped line. That is 1275 lines in all.
            objReader = new System.IO.StreamReader(DravaVia.Module1.dossinstal + "\\coulestand.dvy");
            this.i = 1;
            do
            {
                this.lignetxt = objReader.ReadLine();
                this.j = 1;
                do
                {
                    this.lignetxt = objReader.ReadLine();
                    // Val parses the leading number of the line and gives 0 for text that is not
                    // numeric or for a missing line.
                    this.rgbstand[this.i, this.j] = Microsoft.VisualBasic.Conversion.Val(this.lignetxt);
                    this.j = checked(this.j + 1);
                }
                while (this.j <= 3);
                this.lignetxt = objReader.ReadLine();
                this.i = checked(this.i + 1);
            }
            while (this.i <= 255);
            objReader.Close();

            // vbrgb2.dvy is read as 59 pairs of lines; the first line of each pair is skipped.
            objReader = new System.IO.StreamReader(DravaVia.Module1.dossinstal + "\\vbrgb2.dvy");
            this.i = 1;
            do
            {
                this.lignetxt = objReader.ReadLine();
                this.lignetxt = objReader.ReadLine();
                // Rounds each value to an int. For example, "12.6" is stored as 13.
                this.convrgb[this.i] = (int)System.Math.Round(Microsoft.VisualBasic.Conversion.Val(this.lignetxt));
                this.i = checked(this.i + 1);
            }
            while (this.i <= 59);

            objReader.Close();

            this.PictureBox4.BackColor = System.Drawing.Color.FromArgb(255, 0, 0);

            // Every tool panel is stacked at the same corner (Pb1LX, Pb1LY), so they overlap in
            // one place.
            System.Drawing.Point ret = new System.Drawing.Point(this.Pb1LX, this.Pb1LY);
            this.Panel2.Location = ret;
            this.Panel3.Location = ret;
            this.Panel4.Location = ret;
            this.Panel5.Location = ret;
            this.Panel6.Location = ret;
            this.Panel7.Location = ret;
            this.Panel8.Location = ret;
            // Panel9 alone sits 48 pixels lower than the others.
            ret = new System.Drawing.Point(this.Pb1LX, this.Pb1LY + 48);
            this.Panel9.Location = ret;
            ret = new System.Drawing.Point(this.Pb1LX, this.Pb1LY);
            this.Panel10.Location = ret;
            this.Panel11.Location = ret;
            this.Panel12.Location = ret;
            this.Panel13.Location = ret;
            this.Panel15.Location = ret;
            this.Panel16.Location = ret;
            this.Panel19.Location = ret;
            this.Panel20.Location = ret;
            this.Panel21.Location = ret;
            this.Panel22.Location = ret;

            this.Panel24.Location = ret;
            this.Panel25.Location = ret;
            this.Panel26.Location = ret;
            this.Panel27.Location = ret;
            this.Panel28.Location = ret;
            this.Panel29.Location = ret;
            this.Panel30.Location = ret;
            this.Panel31.Location = ret;
            this.Panel32.Location = ret;
            this.Panel33.Location = ret;
            this.Panel34.Location = ret;
            this.Panel35.Location = ret;
            this.Panel36.Location = ret;
            this.Panel37.Location = ret;
            this.Panel38.Location = ret;
            this.Panel39.Location = ret;
            this.Panel41.Location = ret;
            this.Panel42.Location = ret;
            this.Panel43.Location = ret;
            this.Panel44.Location = ret;
            this.Panel45.Location = ret;
            this.Panel46.Location = ret;
            this.Panel47.Location = ret;
            this.Panel48.Location = ret;
            this.Panel49.Location = ret;
            this.Panel50.Location = ret;
            this.Panel52.Location = ret;
            this.Panel53.Location = ret;
            this.Panel54.Location = ret;
            this.Panel55.Location = ret;
            this.Panel56.Location = ret;
            this.Panel57.Location = ret;
            this.Panel58.Location = ret;
            // Panel58 is the only panel that is also resized here.
            this.Panel58.Size = new System.Drawing.Size(432, 196);
            this.Panel59.Location = ret;
            this.Panel60.Location = ret;
            this.Panel61.Location = ret;
            this.Panel62.Location = ret;
            this.Panel14.Location = ret;
            // These group boxes get a fixed position of (8, 76) within their parent, not the
            // shared corner.
            this.GroupBox120.Location = new System.Drawing.Point(8, 76);
            this.GroupBox121.Location = new System.Drawing.Point(8, 76);
            this.GroupBox122.Location = new System.Drawing.Point(8, 76);
            this.PictureBox60.Location = ret;
            this.PictureBox60.Size = new System.Drawing.Size(980, 730);
            this.RichTextBox1.Location = ret;
            this.RichTextBox1.Size = new System.Drawing.Size(630, 300);

            this.RichTextBox2.Location = ret;
            this.RichTextBox2.Size = new System.Drawing.Size(350, 260);
        }

        /// <summary>
        /// Clears the frame, the conic setting and all four Pex display flags to 0, and enables
        /// three buttons and GroupBox42. Only after these resets does it run regeneretout.
        /// </summary>
        private void Button1_Click(object sender, System.EventArgs e)
        {
            this.Cadre = 0;
            this.Button132.Enabled = true;
            this.Button142.Enabled = true;
            this.Button277.Enabled = true;
            this.GroupBox42.Enabled = true;
            this.conique = 0;
            this.PexVisu = 0;
            this.PexVisuP = 0;
            this.PexVisuL = 0;
            this.PexVisuT = 0;
            this.regeneretout();
        }
    }
}
