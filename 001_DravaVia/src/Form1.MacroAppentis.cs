/*
 * Runs an interactive modelling sequence for a lean-to steel building, or a half two-slope
 * building when DemiPentes is nonzero, in the 3D view. Each question sets the shared Module1 Ms*
 * fields, shows MyMsgBox modally, and reads MsBtResu, MsInput or MsInputSt back. Answers go into
 * the Macro, Macro1 and Macro2 arrays. Geometry is then produced by writing shared fields
 * (x10..z20, x3..z4, CodeProfil, CodeForme, Repdo, Agpex, colour fields) and calling the SR*,
 * Pannes*, Axes* and Massifs* routines, so those fields must be set before each call. The stages
 * run in a fixed order: frames with crane runways and rafters, axes, purlins, parapets, then
 * concrete footings, and each stage can be restarted from its confirmation prompt.
 */
using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
    public partial class Form1 : System.Windows.Forms.Form
    {
        #region Methods

        /// <summary>
        /// Drives the whole lean-to macro from the form's state and returns early at several
        /// points: when the view is not 3D, when the first prompt is declined, when a numeric
        /// prompt returns 9, when the frame confirmation picks button 3, and when zero bays were
        /// entered. SRmacroCOMP and SRfinMACROmodelise run only at the normal end, after the
        /// footing stage.
        /// </summary>
        private void AppentisTRANS()
        {
            // Holds Macro[9] rounded to an int and serves as the upper bound of every "for each
            // bay" loop below.
            int nbTravees;
            // string.Compare with ignoreCase false is case-sensitive, so any value of typdess
            // other than exactly "3D" stops the macro here.
            bool bool1 = (string.Compare(typdess, "3D", false) != 0);
            if (bool1)
            {
                Interaction.MsgBox("En vue 3D uniquement !", MsgBoxStyle.OkOnly, " Macro MODELISATION");
                return;
            }

            // The chained assignment puts the same title into Module1.MsTitre and into the
            // dialog's caption at once.
            My.MyProject.Forms.MyMsgBox.Text = (Module1.MsTitre = " Bâtiment APPENTIS ");
            // A help image name goes into AideDO immediately before each Aide() call. The same
            // pair is repeated before each profile-code prompt further down.
            AideDO = "Aide_AppentisTRANS.bmp";
            Aide();
            // MsStyle is a string holding a number that selects the dialog layout. Style 0 is used
            // with the button labels MsBtLab[1..MsNBt], styles 1 and 11 with the numeric MsInput,
            // and style 22 with the text MsInputSt.
            Module1.MsStyle = Conversions.ToString(0);
            Module1.MsQuest = "MODELISATION RAPIDE d'un BATIMENT APPENTIS : ";
            if (DemiPentes != 0.0)
                Module1.MsQuest = "MODELISATION RAPIDE d'un DEMI BATIMENT 2 PENTES : ";
            Module1.MsNBt = 2;
            Module1.MsBtLab[1] = "Oui";
            Module1.MsBtLab[2] = "Non";
            Module1.MsBtFocus = 1;
            // MsBtResu is reset to 0 before ShowDialog, so a 0 afterwards means the dialog closed
            // without a button choice. Most prompts below loop until it is nonzero.
            Module1.MsBtResu = 0;
            My.MyProject.Forms.MyMsgBox.ShowDialog();
            // Button 2 ("Non") or a closed dialog (0) hides PictureBox68 and ends the macro before
            // any array is touched.
            bool1 = (Module1.MsBtResu == 2 | Module1.MsBtResu == 0);
            if (bool1)
            {
                PictureBox68.Visible = false;
                return;
            }

            PictureBox68.Visible = false;
            // Style 3 shows the millimetre warning with no answer read back.
            Module1.MsStyle = Conversions.ToString(3);
            Module1.MsQuest = " ATTENTION  ... TOUTES les COTES en Mm\n... et pas de valeurs bizarres.";
            My.MyProject.Forms.MyMsgBox.ShowDialog();
            // Clears indices 1 to 200 of Macro, Macro1 and Macro2 using the shared field i; index
            // 0 is not touched. This is the only full clear, so a restart of the frame stage
            // prefills the width and level prompts with the previous answers.
            i = 1;
            do
            {
                Macro[i] = 0.0;
                Macro1[i] = 0.0;
                Macro2[i] = 0.0;
                checked { ++i; }
            }
            while (!(i > 200));
            // MacroType is 2 for a plain lean-to, otherwise it takes DemiPentes. Tests below use
            // MacroType >= 3 to drop the high-side column and MacroType == 4 to change one prompt
            // text.
            MacroType = 2;
            // Demi2pentesSUD / NORD: a half two-slope building is a lean-to with its ridge on the
            // high side and no column there.
            if (DemiPentes != 0.0)
                MacroType = DemiPentes;
            // Default marking prefixes, offered as the prefilled text of the style 22 prompts for
            // columns, rafters, purlins, runway beams, corbels, rails, bayonets and parapet rails.
            RepPot = "P";
            RepTra = "T";
            RepPa = "PA";
            RepCr = "CR";
            RepCb = "CB";
            RepRa = "RA";
            RepBa = "BA";
            RepLa = "LA";
            // Of these presets, Macro[43], Macro[44] and Macro[45] become the prefilled answers of
            // the runway beam, corbel and rail prompts. Macro[5], Macro[6], Macro[51] and
            // Macro[55] are overwritten by prompts that start from 0, and Macro[51] is also
            // cleared at the start of the parapet stage.
            Macro[5] = 31.0;
            Macro[6] = 30.0;
            Macro[43] = 44.0;
            Macro[44] = 31.0;
            Macro[45] = 40.0;
            Macro[51] = 23.0;
            Macro[55] = 541.0;

            bool bool2;
            // Frame stage loop: each pass asks the building data, draws it and asks for
            // confirmation. "Recommencer" restores Pex1 and comes back here, and any other button
            // leaves the loop.
            while (true)
            {
                // Pex1 is saved at the start of each pass and put back on restart or cancel before
                // redrawing.
                Pex1sos = Pex1;

                Module1.MsStyle = Conversions.ToString(1);
                Module1.MsQuest = "LARGEUR extérieur poteaux ?";
                // Outer width loop: 0 re-asks, 9 abandons the macro, and values below 1000 re-ask.
                // For example, 800 is refused and 12000 is kept. This keeps Macro[1] nonzero, so
                // the later division inside Atan is always defined.
                while (true)
                {
                    Module1.MsBtResu = 0;
                    Module1.MsInput = Macro[1];
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                    bool1 = Module1.MsBtResu == 0;
                    if (bool1)
                        continue;
                    bool1 = Module1.MsBtResu == 9;
                    if (bool1)
                        return;
                    Macro[1] = Module1.MsInput;
                    bool1 = (Macro[1] < 1000.0);
                    if (!bool1)
                        break;
                }

                Module1.MsStyle = Conversions.ToString(1);
                Module1.MsQuest = "\nNIVEAU pieds de poteaux ?";
                // Foot level accepts any value, including 0 or negatives. A 9 is checked only
                // after the loop ends.
                do
                {
                    Module1.MsBtResu = 0;
                    Module1.MsInput = Macro[2];
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                    bool1 = Module1.MsBtResu == 0;
                }
                while (bool1);
                bool1 = Module1.MsBtResu == 9;
                if (bool1)
                    return;
                Macro[2] = Module1.MsInput;

                Module1.MsStyle = Conversions.ToString(1);
                Module1.MsQuest = "NIVEAU BAS de PENTE ?";
                // Low-slope level must be nonzero and at least Macro[2] + 1000. With feet at 0,
                // 800 is refused and 5000 accepted.
                while (true)
                {
                    Module1.MsBtResu = 0;
                    Module1.MsInput = Macro[3];
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                    bool1 = Module1.MsBtResu == 0;
                    if (bool1)
                        continue;
                    bool1 = Module1.MsBtResu == 9;
                    if (bool1)
                        return;
                    Macro[3] = Module1.MsInput;
                    bool1 = (Macro[3] == 0.0 || Macro[3] < Macro[2] + 1000.0);
                    if (!bool1)
                        break;
                }

                Module1.MsStyle = Conversions.ToString(1);
                Module1.MsQuest = "\nNiveau HAUT de PENTE ? ";
                // With MacroType 3 or more the same Macro[4] is asked as the ridge level.
                if (MacroType >= 3.0)
                    Module1.MsQuest = "\nNIVEAU SUR FAITAGE ?";
                // Same rule as Macro[3]. Macro[4] is not compared with Macro[3], so a high level
                // below the low level gives a negative slope angle Ag later.
                while (true)
                {
                    Module1.MsBtResu = 0;
                    Module1.MsInput = Macro[4];
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                    bool1 = Module1.MsBtResu == 0;
                    if (bool1)
                        continue;
                    bool1 = Module1.MsBtResu == 9;
                    if (bool1)
                        return;
                    Macro[4] = Module1.MsInput;
                    bool1 = (Macro[4] == 0.0 || Macro[4] < Macro[2] + 1000.0);
                    if (!bool1)
                        break;
                }

                AideDO = "Aide_isical_extraitcata.bmp";
                Aide();
                // Column profile loop. MsBtResu is not read here, so only a valid code ends it,
                // and 9 cannot abandon the macro at this prompt.
                while (true)
                {
                    Module1.MsStyle = Conversions.ToString(11);
                    Module1.MsQuest = "Code profil poteaux BAS de PENTE ?\n(de 1 à 1000)";
                    Module1.MsInput = 0.0;
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                    Macro[5] = Module1.MsInput;
                    // Accepts whole numbers from 1 to 999. Conversion.Int truncates, so 12.5
                    // differs from 12 and is refused, and 0 or 1000 are refused by the range test.
                    bool1 = Macro[5] < 1.0 || Macro[5] > 999.0 || Conversion.Int(Macro[5]) != Macro[5];
                    if (bool1)
                        continue;
                    // The rounded code indexes Module1.TableauDeStruct, and the first character of
                    // its nom must be exactly "I" or "H" (case-sensitive). Otherwise a message
                    // shows and the prompt repeats.
                    NomProfil = Module1.TableauDeStruct[Convert.ToInt32(System.Math.Round(Macro[5]))].nom;
                    Qdo = Conversions.ToString(NomProfil[0]);
                    bool1 = (string.Compare(Qdo, "I", false) != 0 & string.Compare(Qdo, "H", false) != 0);
                    if (bool1)
                    {
                        Interaction.MsgBox("Poteaux en I ou H seulement !", MsgBoxStyle.OkOnly, " Bâtiment Appentis :");
                        continue;
                    }
                    // Height, width and web of the low-side section go into Hpo, Lpo and Ampo and
                    // are mirrored into Macro[96..98]. Macro[95] starts as the low-side code and
                    // is replaced by the high-side code when MacroType is below 3.
                    Hpo = Module1.TableauDeStruct[Convert.ToInt32(System.Math.Round(Macro[5]))].hauteur;
                    Lpo = Module1.TableauDeStruct[Convert.ToInt32(System.Math.Round(Macro[5]))].largeur;
                    Ampo = Module1.TableauDeStruct[Convert.ToInt32(System.Math.Round(Macro[5]))].ame;
                    Macro[95] = Macro[5];
                    Macro[98] = Hpo;
                    Macro[97] = Lpo;
                    Macro[96] = Ampo;

                    // PictureBox68 is hidden while the head shape is asked and shown again after.
                    // Button 1 ("en Biais") stores 0 in Macro[100] and any other button stores 1
                    // ("Droite"). The drawing code branches on this 0/1 flag.
                    PictureBox68.Visible = false;
                    Module1.MsStyle = Conversions.ToString(0);
                    Module1.MsQuest = "Forme des TETES de POTEAUX en BAS de PENTE ?";
                    Module1.MsNBt = 2;
                    Module1.MsBtLab[1] = "en Biais";
                    Module1.MsBtLab[2] = "Droite";
                    Module1.MsBtFocus = 1;
                    do
                    {
                        Module1.MsBtResu = 0;
                        My.MyProject.Forms.MyMsgBox.ShowDialog();
                        bool1 = Module1.MsBtResu == 0;
                    }
                    while (bool1);
                    bool1 = Module1.MsBtResu == 1;
                    if (bool1)
                        Macro[100] = 0.0;
                    else
                        Macro[100] = 1.0;
                    PictureBox68.Visible = true;
                    // With MacroType 3 or more there is no high-side column, so the profile loop
                    // ends here and Macro[95] keeps the low-side code.
                    if (MacroType >= 3.0)
                        break;
                    do
                    {
                        Module1.MsStyle = Conversions.ToString(11);
                        Module1.MsQuest = "Code profil poteaux HAUT de PENTE ?";
                        Module1.MsInput = 0.0;
                        My.MyProject.Forms.MyMsgBox.ShowDialog();
                        Macro[95] = Module1.MsInput;
                        bool1 = Macro[95] < 1.0 || Macro[95] > 999.0 || Conversion.Int(Macro[95]) != Macro[95];
                    }
                    while (bool1);
                    NomProfil = Module1.TableauDeStruct[Convert.ToInt32(System.Math.Round(Macro[95]))].nom;
                    Qdo = Conversions.ToString(NomProfil[0]);
                    bool1 = (string.Compare(Qdo, "I", false) != 0 & string.Compare(Qdo, "H", false) != 0);
                    if (!bool1)
                        break;
                    Interaction.MsgBox("Poteaux en I ou H seulement !", MsgBoxStyle.OkOnly, " Bâtiment Appentis :");
                }
                // Hpo2 is zeroed first so that with MacroType 3 or more every "- Hpo2" and "Hpo2 *
                // Tan" term below drops out. Rafters then run to the full width at Macro[4], and
                // north offsets are measured from the outer edge. Lpo2 and Ampo2 are not reset.
                Hpo2 = 0.0;
                if (MacroType < 3.0)
                {
                // High-side section height, width and web are stored in Hpo2, Lpo2, Ampo2 and
                // mirrored into Macro[94], Macro[93] and Macro[92].
                Hpo2 = Module1.TableauDeStruct[Convert.ToInt32(System.Math.Round(Macro[95]))].hauteur;
                Lpo2 = Module1.TableauDeStruct[Convert.ToInt32(System.Math.Round(Macro[95]))].largeur;
                Ampo2 = Module1.TableauDeStruct[Convert.ToInt32(System.Math.Round(Macro[95]))].ame;
                Macro[94] = Hpo2;
                Macro[93] = Lpo2;
                Macro[92] = Ampo2;

                PictureBox68.Visible = false;
                Module1.MsStyle = Conversions.ToString(0);
                Module1.MsQuest = "Forme des TETES de POTEAUX en HAUT de PENTE ?";
                Module1.MsNBt = 2;
                Module1.MsBtLab[1] = "en Biais";
                Module1.MsBtLab[2] = "Droite";
                Module1.MsBtFocus = 1;
                do
                {
                    Module1.MsBtResu = 0;
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                    bool1 = Module1.MsBtResu == 0;
                }
                while (bool1);
                // Same encoding as Macro[100]: 0 for a sloped head, 1 for a straight one.
                bool1 = Module1.MsBtResu == 1;
                if (bool1)
                    Macro[99] = 0.0;
                else
                    Macro[99] = 1.0;
                PictureBox68.Visible = true;
                }

                while (true)
                {
                    Module1.MsStyle = Conversions.ToString(11);
                    Module1.MsQuest = "Code profil TRAVERSES ?\n(de 1 à 1000)";
                    Module1.MsInput = 0.0;
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                    Macro[6] = Module1.MsInput;
                    bool1 = Macro[6] < 1.0 || Macro[6] > 999.0 || Conversion.Int(Macro[6]) != Macro[6];
                    if (bool1)
                        continue;
                    NomProfil = Module1.TableauDeStruct[Convert.ToInt32(System.Math.Round(Macro[6]))].nom;
                    Qdo = Conversions.ToString(NomProfil[0]);
                    bool1 = (string.Compare(Qdo, "I", false) != 0 & string.Compare(Qdo, "H", false) != 0);
                    if (!bool1)
                        break;
                    Interaction.MsgBox("Traverses en I ou H seulement !", MsgBoxStyle.OkOnly, "Bâtiment Appentis :");
                }
                Htr = Module1.TableauDeStruct[Convert.ToInt32(System.Math.Round(Macro[6]))].hauteur;
                PictureBox68.Visible = false;

                // Style 22 text prompt prefilled with the current letters. It repeats while the
                // answer is longer than 3 characters, and Strings.Len gives 0 for a null string,
                // so an empty answer passes.
                Module1.MsStyle = Conversions.ToString(22);
                Module1.MsQuest = "LETTRES REPERAGE des POTEAUX ?\n(3 lettres maxi)";
                while (true)
                {
                    Module1.MsBtResu = 0;
                    Module1.MsInputSt = RepPot;
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                    bool1 = Module1.MsBtResu == 0;
                    if (bool1)
                        continue;
                    RepPot = Module1.MsInputSt;
                    bool1 = (Strings.Len(RepPot) > 3);
                    if (!bool1)
                        break;
                }

                Module1.MsStyle = Conversions.ToString(22);
                Module1.MsQuest = "... + LETTRES REPERAGE des TRAVERSES ?\n(3 lettres maxi)";
                while (true)
                {
                    Module1.MsBtResu = 0;
                    Module1.MsInputSt = RepTra;
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                    bool1 = Module1.MsBtResu == 0;
                    if (bool1)
                        continue;
                    RepTra = Module1.MsInputSt;
                    bool1 = (Strings.Len(RepTra) > 3);
                    if (!bool1)
                        break;
                }

                // Number of bays, 0 to 30 inclusive; 0 means a single frame. 31 or -1 re-asks. A
                // non-integer such as 2.5 passes, and later uses go through Math.Round, which
                // rounds to even, giving 2.
                while (true)
                {
                    Module1.MsStyle = Conversions.ToString(1);
                    Module1.MsQuest = "NOMBRE de TRAVEES ? \n( 0 si c'est un portique tout seul )";
                    Module1.MsBtResu = 0;
                    Module1.MsInput = 0.0;
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                    bool1 = Module1.MsBtResu == 0;
                    if (bool1)
                        continue;
                    bool1 = Module1.MsBtResu == 9;
                    if (bool1)
                        return;
                    Macro[9] = Module1.MsInput;
                    bool1 = Macro[9] > 30.0 | Macro[9] < 0.0;
                    if (!bool1)
                        break;
                }
                // Spans are only asked when there is at least one bay. Macro1[j] holds the span of
                // bay j, numbered from 1 at the west end.
                bool1 = Macro[9] != 0.0;
                if (bool1)
                {
                    do
                    {
                        Module1.MsStyle = Conversions.ToString(0);
                        Module1.MsQuest = "LONGUEUR des TRAVEES :";
                        Module1.MsNBt = 2;
                        Module1.MsBtLab[1] = "IDENTIQUES";
                        Module1.MsBtLab[2] = "Différentes";
                        Module1.MsBtFocus = 1;
                        Module1.MsBtResu = 0;
                        My.MyProject.Forms.MyMsgBox.ShowDialog();
                        bool1 = Module1.MsBtResu == 0;
                    }
                    while (bool1);
                    bool1 = Module1.MsBtResu == 1;
                    if (bool1)
                    {
                        // The common span must be at least 100 and is copied into Macro1[1..n].
                        while (true)
                        {
                            Module1.MsStyle = Conversions.ToString(1);
                            Module1.MsQuest = "LONGUEUR des TRAVEES ?";
                            Module1.MsBtResu = 0;
                            Module1.MsInput = 0.0;
                            My.MyProject.Forms.MyMsgBox.ShowDialog();
                            bool1 = Module1.MsBtResu == 0;
                            if (bool1)
                                continue;
                            bool1 = Module1.MsBtResu == 9;
                            if (bool1)
                                return;
                            Macro[10] = Module1.MsInput;
                            bool1 = (Macro[10] < 100.0);
                            if (!bool1)
                                break;
                        }

                        nbTravees = Convert.ToInt32(System.Math.Round(Macro[9]));
                        for (j = 1; j <= nbTravees; j++)
                            Macro1[j] = Macro[10];
                    }
                    else
                    {
                        // For different spans, q carries the previous answer as the prefill of the
                        // next prompt. After 6000 for bay 1, bay 2 opens on 6000. Each span must
                        // also be at least 100.
                        q = 0.0;
                        nbTravees = Convert.ToInt32(System.Math.Round(Macro[9]));
                        for (j = 1; j <= nbTravees; j++)
                        {
                            while (true)
                            {
                                Module1.MsStyle = Conversions.ToString(1);
                                Module1.MsQuest = "LONGUEUR TRAVEE n° " + Conversions.ToString(j) + " ?";
                                Module1.MsBtResu = 0;
                                Module1.MsInput = q;
                                My.MyProject.Forms.MyMsgBox.ShowDialog();
                                bool1 = Module1.MsBtResu == 0;
                                if (bool1)
                                    continue;
                                bool1 = Module1.MsBtResu == 9;
                                if (bool1)
                                    return;
                                Macro1[j] = Module1.MsInput;
                                bool1 = (Macro1[j] < 100.0);
                                if (!bool1)
                                    break;
                            }
                            q = Macro1[j];
                        }
                    }

                    // Macro[11] becomes the total length. Spans 6000, 5000 and 4000 give 15000.
                    // The drawing code puts the east-most frame at Macro[11] + Macro[12].
                    Macro[11] = 0.0;
                    nbTravees = Convert.ToInt32(System.Math.Round(Macro[9]));
                    for (j = 1; j <= nbTravees; j++)
                        Macro[11] = Macro[11] + Macro1[j];
                }

                // Crane runway questions need at least one bay; with no bays Macro[40] is 0 and
                // the runway drawing is skipped.
                if (Macro[9] == 0.0)
                    Macro[40] = 0.0;
                else
                {
                    do
                    {
                        Module1.MsStyle = Conversions.ToString(0);
                        Module1.MsQuest = "Y A T'IL des CHEMINS de ROULEMENTS ? ";
                        Module1.MsNBt = 2;
                        Module1.MsBtLab[1] = "Oui";
                        Module1.MsBtLab[2] = "Non";
                        Module1.MsBtFocus = 1;
                        Module1.MsBtResu = 0;
                        My.MyProject.Forms.MyMsgBox.ShowDialog();
                        bool1 = Module1.MsBtResu == 0;
                    }
                    while (bool1);
                    // Button 2 ("Non") sets Macro[40] to 0. Any other nonzero button sets it to 1
                    // and asks the runway data.
                    bool1 = Module1.MsBtResu == 2;
                    if (bool1)
                        Macro[40] = 0.0;
                    else
                    {
                        Macro[40] = 1.0;

                        // Level on top of the runway beam must be nonzero and lie between the foot
                        // level Macro[2] and the low-slope level Macro[3], both inclusive.
                        while (true)
                        {
                            Module1.MsStyle = Conversions.ToString(1);
                            Module1.MsQuest = "Niveau SUR poutre de roulement ? ";
                            Module1.MsBtResu = 0;
                            Module1.MsInput = 0.0;
                            My.MyProject.Forms.MyMsgBox.ShowDialog();
                            bool1 = Module1.MsBtResu == 0;
                            if (bool1)
                                continue;
                            bool1 = Module1.MsBtResu == 9;
                            if (bool1)
                                return;
                            Macro[41] = Module1.MsInput;
                            bool1 = Macro[41] == 0.0 || Macro[41] < Macro[2] || Macro[41] > Macro[3];
                            if (!bool1)
                                break;
                        }

                        // Horizontal distance from the column's inner face to the beam axis must
                        // be above 0 and at most 500.
                        while (true)
                        {
                            Module1.MsStyle = Conversions.ToString(1);
                            Module1.MsQuest = "Distance AXE POUTRE / BORD intérieur du POTEAU ? ";
                            Module1.MsBtResu = 0;
                            Module1.MsInput = 0.0;
                            My.MyProject.Forms.MyMsgBox.ShowDialog();
                            bool1 = Module1.MsBtResu == 0;
                            if (bool1)
                                continue;
                            bool1 = Module1.MsBtResu == 9;
                            if (bool1)
                                return;
                            Macro[42] = Module1.MsInput;
                            bool1 = Macro[42] == 0.0 || Macro[42] > 500.0;
                            if (!bool1)
                                break;
                        }

                        AideDO = "Aide_isical_extraitcata.bmp";
                        Aide();
                        // Runway beam profile, prefilled with Macro[43]. After the I/H check its
                        // height goes to Macro[46] and its width to Macro[47]; both size the
                        // corbels below.
                        while (true)
                        {
                            Module1.MsStyle = Conversions.ToString(11);
                            Module1.MsQuest = "Code profil POUTRE de ROULEMENT ?\n(de 1 à 1000)";
                            Module1.MsInput = Macro[43];
                            My.MyProject.Forms.MyMsgBox.ShowDialog();
                            Macro[43] = Module1.MsInput;
                            bool1 = Macro[43] < 1.0 || Macro[43] > 999.0 || Conversion.Int(Macro[43]) != Macro[43];
                            if (bool1)
                                continue;
                            NomProfil = Module1.TableauDeStruct[Convert.ToInt32(System.Math.Round(Macro[43]))].nom;
                            Qdo = Conversions.ToString(NomProfil[0]);
                            bool1 = (string.Compare(Qdo, "I", false) != 0 & string.Compare(Qdo, "H", false) != 0);
                            if (!bool1)
                                break;
                            Interaction.MsgBox("POUTRES ROULEMENT en I ou H seulement !", MsgBoxStyle.OkOnly, " Bâtiment Appentis :");
                        }
                        Macro[46] = Module1.TableauDeStruct[Convert.ToInt32(System.Math.Round(Macro[43]))].hauteur;
                        Macro[47] = Module1.TableauDeStruct[Convert.ToInt32(System.Math.Round(Macro[43]))].largeur;

                        // Corbel profile, prefilled with Macro[44]. Only the I/H check applies,
                        // and the section sizes are not read.
                        while (true)
                        {
                            Module1.MsStyle = Conversions.ToString(11);
                            Module1.MsQuest = "Code profil CORBEAUX ?\n(de 1 à 1000)";
                            Module1.MsInput = Macro[44];
                            My.MyProject.Forms.MyMsgBox.ShowDialog();
                            Macro[44] = Module1.MsInput;
                            bool1 = Macro[44] < 1.0 || Macro[44] > 999.0 || Conversion.Int(Macro[44]) != Macro[44];
                            if (bool1)
                                continue;
                            NomProfil = Module1.TableauDeStruct[Convert.ToInt32(System.Math.Round(Macro[44]))].nom;
                            Qdo = Conversions.ToString(NomProfil[0]);
                            bool1 = (string.Compare(Qdo, "I", false) != 0 & string.Compare(Qdo, "H", false) != 0);
                            if (!bool1)
                                break;
                            Interaction.MsgBox("CORBEAUX en I ou H seulement !", MsgBoxStyle.OkOnly, " Bâtiment Appentis :");
                        }

                        PictureBox68.Visible = false;
                        // Rail height between 0 and 60 inclusive. 0 skips both the rail letters
                        // and the rail drawing.
                        while (true)
                        {
                            Module1.MsStyle = Conversions.ToString(11);
                            Module1.MsQuest = "Hauteur du RAIL CARRE ou 0 si pas de rail ?";
                            Module1.MsBtResu = 0;
                            Module1.MsInput = Macro[45];
                            My.MyProject.Forms.MyMsgBox.ShowDialog();
                            bool1 = Module1.MsBtResu == 0;
                            if (bool1)
                                continue;
                            Macro[45] = Module1.MsInput;
                            bool1 = Macro[45] < 0.0 || Macro[45] > 60.0;
                            if (!bool1)
                                break;
                        }

                        Module1.MsStyle = Conversions.ToString(22);
                        Module1.MsQuest = "LETTRES REPERAGE des POUTRES de ROULEMENT ?\n(3 lettres maxi)";
                        while (true)
                        {
                            Module1.MsBtResu = 0;
                            Module1.MsInputSt = RepCr;
                            My.MyProject.Forms.MyMsgBox.ShowDialog();
                            bool1 = Module1.MsBtResu == 0;
                            if (bool1)
                                continue;
                            RepCr = Module1.MsInputSt;
                            bool1 = (Strings.Len(RepCr) > 3);
                            if (!bool1)
                                break;
                        }

                        Module1.MsStyle = Conversions.ToString(22);
                        Module1.MsQuest = " ... + LETTRES REPERAGE des CORBEAUX ?\n(3 lettres maxi)";
                        while (true)
                        {
                            Module1.MsBtResu = 0;
                            Module1.MsInputSt = RepCb;
                            My.MyProject.Forms.MyMsgBox.ShowDialog();
                            bool1 = Module1.MsBtResu == 0;
                            if (bool1)
                                continue;
                            RepCb = Module1.MsInputSt;
                            bool1 = (Strings.Len(RepCb) > 3);
                            if (!bool1)
                                break;
                        }

                        bool1 = Macro[45] != 0.0;
                        if (bool1)
                        {
                            Module1.MsStyle = Conversions.ToString(22);
                            Module1.MsQuest = "LETTRES REPERAGE des RAILS ? \n(3 lettres maxi)";
                            while (true)
                            {
                                Module1.MsBtResu = 0;
                                Module1.MsInputSt = RepRa;
                                My.MyProject.Forms.MyMsgBox.ShowDialog();
                                bool1 = Module1.MsBtResu == 0;
                                if (bool1)
                                    continue;
                                RepRa = Module1.MsInputSt;
                                bool1 = (Strings.Len(RepRa) > 3);
                                if (!bool1)
                                    break;
                            }
                        }
                    }
                }

                // X of the first frame accepts any value. The loop ends on any nonzero button, and
                // 9 is then checked to abandon the macro.
                while (true)
                {
                    Module1.MsStyle = Conversions.ToString(1);
                    Module1.MsQuest = "POSITION en X du 1er PORTIQUE ? ";
                    Module1.MsBtResu = 0;
                    Module1.MsInput = 0.0;
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                    bool1 = Module1.MsBtResu == 0;
                    if (!bool1)
                        break;
                }
                bool1 = Module1.MsBtResu == 9;
                if (bool1)
                    return;
                Macro[12] = Module1.MsInput;
                // Macro[13] is the Y origin of the south face. With MacroType 4 the same value is
                // asked as the ridge position.
                while (true)
                {
                    Module1.MsStyle = Conversions.ToString(1);
                    Module1.MsQuest = "POSITION en Y de l'extérieur du 1er POTEAU au SUD ?";
                    if (MacroType == 4.0)
                        Module1.MsQuest = "POSITION en Y du FAITAGE au SUD ?";
                    Module1.MsBtResu = 0;
                    Module1.MsInput = 0.0;
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                    bool1 = Module1.MsBtResu == 0;
                    if (!bool1)
                        break;
                }
                bool1 = Module1.MsBtResu == 9;
                if (bool1)
                    return;
                Macro[13] = Module1.MsInput;

                // Roof slope angle from the rise over the width. With Macro[3] = 5000, Macro[4] =
                // 6000 and Macro[1] = 10000, Atan(0.1) is about 0.0997 rad, or 5.71°.
                Ag = System.Math.Atan((Macro[4] - Macro[3]) / Macro[1]);
                // GammeCoul and the Teinte fields are set before each drawing group, and every SR
                // call below uses whatever values are current.
                GammeCoul = 2;
                Teinte8 = 72;
                Teinte9 = 74;
                Teinte11 = 71;

                // poteaux
                CodeProfil = Convert.ToInt32(System.Math.Round(Macro[5]));
                // Columns start at the east-most frame, x = Macro[11] + Macro[12], with y10 on the
                // south outer face and z10 at the foot level. CodeForme and Repdo stay set for all
                // column calls that follow.
                CodeForme = 2;
                Repdo = RepPot;
                x10 = Macro[11] + Macro[12];
                y10 = 0.0 + Macro[13];
                z10 = Macro[2];
                // A sloped head stops at Macro[3]. A straight head rises by Hpo·tan(Ag) to reach
                // the slope on the column's inner face. With Hpo = 300 and tan(Ag) = 0.1, z20 =
                // 5000 + 30 = 5030.
                bool1 = Macro[100] == 0.0;
                if (bool1)
                    z20 = Macro[3];
                else
                    z20 = Macro[3] + Hpo * System.Math.Tan(Ag);
                // Agpex 0 orients the south column, and the north column below uses 180.
                Agpex = 0.0;
                SRpoteauTRANS();

                // For a sloped head, SR2poteauTRANS also gets the roof line at this frame: from
                // (Macro[13], Macro[3]) on the south face to (Macro[13] + Macro[1], Macro[4]) on
                // the north face.
                bool1 = Macro[100] == 0.0;
                if (bool1)
                {
                    x3 = x10;
                    y3 = Macro[13];
                    z3 = Macro[3];
                    x4 = x10;
                    y4 = Macro[13] + Macro[1];
                    z4 = Macro[4];
                    SR2poteauTRANS();
                }

                // The north column is drawn only when MacroType is below 3. It uses the high-side
                // code Macro[95], sits at y = Macro[13] + Macro[1], and its straight head is
                // lowered by Hpo2·tan(Ag).
                if (MacroType < 3.0)
                {
                CodeProfil = Convert.ToInt32(System.Math.Round(Macro[95]));
                y10 = Macro[1] + Macro[13];
                z10 = Macro[2];
                bool1 = Macro[99] == 0.0;
                if (bool1)
                    z20 = Macro[4];
                else
                    z20 = Macro[4] - Hpo2 * System.Math.Tan(Ag);
                Agpex = 180.0;
                SRpoteauTRANS();

                bool1 = Macro[99] == 0.0;
                if (bool1)
                {
                    x3 = x10;
                    y3 = Macro[13];
                    z3 = Macro[3];
                    x4 = x10;
                    y4 = Macro[13] + Macro[1];
                    z4 = Macro[4];
                    SR2poteauTRANS();
                }
                }

                // Each further frame moves west by the span of the bay just passed, taken from the
                // last bay down to the first. With Macro[12] = 1000 and spans 6000, 5000, 4000, x
                // goes 16000, 12000, 7000, 1000, so the last frame lands on Macro[12].
                bool1 = Macro[9] != 0.0;
                if (bool1)
                {
                    nbTravees = Convert.ToInt32(System.Math.Round(Macro[9]));
                    for (i = 1; i <= nbTravees; i++)
                    {
                        CodeProfil = Convert.ToInt32(System.Math.Round(Macro[5]));
                        // Index Macro[9] + 1 - i walks the spans from n down to 1 as i goes from 1
                        // to n.
                        x10 -= Macro1[Convert.ToInt32(System.Math.Round(Macro[9] + 1.0 - i))];
                        y10 = Macro[13];
                        bool1 = Macro[100] == 0.0;
                        if (bool1)
                            z20 = Macro[3];
                        else
                            z20 = Macro[3] + Hpo * System.Math.Tan(Ag);
                        Agpex = 0.0;
                        SRpoteauTRANS();

                        bool1 = Macro[100] == 0.0;
                        if (bool1)
                        {
                            x3 = x10;
                            y3 = Macro[13];
                            z3 = Macro[3];
                            x4 = x10;
                            y4 = Macro[13] + Macro[1];
                            z4 = Macro[4];
                            SR2poteauTRANS();
                        }

                        if (MacroType < 3.0)
                        {
                        CodeProfil = Convert.ToInt32(System.Math.Round(Macro[95]));
                        y10 = Macro[1] + Macro[13];
                        bool1 = Macro[99] == 0.0;
                        if (bool1)
                            z20 = Macro[4];
                        else
                            z20 = Macro[4] - Hpo2 * System.Math.Tan(Ag);
                        Agpex = 180.0;
                        SRpoteauTRANS();

                        bool1 = Macro[99] == 0.0;
                        if (bool1)
                        {
                            x3 = x10;
                            y3 = Macro[13];
                            z3 = Macro[3];
                            x4 = x10;
                            y4 = Macro[13] + Macro[1];
                            z4 = Macro[4];
                            SR2poteauTRANS();
                        }
                        }
                    }
                }

                // chemin de roulement
                bool1 = Macro[40] == 1.0;
                // Corbels run horizontally from the column's inner face, y = Macro[13] + Hpo, out
                // to the beam axis plus half the beam width. Their top is set to the runway top
                // level minus the beam height, Macro[41] - Macro[46].
                if (bool1)
                {
                    Agpex = 0.0;
                    CodeProfil = Convert.ToInt32(System.Math.Round(Macro[44]));
                    CodeForme = 2;
                    Repdo = RepCb;
                    x10 = Macro[11] + Macro[12];
                    x20 = x10;
                    y10 = 0.0 + Macro[13] + Hpo;
                    y20 = y10 + Macro[42] + Macro[47] / 2.0;
                    z10 = Macro[41] - Macro[46];
                    z20 = z10;
                    SRroulementTRANS();
                    // The north corbel mirrors the south one from the inner face of the north
                    // column. Its coordinates are computed in every case, but it is drawn only
                    // when MacroType is below 3.
                    y10 = Macro[13] + Macro[1] - Hpo2;
                    y20 = y10 - Macro[42] - Macro[47] / 2.0;
                    if (MacroType < 3.0)
                    SRroulementTRANS();
                    // The per-bay corbels reuse x10 from the last frame drawn, so they step west
                    // with the same span sequence as the columns.
                    nbTravees = Convert.ToInt32(System.Math.Round(Macro[9]));
                    for (i = 1; i <= nbTravees; i++)
                    {
                        x10 -= Macro1[Convert.ToInt32(System.Math.Round(Macro[9] + 1.0 - i))];
                        x20 = x10;
                        y10 = 0.0 + Macro[13] + Hpo;
                        y20 = y10 + Macro[42] + Macro[47] / 2.0;
                        z10 = Macro[41] - Macro[46];
                        z20 = z10;
                        SRroulementTRANS();
                        y10 = Macro[13] + Macro[1] - Hpo2;
                        y20 = y10 - Macro[42] - Macro[47] / 2.0;
                        if (MacroType < 3.0)
                        SRroulementTRANS();
                    }
                    // Runway beams run along X at level Macro[41], one segment per bay. The first
                    // segment covers bay n from the east end, and the loop continues westward,
                    // each segment starting where the previous one ended. With spans 6000, 5000,
                    // 4000 from x = 16000: 16000→12000, 12000→7000, 7000→1000.
                    GammeCoul = 1;
                    Teinte8 = 32;
                    Teinte9 = 34;
                    Teinte11 = 30;
                    CodeProfil = Convert.ToInt32(System.Math.Round(Macro[43]));
                    Repdo = RepCr;
                    z10 = Macro[41];
                    z20 = z10;
                    // The north beam line lies Macro[42] inside the north column's inner face, and
                    // only exists when MacroType is below 3.
                    y10 = Macro[13] + Macro[1] - Hpo2 - Macro[42];
                    y20 = y10;
                    x10 = Macro[12] + Macro[11];
                    x20 = x10 - Macro1[Convert.ToInt32(System.Math.Round(Macro[9]))];
                    if (MacroType < 3.0)
                    {
                    SRroulementTRANS();
                    for (i = Convert.ToInt32(System.Math.Round(Macro[9] - 1.0)); i >= 1; i--)
                    {
                        x10 = x20;
                        x20 -= Macro1[i];
                        SRroulementTRANS();
                    }
                    }
                    // The south beam line lies Macro[42] inside the south column's inner face.
                    y10 = 0.0 + Macro[13] + Hpo + Macro[42];
                    y20 = y10;
                    x10 = Macro[12] + Macro[11];
                    x20 = x10 - Macro1[Convert.ToInt32(System.Math.Round(Macro[9]))];
                    SRroulementTRANS();
                    for (i = Convert.ToInt32(System.Math.Round(Macro[9] - 1.0)); i >= 1; i--)
                    {
                        x10 = x20;
                        x20 -= Macro1[i];
                        SRroulementTRANS();
                    }
                    // When a rail height was given, rails follow the same two beam lines and the
                    // same bay segments, raised to Macro[41] + Macro[45]. They are drawn with
                    // SRrailTRANS using the beam profile code.
                    bool1 = Macro[45] != 0.0;
                    if (bool1)
                    {
                        GammeCoul = 6;
                        Teinte8 = 20;
                        Teinte9 = 12;
                        Teinte11 = 11;
                        CodeProfil = Convert.ToInt32(System.Math.Round(Macro[43]));
                        Repdo = RepRa;
                        z10 = Macro[41] + Macro[45];
                        z20 = z10;
                        y10 = Macro[13] + Macro[1] - Hpo2 - Macro[42];
                        y20 = y10;
                        x10 = Macro[12] + Macro[11];
                        x20 = x10 - Macro1[Convert.ToInt32(System.Math.Round(Macro[9]))];
                        if (MacroType < 3.0)
                        {
                        SRrailTRANS();
                        for (i = Convert.ToInt32(System.Math.Round(Macro[9] - 1.0)); i >= 1; i--)
                        {
                            x10 = x20;
                            x20 -= Macro1[i];
                            SRrailTRANS();
                        }
                        }
                        y10 = 0.0 + Macro[13] + Hpo + Macro[42];
                        y20 = y10;
                        x10 = Macro[12] + Macro[11];
                        x20 = x10 - Macro1[Convert.ToInt32(System.Math.Round(Macro[9]))];
                        SRrailTRANS();
                        for (i = Convert.ToInt32(System.Math.Round(Macro[9] - 1.0)); i >= 1; i--)
                        {
                            x10 = x20;
                            x20 -= Macro1[i];
                            SRrailTRANS();
                        }
                    }
                }

                // traverses
                CodeProfil = Convert.ToInt32(System.Math.Round(Macro[6]));
                // Rafters join the inner faces of the two columns along the roof slope. With Hpo =
                // 300, Hpo2 = 300, tan(Ag) = 0.1 and width 10000, y runs from Macro[13] + 300 to
                // Macro[13] + 9700 and z from 5030 to 5970. The first rafter sits at the east-most
                // frame.
                CodeForme = 2;
                Repdo = RepTra;
                Agpex = 0.0;
                x10 = Macro[11] + Macro[12];
                x20 = x10;
                y10 = Macro[13] + Hpo;
                z10 = Macro[3] + Hpo * System.Math.Tan(Ag);
                y20 = Macro[1] + Macro[13] - Hpo2;
                z20 = Macro[4] - Hpo2 * System.Math.Tan(Ag);
                GammeCoul = 6;
                Teinte8 = 20;
                Teinte9 = 12;
                Teinte11 = 11;
                SRtraverseTRANS();
                bool1 = Macro[9] != 0.0;
                if (bool1)
                {
                    // One more rafter per bay at each frame position, stepping west by the spans
                    // in reverse order.
                    nbTravees = Convert.ToInt32(System.Math.Round(Macro[9]));
                    for (i = 1; i <= nbTravees; i++)
                    {
                        x10 -= Macro1[Convert.ToInt32(System.Math.Round(Macro[9] + 1.0 - i))];
                        x20 = x10;
                        SRtraverseTRANS();
                    }
                }

                // Every drawing group in this method ends with SRmiroirDemi and then a redraw.
                SRmiroirDemi();
                // If TextBox3 holds exactly 2000, it is replaced by 2.5 times the larger of the
                // width and the far X extent, and everything is regenerated. Width 10000 with
                // Macro[11] + Macro[12] = 16000 gives "40000". Any other value gives a plain
                // regenere.
                bool1 = Conversions.ToDouble(TextBox3.Text) == 2000.0;
                if (bool1)
                {
                    bool1 = Macro[9] != 0.0;
                    if (bool1)
                    {
                        bool2 = Macro[11] + Macro[12] < Macro[1];
                        if (bool2)
                            TextBox3.Text = Conversions.ToString(Macro[1] * 2.5);
                        else
                        {
                            TextBox3.Text = Conversions.ToString((Macro[11] + Macro[12]) * 2.5);
                        }
                    }
                    else
                    {
                        TextBox3.Text = Conversions.ToString(Macro[1] * 2.5);
                    }
                    regeneretout();
                }
                else
                    regenere();
                // Three-button confirmation: 1 accepts and continues, 2 restores Pex1 and redraws
                // before repeating the frame stage, and 3 is handled after the loop.
                SRdeplaceMacro();
                Module1.MsStyle = Conversions.ToString(0);
                Module1.MsQuest = "Ensemble des PORTIQUES : ";
                Module1.MsNBt = 3;
                Module1.MsBtLab[1] = "CORRECT";
                Module1.MsBtLab[2] = "Recommencer";
                Module1.MsBtLab[3] = "Annuler";
                Module1.MsBtFocus = 1;
                do
                {
                    Module1.MsBtResu = 0;
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                    bool2 = Module1.MsBtResu == 0;
                }
                while (bool2);
                bool2 = Module1.MsBtResu == 2;
                if (!bool2)
                    break;

                Pex1 = Pex1sos;
                regenere();
            }

            // Button 3 restores Pex1, redraws and leaves the macro, so nothing from this pass is
            // kept as part of the model.
            bool2 = Module1.MsBtResu == 3;
            if (bool2)
            {
                Pex1 = Pex1sos;
                regenere();
                return;
            }

            // A single frame ends the macro here. Axes, purlins, parapets and footings, together
            // with the final SRmacroCOMP and SRfinMACROmodelise calls, only run when there is at
            // least one bay.
            bool1 = Macro[9] == 0.0;
            if (bool1)
                return;
            Module1.MsStyle = Conversions.ToString(0);
            // This question is not repeated on a 0 result. Any answer other than button 1 skips
            // the axes.
            Module1.MsQuest = "Voulez-vous des AXES en plan ? ";
            Module1.MsNBt = 2;
            Module1.MsBtLab[1] = "Oui";
            Module1.MsBtLab[2] = "Non";
            Module1.MsBtFocus = 1;
            Module1.MsBtResu = 0;
            My.MyProject.Forms.MyMsgBox.ShowDialog();
            bool2 = Module1.MsBtResu == 1;
            if (bool2)
            {
                Macro[15] = 1.0;
                // The axis level prompt is prefilled with 0 on every pass, and Macro[15] flags
                // that axes were drawn.
                do
                {
                    Module1.MsStyle = Conversions.ToString(11);
                    Macro[16] = 0.0;
                    Module1.MsQuest = "Niveau du système d'axes ?\n(en principe = 0)";
                    Module1.MsBtResu = 0;
                    Module1.MsInput = Macro[16];
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                    bool2 = Module1.MsBtResu == 0;
                }
                while (bool2);
                Macro[16] = Module1.MsInput;
                // q is reassigned here from its earlier use as the span prefill and is set just
                // before the axis calls.
                q = 134.0;
                z1 = Macro[16];
                // One transverse axis is drawn at each frame across the full width, and then two
                // longitudinal axes along the north and south faces from Macro[12] to Macro[12] +
                // Macro[11].
                x1 = Macro[11] + Macro[12];
                x2 = x1;
                y1 = Macro[13];
                y2 = Macro[13] + Macro[1];
                AxesBatiment2pentes();
                nbTravees = Convert.ToInt32(System.Math.Round(Macro[9]));
                for (i = 1; i <= nbTravees; i++)
                {
                    x1 -= Macro1[Convert.ToInt32(System.Math.Round(Macro[9] + 1.0 - i))];
                    x2 = x1;
                    AxesBatiment2pentes();
                }
                x1 = Macro[12];
                x2 = Macro[12] + Macro[11];
                y1 = Macro[13] + Macro[1];
                y2 = y1;
                AxesBatiment2pentes();
                y1 = Macro[13];
                y2 = y1;
                AxesBatiment2pentes();
                SRmiroirDemi();
                regenere();
            }

            // pannes
            while (true)
            {
                // Purlin stage loop: restart restores Pex1 and repeats from the "des PANNES"
                // question.
                Pex1sos = Pex1;

                // Clears Macro[17..30] on each pass, so restarted purlin answers and counters
                // start from 0.
                i = 17;
                do
                {
                    Macro[i] = 0.0;
                    checked { ++i; }
                }
                while (!(i > 30));
                Module1.MsStyle = Conversions.ToString(0);
                Module1.MsQuest = "Voulez-vous des PANNES ? ";
                Module1.MsNBt = 2;
                Module1.MsBtLab[1] = "Oui";
                Module1.MsBtLab[2] = "Non";
                Module1.MsBtFocus = 1;
                Module1.MsBtResu = 0;
                My.MyProject.Forms.MyMsgBox.ShowDialog();
                // Button 2 or a closed dialog records no purlins in Macro[17] and moves on to the
                // parapet stage.
                bool2 = Module1.MsBtResu == 2 | Module1.MsBtResu == 0;
                if (bool2)
                {
                    Macro[17] = 0.0;
                    break;
                }
                Macro[17] = 1.0;

                AideDO = "Aide_isical_extraitcata.bmp";
                Aide();
                // The purlin profile only passes the 1 to 999 whole-number test; any section shape
                // is allowed and shapes Codeforme1 below.
                do
                {
                    Module1.MsStyle = Conversions.ToString(11);
                    Module1.MsQuest = "Code profil PANNES ?";
                    Module1.MsInput = 0.0;
                    My.MyProject.Forms.MyMsgBox.ShowDialog();

                    Macro[18] = Module1.MsInput;
                    bool2 = Macro[18] < 1.0 || Macro[18] > 999.0 || Conversion.Int(Macro[18]) != Macro[18];
                }
                while (bool2);

                // The section height is offered as the default offset between the purlin top and
                // the rafter top. The answer goes into both Macro[30] and DecaPex.
                Macro[30] = Module1.TableauDeStruct[Convert.ToInt32(System.Math.Round(Macro[18]))].hauteur;
                PictureBox68.Visible = false;

                do
                {
                    Module1.MsStyle = Conversions.ToString(11);
                    Module1.MsQuest = "Dessus PANNE / dessus TRAVERSE ?";
                    Module1.MsBtResu = 0;
                    Module1.MsInput = Macro[30];
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                    bool2 = Module1.MsBtResu == 0;
                }
                while (bool2);
                Macro[30] = Module1.MsInput;
                DecaPex = Macro[30];

                while (true)
                {
                    Module1.MsStyle = Conversions.ToString(22);
                    Module1.MsQuest = "LETTRES REPERAGE des PANNES ?\n(3 lettres maxi)";
                    Module1.MsBtResu = 0;
                    Module1.MsInputSt = RepPa;
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                    bool2 = Module1.MsBtResu == 0;
                    if (bool2)
                        continue;
                    RepPa = Module1.MsInputSt;
                    bool2 = (Strings.Len(RepPa) > 3);
                    if (!bool2)
                        break;
                }

                Repdo = RepPa;
                CodeProfil = Convert.ToInt32(System.Math.Round(Macro[18]));
                GammeCoul = 3;
                Teinte8 = 133;
                Teinte9 = 134;
                Teinte11 = 131;
                // Macro[23] is the length along the slope, width divided by cos(Ag). For 10000 at
                // Atan(0.1) that is about 10049.9. Each straight head shortens it by that column's
                // depth over cos(Ag).
                Ag = System.Math.Atan((Macro[4] - Macro[3]) / Macro[1]);
                Macro[23] = Macro[1] / System.Math.Cos(Ag);
                bool2 = Macro[100] == 1.0;
                if (bool2)
                    Macro[23] = Macro[23] - Hpo / System.Math.Cos(Ag);
                bool2 = Macro[99] == 1.0;
                if (bool2)
                    Macro[23] = Macro[23] - Hpo2 / System.Math.Cos(Ag);
                NomProfil = Module1.TableauDeStruct[Convert.ToInt32(System.Math.Round(Macro[18]))].nom;
                Qdo = Conversions.ToString(NomProfil[0]);
                Q1do = Qdo + Conversions.ToString(NomProfil[1]);
                Codeforme1 = 1;
                bool2 = string.Compare(Qdo, "I", false) == 0 | string.Compare(Qdo, "H", false) == 0;
                if (bool2)
                    Codeforme1 = 2;
                bool2 = string.Compare(Q1do, "TC", false) == 0 | string.Compare(Q1do, "TG", false) == 0;
                if (bool2)
                    Codeforme1 = 1;
                bool2 = string.Compare(Q1do, "TR", false) == 0;
                if (bool2)
                    Codeforme1 = 9;
                bool2 = string.Compare(Q1do, "TP", false) == 0;
                if (bool2)
                    Codeforme1 = 1;
                bool2 = string.Compare(Qdo, "U", false) == 0;
                if (bool2)
                    Codeforme1 = 4;
                bool2 = string.Compare(Qdo, "Z", false) == 0;
                if (bool2)
                    Codeforme1 = 7;
                Codeforme2 = Codeforme1;

                // Both edge distances are measured along the slope. Their prompts are forced to 0
                // each time, and any value is accepted.
                do
                {
                    Module1.MsStyle = Conversions.ToString(11);
                    Module1.MsQuest = "Distance 1ère PANNE HAUTE depuis le HAUT de PENTE ? ";
                    Module1.MsBtResu = 0;
                    Macro[19] = 0.0;
                    Module1.MsInput = Macro[19];
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                    bool2 = Module1.MsBtResu == 0;
                }
                while (bool2);
                Macro[19] = Module1.MsInput;

                do
                {
                    Module1.MsStyle = Conversions.ToString(11);
                    Module1.MsQuest = "Distance dernière PANNE BASSE depuis le BAS de PENTE ? ";
                    Module1.MsBtResu = 0;
                    Macro[20] = 0.0;
                    Module1.MsInput = Macro[20];
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                    bool2 = Module1.MsBtResu == 0;
                }
                while (bool2);
                Macro[20] = Module1.MsInput;

                // Overhang beyond the west frame must not be negative; 0 means no overhang piece
                // is drawn.
                while (true)
                {
                    Module1.MsStyle = Conversions.ToString(11);
                    Module1.MsQuest = "Distance EXTERIEURE ABOUT de PANNE depuis PREMIER portique\nà l'OUEST ?\n... ou 0 si pas d'ABOUT";
                    Module1.MsBtResu = 0;
                    Macro[21] = 0.0;
                    Module1.MsInput = Macro[21];
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                    bool2 = Module1.MsBtResu == 0;
                    if (bool2)
                        continue;
                    Macro[21] = Module1.MsInput;
                    bool2 = Macro[21] < 0.0;
                    if (!bool2)
                        break;
                }

                while (true)
                {
                    Module1.MsStyle = Conversions.ToString(11);
                    Module1.MsQuest = "Distance EXTERIEURE ABOUT de PANNE depuis DERNIER portique\nà l'EST ?\n... ou 0 si pas d'ABOUT";
                    Module1.MsBtResu = 0;
                    Macro[22] = 0.0;
                    Module1.MsInput = Macro[22];
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                    bool2 = Module1.MsBtResu == 0;
                    if (bool2)
                        continue;
                    Macro[22] = Module1.MsInput;
                    bool2 = Macro[22] < 0.0;
                    if (!bool2)
                        break;
                }

                // Each purlin line is drawn as an optional east overhang, one segment per bay from
                // east to west, and an optional west overhang. For the high purlin at slope
                // distance d from the high edge, y drops by d·cos(Ag) and z by d·sin(Ag).
                bool2 = Macro[22] != 0.0;
                if (bool2)
                {
                    Agd = -Ag * 180.0 / Math.PI;
                    bool2 = Macro[99] == 0.0;
                    if (bool2)
                    {
                        y10 = Macro[13] + Macro[1] - Macro[19] * System.Math.Cos(Ag);
                        z10 = Macro[4] - Macro[19] * System.Math.Sin(Ag);
                    }
                    else
                    {
                        // A straight high head moves the reference inward by Hpo2 horizontally and
                        // down by Hpo2·tan(Ag), to the point where the rafter meets the column's
                        // inner face.
                        y10 = Macro[13] + Macro[1] - Macro[19] * System.Math.Cos(Ag) - Hpo2;
                        z10 = Macro[4] - Macro[19] * System.Math.Sin(Ag) - Hpo2 * System.Math.Tan(Ag);
                    }
                    // The east overhang runs from Macro[22] beyond the east frame back to the east
                    // frame.
                    x10 = Macro[12] + Macro[11] + Macro[22];
                    x20 = x10 - Macro[22];
                    PannesBatTRANS();
                }
                Agd = -Ag * 180.0 / Math.PI;
                bool2 = Macro[99] == 0.0;
                if (bool2)
                {
                    y10 = Macro[13] + Macro[1] - Macro[19] * System.Math.Cos(Ag);
                    z10 = Macro[4] - Macro[19] * System.Math.Sin(Ag);
                }
                else
                {
                    y10 = Macro[13] + Macro[1] - Macro[19] * System.Math.Cos(Ag) - Hpo2;
                    z10 = Macro[4] - Macro[19] * System.Math.Sin(Ag) - Hpo2 * System.Math.Tan(Ag);
                }
                // The main run starts with bay n at the east frame. The loop then covers bays n-1
                // down to 1, leaving x20 at the west frame, Macro[12].
                x10 = Macro[12] + Macro[11];
                x20 = x10 - Macro1[Convert.ToInt32(System.Math.Round(Macro[9]))];
                PannesBatTRANS();

                for (i = Convert.ToInt32(System.Math.Round(Macro[9] - 1.0)); i >= 1; i--)
                {
                    x10 = x20;
                    x20 -= Macro1[i];
                    PannesBatTRANS();
                }
                bool2 = Macro[21] != 0.0;
                if (bool2)
                {
                    Agd = -Ag * 180.0 / Math.PI;
                    bool2 = Macro[99] == 0.0;
                    if (bool2)
                    {
                        y10 = Macro[13] + Macro[1] - Macro[19] * System.Math.Cos(Ag);
                        z10 = Macro[4] - Macro[19] * System.Math.Sin(Ag);
                    }
                    else
                    {
                        y10 = Macro[13] + Macro[1] - Macro[19] * System.Math.Cos(Ag) - Hpo2;
                        z10 = Macro[4] - Macro[19] * System.Math.Sin(Ag) - Hpo2 * System.Math.Tan(Ag);
                    }
                    // The west overhang continues from x20, the west frame, a further Macro[21]
                    // westward.
                    x10 = x20;
                    x20 -= Macro[21];
                    PannesBatTRANS();
                }
                bool2 = Macro[22] != 0.0;
                if (bool2)
                {
                    Agd = -Ag * 180.0 / Math.PI;
                    bool2 = Macro[100] == 0.0;
                    if (bool2)
                    {
                        // The low purlin is measured up the slope from the low edge, so y and z
                        // increase by Macro[20]·cos and Macro[20]·sin. A straight low head first
                        // shifts by Hpo and Hpo·tan(Ag).
                        y10 = Macro[13] + Macro[20] * System.Math.Cos(Ag);
                        z10 = Macro[3] + Macro[20] * System.Math.Sin(Ag);
                    }
                    else
                    {
                        y10 = Macro[13] + Hpo + Macro[20] * System.Math.Cos(Ag);
                        z10 = Macro[3] + Hpo * System.Math.Tan(Ag) + Macro[20] * System.Math.Sin(Ag);
                    }
                    x10 = Macro[12] + Macro[11] + Macro[22];
                    x20 = x10 - Macro[22];
                    PannesBatTRANS();
                }
                Agd = -Ag * 180.0 / Math.PI;
                bool2 = Macro[100] == 0.0;
                if (bool2)
                {
                    y10 = Macro[13] + Macro[20] * System.Math.Cos(Ag);
                    z10 = Macro[3] + Macro[20] * System.Math.Sin(Ag);
                }
                else
                {
                    y10 = Macro[13] + Hpo + Macro[20] * System.Math.Cos(Ag);
                    z10 = Macro[3] + Hpo * System.Math.Tan(Ag) + Macro[20] * System.Math.Sin(Ag);
                }
                x10 = Macro[12] + Macro[11];
                x20 = x10 - Macro1[Convert.ToInt32(System.Math.Round(Macro[9]))];
                PannesBatTRANS();

                for (i = Convert.ToInt32(System.Math.Round(Macro[9] - 1.0)); i >= 1; i--)
                {
                    x10 = x20;
                    x20 -= Macro1[i];
                    PannesBatTRANS();
                }
                bool2 = Macro[21] != 0.0;
                if (bool2)
                {
                    Agd = -Ag * 180.0 / Math.PI;
                    bool2 = Macro[100] == 0.0;
                    if (bool2)
                    {
                        y10 = Macro[13] + Macro[20] * System.Math.Cos(Ag);
                        z10 = Macro[3] + Macro[20] * System.Math.Sin(Ag);
                    }
                    else
                    {
                        y10 = Macro[13] + Hpo + Macro[20] * System.Math.Cos(Ag);
                        z10 = Macro[3] + Hpo * System.Math.Tan(Ag) + Macro[20] * System.Math.Sin(Ag);
                    }
                    x10 = x20;
                    x20 -= Macro[21];
                    PannesBatTRANS();
                }

                SRmiroirDemi();
                regenere();

                do
                {
                    Module1.MsStyle = Conversions.ToString(0);
                    Module1.MsQuest = "POSITION des PANNES HAUTES et BASSES :";
                    Module1.MsNBt = 2;
                    Module1.MsBtLab[1] = "CORRECT";
                    Module1.MsBtLab[2] = "Recommencer";
                    Module1.MsBtFocus = 1;
                    Module1.MsBtResu = 0;
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                    bool2 = Module1.MsBtResu == 0;
                }
                while (bool2);

                // Restart restores Pex1, redraws, and repeats the whole purlin stage from its
                // first question.
                bool2 = Module1.MsBtResu == 2;
                if (bool2)
                {
                    Pex1 = Pex1sos;
                    regenere();
                    continue;
                }

                // pannes intermédiaires
                Macro[24] = 0.0;
                // Intermediate purlin state: Macro[24] is the count placed, Macro[25] the slope
                // length still free (rounded to 0.1 mm), and Macro[26] the last answer reused as
                // the next prefill. Macro[27] is the running distance from the high edge,
                // Macro[29] the last spacing, and Macro21 the index in Macro2 of the last station,
                // starting at 10.
                Macro[25] = System.Math.Round(Macro[23] - Macro[19] - Macro[20], 1);
                Macro[26] = 0.0;
                bool1 = Macro[99] == 1.0;
                if (bool1)
                    Macro[27] = Macro[19] + Hpo2 / System.Math.Cos(Ag);
                else
                    Macro[27] = Macro[19];
                Macro[28] = 0.0;
                Macro[29] = 0.0;
                // Macro2[1] holds the first high purlin station, the base that a step-back
                // subtracts when it returns to the first intermediate.
                Macro2[1] = Macro[19];
                Macro2[2] = System.Math.Round(Macro[23] - Macro[20], 0);
                Macro2[3] = System.Math.Round(Macro[23], 0);
                Macro21 = 10.0;

                while (true)
                {
                    while (true)
                    {
                        Module1.MsStyle = Conversions.ToString(11);
                        // With slope length 10049.9 and edge distances 200 and 150, the first
                        // prompt reports 9699.9 mm remaining.
                        Module1.MsQuest = "Distance PANNE intermédiaire N° " + Conversions.ToString(Macro[24] + 1.0) + " de la panne précédente ?\n... il reste " + Conversions.ToString(Macro[25]) + " mm\n" + "( 0 si FIN, -1 efface dernière série )";
                        Module1.MsBtResu = 0;
                        Module1.MsInput = Macro[26];
                        My.MyProject.Forms.MyMsgBox.ShowDialog();
                        bool2 = Module1.MsBtResu == 0;
                        if (bool2)
                            continue;
                        Macro[26] = Module1.MsInput;
                        // Answers below -1 or above the remaining length are refused. -1 removes
                        // the last purlin, 0 ends the series, and any other value in range places
                        // a purlin at that spacing.
                        bool2 = Macro[26] < -1.0 || Macro[26] > Macro[25];
                        if (bool2)
                            continue;
                        bool2 = Macro[26] == -1.0;
                        if (!bool2)
                            break;
                        // Stepping back only works after at least one intermediate purlin. The
                        // most recent spacing (Macro[29]) is given back to the remaining and
                        // running lengths, and the spacing before it, from the stations in
                        // Macro2, becomes the most recent.
                        bool1 = Macro[24] > 0.0;
                        if (bool1)
                        {
                            // Trace: with Macro[19] = 200 and spacings 1000 then 1500, Macro[27]
                            // went 200→1200→2700, giving Macro2[11] = 1200, Macro2[12] = 2700 and
                            // Macro21 = 12. A step back sets Macro21 to 11, returns 1500 to
                            // Macro[25], sets Macro[27] to 1200, and sets Macro[29] to Macro2[11]
                            // - Macro2[1] = 1000.
                            Pex1 = Convert.ToInt32(System.Math.Round(Pex1 - Macro[28]));
                            Macro[24] = Macro[24] - 1.0;
                            Macro21 = Macro21 - 1.0;
                            Macro[25] = Macro[25] + Macro[29];
                            Macro[27] = Macro[27] - Macro[29];
                            Macro[29] = Macro2[Convert.ToInt32(System.Math.Round(Macro21))] - Macro2[Macro21 > 11.0 ? Convert.ToInt32(System.Math.Round(Macro21 - 1.0)) : 1];
                            regenere();
                        }
                    }

                    bool2 = Macro[26] == 0.0;
                    if (bool2)
                        break;
                    // Accepting a spacing advances the count, uses up that length, moves the
                    // running distance, and records the station in Macro2[Macro21]. With a
                    // straight high head, the station excludes the Hpo2/cos part, so it stays
                    // comparable with Macro2[1].
                    Macro[28] = 0.0;
                    Macro[29] = Macro[26];
                    Macro[24] = Macro[24] + 1.0;
                    Macro[25] = Macro[25] - Macro[26];
                    Macro[27] = Macro[27] + Macro[26];
                    Macro21 = Macro21 + 1.0;
                    bool2 = Macro[99] == 1.0;
                    if (bool2)
                        Macro2[Convert.ToInt32(System.Math.Round(Macro21))] = Macro[27] - Hpo2 / System.Math.Cos(Ag);
                    else
                    {
                        Macro2[Convert.ToInt32(System.Math.Round(Macro21))] = Macro[27];
                    }
                    bool2 = Macro[22] != 0.0;
                    if (bool2)
                    {
                        Agd = -Ag * 180.0 / Math.PI;
                        // Same east overhang / bays / west overhang sequence as the edge purlins,
                        // positioned Macro[27] along the slope from the high edge.
                        y10 = Macro[13] + Macro[1] - Macro[27] * System.Math.Cos(Ag);
                        z10 = Macro[4] - Macro[27] * System.Math.Sin(Ag);
                        x10 = Macro[12] + Macro[11] + Macro[22];
                        x20 = x10 - Macro[22];
                        PannesBatTRANS();
                    }
                    Agd = -Ag * 180.0 / Math.PI;
                    y10 = Macro[13] + Macro[1] - Macro[27] * System.Math.Cos(Ag);
                    z10 = Macro[4] - Macro[27] * System.Math.Sin(Ag);
                    x10 = Macro[12] + Macro[11];
                    x20 = x10 - Macro1[Convert.ToInt32(System.Math.Round(Macro[9]))];
                    PannesBatTRANS();

                    for (i = Convert.ToInt32(System.Math.Round(Macro[9] - 1.0)); i >= 1; i--)
                    {
                        x10 = x20;
                        x20 -= Macro1[i];
                        PannesBatTRANS();
                    }
                    bool2 = Macro[21] != 0.0;
                    if (bool2)
                    {
                        Agd = -Ag * 180.0 / Math.PI;
                        y10 = Macro[13] + Macro[1] - Macro[27] * System.Math.Cos(Ag);
                        z10 = Macro[4] - Macro[27] * System.Math.Sin(Ag);
                        x10 = x20;
                        x20 -= Macro[21];
                        PannesBatTRANS();
                    }
                    SRmiroirDemi();
                    regenere();
                }

                do
                {
                    Module1.MsStyle = Conversions.ToString(0);
                    Module1.MsQuest = " PANNES INTERMEDIAIRES :";
                    Module1.MsNBt = 2;
                    Module1.MsBtLab[1] = "CORRECT";
                    Module1.MsBtLab[2] = "Recommencer";
                    Module1.MsBtFocus = 1;
                    Module1.MsBtResu = 0;
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                    bool2 = Module1.MsBtResu == 0;
                }
                while (bool2);
                // Restart of the intermediate series restores Pex1 and repeats the whole purlin
                // stage, including the high and low purlins.
                bool2 = Module1.MsBtResu == 2;
                if (!bool2)
                    break;

                Pex1 = Pex1sos;
                regenere();
            }

            // acrotères
            while (true)
            {
                // Parapet stage loop with the same save, confirm and restore pattern on Pex1.
                Pex1sos = Pex1;

                // Clears Macro[50..59]. Macro[60] and Macro[61] are outside this range, so the
                // low-rail level prompt can open on a previous answer.
                i = 50;
                do
                {
                    Macro[i] = 0.0;
                    checked { ++i; }
                }
                while (!(i > 59));

                Module1.MsStyle = Conversions.ToString(0);
                Module1.MsQuest = "Y A T'IL des ACROTERES ? ";
                Module1.MsNBt = 2;
                Module1.MsBtLab[1] = "Oui";
                Module1.MsBtLab[2] = "Non";
                Module1.MsBtFocus = 1;
                Module1.MsBtResu = 0;
                My.MyProject.Forms.MyMsgBox.ShowDialog();
                // Button 2 or a closed dialog records no parapet in Macro[50] and moves on to the
                // footings.
                bool2 = Module1.MsBtResu == 2 | Module1.MsBtResu == 0;
                if (bool2)
                {
                    Macro[50] = 0.0;
                    break;
                }
                Macro[50] = 1.0;
                // Level on top of the bayonets must be nonzero and not below the low-slope level
                // Macro[3].
                while (true)
                {
                    Module1.MsStyle = Conversions.ToString(11);
                    Module1.MsQuest = "Niveau SUR BAIONNETTE (deduit lisse acrotère) ? ";
                    Module1.MsBtResu = 0;
                    Module1.MsInput = 0.0;
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                    bool2 = Module1.MsBtResu == 0;
                    if (bool2)
                        continue;
                    Macro[52] = Module1.MsInput;
                    bool2 = Macro[52] == 0.0 || Macro[52] < Macro[3];
                    if (!bool2)
                        break;
                }

                AideDO = "Aide_isical_extraitcata.bmp";
                Aide();
                while (true)
                {
                    Module1.MsStyle = Conversions.ToString(11);
                    Module1.MsQuest = "Code profil BAIONNETTE ?";
                    Module1.MsInput = 0.0;
                    My.MyProject.Forms.MyMsgBox.ShowDialog();

                    Macro[51] = Module1.MsInput;
                    bool2 = Macro[51] < 1.0 || Macro[51] > 999.0 || Conversion.Int(Macro[51]) != Macro[51];
                    if (bool2)
                        continue;
                    NomProfil = Module1.TableauDeStruct[Convert.ToInt32(System.Math.Round(Macro[51]))].nom;
                    Qdo = Conversions.ToString(NomProfil[0]);
                    bool2 = (string.Compare(Qdo, "I", false) != 0 & string.Compare(Qdo, "H", false) != 0);
                    if (!bool2)
                        break;
                    Interaction.MsgBox("BAIONNETTE en I ou H seulement !", MsgBoxStyle.OkOnly, "Bâtiment Appentis");
                }
                Macro[53] = Module1.TableauDeStruct[Convert.ToInt32(System.Math.Round(Macro[51]))].hauteur;
                Macro[54] = Module1.TableauDeStruct[Convert.ToInt32(System.Math.Round(Macro[51]))].largeur;

                PictureBox68.Visible = false;
                while (true)
                {
                    Module1.MsStyle = Conversions.ToString(22);
                    Module1.MsQuest = "LETTRES REPERAGE des  BAIONNETTES ?\n(3 lettres maxi)";
                    Module1.MsBtResu = 0;
                    Module1.MsInputSt = RepBa;
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                    bool2 = Module1.MsBtResu == 0;
                    if (bool2)
                        continue;
                    RepBa = Module1.MsInputSt;
                    bool2 = Strings.Len(RepBa) > 3;
                    if (!bool2)
                        break;
                }
                Ag = System.Math.Atan((Macro[4] - Macro[3]) / Macro[1]);

                // baïonnettes
                CodeProfil = Convert.ToInt32(System.Math.Round(Macro[51]));
                // Bayonets go through the column routine, starting at the column head (z10) and
                // rising to Macro[52] (z20). A sloped head starts on the roof line and passes it
                // to SR3poteauTRANS.
                CodeForme = 2;
                Repdo = RepBa;
                x10 = Macro[11] + Macro[12];
                y10 = 0.0 + Macro[13];
                z20 = Macro[52];
                bool2 = Macro[100] == 0.0;
                if (bool2)
                    z10 = Macro[3];
                else
                    z10 = Macro[3] + Hpo * System.Math.Tan(Ag);
                GammeCoul = 2;
                Teinte8 = 72;
                Teinte9 = 74;
                Teinte11 = 71;
                Agpex = 0.0;
                SRpoteauTRANS();

                bool2 = Macro[100] == 0.0;
                if (bool2)
                {
                    x3 = x10;
                    y3 = Macro[13];
                    z3 = Macro[3];
                    x4 = x10;
                    y4 = Macro[13] + Macro[1];
                    z4 = Macro[4];
                    SR3poteauTRANS();
                }
                if (MacroType < 3.0)
                {
                // North bayonets follow the north column heads and are drawn only when MacroType
                // is below 3.
                y10 = Macro[1] + Macro[13];
                bool2 = Macro[99] == 0.0;
                if (bool2)
                    z10 = Macro[4];
                else
                    z10 = Macro[4] - Hpo2 * System.Math.Tan(Ag);
                Agpex = 180.0;
                SRpoteauTRANS();

                bool2 = Macro[99] == 0.0;
                if (bool2)
                {
                    x3 = x10;
                    y3 = Macro[13];
                    z3 = Macro[3];
                    x4 = x10;
                    y4 = Macro[13] + Macro[1];
                    z4 = Macro[4];
                    SR3poteauTRANS();
                }
                }

                // One south bayonet, and a north one when present, at every further frame,
                // stepping west by the spans in reverse order.
                bool2 = Macro[9] != 0.0;
                if (bool2)
                {
                    nbTravees = Convert.ToInt32(System.Math.Round(Macro[9]));
                    for (i = 1; i <= nbTravees; i++)
                    {
                        x10 -= Macro1[Convert.ToInt32(System.Math.Round(Macro[9] + 1.0 - i))];
                        y10 = 0.0 + Macro[13];
                        bool2 = Macro[100] == 0.0;
                        if (bool2)
                            z10 = Macro[3];
                        else
                            z10 = Macro[3] + Hpo * System.Math.Tan(Ag);
                        Agpex = 0.0;
                        SRpoteauTRANS();

                        bool2 = Macro[100] == 0.0;
                        if (bool2)
                        {
                            x3 = x10;
                            y3 = Macro[13];
                            z3 = Macro[3];
                            x4 = x10;
                            y4 = Macro[13] + Macro[1];
                            z4 = Macro[4];
                            SR3poteauTRANS();
                        }
                        if (MacroType < 3.0)
                        {
                        y10 = Macro[1] + Macro[13];
                        bool2 = Macro[99] == 0.0;
                        if (bool2)
                            z10 = Macro[4];
                        else
                            z10 = Macro[4] - Hpo2 * System.Math.Tan(Ag);
                        Agpex = 180.0;
                        SRpoteauTRANS();

                        bool2 = Macro[99] == 0.0;
                        if (bool2)
                        {
                            x3 = x10;
                            y3 = Macro[13];
                            z3 = Macro[3];
                            x4 = x10;
                            y4 = Macro[13] + Macro[1];
                            z4 = Macro[4];
                            SR3poteauTRANS();
                        }
                        }
                    }
                }

                SRmiroirDemi();
                regenere();

                // lisses supérieures
                AideDO = "Aide_isical_extraitcata.bmp";
                Aide();
                // A code of 0 skips both the top rail and the low rail; otherwise the profile must
                // start with "U" or "T".
                bool avecLisse = true;
                while (true)
                {
                    Module1.MsStyle = Conversions.ToString(11);
                    Module1.MsQuest = "Code profil LISSE SUPERIEURE (U à plat ou TUBE à plat) ? \n (0 = pas de LISSE) ";
                    Module1.MsInput = 0.0;
                    My.MyProject.Forms.MyMsgBox.ShowDialog();

                    Macro[55] = Module1.MsInput;
                    bool2 = Macro[55] == 0.0;
                    if (bool2)
                    {
                        avecLisse = false;
                        break;
                    }
                    bool2 = Macro[55] < 1.0 || Macro[55] > 999.0 || Conversion.Int(Macro[55]) != Macro[55];
                    if (bool2)
                        continue;
                    NomProfil = Module1.TableauDeStruct[Convert.ToInt32(System.Math.Round(Macro[55]))].nom;
                    Qdo = Conversions.ToString(NomProfil[0]);
                    bool2 = (string.Compare(Qdo, "U", false) != 0 & string.Compare(Qdo, "T", false) != 0);
                    if (!bool2)
                        break;
                    Interaction.MsgBox("LISSE en U ou TUBE seulement !", MsgBoxStyle.OkOnly, "Bâtiment appentis");
                }

                if (avecLisse)
                {
                    // Section height goes to Macro[58] and width to Macro[59]. The height offsets
                    // the low rail's Y and the width lifts a tube's axis.
                    Macro[58] = Module1.TableauDeStruct[Convert.ToInt32(System.Math.Round(Macro[55]))].hauteur;
                    Macro[59] = Module1.TableauDeStruct[Convert.ToInt32(System.Math.Round(Macro[55]))].largeur;

                    PictureBox68.Visible = false;

                    while (true)
                    {
                        Module1.MsStyle = Conversions.ToString(22);
                        Module1.MsQuest = "LETTRES REPERAGE des LISSES ACROTERES ?\n(3 lettres maxi)";
                        Module1.MsBtResu = 0;
                        Module1.MsInputSt = RepLa;
                        My.MyProject.Forms.MyMsgBox.ShowDialog();
                        bool2 = Module1.MsBtResu == 0;
                        if (bool2)
                            continue;
                        RepLa = Module1.MsInputSt;
                        bool2 = Strings.Len(RepLa) > 3;
                        if (!bool2)
                            break;
                    }

                    // Outward overhang of the rail beyond the bayonet face, prefilled with
                    // Macro[56], which this stage clears to 0.
                    do
                    {
                        Module1.MsStyle = Conversions.ToString(11);
                        Module1.MsQuest = "DEBORD extérieur LISSE par rapport au BORD extérieur baîonnette ? ";
                        Module1.MsBtResu = 0;
                        Module1.MsInput = Macro[56];
                        My.MyProject.Forms.MyMsgBox.ShowDialog();
                        bool2 = Module1.MsBtResu == 0;
                    }
                    while (bool2);

                    Macro[56] = Module1.MsInput;

                    GammeCoul = 1;
                    Teinte8 = 32;
                    Teinte9 = 34;
                    Teinte11 = 30;
                    CodeProfil = Convert.ToInt32(System.Math.Round(Macro[55]));
                    Repdo = RepLa;

                    // Qdo still holds the top rail's first letter here. A tube is raised by half
                    // its width and uses CodeForme 1, while a U uses 3 on the south side and 4 on
                    // the north side.
                    bool2 = string.Compare(Qdo, "T", false) == 0;
                    if (bool2)
                        z10 = Macro[52] + Macro[59] / 2.0;
                    else
                        z10 = Macro[52];
                    z20 = z10;
                    bool2 = string.Compare(Qdo, "T", false) == 0;
                    if (bool2)
                        CodeForme = 1;
                    else
                        CodeForme = 3;
                    // The south rail sits Macro[56] outside the south face and runs bay by bay
                    // from the east frame westward, with Agpex 90.
                    y10 = Macro[13] - Macro[56];
                    y20 = y10;
                    x10 = Macro[12] + Macro[11];
                    x20 = x10 - Macro1[Convert.ToInt32(System.Math.Round(Macro[9]))];
                    Agpex = 90.0;
                    SRroulementTRANS();

                    for (i = Convert.ToInt32(System.Math.Round(Macro[9] - 1.0)); i >= 1; i--)
                    {
                        x10 = x20;
                        x20 -= Macro1[i];
                        Agpex = 90.0;
                        SRroulementTRANS();
                    }
                    bool2 = string.Compare(Qdo, "T", false) == 0;
                    if (bool2)
                        CodeForme = 1;
                    else
                        CodeForme = 4;
                    // The north rail mirrors the south one, Macro[56] beyond the north face with
                    // Agpex -90, and is drawn only when MacroType is below 3.
                    y10 = Macro[13] + Macro[1] + Macro[56];
                    y20 = y10;
                    x10 = Macro[12] + Macro[11];
                    x20 = x10 - Macro1[Convert.ToInt32(System.Math.Round(Macro[9]))];
                    if (MacroType < 3.0)
                    {
                    Agpex = -90.0;
                    SRroulementTRANS();

                    for (i = Convert.ToInt32(System.Math.Round(Macro[9] - 1.0)); i >= 1; i--)
                    {
                        x10 = x20;
                        x20 -= Macro1[i];
                        Agpex = -90.0;
                        SRroulementTRANS();
                    }
                    }

                    SRmiroirDemi();
                    regenere();

                    // lisses basses
                    PictureBox68.Visible = true;
                    // Low rail: a code of 0 skips it. Qdo is replaced by this profile's first
                    // letter and steers its own height and shape code.
                    bool avecLisseBasse = true;
                    while (true)
                    {
                        Module1.MsStyle = Conversions.ToString(11);
                        Module1.MsQuest = "Code profil LISSE BASSE (U à plat ou TUBE à plat) ? \n (0 = pas de LISSE BASSE) ";
                        Module1.MsInput = 0.0;
                        My.MyProject.Forms.MyMsgBox.ShowDialog();

                        Macro[57] = Module1.MsInput;
                        bool2 = Macro[57] == 0.0;
                        if (bool2)
                        {
                            avecLisseBasse = false;
                            break;
                        }
                        bool2 = Macro[57] < 1.0 || Macro[57] > 999.0 || Conversion.Int(Macro[57]) != Macro[57];
                        if (bool2)
                            continue;
                        NomProfil = Module1.TableauDeStruct[Convert.ToInt32(System.Math.Round(Macro[57]))].nom;
                        Qdo = Conversions.ToString(NomProfil[0]);
                        bool2 = (string.Compare(Qdo, "U", false) != 0 & string.Compare(Qdo, "T", false) != 0);
                        if (!bool2)
                            break;
                        Interaction.MsgBox("LISSE en U ou TUBE seulement !", MsgBoxStyle.OkOnly, "Dorvivel");
                    }

                    if (avecLisseBasse)
                    {
                        Macro[60] = Module1.TableauDeStruct[Convert.ToInt32(System.Math.Round(Macro[57]))].largeur;

                        PictureBox68.Visible = false;

                        // Level under the low rail must be nonzero and lie between Macro[3] and
                        // the bayonet top Macro[52], inclusive.
                        while (true)
                        {
                            Module1.MsStyle = Conversions.ToString(11);
                            Module1.MsQuest = "Niveau SOUS LISSE BASSE ? ";
                            Module1.MsBtResu = 0;
                            Module1.MsInput = Macro[61];
                            My.MyProject.Forms.MyMsgBox.ShowDialog();
                            bool2 = Module1.MsBtResu == 0;
                            if (bool2)
                                continue;
                            Macro[61] = Module1.MsInput;
                            bool2 = Macro[61] == 0.0 || Macro[61] < Macro[3] || Macro[61] > Macro[52];
                            if (!bool2)
                                break;
                        }
                        CodeProfil = Convert.ToInt32(System.Math.Round(Macro[57]));
                        Repdo = RepLa;
                        bool2 = string.Compare(Qdo, "T", false) == 0;
                        if (bool2)
                            z10 = Macro[61] + Macro[60] / 2.0;
                        else
                            z10 = Macro[61];
                        z20 = z10;
                        bool2 = string.Compare(Qdo, "T", false) == 0;
                        if (bool2)
                            CodeForme = 1;
                        else
                            CodeForme = 4;

                        // The low rail lies on the inner side of the top rail, Macro[58] further
                        // in. Each segment stops half a bayonet width, Macro[54]/2, short of each
                        // frame. With span 6000 and Macro[54] = 200, a segment runs 5800 long. The
                        // loop then starts 100 west of the next frame.
                        y10 = Macro[13] - Macro[56] + Macro[58];
                        y20 = y10;
                        x10 = Macro[12] + Macro[11] - Macro[54] / 2.0;
                        x20 = x10 - Macro1[Convert.ToInt32(System.Math.Round(Macro[9]))] + Macro[54];
                        Agpex = -90.0;
                        SRroulementTRANS();

                        for (i = Convert.ToInt32(System.Math.Round(Macro[9] - 1.0)); i >= 1; i--)
                        {
                            x10 = x20 - Macro[54];
                            x20 = x10 - Macro1[i] + Macro[54];
                            Agpex = -90.0;
                            SRroulementTRANS();
                        }

                        SRmiroirDemi();
                        regenere();

                        PictureBox68.Visible = false;
                    }
                }

                // Restart restores Pex1, redraws, and repeats the parapet stage from its first
                // question.
                do
                {
                    Module1.MsStyle = Conversions.ToString(0);
                    Module1.MsQuest = "L'ACROTERE est CORRECT et ON CONTINUE ?";
                    Module1.MsNBt = 2;
                    Module1.MsBtLab[1] = "CORRECT";
                    Module1.MsBtLab[2] = "Recommencer";
                    Module1.MsBtFocus = 1;
                    Module1.MsBtResu = 0;
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                    bool2 = Module1.MsBtResu == 0;
                }
                while (bool2);
                bool2 = Module1.MsBtResu == 2;
                if (!bool2)
                    break;

                Pex1 = Pex1sos;
                regenere();
            }

            // massifs béton
            while (true)
            {
                // The footing stage saves and restores epu1 instead of Pex1.
                epu1sos = epu1;

                // Clears Macro[70..79], so the size prompts open on 0 for every pass.
                i = 70;
                do
                {
                    Macro[i] = 0.0;
                    checked { ++i; }
                }
                while (!(i > 79));

                Module1.MsStyle = Conversions.ToString(0);
                Module1.MsQuest = "VOULEZ-VOUS REPRESENTER les MASSIFS BETON ? ";
                Module1.MsNBt = 2;
                Module1.MsBtLab[1] = "Oui";
                Module1.MsBtLab[2] = "Non";
                Module1.MsBtFocus = 1;
                Module1.MsBtResu = 0;
                My.MyProject.Forms.MyMsgBox.ShowDialog();
                // Button 2 or a closed dialog skips the footings and goes straight to the final
                // calls.
                bool2 = Module1.MsBtResu == 2 | Module1.MsBtResu == 0;
                if (bool2)
                    break;

                do
                {
                    Module1.MsStyle = Conversions.ToString(11);
                    Module1.MsQuest = "LONGUEUR MASSIF (sens X longitudinal) ? ";
                    Module1.MsBtResu = 0;
                    Module1.MsInput = Macro[71];
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                    bool2 = Module1.MsBtResu == 0;
                }
                while (bool2);
                Macro[71] = Module1.MsInput;
                do
                {
                    Module1.MsStyle = Conversions.ToString(11);
                    Module1.MsQuest = "LARGEUR MASSIF (sens Y transversal) ? ";
                    Module1.MsBtResu = 0;
                    Module1.MsInput = Macro[72];
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                    bool2 = Module1.MsBtResu == 0;
                }
                while (bool2);
                Macro[72] = Module1.MsInput;
                do
                {
                    Module1.MsStyle = Conversions.ToString(11);
                    Module1.MsQuest = "HAUTEUR MASSIF (sens Z vertical) ? ";
                    Module1.MsBtResu = 0;
                    Module1.MsInput = Macro[70];
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                    bool2 = Module1.MsBtResu == 0;
                }
                while (bool2);
                Macro[70] = Module1.MsInput;

                do
                {
                    Module1.MsStyle = Conversions.ToString(11);
                    Module1.MsQuest = "Niveau SUR massifs ? ";
                    Module1.MsBtResu = 0;
                    Module1.MsInput = Macro[2];
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                    bool2 = Module1.MsBtResu == 0;
                }
                while (bool2);
                // The level on top of the footings is prefilled with the column foot level
                // Macro[2].
                Macro[73] = Module1.MsInput;

                // q, Lg1, Lg2, h and z10 are shared inputs read by MassifsBatiment2pentes; q is
                // reassigned again here.
                q = 252.0;

                Lg1 = Macro[71];
                Lg2 = Macro[72];
                h = Macro[70];
                z10 = Macro[73];

                // sud
                x10 = Macro[11] + Macro[12];
                // South footings are centred on the column depth, Hpo/2 in from the south face, at
                // the east frame and then at each frame westward.
                y10 = Macro[13] + Hpo / 2.0;
                MassifsBatiment2pentes();
                nbTravees = Convert.ToInt32(System.Math.Round(Macro[9]));
                for (i = 1; i <= nbTravees; i++)
                {
                    x10 -= Macro1[Convert.ToInt32(System.Math.Round(Macro[9] + 1.0 - i))];
                    MassifsBatiment2pentes();
                }
                // nord
                if (MacroType < 3.0)
                {
                x10 = Macro[11] + Macro[12];
                // North footings are centred Hpo2/2 in from the north face and are drawn only when
                // MacroType is below 3.
                y10 = Macro[1] + Macro[13] - Hpo2 / 2.0;
                MassifsBatiment2pentes();
                nbTravees = Convert.ToInt32(System.Math.Round(Macro[9]));
                for (i = 1; i <= nbTravees; i++)
                {
                    x10 -= Macro1[Convert.ToInt32(System.Math.Round(Macro[9] + 1.0 - i))];
                    MassifsBatiment2pentes();
                }
                }
                SRmiroirDemi();
                regenere();

                AideDO = "Aide_PortiqueTRANS_2.bmp";
                Aide();
                do
                {
                    Module1.MsStyle = Conversions.ToString(0);
                    Module1.MsQuest = "Les MASSIFS sont CORRECTS et ON CONTINUE ";
                    Module1.MsNBt = 2;
                    Module1.MsBtLab[1] = "CORRECT";
                    Module1.MsBtLab[2] = "Recommencer";
                    Module1.MsBtFocus = 1;
                    Module1.MsBtResu = 0;
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                    bool2 = Module1.MsBtResu == 0;
                }
                while (bool2);
                // Restart restores epu1, redraws, and repeats the footing stage.
                bool2 = Module1.MsBtResu == 2;
                if (!bool2)
                    break;

                epu1 = epu1sos;
                regenere();
            }

            // Reached after every stage is accepted or skipped; these two calls close the macro.
            SRmacroCOMP();
            SRfinMACROmodelise();
        }

        #endregion
    }
}
