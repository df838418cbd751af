/*
 * Builds a canopy in the 3D view from a chain of modal prompts. Answers from MyMsgBox fill the
 * Macro, Macro1 and Macro2 arrays, which then drive SRtraverseTRANS for the transverse beams and,
 * if asked for, PannesBatTRANS for the high, low and intermediate purlins. Each prompt is set up
 * through Module1's MsStyle, MsQuest, button labels and MsInput or MsInputSt, and the answer
 * returns in MsBtResu. A result of 0 makes the prompt show again, and 9, where it is tested,
 * returns at once. Before each stage Pex1 is copied to Pex1sos, so Recommencer or Annuler can copy
 * it back and regenerate the drawing.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using Math = System.Math;

namespace DravaVia
{
    public partial class Form1 : System.Windows.Forms.Form
    {
        /// <summary>
        /// Runs the whole canopy dialogue and drawing in one pass. It ends by returning early on a
        /// 9 answer or a zero bay count, or by calling SRmacroCOMP and SRfinMACROmodelise. Geometry
        /// reaches SRtraverseTRANS and PannesBatTRANS only through the members x10, y10, z10, x20,
        /// y20, z20, Agd, Repdo, CodeProfil and the colour fields, so these are assigned just
        /// before every such call.
        /// </summary>
        private void AuventTRANS()
        {
            // Hold rounded copies of the bay count Macro[9], used as upper bounds for the bay
            // loops.
            int a, b, c, d;
            // Holds the pieces of the intermediate purlin prompt before they are joined with
            // string.Concat.
            string[] e;
            // Every test in this method is first stored in g, m or l and then checked. Here g is
            // true unless typdess is exactly "3D", compared as case-sensitive text.
            bool g = !(Operators.CompareString(typdess, "3D", false) == 0);
            if (g)
                Interaction.MsgBox("En vue 3D uniquement !", MsgBoxStyle.OkOnly, " Macro MODELISATION");
            else
            {
                // Module1's Ms fields are shared with MyMsgBox: they are set before each
                // ShowDialog, and MsBtResu and MsInput are read back after it.
                Module1.MsTitre = " AUVENT ";
                My.MyProject.Forms.MyMsgBox.Text = Module1.MsTitre;
                AideDO = "Aide_AuventTRANS.bmp";
                Aide();
                // MsStyle 0 is used for button-choice prompts, 1 and 11 for numeric prompts read
                // from MsInput, and 22 for text prompts read from MsInputSt.
                Module1.MsStyle = Conversions.ToString(0);
                Module1.MsQuest = "MODELISATION RAPIDE d'un AUVENT : ";
                Module1.MsNBt = 2;
                Module1.MsBtLab[1] = "Oui";
                Module1.MsBtLab[2] = "Non";
                Module1.MsBtFocus = 1;
                Module1.MsBtResu = 0;
                My.MyProject.Forms.MyMsgBox.ShowDialog();
                // Answering Non (2), or closing with MsBtResu still 0, ends the macro here with
                // nothing drawn. PictureBox68 is hidden on both branches.
                g = Module1.MsBtResu == 2 | Module1.MsBtResu == 0;
                if (g)
                    PictureBox68.Visible = false;
                else
                {
                    PictureBox68.Visible = false;
                    // Style 3 is shown without reading any answer, as a plain warning before input
                    // starts.
                    Module1.MsStyle = Conversions.ToString(3);
                    Module1.MsQuest = " ATTENTION  ... TOUTES les COTES en Mm\n... et pas de valeurs bizarres.";
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                    // i is not declared in this method, so the counter used here and in later
                    // loops is a class member that keeps its last value.
                    i = 1;
                    int k, n;
                    // Clears indexes 1 to 200 of all three arrays; index 0 is never touched. On a
                    // restart the arrays are not cleared again, so earlier answers stay as
                    // defaults.
                    do
                    {
                        Macro[i] = 0d;
                        Macro1[i] = 0d;
                        Macro2[i] = 0d;
                        i = checked(i + 1);
                        n = i;
                        k = 200;
                    }
                    while (!(n > k));
                    // The macro type and the default reference letters for beams, purlins and
                    // other parts are set once, before the repeatable loop.
                    MacroType = 5d;
                    RepTra = "T";
                    RepPa = "PA";
                    RepBa = "BA";
                    RepLa = "LA";
                    // Presets written once before the loop. Macro[6] is later overwritten by the
                    // beam profile code chosen below.
                    Macro[5] = 31d;
                    Macro[6] = 30d;
                    Macro[51] = 23d;
                    Macro[55] = 541d;
                    bool l, m;
                    // One pass asks for every beam parameter and draws the beams. Recommencer
                    // repeats the pass; CORRECT or Annuler leaves it.
                    while (true)
                    {
                        // Snapshot of Pex1 taken before anything in this pass is drawn, so it can
                        // be copied back if the pass is restarted or cancelled.
                        Pex1sos = Pex1;
                        Module1.MsStyle = Conversions.ToString(1);
                        Module1.MsQuest = "LARGEUR extérieur AUVENT ?";
                        // The prompt is prefilled with Macro[1], so on a restart the previous
                        // width is offered. A width below 1000 is asked for again.
                        while (true)
                        {
                            Module1.MsBtResu = 0;
                            Module1.MsInput = Macro[1];
                            My.MyProject.Forms.MyMsgBox.ShowDialog();
                            g = Module1.MsBtResu == 0;
                            if (g)
                                continue;
                            g = Module1.MsBtResu == 9;
                            if (g)
                            {
                                // Returns straight away. Pex1 is not restored, and SRmacroCOMP and
                                // SRfinMACROmodelise are not reached.
                                return;
                            }
                            Macro[1] = Module1.MsInput;
                            // Widths of 1000 or more are accepted. This lower bound also keeps
                            // Macro[1] non-zero for the slope division below.
                            g = Macro[1] < 1000d;
                            if (!g)
                                break;
                        }
                        Module1.MsStyle = Conversions.ToString(1);
                        Module1.MsQuest = "NIVEAU côté SUD";
                        // The south level must be non-zero; 0 repeats the prompt. The field is
                        // prefilled with the last south level.
                        while (true)
                        {
                            Module1.MsBtResu = 0;
                            Module1.MsInput = Macro[3];
                            My.MyProject.Forms.MyMsgBox.ShowDialog();
                            g = Module1.MsBtResu == 0;
                            if (g)
                                continue;
                            g = Module1.MsBtResu == 9;
                            if (g)
                            {
                                return;
                            }
                            Macro[3] = Module1.MsInput;
                            g = Macro[3] == 0d;
                            if (!g)
                                break;
                        }
                        Module1.MsStyle = Conversions.ToString(1);
                        Module1.MsQuest = "\nNiveau côté NORD ? ";
                        // Same rule as the south level: a north level of 0 is refused. Together
                        // the two levels set the slope direction and angle.
                        while (true)
                        {
                            Module1.MsBtResu = 0;
                            Module1.MsInput = Macro[4];
                            My.MyProject.Forms.MyMsgBox.ShowDialog();
                            g = Module1.MsBtResu == 0;
                            if (g)
                                continue;
                            g = Module1.MsBtResu == 9;
                            if (g)
                            {
                                return;
                            }
                            Macro[4] = Module1.MsInput;
                            g = Macro[4] == 0d;
                            if (!g)
                                break;
                        }
                        AideDO = "Aide_isical_extraitcata.bmp";
                        Aide();
                        // MsBtResu is neither reset nor tested in this loop, so this prompt cannot
                        // be cancelled with 9. MsInput is set to 0 first, so a dialog that leaves
                        // it unchanged yields 0 and is rejected.
                        while (true)
                        {
                            Module1.MsStyle = Conversions.ToString(11);
                            Module1.MsQuest = "Code profil TRAVERSES ?\n(de 1 à 1000)";
                            Module1.MsInput = 0d;
                            My.MyProject.Forms.MyMsgBox.ShowDialog();
                            Macro[6] = Module1.MsInput;
                            // Only whole numbers from 1 to 999 are accepted. For example, 45.5
                            // fails because Conversion.Int gives 45, and 1000 fails the upper
                            // bound.
                            g = Macro[6] < 1d | Macro[6] > 999d | !(Conversion.Int(Macro[6]) == Macro[6]);
                            if (g)
                            {
                                continue;
                            }
                            // The profile code is used directly as the index into
                            // Module1.TableauDeStruct, and only the first character of its name is
                            // kept in Qdo.
                            NomProfil = Module1.TableauDeStruct[checked((int)Math.Round(Macro[6]))].nom;
                            Qdo = Conversions.ToString(NomProfil[0]);
                            g = !(Operators.CompareString(Qdo, "I", false) == 0) & !(Operators.CompareString(Qdo, "H", false) == 0);
                            if (!g)
                            {
                                break;
                            }
                            Interaction.MsgBox("Traverses en I ou H seulement !", MsgBoxStyle.OkOnly, "AUVENT");
                        }

                        // Height of the chosen beam profile, read from the same table entry as the
                        // name.
                        Htr = Module1.TableauDeStruct[checked((int)Math.Round(Macro[6]))].hauteur;
                        PictureBox68.Visible = false;
                        Module1.MsStyle = Conversions.ToString(22);
                        Module1.MsQuest = "... + LETTRES REPERAGE des TRAVERSES ?\n(3 lettres maxi)";
                        // The text field is prefilled with RepTra, which is "T" on the first pass.
                        // Strings longer than 3 characters are asked for again. 9 is not tested
                        // here, so it simply stores whatever text came back.
                        while (true)
                        {
                            Module1.MsBtResu = 0;
                            Module1.MsInputSt = RepTra;
                            My.MyProject.Forms.MyMsgBox.ShowDialog();
                            g = Module1.MsBtResu == 0;
                            if (g)
                                continue;
                            RepTra = Module1.MsInputSt;
                            g = Strings.Len(RepTra) > 3;
                            if (!g)
                                break;
                        }
                        while (true)
                        {
                            Module1.MsStyle = Conversions.ToString(1);
                            // A count of 0 draws a single beam with no bays. A count above 30 or
                            // below 0 is asked for again.
                            Module1.MsQuest = "NOMBRE de TRAVEES ? \n( 0 si c'est un traverse seule )";
                            Module1.MsBtResu = 0;
                            Module1.MsInput = 0d;
                            My.MyProject.Forms.MyMsgBox.ShowDialog();
                            g = Module1.MsBtResu == 0;
                            if (g)
                                continue;
                            g = Module1.MsBtResu == 9;
                            if (g)
                            {
                                return;
                            }
                            Macro[9] = Module1.MsInput;
                            // Accepted counts run from 0 to 30. Non-integer counts pass this test
                            // and are later rounded by Math.Round wherever they are used as a loop
                            // bound or an index.
                            g = Macro[9] > 30d | Macro[9] < 0d;
                            if (!g)
                                break;
                        }
                        // Bay lengths are gathered only when at least one bay was asked for.
                        g = !(Macro[9] == 0d);
                        if (g)
                        {
                            // The choice prompt repeats only while MsBtResu stays 0. Button 1
                            // means identical bays; any other button leads to per-bay entry.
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
                                g = Module1.MsBtResu == 0;
                            }
                            while (g);
                            g = Module1.MsBtResu == 1;
                            if (g)
                            {
                                while (true)
                                {
                                    Module1.MsStyle = Conversions.ToString(1);
                                    Module1.MsQuest = "LONGUEUR des TRAVEES ?";
                                    Module1.MsBtResu = 0;
                                    Module1.MsInput = 0d;
                                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                                    g = Module1.MsBtResu == 0;
                                    if (g)
                                        continue;
                                    g = Module1.MsBtResu == 9;
                                    if (g)
                                    {
                                        return;
                                    }
                                    Macro[10] = Module1.MsInput;
                                    // A bay length under 100 is asked for again.
                                    g = Macro[10] < 100d;
                                    if (!g)
                                        break;
                                }
                                // Copies the single length into Macro1[1..n]. For example, 3 bays
                                // of 5000 give Macro1[1], Macro1[2] and Macro1[3] all equal to
                                // 5000.
                                a = checked((int)Math.Round(Macro[9]));
                                for (j = 1; j <= a; j = checked(j + 1))
                                {
                                    Macro1[j] = Macro[10];
                                }
                            }
                            else
                            {
                                // q is the default shown in each per-bay prompt. It starts at 0
                                // for bay 1, and each later bay is prefilled with the length just
                                // entered for the bay before it.
                                q = 0d;
                                b = checked((int)Math.Round(Macro[9]));
                                for (j = 1; j <= b; j = checked(j + 1))
                                {
                                    while (true)
                                    {
                                        Module1.MsStyle = Conversions.ToString(1);
                                        Module1.MsQuest = "LONGUEUR TRAVEE n° " + Conversions.ToString(j) + " ?";
                                        Module1.MsBtResu = 0;
                                        Module1.MsInput = q;
                                        My.MyProject.Forms.MyMsgBox.ShowDialog();
                                        g = Module1.MsBtResu == 0;
                                        if (g)
                                            continue;
                                        g = Module1.MsBtResu == 9;
                                        if (g)
                                        {
                                            return;
                                        }
                                        Macro1[j] = Module1.MsInput;
                                        // Each bay, entered in order from 1 upward, must be at
                                        // least 100.
                                        g = Macro1[j] < 100d;
                                        if (!g)
                                            break;
                                    }
                                    q = Macro1[j];
                                }
                            }

                            // Macro[11] becomes the total bay length. For example, bays of 5000
                            // and 6000 give 11000. It is rewritten only when the count is
                            // non-zero.
                            Macro[11] = 0d;
                            c = checked((int)Math.Round(Macro[9]));
                            for (j = 1; j <= c; j = checked(j + 1))
                            {
                                Macro[11] = Macro[11] + Macro1[j];
                            }
                        }

                        // Only a 0 result repeats this prompt. The 9 check comes after the loop,
                        // and no range check is made on the X position.
                        do
                        {
                            Module1.MsStyle = Conversions.ToString(1);
                            Module1.MsQuest = "POSITION en X de la 1ère TRAVERSE ? ";
                            Module1.MsBtResu = 0;
                            Module1.MsInput = 0d;
                            My.MyProject.Forms.MyMsgBox.ShowDialog();
                            g = Module1.MsBtResu == 0;
                        }
                        while (g);
                        g = Module1.MsBtResu == 9;
                        if (g)
                        {
                            return;
                        }
                        Macro[12] = Module1.MsInput;
                        // Y of the south outer edge. The beams run from this Y to this Y plus the
                        // width Macro[1].
                        do
                        {
                            Module1.MsStyle = Conversions.ToString(1);
                            Module1.MsQuest = "POSITION en Y de l'extérieur SUD de l'AUVENT ?";
                            Module1.MsBtResu = 0;
                            Module1.MsInput = 0d;
                            My.MyProject.Forms.MyMsgBox.ShowDialog();
                            g = Module1.MsBtResu == 0;
                        }
                        while (g);
                        g = Module1.MsBtResu == 9;
                        if (g)
                        {
                            return;
                        }
                        Macro[13] = Module1.MsInput;
                        // Signed slope angle across the width. For example, south 3000, north 2600
                        // and width 4000 give atan(-0.1), about -0.0997 rad.
                        Ag = Math.Atan((Macro[4] - Macro[3]) / Macro[1]);
                        // The beam profile code, shape code and reference letters are passed
                        // through members that SRtraverseTRANS reads on each call.
                        CodeProfil = checked((int)Math.Round(Macro[6]));
                        CodeForme = 2;
                        Repdo = RepTra;
                        Agpex = 0d;
                        // The first beam drawn is the east end one, at X = start + total bay
                        // length. It spans from the south edge at the south level to the north
                        // edge at the north level.
                        x10 = Macro[11] + Macro[12];
                        y10 = Macro[13];
                        z10 = Macro[3];
                        x20 = x10;
                        y20 = Macro[1] + Macro[13];
                        z20 = Macro[4];
                        GammeCoul = 6;
                        Teinte8 = 20;
                        Teinte9 = 12;
                        Teinte11 = 11;
                        SRtraverseTRANS();
                        g = !(Macro[9] == 0d);
                        if (g)
                        {
                            d = checked((int)Math.Round(Macro[9]));
                            // Walks west, taking bays from the last to the first. With start 0 and
                            // bays 5000 and 6000, the beams fall at 11000, then 11000 - 6000 =
                            // 5000, then 5000 - 5000 = 0, so n bays give n + 1 beams.
                            for (i = 1; i <= d; i = checked(i + 1))
                            {
                                x10 -= Macro1[checked((int)Math.Round(Macro[9] + 1d - i))];
                                x20 = x10;
                                SRtraverseTRANS();
                            }
                        }

                        // TextBox3 is replaced only while its numeric value is exactly 2000. In
                        // that case a full regeneretout follows; otherwise only regenere is
                        // called.
                        g = Conversions.ToDouble(TextBox3.Text) == 2000d;
                        if (g)
                        {
                            l = !(Macro[9] == 0d);
                            if (l)
                            {
                                // Uses 2.5 times the larger of the width and the X reach (start +
                                // total bays). For example, width 4000 and reach 11000 give 27500.
                                // With no bays, 2.5 times the width is always used.
                                m = Macro[11] + Macro[12] < Macro[1];
                                if (m)
                                    TextBox3.Text = Conversions.ToString(Macro[1] * 2.5d);
                                else
                                {
                                    TextBox3.Text = Conversions.ToString((Macro[11] + Macro[12]) * 2.5d);
                                }
                            }
                            else
                            {
                                TextBox3.Text = Conversions.ToString(Macro[1] * 2.5d);
                            }

                            regeneretout();
                        }
                        else
                        {
                            regenere();
                        }

                        // SRdeplaceMacro runs after the regeneration and before the user is asked
                        // to confirm the beams.
                        SRdeplaceMacro();
                        Module1.MsStyle = Conversions.ToString(0);
                        Module1.MsQuest = "Ensemble des TRAVERSES de l'AUVENT : ";
                        // Three buttons: 1 = CORRECT, 2 = Recommencer, 3 = Annuler. The prompt
                        // repeats while no button is returned.
                        Module1.MsNBt = 3;
                        Module1.MsBtLab[1] = "CORRECT";
                        Module1.MsBtLab[2] = "Recommencer";
                        Module1.MsBtLab[3] = "Annuler";
                        Module1.MsBtFocus = 1;
                        do
                        {
                            Module1.MsBtResu = 0;
                            My.MyProject.Forms.MyMsgBox.ShowDialog();
                            m = Module1.MsBtResu == 0;
                        }
                        while (m);
                        // Only Recommencer (2) falls through to restore Pex1 and start the beam
                        // pass again. Every other result leaves the loop.
                        m = Module1.MsBtResu == 2;
                        if (!m)
                        {
                            break;
                        }

                        Pex1 = Pex1sos;
                        regenere();
                    }

                    // Annuler copies the saved Pex1 back and regenerates, then skips the purlin
                    // stage but still reaches SRmacroCOMP and SRfinMACROmodelise at the end.
                    m = Module1.MsBtResu == 3;
                    if (m)
                    {
                        Pex1 = Pex1sos;
                        regenere();
                    }
                    else
                    {
                        // With zero bays, the single beam is kept and the method returns without
                        // purlins and without the two closing calls.
                        m = Macro[9] == 0d;
                        if (m)
                        {
                            return;
                        }

                        // One pass of the purlin stage. Recommencer on either the high/low purlins
                        // or the intermediates starts it again from the question about purlins.
                        while (true)
                        {
                            // New Pex1 snapshot, so a purlin restart rolls back only what this
                            // stage added, not the beams.
                            Pex1sos = Pex1;
                            // Clears the purlin parameters Macro[17] to Macro[30] at the start of
                            // every purlin pass.
                            i = 17;
                            int af;
                            do
                            {
                                Macro[i] = 0d;
                                i = checked(i + 1);
                                af = i;
                                k = 30;
                            }
                            while (!(af > k));
                            Module1.MsStyle = Conversions.ToString(0);
                            Module1.MsQuest = "Voulez-vous des PANNES ? ";
                            Module1.MsNBt = 2;
                            Module1.MsBtLab[1] = "Oui";
                            Module1.MsBtLab[2] = "Non";
                            Module1.MsBtFocus = 1;
                            Module1.MsBtResu = 0;
                            My.MyProject.Forms.MyMsgBox.ShowDialog();
                            // Non (2), or a 0 result, sets the purlin flag to 0 and leaves the
                            // stage. Execution then goes on to SRmacroCOMP and SRfinMACROmodelise.
                            m = Module1.MsBtResu == 2 | Module1.MsBtResu == 0;
                            if (m)
                            {
                                Macro[17] = 0d;
                                break;
                            }

                            // The flag is set to 1 just before it is tested, so the break below is
                            // not taken on this path.
                            Macro[17] = 1d;
                            m = Macro[17] == 1d;
                            if (!m)
                            {
                                break;
                            }

                            AideDO = "Aide_isical_extraitcata.bmp";
                            Aide();
                            // Same code rule as for the beams (a whole number from 1 to 999), but
                            // any profile shape is accepted, and 9 is not tested.
                            while (true)
                            {
                                Module1.MsStyle = Conversions.ToString(11);
                                Module1.MsQuest = "Code profil PANNES ?";
                                Module1.MsInput = 0d;
                                My.MyProject.Forms.MyMsgBox.ShowDialog();
                                Macro[18] = Module1.MsInput;
                                m = Macro[18] < 1d | Macro[18] > 999d | !(Conversion.Int(Macro[18]) == Macro[18]);
                                if (!m)
                                    break;
                            }
                            // Macro[30] is first set to the profile height, which becomes the
                            // default offered in the next prompt.
                            Macro[30] = Module1.TableauDeStruct[checked((int)Math.Round(Macro[18]))].hauteur;
                            PictureBox68.Visible = false;
                            // The offset between the top of the purlin and the top of the beam is
                            // stored both in Macro[30] and in DecaPex, with no range check.
                            do
                            {
                                Module1.MsStyle = Conversions.ToString(11);
                                Module1.MsQuest = "Dessus PANNE / dessus TRAVERSE ?";
                                Module1.MsBtResu = 0;
                                Module1.MsInput = Macro[30];
                                My.MyProject.Forms.MyMsgBox.ShowDialog();
                                m = Module1.MsBtResu == 0;
                            }
                            while (m);
                            Macro[30] = Module1.MsInput;
                            DecaPex = Macro[30];
                            while (true)
                            {
                                Module1.MsStyle = Conversions.ToString(22);
                                Module1.MsQuest = "LETTRES REPERAGE des PANNES ?\n(3 lettres maxi)";
                                Module1.MsBtResu = 0;
                                Module1.MsInputSt = RepPa;
                                My.MyProject.Forms.MyMsgBox.ShowDialog();
                                m = Module1.MsBtResu == 0;
                                if (m)
                                    continue;
                                RepPa = Module1.MsInputSt;
                                m = Strings.Len(RepPa) > 3;
                                if (!m)
                                    break;
                            }
                            Repdo = RepPa;
                            CodeProfil = checked((int)Math.Round(Macro[18]));
                            GammeCoul = 3;
                            Teinte8 = 133;
                            Teinte9 = 134;
                            Teinte11 = 131;
                            // Ag is now the absolute angle; which way the slope falls is carried
                            // by the sign given to Agd below. Macro[23] is the length along the
                            // slope. With width 4000 and levels 3000 and 2600, Ag is about 0.0997
                            // rad and Macro[23] is about 4000 / 0.99504 ≈ 4019.9.
                            Ag = Math.Abs(Math.Atan((Macro[4] - Macro[3]) / Macro[1]));
                            Macro[23] = Macro[1] / Math.Cos(Ag);
                            NomProfil = Module1.TableauDeStruct[checked((int)Math.Round(Macro[18]))].nom;
                            Qdo = Conversions.ToString(NomProfil[0]);
                            Q1do = Qdo + Conversions.ToString(NomProfil[1]);
                            Codeforme1 = 1;
                            m = Operators.CompareString(Qdo, "I", false) == 0 | Operators.CompareString(Qdo, "H", false) == 0;
                            if (m)
                                Codeforme1 = 2;
                            m = Operators.CompareString(Q1do, "TC", false) == 0 | Operators.CompareString(Q1do, "TG", false) == 0;
                            if (m)
                                Codeforme1 = 1;
                            m = Operators.CompareString(Q1do, "TR", false) == 0;
                            if (m)
                                Codeforme1 = 9;
                            m = Operators.CompareString(Q1do, "TP", false) == 0;
                            if (m)
                                Codeforme1 = 1;
                            m = Operators.CompareString(Qdo, "U", false) == 0;
                            if (m)
                                Codeforme1 = 4;
                            m = Operators.CompareString(Qdo, "Z", false) == 0;
                            if (m)
                                Codeforme1 = 7;
                            Codeforme2 = Codeforme1;
                            // Macro[19] is reset to 0 before each showing, so the prompt always
                            // offers 0. The loop repeats only on a 0 result, and 9 is not tested.
                            do
                            {
                                Module1.MsStyle = Conversions.ToString(11);
                                Module1.MsQuest = "Distance 1ère PANNE HAUTE depuis le HAUT de PENTE ? ";
                                Module1.MsBtResu = 0;
                                Macro[19] = 0d;
                                Module1.MsInput = Macro[19];
                                My.MyProject.Forms.MyMsgBox.ShowDialog();
                                m = Module1.MsBtResu == 0;
                            }
                            while (m);
                            Macro[19] = Module1.MsInput;
                            // Distance measured from the low end of the slope, with the same
                            // prompt behaviour as the high distance.
                            do
                            {
                                Module1.MsStyle = Conversions.ToString(11);
                                Module1.MsQuest = "Distance dernière PANNE BASSE depuis le BAS de PENTE ? ";
                                Module1.MsBtResu = 0;
                                Macro[20] = 0d;
                                Module1.MsInput = Macro[20];
                                My.MyProject.Forms.MyMsgBox.ShowDialog();
                                m = Module1.MsBtResu == 0;
                            }
                            while (m);
                            Macro[20] = Module1.MsInput;
                            // A negative overhang is asked for again; 0 means there is no west
                            // overhang.
                            while (true)
                            {
                                Module1.MsStyle = Conversions.ToString(11);
                                Module1.MsQuest = "Distance EXTERIEURE ABOUT de PANNE depuis PREMIERE traverse\nà l'OUEST ?\n... ou 0 si pas d'ABOUT";
                                Module1.MsBtResu = 0;
                                Macro[21] = 0d;
                                Module1.MsInput = Macro[21];
                                My.MyProject.Forms.MyMsgBox.ShowDialog();
                                m = Module1.MsBtResu == 0;
                                if (m)
                                    continue;
                                Macro[21] = Module1.MsInput;
                                m = Macro[21] < 0d;
                                if (!m)
                                    break;
                            }
                            while (true)
                            {
                                Module1.MsStyle = Conversions.ToString(11);
                                Module1.MsQuest = "Distance EXTERIEURE ABOUT de PANNE depuis DERNIERE traverse\nà l'EST ?\n... ou 0 si pas d'ABOUT";
                                Module1.MsBtResu = 0;
                                Macro[22] = 0d;
                                Module1.MsInput = Macro[22];
                                My.MyProject.Forms.MyMsgBox.ShowDialog();
                                m = Module1.MsBtResu == 0;
                                if (m)
                                    continue;
                                Macro[22] = Module1.MsInput;
                                m = Macro[22] < 0d;
                                if (!m)
                                    break;
                            }
                            // The high purlin is drawn in up to three parts: the east overhang,
                            // then one segment per bay from east to west, then the west overhang.
                            m = !(Macro[22] == 0d);
                            if (m)
                            {
                                // When the north level is below the south level, the high edge is
                                // on the south side and distances are measured from Y = Macro[13]
                                // at the south level. Equal levels take the other branch and
                                // measure from the north edge.
                                l = Macro[4] < Macro[3];
                                if (l)
                                {
                                    // Agd is the slope in degrees. For example, with Macro[13] = 0
                                    // and Macro[19] = 150, y10 = 150 × 0.99504 ≈ 149.3 and z10 =
                                    // 3000 − 150 × 0.0995 ≈ 2985.1.
                                    Agd = Ag * 180d / Math.PI;
                                    y10 = Macro[13] + Macro[19] * Math.Cos(Ag);
                                    z10 = Macro[3] - Macro[19] * Math.Sin(Ag);
                                    // The east overhang runs from the end beam at X = start +
                                    // total bays out to that X plus Macro[22].
                                    x10 = Macro[12] + Macro[11] + Macro[22];
                                    x20 = x10 - Macro[22];
                                    PannesBatTRANS();
                                }
                                else
                                {
                                    Agd = -Ag * 180d / Math.PI;
                                    y10 = Macro[13] + Macro[1] - Macro[19] * Math.Cos(Ag);
                                    z10 = Macro[4] - Macro[19] * Math.Sin(Ag);
                                    x10 = Macro[12] + Macro[11] + Macro[22];
                                    x20 = x10 - Macro[22];
                                    PannesBatTRANS();
                                }
                            }

                            // This part is drawn whether or not there are overhangs. Bays are
                            // taken from Macro1[n] down to Macro1[1], so each segment starts where
                            // the previous one ended.
                            m = Macro[4] < Macro[3];
                            if (m)
                            {
                                Agd = Ag * 180d / Math.PI;
                                y10 = Macro[13] + Macro[19] * Math.Cos(Ag);
                                z10 = Macro[3] - Macro[19] * Math.Sin(Ag);
                                x10 = Macro[12] + Macro[11];
                                x20 = x10 - Macro1[checked((int)Math.Round(Macro[9]))];
                                PannesBatTRANS();
                                // For example, with start 0 and bays 5000 and 6000, the segments
                                // are 11000→5000 and then 5000→0.
                                for (i = checked((int)Math.Round(Macro[9] - 1d)); i >= 1; i = checked(i + -1))
                                {
                                    x10 = x20;
                                    x20 -= Macro1[i];
                                    PannesBatTRANS();
                                }
                            }
                            else
                            {
                                // The high edge is on the north side here, so Agd takes the
                                // negative angle, and Y and Z are measured down the slope from the
                                // north edge and the north level.
                                Agd = -Ag * 180d / Math.PI;
                                y10 = Macro[13] + Macro[1] - Macro[19] * Math.Cos(Ag);
                                z10 = Macro[4] - Macro[19] * Math.Sin(Ag);
                                x10 = Macro[12] + Macro[11];
                                x20 = x10 - Macro1[checked((int)Math.Round(Macro[9]))];
                                PannesBatTRANS();
                                for (i = checked((int)Math.Round(Macro[9] - 1d)); i >= 1; i = checked(i + -1))
                                {
                                    x10 = x20;
                                    x20 -= Macro1[i];
                                    PannesBatTRANS();
                                }
                            }

                            // The west overhang continues from x20, which after the bay loop
                            // equals the start X Macro[12]. For example, Macro[21] = 300 gives a
                            // segment from 0 to -300.
                            m = !(Macro[21] == 0d);
                            if (m)
                            {
                                l = Macro[4] < Macro[3];
                                if (l)
                                {
                                    Agd = Ag * 180d / Math.PI;
                                    y10 = Macro[13] + Macro[19] * Math.Cos(Ag);
                                    z10 = Macro[3] - Macro[19] * Math.Sin(Ag);
                                    x10 = x20;
                                    x20 -= Macro[21];
                                    PannesBatTRANS();
                                }
                                else
                                {
                                    Agd = -Ag * 180d / Math.PI;
                                    y10 = Macro[13] + Macro[1] - Macro[19] * Math.Cos(Ag);
                                    z10 = Macro[4] - Macro[19] * Math.Sin(Ag);
                                    x10 = x20;
                                    x20 -= Macro[21];
                                    PannesBatTRANS();
                                }
                            }

                            // The low purlin repeats the same three-part layout, placed at
                            // Macro[20] up the slope from the low edge.
                            m = !(Macro[22] == 0d);
                            if (m)
                            {
                                // When the north level is lower, the low edge is north. For
                                // example, width 4000, north 2600 and Macro[20] = 150 give y10 ≈
                                // 4000 − 149.3 = 3850.7 and z10 ≈ 2600 + 14.9 = 2614.9.
                                l = Macro[4] < Macro[3];
                                if (l)
                                {
                                    Agd = Ag * 180d / Math.PI;
                                    y10 = Macro[13] + Macro[1] - Macro[20] * Math.Cos(Ag);
                                    z10 = Macro[4] + Macro[20] * Math.Sin(Ag);
                                    x10 = Macro[12] + Macro[11] + Macro[22];
                                    x20 = x10 - Macro[22];
                                    PannesBatTRANS();
                                }
                                else
                                {
                                    // The low edge is south here, so the offsets are added to the
                                    // south edge Y and the south level.
                                    Agd = -Ag * 180d / Math.PI;
                                    y10 = Macro[13] + Macro[20] * Math.Cos(Ag);
                                    z10 = Macro[3] + Macro[20] * Math.Sin(Ag);
                                    x10 = Macro[12] + Macro[11] + Macro[22];
                                    x20 = x10 - Macro[22];
                                    PannesBatTRANS();
                                }
                            }

                            m = Macro[4] < Macro[3];
                            if (m)
                            {
                                Agd = Ag * 180d / Math.PI;
                                y10 = Macro[13] + Macro[1] - Macro[20] * Math.Cos(Ag);
                                z10 = Macro[4] + Macro[20] * Math.Sin(Ag);
                                x10 = Macro[12] + Macro[11];
                                x20 = x10 - Macro1[checked((int)Math.Round(Macro[9]))];
                                PannesBatTRANS();
                                for (i = checked((int)Math.Round(Macro[9] - 1d)); i >= 1; i = checked(i + -1))
                                {
                                    x10 = x20;
                                    x20 -= Macro1[i];
                                    PannesBatTRANS();
                                }
                            }
                            else
                            {
                                Agd = -Ag * 180d / Math.PI;
                                y10 = Macro[13] + Macro[20] * Math.Cos(Ag);
                                z10 = Macro[3] + Macro[20] * Math.Sin(Ag);
                                x10 = Macro[12] + Macro[11];
                                x20 = x10 - Macro1[checked((int)Math.Round(Macro[9]))];
                                PannesBatTRANS();
                                for (i = checked((int)Math.Round(Macro[9] - 1d)); i >= 1; i = checked(i + -1))
                                {
                                    x10 = x20;
                                    x20 -= Macro1[i];
                                    PannesBatTRANS();
                                }
                            }

                            m = !(Macro[21] == 0d);
                            if (m)
                            {
                                l = Macro[4] < Macro[3];
                                if (l)
                                {
                                    Agd = Ag * 180d / Math.PI;
                                    y10 = Macro[13] + Macro[1] - Macro[20] * Math.Cos(Ag);
                                    z10 = Macro[4] + Macro[20] * Math.Sin(Ag);
                                    x10 = x20;
                                    x20 -= Macro[21];
                                    PannesBatTRANS();
                                }
                                else
                                {
                                    Agd = -Ag * 180d / Math.PI;
                                    y10 = Macro[13] + Macro[20] * Math.Cos(Ag);
                                    z10 = Macro[3] + Macro[20] * Math.Sin(Ag);
                                    x10 = x20;
                                    x20 -= Macro[21];
                                    PannesBatTRANS();
                                }
                            }

                            // After the high and low purlins are drawn, the view is regenerated
                            // and the user confirms their positions.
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
                                m = Module1.MsBtResu == 0;
                            }
                            while (m);
                            // Recommencer restores Pex1 and skips the else branch, so the purlin
                            // pass loops back to the question about purlins.
                            m = Module1.MsBtResu == 2;
                            if (m)
                            {
                                Pex1 = Pex1sos;
                                regenere();
                            }
                            else
                            {
                                // Intermediate purlin state: Macro[24] is the count placed,
                                // Macro[25] the space left (slope length minus both end distances,
                                // rounded to 0.1), Macro[26] the last input, Macro[27] the running
                                // distance from the high end, and Macro[29] the last step. With a
                                // slope of 4019.9 and both end distances at 150, 3719.9 remains.
                                Macro[24] = 0d;
                                Macro[25] = Math.Round(Macro[23] - Macro[19] - Macro[20], 1);
                                Macro[26] = 0d;
                                Macro[27] = Macro[19];
                                Macro[28] = 0d;
                                Macro[29] = 0d;
                                // Macro2[1] holds the first high purlin distance; Macro2[2] and
                                // Macro2[3] hold the rounded low-purlin station and slope length.
                                Macro2[1] = Macro[19];
                                Macro2[2] = Math.Round(Macro[23] - Macro[20], 0);
                                Macro2[3] = Math.Round(Macro[23], 0);
                                // Macro21 starts at 10, so the first intermediate station is
                                // written to Macro2[11], the next to Macro2[12], and so on.
                                Macro21 = 10d;
                                // Each pass of this loop reads one step and draws one intermediate
                                // purlin, until 0 is entered.
                                while (true)
                                {
                                    while (true)
                                    {
                                        Module1.MsStyle = Conversions.ToString(11);
                                        // The prompt shows the number of the next purlin and the
                                        // space still left.
                                        e = new string[]{"Distance PANNE intermédiaire N° ", Conversions.ToString(Macro[24] + 1d), " de la panne précédente ?\n... il reste ", Conversions.ToString(Macro[25]), " mm\n( 0 si FIN, -1 efface dernière série )"};
                                        Module1.MsQuest = string.Concat(e);
                                        Module1.MsBtResu = 0;
                                        // The field is prefilled with the last step entered, so
                                        // equal spacing can be kept by confirming the same value.
                                        Module1.MsInput = Macro[26];
                                        My.MyProject.Forms.MyMsgBox.ShowDialog();
                                        m = Module1.MsBtResu == 0;
                                        if (m)
                                        {
                                            continue;
                                        }

                                        Macro[26] = Module1.MsInput;
                                        // Steps below -1 or larger than the space left are asked
                                        // for again. For example, with 3719.9 left, 4000 is
                                        // refused.
                                        m = Macro[26] < -1d | Macro[26] > Macro[25];
                                        if (m)
                                        {
                                            continue;
                                        }

                                        // Only -1 stays in this loop as an undo. Any other
                                        // accepted value, including 0, leaves the loop.
                                        m = Macro[26] == -1d;
                                        if (!m)
                                        {
                                            break;
                                        }

                                        // Undo acts only when at least one intermediate has been
                                        // placed; otherwise -1 just shows the prompt again.
                                        l = Macro[24] > 0d;
                                        if (l)
                                        {
                                            Pex1 = checked((int)Math.Round(Pex1 - Macro[28]));
                                            Macro[24] = Macro[24] - 1d;
                                            Macro21 -= 1d;
                                            // The undo restores the count, the remaining space and
                                            // the running distance using Macro[29], the last step
                                            // entered, then takes the step before it from the
                                            // stations in Macro2.
                                            Macro[25] = Macro[25] + Macro[29];
                                            Macro[27] = Macro[27] - Macro[29];
                                            // For example, with Macro[19] = 150 and steps 1000 and
                                            // 1200, the stations are Macro2[11] = 1150 and
                                            // Macro2[12] = 2350. One undo sets Macro21 to 11, and
                                            // Macro[29] becomes Macro2[11] − Macro2[1] = 1000.
                                            Macro[29] = Macro2[checked((int)Math.Round(Macro21))] - Macro2[Macro21 > 11d ? checked((int)Math.Round(Macro21 - 1d)) : 1];
                                            // The drawing is regenerated after the counters are
                                            // wound back.
                                            regenere();
                                        }
                                    }

                                    // A step of 0 ends intermediate entry and moves on to the
                                    // final confirmation.
                                    m = Macro[26] == 0d;
                                    if (m)
                                    {
                                        break;
                                    }

                                    // Records the step. For example, Macro[27] = 150 plus a step
                                    // of 1000 gives 1150, which is stored as station Macro2[11]
                                    // while the space left drops by 1000.
                                    Macro[28] = 0d;
                                    Macro[29] = Macro[26];
                                    Macro[24] = Macro[24] + 1d;
                                    Macro[25] = Macro[25] - Macro[26];
                                    Macro[27] = Macro[27] + Macro[26];
                                    Macro21 += 1d;
                                    Macro2[checked((int)Math.Round(Macro21))] = Macro[27];
                                    // The new intermediate purlin is drawn with the same
                                    // three-part layout as the high purlin, at distance Macro[27]
                                    // from the high edge.
                                    m = !(Macro[22] == 0d);
                                    if (m)
                                    {
                                        l = Macro[4] < Macro[3];
                                        if (l)
                                        {
                                            Agd = Ag * 180d / Math.PI;
                                            y10 = Macro[13] + Macro[27] * Math.Cos(Ag);
                                            z10 = Macro[3] - Macro[27] * Math.Sin(Ag);
                                            x10 = Macro[12] + Macro[11] + Macro[22];
                                            x20 = x10 - Macro[22];
                                            PannesBatTRANS();
                                        }
                                        else
                                        {
                                            Agd = -Ag * 180d / Math.PI;
                                            y10 = Macro[13] + Macro[1] - Macro[27] * Math.Cos(Ag);
                                            z10 = Macro[4] - Macro[27] * Math.Sin(Ag);
                                            x10 = Macro[12] + Macro[11] + Macro[22];
                                            x20 = x10 - Macro[22];
                                            PannesBatTRANS();
                                        }
                                    }

                                    m = Macro[4] < Macro[3];
                                    if (m)
                                    {
                                        Agd = Ag * 180d / Math.PI;
                                        y10 = Macro[13] + Macro[27] * Math.Cos(Ag);
                                        z10 = Macro[3] - Macro[27] * Math.Sin(Ag);
                                        x10 = Macro[12] + Macro[11];
                                        x20 = x10 - Macro1[checked((int)Math.Round(Macro[9]))];
                                        PannesBatTRANS();
                                        for (i = checked((int)Math.Round(Macro[9] - 1d)); i >= 1; i = checked(i + -1))
                                        {
                                            x10 = x20;
                                            x20 -= Macro1[i];
                                            PannesBatTRANS();
                                        }
                                    }
                                    else
                                    {
                                        Agd = -Ag * 180d / Math.PI;
                                        y10 = Macro[13] + Macro[1] - Macro[27] * Math.Cos(Ag);
                                        z10 = Macro[4] - Macro[27] * Math.Sin(Ag);
                                        x10 = Macro[12] + Macro[11];
                                        x20 = x10 - Macro1[checked((int)Math.Round(Macro[9]))];
                                        PannesBatTRANS();
                                        for (i = checked((int)Math.Round(Macro[9] - 1d)); i >= 1; i = checked(i + -1))
                                        {
                                            x10 = x20;
                                            x20 -= Macro1[i];
                                            PannesBatTRANS();
                                        }
                                    }

                                    m = !(Macro[21] == 0d);
                                    if (m)
                                    {
                                        l = Macro[4] < Macro[3];
                                        if (l)
                                        {
                                            Agd = Ag * 180d / Math.PI;
                                            y10 = Macro[13] + Macro[27] * Math.Cos(Ag);
                                            z10 = Macro[3] - Macro[27] * Math.Sin(Ag);
                                            x10 = x20;
                                            x20 -= Macro[21];
                                            PannesBatTRANS();
                                        }
                                        else
                                        {
                                            Agd = -Ag * 180d / Math.PI;
                                            y10 = Macro[13] + Macro[1] - Macro[27] * Math.Cos(Ag);
                                            z10 = Macro[4] - Macro[27] * Math.Sin(Ag);
                                            x10 = x20;
                                            x20 -= Macro[21];
                                            PannesBatTRANS();
                                        }
                                    }

                                    // The view is regenerated after each intermediate so it is
                                    // visible before the next step is asked for.
                                    regenere();
                                }

                                // CORRECT leaves the purlin stage. Recommencer restores Pex1 from
                                // this stage's snapshot and asks again whether purlins are wanted.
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
                                    m = Module1.MsBtResu == 0;
                                }
                                while (m);
                                m = Module1.MsBtResu == 2;
                                if (!m)
                                {
                                    break;
                                }

                                Pex1 = Pex1sos;
                                regenere();
                            }
                        }

                        // Reached after Annuler on the beams, after declining purlins, or after
                        // confirming the intermediate purlins.
                        SRmacroCOMP();
                        SRfinMACROmodelise();
                    }
                }
            }
        }
    }
}
