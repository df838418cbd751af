/*
 * Keeps a personal library of up to 200 accessory shapes in BibAccess.txt under
 * Module1.dossinstal, each one a name plus 50 numbers, and lets the user preview, edit, rename,
 * reorder and delete them through ComboBox8. LiCreeBibliAccess loads the file into BiacdoB and
 * BiacB, or creates a blank file if it does not exist. StockeDansBibAccess writes the arrays back
 * in the same line layout. The combo selection is mirrored in IndexCB8 (0-based) and QaB
 * (1-based), and the button handlers read these. Preview and edit copy a library item into slot
 * 100 of the working arrays Biac and Biacdo and set Qa to 100 so that drawing and ModifForme act
 * on it, then restore Qa from QaSos.
 */
namespace DravaVia
{
    using Microsoft.VisualBasic;
    using Microsoft.VisualBasic.CompilerServices;
    using System;
    using System.IO;
    using System.Runtime.CompilerServices;
    using System.Windows.Forms;

    public partial class Form1 : Form
    {
        /// <summary>
        /// Value copied back into typdess before each call to LiEcranOri, so the screen drawing
        /// mode is restored after an accessory has been shown.
        /// </summary>
        private string typdessSos;
        /// <summary>
        /// Library names, indexed 1 to 200; index 0 is never used.
        /// </summary>
        private string[] BiacdoB;
        /// <summary>
        /// Working accessory table: the row is the accessory number Qa. Column 1 holds the point
        /// count, then each point takes three columns: X, Y and the dimension code.
        /// </summary>
        private double[,] Biac;
        /// <summary>
        /// Number of library items actually in use, kept as a double; 0 means the library is empty
        /// or could not be read.
        /// </summary>
        private double Biac1B;
        /// <summary>
        /// Library values, indexed [1..200, 1..50], with the same column layout as a row of Biac.
        /// </summary>
        private double[,] BiacB;
        /// <summary>
        /// Current accessory row in Biac; it is set to 100 while a library item is shown or edited.
        /// </summary>
        private double Qa;
        /// <summary>
        /// Point count of accessory Qa, read from column 1; recalXYaccess relies on it being
        /// current.
        /// </summary>
        private double Nac;
        /// <summary>
        /// Xac and Yac hold a point's new coordinates in ModifForme, and the minimum X and Y in
        /// recalXYaccess.
        /// </summary>
        private double Xac;
        private double Yac;
        private double Cac;
        /// <summary>
        /// Selected combo index (0-based); QaB is always set to this value plus 1.
        /// </summary>
        private double IndexCB8;
        private double QaB;
        /// <summary>
        /// Holds Qa while slot 100 is in use, so it can be restored afterwards.
        /// </summary>
        private double QaSos;

        // Nouvelle biblio accessoires
        private void LiCreeBibliAccess()
        {
            Q1do = "BibAccess.txt";
            checked
            {
                // The file holds 1 + 200 × 51 = 10201 lines: the count, then for each of 200 slots
                // a name line and 50 value lines. Unused slots are written too.
                if (File.Exists(Module1.dossinstal + @"\" + Q1do))
                {
                    StreamReader reader = new StreamReader(Module1.dossinstal + @"\" + Q1do);
                    Biac1B = 0.0;
                    try
                    {
                        // Any read or conversion error, including a file with too few lines, jumps
                        // to the catch block and resets the count to 0. The library then shows as
                        // empty, even though some rows may already be filled.
                        Biac1B = Conversions.ToDouble(reader.ReadLine());
                        i = 1;
                        do
                        {
                            // BiacdoB must already allow index 200, and BiacB must allow [200,
                            // 50].
                            BiacdoB[i] = reader.ReadLine();
                            for (j = 1; j <= 50; j = j + 1)
                            {
                                BiacB[i, j] = Conversions.ToDouble(reader.ReadLine());
                            }

                            i++;

                        } while (i <= 200);
                    }
                    catch (Exception ereadfileAcce)
                    {
                        ProjectData.SetProjectError(ereadfileAcce);
                        Exception ex = ereadfileAcce;
                        Biac1B = 0.0;
                        ProjectData.ClearProjectError();
                    }
                    reader.Close();
                    if (Biac1B == 0.0)
                        ComboBox8.Text = "Bibliothèque vide !";
                    else
                    {
                        ComboBox8.Enabled = true;
                        // Each load selects the first item.
                        IndexCB8 = 0.0;
                        ComboBox8.Items.Clear();

                        // Combo entries read "n : name", so the index of entry n is n−1.
                        for (j = 1; j <= (int)Math.Round(Biac1B); j = j + 1)
                        {
                            ComboBox8.Items.Add(Conversions.ToString(j) + " : " + BiacdoB[j]);
                        }
                        ComboBox8.SelectedIndex = (int)Math.Round(IndexCB8);
                        ComboBox8.Focus();
                    }
                }
                else
                {
                    try
                    {
                        // A missing file is created from whatever the arrays hold now. At first
                        // use this is count 0, so the library starts empty.
                        StreamWriter writer = new StreamWriter(File.Create(Module1.dossinstal + @"\" + Q1do));
                        writer.WriteLine(Biac1B);
                        for (i = 1; i <= 200; i = i + 1)
                        {
                            writer.WriteLine(BiacdoB[i]);
                            for (j = 1; j <= 50; j = j + 1)
                            {
                                writer.WriteLine(BiacB[i, j]);
                            }
                        }

                        writer.Close();
                        ComboBox8.Text = "Bibliothèque vierge crée !";
                    }
                    catch (Exception ereadfilebibgabar)
                    {
                        ProjectData.SetProjectError(ereadfilebibgabar);
                        Exception exception2 = ereadfilebibgabar;
                        Interaction.MsgBox("Pas pu créer : " + Module1.dossinstal + @"\" + Q1do, MsgBoxStyle.OkOnly, "Bibliothèque d'accessoires");
                        ProjectData.ClearProjectError();
                    }
                }
            }
        }


        private void Button520_Click(object sender, EventArgs e)
        {
            if (Biac1B != 0.0)
            {
                checked
                {
                    // The library item is copied into the scratch slot 100 of Biac, so that
                    // VisuAccessEcran draws it like an ordinary accessory.
                    QaB = IndexCB8 + 1.0;
                    QaSos = Qa;
                    Qa = 100.0;
                    Biacdo[(int)Math.Round(Qa)] = BiacdoB[(int)Math.Round(QaB)];

                    for (j = 1; j <= 50; j = j + 1)
                    {
                        Biac[(int)Math.Round(Qa), j] = BiacB[(int)Math.Round(QaB), j];
                    }

                    VisuAccessEcran();
                    string[] message = new string[] { "Accessoire personnel  N° ", null, null, null, null };
                    message[1] = Conversions.ToString(QaB);
                    message[2] = "\n( ";
                    message[3] = BiacdoB[(int)Math.Round(QaB)];
                    message[4] = " )";
                    Interaction.MsgBox(string.Concat(message), MsgBoxStyle.OkOnly, "Bibliothèque d'accessoires");
                    // After the message box is closed, the normal screen is restored and redrawn
                    // before Qa gets its old value back.
                    typdess = typdessSos;
                    LiEcranOri();
                    regenere();
                    Qa = QaSos;
                    Panel29.Visible = true;
                    ComboBox8.Focus();
                }
            }
        }

        private void Button530_Click(object sender, EventArgs e)
        {
            if (Biac1B != 0.0)
            {
                checked
                {
                    QaB = IndexCB8 + 1.0;
                    QaSos = Qa;
                    // Qa must still be 100 during ModifForme, because ModifForme uses this value
                    // to title its prompts as a personal accessory.
                    Qa = 100.0;
                    Biacdo[(int)Math.Round(Qa)] = BiacdoB[(int)Math.Round(QaB)];

                    for (j = 1; j <= 50; j = j + 1)
                    {
                        Biac[(int)Math.Round(Qa), j] = BiacB[(int)Math.Round(QaB), j];
                    }

                    VisuAccessEcran();
                    ModifForme();
                    // The edited slot 100 is copied back into library item QaB. The literal 100 is
                    // used because Qa has already been restored. Nothing is saved to disk here;
                    // StockeDansBibAccess does that.
                    Qa = QaSos;
                    BiacdoB[(int)Math.Round(QaB)] = Biacdo[100];

                    for (j = 1; j <= 50; j = j + 1)
                    {
                        BiacB[(int)Math.Round(QaB), j] = Biac[100, j];
                    }

                    Panel29.Visible = true;
                    ComboBox8.Focus();
                }
            }
        }

        private void Button517_Click(object sender, EventArgs e)
        {
            checked
            {
                // A count of 0 does nothing. A count of 1 is refused, so the library can never be
                // reduced to empty by deletion.
                if (Biac1B == 0.0)
                {
                }
                else if (Biac1B == 1.0)
                    Interaction.MsgBox("Pas le dernier accessoire !", MsgBoxStyle.OkOnly, "Bibliothèque d'accessoires");
                else
                {
                    while (true)
                    {
                        Q1do = Conversions.ToString(QaB);
                        // The prompt proposes the selected number. An empty answer, as from
                        // Cancel, leaves without deleting anything. Text that is not a number, or
                        // a number outside 1..count, asks again.
                        Q1do = Interaction.InputBox("N° de l'accessoire à supprimer ? (de 1 à " + Conversions.ToString(Biac1B) + ")", "Bibliothèque d'accessoires", Q1do, -1, -1);
                        if (Operators.CompareString(Q1do, "", false) == 0)
                        {
                            return;
                        }

                        try
                        {
                            q = Conversions.ToDouble(Q1do);
                            if (q < 1.0 | q > Biac1B)
                            {
                                continue;
                            }

                            break;

                        }
                        catch (Exception errAppliLast)
                        {
                            ProjectData.SetProjectError(errAppliLast, 1266);
                            Exception ex = errAppliLast;
                            ProjectData.ClearProjectError();
                        }
                    }
                    // Deleting the last item only clears its 50 values and decrements the count;
                    // the selection moves to the new last item.
                    if (q == Biac1B)
                    {
                        for (j = 1; j <= 50; j = j + 1)
                        {
                            BiacB[(int)Math.Round(Biac1B), j] = 0.0;
                        }

                        Biac1B -= 1.0;
                        IndexCB8 = Biac1B - 1.0;
                    }
                    else
                    {
                        int last = (int)Math.Round(Biac1B);
                        // Rows after q move down by one. For example, with 4 items and q = 2, rows
                        // 3 and 4 move to 2 and 3, row 4's values are then zeroed, and the count
                        // becomes 3.
                        for (i = (int)Math.Round(q + 1.0); i <= last; i = i + 1)
                        {
                            BiacdoB[i - 1] = BiacdoB[i];

                            for (j = 1; j <= 50; j = j + 1)
                            {
                                BiacB[i - 1, j] = BiacB[i, j];
                            }
                        }

                        for (j = 1; j <= 50; j = j + 1)
                        {
                            BiacB[(int)Math.Round(Biac1B), j] = 0.0;
                        }

                        Biac1B -= 1.0;
                        // The selection keeps the old list position, which after a shift points at
                        // the item that followed the deleted one, or at the new last item when the
                        // old position is past the end.
                        IndexCB8 = Math.Min(QaB, Biac1B) - 1.0;
                    }
                    // The list is rebuilt so that the "n : name" numbers match the new positions.
                    ComboBox8.Items.Clear();

                    int count = (int)Math.Round(Biac1B);
                    for (j = 1; j <= count; j = j + 1)
                    {
                        ComboBox8.Items.Add(Conversions.ToString(j) + " : " + BiacdoB[j]);
                    }

                    ComboBox8.SelectedIndex = (int)Math.Round(IndexCB8);
                    // The list is opened so the user sees the result at once.
                    ComboBox8.DroppedDown = true;
                    ComboBox8.Focus();
                }
            }
        }

        /// <summary>
        /// Moves the selected accessory up by swapping it with the one above; local copies are
        /// used as the temporary holder.
        /// </summary>
        private void Button526_Click(object sender, EventArgs e)
        {
            checked
            {
                // The first item cannot move up, and with 0 or 1 items there is nothing to swap.
                if (Biac1B != 1.0 & Biac1B != 0.0 && QaB != 1)
                {
                    string nomSos = BiacdoB[(int)Math.Round(QaB)];
                    double[] valSos = new double[51];

                    for (j = 1; j <= 50; j = j + 1)
                    {
                        valSos[j] = BiacB[(int)Math.Round(QaB), j];
                    }

                    BiacdoB[(int)Math.Round(QaB)] = BiacdoB[(int)Math.Round(QaB - 1.0)];

                    for (j = 1; j <= 50; j = j + 1)
                    {
                        BiacB[(int)Math.Round(QaB), j] = BiacB[(int)Math.Round(QaB - 1.0), j];
                    }

                    BiacdoB[(int)Math.Round(QaB - 1.0)] = nomSos;

                    for (j = 1; j <= 50; j = j + 1)
                    {
                        BiacB[(int)Math.Round(QaB - 1.0), j] = valSos[j];
                    }

                    // The selection follows the moved item: if QaB was 3, rows 3 and 2 are
                    // swapped, QaB becomes 2 and the combo index becomes 1.
                    QaB -= 1.0;
                    IndexCB8 = QaB - 1.0;
                    ComboBox8.Items.Clear();

                    int count = (int)Math.Round(Biac1B);
                    for (j = 1; j <= count; j = j + 1)
                    {
                        ComboBox8.Items.Add(Conversions.ToString(j) + " : " + BiacdoB[j]);
                    }

                    ComboBox8.SelectedIndex = (int)Math.Round(IndexCB8);
                    ComboBox8.Focus();
                }
            }
        }

        /// <summary>
        /// Moves the selected accessory down by swapping with the one below, through local copies
        /// as temporary holder; the last item cannot move down.
        /// </summary>
        private void Button529_Click(object sender, EventArgs e)
        {
            checked
            {
                // The item at position Biac1B cannot move further down.
                if (Biac1B != 1.0 & Biac1B != 0.0 && QaB != Biac1B)
                {
                    string nomSos = BiacdoB[(int)Math.Round(QaB)];
                    double[] valSos = new double[51];

                    for (j = 1; j <= 50; j = j + 1)
                    {
                        valSos[j] = BiacB[(int)Math.Round(QaB), j];
                    }

                    BiacdoB[(int)Math.Round(QaB)] = BiacdoB[(int)Math.Round(QaB + 1.0)];

                    for (j = 1; j <= 50; j = j + 1)
                    {
                        BiacB[(int)Math.Round(QaB), j] = BiacB[(int)Math.Round(QaB + 1.0), j];
                    }

                    BiacdoB[(int)Math.Round(QaB + 1.0)] = nomSos;

                    for (j = 1; j <= 50; j = j + 1)
                    {
                        BiacB[(int)Math.Round(QaB + 1.0), j] = valSos[j];
                    }

                    // The selection follows the moved item down one position.
                    QaB += 1.0;
                    IndexCB8 = QaB - 1.0;
                    ComboBox8.Items.Clear();

                    int count = (int)Math.Round(Biac1B);
                    for (j = 1; j <= count; j = j + 1)
                    {
                        ComboBox8.Items.Add(Conversions.ToString(j) + " : " + BiacdoB[j]);
                    }

                    ComboBox8.SelectedIndex = (int)Math.Round(IndexCB8);
                    ComboBox8.Focus();
                }
            }
        }

        private void Button528_Click(object sender, EventArgs e)
        {
            checked
            {
                if (Biac1B != 0.0)
                {
                    while (true)
                    {
                        Q1do = BiacdoB[(int)Math.Round(QaB)];
                        // An empty answer, including Cancel, asks again, so this loop only ends
                        // when the user gives a non-empty name. The current name is offered as the
                        // default.
                        Q1do = Interaction.InputBox("N° " + Conversions.ToString(QaB) + " : Donnez un nouveau nom ?", "Bibliothèque d'accessoires", Q1do, -1, -1);
                        if (Operators.CompareString(Q1do, "", false) != 0)
                        {
                            break;
                        }
                    }
                    BiacdoB[(int)Math.Round(QaB)] = Q1do;
                    IndexCB8 = QaB - 1.0;
                    ComboBox8.Items.Clear();
                    int count = (int)Math.Round(Biac1B);
                    for (j = 1; j <= count; j = j + 1)
                    {
                        ComboBox8.Items.Add(Conversions.ToString(j) + " : " + BiacdoB[j]);
                    }
                    ComboBox8.SelectedIndex = (int)Math.Round(IndexCB8);
                    ComboBox8.Focus();
                }
            }
        }

        private void ComboBox8_SelectedIndexChanged(object sender, EventArgs e)
        {
            // SelectedIndex is −1 when nothing is selected, which makes QaB 0.
            IndexCB8 = ComboBox8.SelectedIndex;
            QaB = IndexCB8 + 1.0;
        }

        // End Nouvelle biblio accessoires


        // Stockage biblio accessoires
        private void StockeDansBibAccess()
        {
            // An empty library is never written, so an existing file is left unchanged while the
            // count is 0.
            if (Biac1B != 0.0)
            {
                Q1do = "BibAccess.txt";
                checked
                {
                    // The layout matches what LiCreeBibliAccess reads back: the count, then 200
                    // blocks of a name and 50 values.
                    StreamWriter writer = new StreamWriter(Module1.dossinstal + @"\" + Q1do);
                    writer.WriteLine(Biac1B);

                    for (i = 1; i <= 200; i = i + 1)
                    {
                        writer.WriteLine(BiacdoB[i]);
                        for (j = 1; j <= 50; j = j + 1)
                        {
                            writer.WriteLine(BiacB[i, j]);
                        }
                    }

                    writer.Close();
                }
            }
        }
        // End Stockage biblio accessoires 

        // Modification des fomres des accessoire
        private void ModifForme()
        {
            // The `checked` cast throws if Qa does not fit in an int.
            Nac = Biac[checked((int)Math.Round(Qa)), 1];                                               // nbre de points du contour
            while (true)
            {
                Q1do = "";
                checked
                {
                    try
                    {
                        // Only the prompt that asks for the point number uses this title; the X
                        // and Y prompts always show Qa.
                        if (Qa == 100.0)
                            Q2do = "Accessoire perso N° " + Conversions.ToString(QaB);
                        else
                            Q2do = "Accessoire N° " + Conversions.ToString(Qa);

                        Q1do = Interaction.InputBox("N° du POINT à MODIFIER de 1 à " + Conversions.ToString(Nac) + " ?", Q2do, "", -1, -1);

                        // An empty answer or "0" ends editing, and the normal screen is restored
                        // and redrawn before returning.
                        if (Operators.CompareString(Q1do, "", false) == 0 | Operators.CompareString(Q1do, "0", false) == 0)
                        {
                            typdess = typdessSos;
                            LiEcranOri();
                            regenere();
                            return;
                        }

                        // A non-integer answer throws and is caught below, and a number outside
                        // 1..Nac asks again, so only a valid point number moves on.
                        j = Conversions.ToInteger(Q1do);
                        if (j < 1 | j > Nac)
                            continue;
                    }
                    catch (Exception ex)
                    {
                        ProjectData.SetProjectError(ex, 804);
                        Exception ex2 = ex;

                        ProjectData.ClearProjectError();
                        continue;
                    }
                    // Point j starts at base jj = 3j − 2, so its X, Y and code are in columns
                    // 3j−1, 3j and 3j+1. For example, point 2 uses columns 5, 6 and 7. Within 50
                    // columns this allows at most 16 points, since point 16 ends at column 49.
                    jj = j * 3 + 1 - 3;

                    try
                    {
                        // The current values are offered as defaults. A cancelled or non-numeric
                        // answer throws and goes back to choosing a point, and nothing is written.
                        Xac = Conversions.ToDouble(Interaction.InputBox("Nouvelle position X du point N° " + Conversions.ToString(j) + " / " + Conversions.ToString(Nac) + "  ?", "Accessoire N° " + Conversions.ToString(Qa), Conversions.ToString(Biac[(int)Math.Round(Qa), jj + 1]), -1, -1));
                        Yac = Conversions.ToDouble(Interaction.InputBox("Nouvelle position Y du point N° " + Conversions.ToString(j) + " / " + Conversions.ToString(Nac) + "  ?", "Accessoire N° " + Conversions.ToString(Qa), Conversions.ToString(Biac[(int)Math.Round(Qa), jj + 2]), -1, -1));
                    }
                    catch (Exception exPos)
                    {
                        ProjectData.SetProjectError(exPos);
                        ProjectData.ClearProjectError();
                        continue;
                    }
                    // The code describes the segment from point j−1 to point j. Point 1 has no
                    // segment before it, so its code is kept as it is.
                    Cac = Biac[(int)Math.Round(Qa), jj + 3];
                    if (j > 1)
                    {
                        AideDO = "Aide_calepi_coteaccess.bmp";
                        Aide();

                        do
                        {
                            try
                            {
                                // An unreadable answer keeps the previous Cac. The loop only ends
                                // when Cac is one of the eight listed codes, so a stored code
                                // outside this set must be replaced.
                                Cac = Conversions.ToDouble(Interaction.InputBox("Code pour cotation du point " + Conversions.ToString(j - 1) + " au point " + Conversions.ToString(j) + " ?\n(fiche ci-contre : 4, 40, 41, 42, 6, 60, 61, 62)", "Accessoire N° " + Conversions.ToString(Qa), Conversions.ToString(Cac), -1, -1));
                            }
                            catch (Exception exCode)
                            {
                                ProjectData.SetProjectError(exCode);
                                ProjectData.ClearProjectError();
                            }
                        }
                        while (Cac != 4.0 & Cac != 40.0 & Cac != 41.0 & Cac != 42.0 & Cac != 6.0 & Cac != 60.0 & Cac != 61.0 & Cac != 62.0);
                        PictureBox68.Visible = false;
                    }

                    // The three values are only written once all prompts have succeeded. The shape
                    // is then shifted to the origin and drawn again, and the loop asks for the
                    // next point.
                    Biac[(int)Math.Round(Qa), jj + 1] = Xac;
                    Biac[(int)Math.Round(Qa), jj + 2] = Yac;
                    Biac[(int)Math.Round(Qa), jj + 3] = Cac;
                    typdess = typdessSos;
                    LiEcranOri();
                    recalXYaccess();
                    VisuAccessEcran();
                }
            }
        }

        // End Modification des fomres des accessoire

        // DEfintion contour d'un accessoire
        private void FormeDetourage()
        {
            AideDO = "Aide_calepi_detouraccess.bmp";
            Aide();
            Interaction.MsgBox("Vous allez saisir les points d'un contour existant à l'écran...", MsgBoxStyle.OkOnly, "Accessoire N° " + Conversions.ToString(Qa));
            // The point count is stored as 0 before any point is captured, so the accessory has no
            // contour until points are added.
            Nac = 0.0;
            Biac[checked((int)Math.Round(Qa)), 1] = Nac;
            // jj = 1 is the base of point 1 in the layout used by ModifForme.
            jj = 1;
            Question();
            // The "DAC" input mode is set after Question() has run. The status bar asks for point
            // Nac + 1, which is point 1 here.
            TypSaisie = "DAC";
            StatusBarPanel1.Text = " Cliquer sur le point N° " + Conversions.ToString(Nac + 1.0) + " de l'accessoire ... ";
        }
        // End DEfintion contour d'un accessoire

        // Maj x,Y des accessoire dessinés
        private void recalXYaccess()
        {
            // Moves the contour so that its smallest X and smallest Y become 0. For example,
            // points (5, 2) and (8, −1) have minimums 5 and −1, and become (0, 3) and (3, 0).
            checked
            {
                jj = 1;
                // The minimums start at point 1 and then compare points 2..Nac; column jj + 1 is X
                // and jj + 2 is Y.
                Xac = Biac[(int)Math.Round(Qa), jj + 1];
                Yac = Biac[(int)Math.Round(Qa), jj + 2];
                jj += 3;

                int count = (int)Math.Round(Nac);
                for (j = 2; j <= count; j = j + 1)
                {
                    if (Biac[(int)Math.Round(Qa), jj + 1] < Xac)
                        Xac = Biac[(int)Math.Round(Qa), jj + 1];
                    if (Biac[(int)Math.Round(Qa), jj + 2] < Yac)
                        Yac = Biac[(int)Math.Round(Qa), jj + 2];
                    jj += 3;
                }

                jj = 1;

                count = (int)Math.Round(Nac);
                // Only X and Y are shifted; the codes in column jj + 3 stay unchanged. With Nac =
                // 0 this loop does nothing.
                for (j = 1; j <= count; j = j + 1)
                {
                    Biac[(int)Math.Round(Qa), jj + 1] = Biac[(int)Math.Round(Qa), jj + 1] - Xac;
                    Biac[(int)Math.Round(Qa), jj + 2] = Biac[(int)Math.Round(Qa), jj + 2] - Yac;
                    jj += 3;
                }
            }
        }

        // End Maj x,Y des accessoire dessinés
    }
}
