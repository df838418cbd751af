using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
    public partial class Form1 : Form
    {
        // Set by Demi2pentesSUD (3) and Demi2pentesNORD (4) around their call of AppentisTRANS,
        // which then takes it as MacroType. 0 while the lean-to wizard runs for itself.
        private double DemiPentes;

        // Last Pex and epu rows already turned over by SRmiroirDemi.
        private int MiroirPex;
        private int MiroirEpu;

        #region Demi bâtiment 2 pentes

        /// <summary>
        /// Half of a two-slope building, wall on the south side: a lean-to whose high side is the
        /// ridge, at Y = Macro[13] + Macro[1] and level Macro[4], with no column there. The
        /// lean-to wizard does the work with MacroType 3.
        /// </summary>
        private void Demi2pentesSUD()
        {
            DemiPentes = 3.0;
            AppentisTRANS();
            DemiPentes = 0.0;
        }

        /// <summary>
        /// Half of a two-slope building, wall on the north side and ridge at Y = Macro[13]: the
        /// SUD half, each stage turned over about the middle line by SRmiroirDemi (MacroType 4).
        /// </summary>
        private void Demi2pentesNORD()
        {
            DemiPentes = 4.0;
            MiroirPex = Pex1;
            MiroirEpu = epu1;
            AppentisTRANS();
            DemiPentes = 0.0;
        }

        /// <summary>
        /// For MacroType 4 only: turns the Pex and epu rows drawn since the last call over the
        /// plane Y = Macro[13] + Macro[1] / 2, with the mirror of the block import, so that the
        /// wall comes on the north side and the ridge on the south side.
        /// </summary>
        private void SRmiroirDemi()
        {
            if (MacroType != 4.0)
                return;
            // "Recommencer" takes Pex1 or epu1 back below rows already turned over.
            if (MiroirPex > Pex1)
                MiroirPex = Pex1;
            if (MiroirEpu > epu1)
                MiroirEpu = epu1;
            int messa = Messa1Bloc;
            ImpSymXYZ = 5;
            ImpSRY = Macro[13] + Macro[1] / 2.0;
            ImpPex1 = Pex1 - MiroirPex;
            ImpEpu1 = epu1 - MiroirEpu;
            ImpPolyg1 = 0;
            // No block-import notice in the middle of the wizard.
            Messa1Bloc = 1;
            MirImporXYZ();
            Messa1Bloc = messa;
            MiroirPex = Pex1;
            MiroirEpu = epu1;
        }

        #endregion

        #region Macros ISICAL

        private void MacroISICAL2pentes()
        {
            // Read by PrintDocument10 (Ht.faitage), SRmacroChargesPont and SRmacroISICAL.
            Module1.MacroCHA = 1;
            SRmacroISICAL();
        }

        private void MacroISICALappentis()
        {
            // Read by PrintDocument10 (Ht.haut), SRmacroChargesPont and SRmacroISICAL.
            Module1.MacroCHA = 2;
            SRmacroISICAL();
        }

        /// <summary>
        /// Design test of a building frame (MacroCHA 1: two slopes, 2: lean-to): asks the building
        /// into Macro, draws its épure, builds the ISICAL frame of the first portal (nodes, bars,
        /// supports, sections), the load cases (DefiniCCmacros) with the loads of the hypotheses
        /// given in the Charges form, the CM66 combinations, runs the calculation and shows the
        /// summary, which ImprimeMacroDraleria prints on PrintDocument10.
        /// </summary>
        private void SRmacroISICAL()
        {
            string reference;
            double ag;
            double lj;

            if (Module1.MacroCHA == 1)
                Module1.MsTitre = " Calcul bâtiment 2 pentes ";
            else
                Module1.MsTitre = " Calcul bâtiment appentis ";
            My.MyProject.Forms.MyMsgBox.Text = Module1.MsTitre;
            if (Operators.CompareString(typdess, "3D", false) != 0)
            {
                Module1.MsStyle = Conversions.ToString(3);
                Module1.MsQuest = "En vue 3D uniquement !";
                My.MyProject.Forms.MyMsgBox.ShowDialog();
                return;
            }
            // The ISICAL arrays are started again below.
            if (IsicalEnCours == 1)
            {
                Interaction.MsgBox("Il faut fermer le programme de calcul ISICAL !", MsgBoxStyle.OkOnly, "ISICAL");
                return;
            }
            Module1.MsQuest = "CALCUL RAPIDE d'un PORTIQUE (ISICAL) ?";
            SRisiOuiNon();
            if (Module1.MsBtResu != 1)
                return;
            Module1.MsStyle = Conversions.ToString(3);
            Module1.MsQuest = " ATTENTION  ... TOUTES les COTES en Mm\n... et pas de valeurs bizarres.";
            My.MyProject.Forms.MyMsgBox.ShowDialog();
            for (i = 1; i <= 200; i++)
            {
                Macro[i] = 0.0;
                Macro1[i] = 0.0;
                Macro2[i] = 0.0;
            }

            // Dimensions. MsBtResu 9 leaves the macro, as in the modelling wizards.
            do
            {
                Module1.MsQuest = "LARGEUR extérieur poteaux ?";
                Module1.MsInput = Macro[1];
                SRisiNombre();
                if (Module1.MsBtResu == 9)
                    return;
                Macro[1] = Module1.MsInput;
            }
            while (Macro[1] < 1000.0);
            Module1.MsQuest = "\nNIVEAU pieds de poteaux ?";
            Module1.MsInput = Macro[2];
            SRisiNombre();
            if (Module1.MsBtResu == 9)
                return;
            Macro[2] = Module1.MsInput;
            // The épure draws its plan at level Macro[5].
            Macro[5] = Macro[2];
            do
            {
                Module1.MsQuest = "NIVEAU BAS de PENTE ?";
                Module1.MsInput = Macro[3];
                SRisiNombre();
                if (Module1.MsBtResu == 9)
                    return;
                Macro[3] = Module1.MsInput;
            }
            while (Macro[3] < Macro[2] + 1000.0);
            do
            {
                if (Module1.MacroCHA == 1)
                    Module1.MsQuest = "\nNIVEAU SUR FAITAGE ?";
                else
                    Module1.MsQuest = "\nNiveau HAUT de PENTE ?";
                Module1.MsInput = Macro[4];
                SRisiNombre();
                if (Module1.MsBtResu == 9)
                    return;
                Macro[4] = Module1.MsInput;
            }
            while (Macro[4] <= Macro[3]);
            do
            {
                Module1.MsQuest = "NOMBRE de TRAVEES ?";
                Module1.MsInput = 1.0;
                SRisiNombre();
                if (Module1.MsBtResu == 9)
                    return;
                Macro[9] = Module1.MsInput;
            }
            while (Macro[9] < 1.0 || Macro[9] > 30.0 || Conversion.Int(Macro[9]) != Macro[9]);
            do
            {
                // The frame studied takes the loads of one bay.
                Module1.MsQuest = "LONGUEUR des TRAVEES ?";
                Module1.MsInput = 0.0;
                SRisiNombre();
                if (Module1.MsBtResu == 9)
                    return;
                Macro[10] = Module1.MsInput;
            }
            while (Macro[10] < 100.0);
            for (j = 1; j <= checked((int)Math.Round(Macro[9])); j++)
                Macro1[j] = Macro[10];
            Macro[11] = Macro[9] * Macro[10];
            Module1.MsQuest = "POSITION en X du 1er PORTIQUE ? ";
            Module1.MsInput = 0.0;
            SRisiNombre();
            if (Module1.MsBtResu == 9)
                return;
            Macro[12] = Module1.MsInput;
            Module1.MsQuest = "POSITION en Y de l'extérieur du 1er POTEAU au SUD ?";
            Module1.MsInput = 0.0;
            SRisiNombre();
            if (Module1.MsBtResu == 9)
                return;
            Macro[13] = Module1.MsInput;

            // Frame shape
            if (Module1.MacroCHA == 1)
            {
                Module1.MsQuest = "Y A T'IL un POTEAU CENTRAL ? ";
                SRisiOuiNon();
                if (Module1.MsBtResu == 1)
                    Macro[7] = 1.0;
                ag = Math.Atan((Macro[4] - Macro[3]) / (Macro[1] / 2.0));
                // Slope length from the eave to the mid node of the rafter (ridge, or quarter
                // point with a centre column).
                lj = Macro[1] / 2.0 / Math.Cos(ag);
                if (Macro[7] == 1.0)
                    lj = lj / 2.0;
            }
            else
            {
                ag = Math.Atan((Macro[4] - Macro[3]) / Macro[1]);
                lj = Macro[1] / 2.0 / Math.Cos(ag);
            }
            do
            {
                Module1.MsStyle = Conversions.ToString(11);
                Module1.MsQuest = "LONGUEUR des JARRETS (le long de la pente) ?\n( moins de " + Conversions.ToString(Math.Round(lj, 0)) + " )";
                Module1.MsInput = Math.Round(lj / 5.0, 0);
                SRisiQuestion();
                Macro[6] = Module1.MsInput;
            }
            while (Macro[6] <= 0.0 || Macro[6] >= lj);

            Module1.MsQuest = "Y A T'IL un PONT ROULANT ? ";
            SRisiOuiNon();
            if (Module1.MsBtResu == 1)
            {
                Macro[40] = 1.0;
                do
                {
                    Module1.MsQuest = "Niveau des CONSOLES de pont roulant ? ";
                    Module1.MsInput = 0.0;
                    SRisiNombre();
                    if (Module1.MsBtResu == 9)
                        return;
                    Macro[41] = Module1.MsInput;
                }
                while (Macro[41] <= Macro[2] || Macro[41] >= Macro[3]);
                do
                {
                    Module1.MsQuest = "LONGUEUR des CONSOLES depuis l'AXE des POTEAUX ? ";
                    Module1.MsInput = 0.0;
                    SRisiNombre();
                    if (Module1.MsBtResu == 9)
                        return;
                    Macro[42] = Module1.MsInput;
                }
                while (Macro[42] <= 0.0 || Macro[42] >= Macro[1] / 4.0);
                // Crane forces in Macro[70..74]; without them DefiniCCmacros makes no crane case.
                SRmacroSaisiePont1();
            }

            Module1.MsQuest = "Y A T'IL des ACROTERES ? ";
            SRisiOuiNon();
            if (Module1.MsBtResu == 1)
            {
                Macro[50] = 1.0;
                do
                {
                    Module1.MsQuest = "Niveau SUR ACROTERE ? ";
                    Module1.MsInput = 0.0;
                    SRisiNombre();
                    if (Module1.MsBtResu == 9)
                        return;
                    Macro[52] = Module1.MsInput;
                }
                while (Macro[52] <= Macro[3]);
            }

            // The canopy takes the bar and node numbers that a crane, a parapet or a centre
            // column use in SRsynthese2p, SRsyntheseAppentis and the load routines.
            if (Macro[40] == 0.0 && Macro[50] == 0.0 && Macro[7] == 0.0)
            {
                Module1.MsQuest = "Y A T'IL un AUVENT ? ";
                SRisiOuiNon();
                if (Module1.MsBtResu == 1)
                {
                    Macro[55] = 1.0;
                    do
                    {
                        Module1.MsQuest = "LONGUEUR de l'AUVENT (en plan) ? ";
                        Module1.MsInput = 0.0;
                        SRisiNombre();
                        if (Module1.MsBtResu == 9)
                            return;
                        Macro[56] = Module1.MsInput;
                    }
                    while (Macro[56] <= 0.0);
                    do
                    {
                        Module1.MsStyle = Conversions.ToString(11);
                        Module1.MsQuest = "LONGUEUR du JARRET de l'AUVENT ? ";
                        Module1.MsInput = Math.Round(Macro[56] / 5.0, 0);
                        SRisiQuestion();
                        Macro[57] = Module1.MsInput;
                    }
                    while (Macro[57] <= 0.0 || Macro[57] >= Macro[56]);
                    if (Module1.MacroCHA == 2)
                    {
                        Module1.MsStyle = Conversions.ToString(11);
                        Module1.MsQuest = "PENTE de l'AUVENT en % ?\n( 0 = dans la pente de la toiture )";
                        Module1.MsInput = 0.0;
                        SRisiQuestion();
                        Macro[58] = Module1.MsInput;
                    }
                }
            }

            Module1.MsStyle = Conversions.ToString(0);
            Module1.MsQuest = "Le BATIMENT est : ";
            Module1.MsNBt = 2;
            Module1.MsBtLab[1] = "FERME";
            Module1.MsBtLab[2] = "OUVERT";
            Module1.MsBtFocus = 1;
            SRisiQuestion();
            if (Module1.MsBtResu == 2)
                Macro[90] = 1.0;
            Module1.MsStyle = Conversions.ToString(0);
            Module1.MsQuest = "PIEDS de POTEAUX : ";
            Module1.MsNBt = 2;
            Module1.MsBtLab[1] = "Articulés";
            Module1.MsBtLab[2] = "Encastrés";
            Module1.MsBtFocus = 1;
            SRisiQuestion();
            if (Module1.MsBtResu == 2)
                Macro[27] = 1.0;
            do
            {
                Module1.MsStyle = Conversions.ToString(11);
                Module1.MsQuest = "CONTRAINTE LIMITE de l'acier en kg/mm² ? ";
                Module1.MsInput = 24.0;
                SRisiQuestion();
                Macro[26] = Module1.MsInput;
            }
            while (Macro[26] <= 0.0);

            // Profiles, kept in Macro[31..36] for SRisiModele.
            AideDO = "Aide_isical_extraitcata.bmp";
            Aide();
            Module1.MsQuest = "Code profil POTEAUX ?\n(de 1 à 1000)";
            SRisiProfil();
            Macro[31] = Module1.MsInput;
            Module1.MsQuest = "Code profil TRAVERSES ?\n(de 1 à 1000)";
            SRisiProfil();
            Macro[32] = Module1.MsInput;
            if (Macro[7] == 1.0)
            {
                Module1.MsQuest = "Code profil POTEAU CENTRAL ?";
                SRisiProfil();
                Macro[33] = Module1.MsInput;
            }
            if (Macro[40] == 1.0)
            {
                Module1.MsQuest = "Code profil CONSOLES ?";
                SRisiProfil();
                Macro[34] = Module1.MsInput;
            }
            if (Macro[50] == 1.0)
            {
                Module1.MsQuest = "Code profil BAIONNETTES d'ACROTERE ?";
                SRisiProfil();
                Macro[35] = Module1.MsInput;
            }
            if (Macro[55] == 1.0)
            {
                Module1.MsQuest = "Code profil AUVENT ?";
                SRisiProfil();
                Macro[36] = Module1.MsInput;
            }
            PictureBox68.Visible = false;
            Module1.MsStyle = Conversions.ToString(22);
            Module1.MsQuest = "Référence de ce calcul ?";
            Module1.MsInputSt = Module1.MsTitre.Trim();
            SRisiQuestion();
            reference = Module1.MsInputSt;

            // Épure of the building
            epu1sos = epu1;
            if (Module1.MacroCHA == 1)
                SRmacroDessinEpure2p();
            else
                SRmacroDessinEpure1p();
            if (Conversions.ToDouble(TextBox3.Text) == 2000.0)
            {
                if (Macro[11] + Macro[12] < Macro[1])
                    TextBox3.Text = Conversions.ToString(Macro[1] * 2.5);
                else
                    TextBox3.Text = Conversions.ToString((Macro[11] + Macro[12]) * 2.5);
                regeneretout();
            }
            else
                regenere();
            SRdeplaceMacro();
            Module1.MsStyle = Conversions.ToString(0);
            Module1.MsQuest = "EPURE du BATIMENT : ";
            Module1.MsNBt = 2;
            Module1.MsBtLab[1] = "CORRECT";
            Module1.MsBtLab[2] = "Annuler";
            Module1.MsBtFocus = 1;
            SRisiQuestion();
            if (Module1.MsBtResu == 2)
            {
                epu1 = epu1sos;
                regenere();
                return;
            }

            // ISICAL frame of the first portal
            SR281();
            Module1.Hypodo[1] = reference;
            SRisiModele();
            NoeudsFait = 1;
            BarresFait = 1;
            DirIsiFait = 1;
            SupportsFait = 1;
            ArticFait = 1;
            CaracFait = 1;
            // Load cases; this clears Hypodo[11..100], so it comes before the hypotheses.
            DefiniCCmacros();
            // Snow, wind and permanent loads in Hypodo. MacroCHAencours keeps Form1_activate
            // and the form's cancel button out of the test; ChargesFait is taken here so that
            // Form1_activate does not start the hand distribution of the loads afterwards.
            Module1.MacroCHAencours = 1;
            My.MyProject.Forms.Charges.ShowDialog();
            q = Module1.ChargesFait;
            Module1.ChargesFait = 0;
            Module1.MacroCHAencours = 0;
            if (q != 1.0)
                return;
            SRisiCharges();
            ChaFait = 1;
            // CM66 combinations, as Button317 makes them.
            C2i = 0;
            C5i = 0;
            for (j = 1; j <= 10000; j++)
            {
                for (jj = 1; jj <= 3; jj++)
                    CB1[j, jj] = 0.0;
                CbE[j] = -1.0;
            }
            AutoCharges = 0;
            Cext = Conversion.Val(Module1.Hypodo[23]);
            if (Operators.CompareString(Ccdo[3], "NGaccu1", false) == 0)
                NeigeAccu = 3;
            else
                NeigeAccu = 0;
            Combi_auto1();
            CombiFait = 1;
            // Numbering by position; the summaries find the nodes again through Rn1.
            Renum = 1;
            Renum_rdm();
            // Calculation, as Button300 runs it.
            K_rdm();
            B37();
            B37c();
            Tendue45023();
            if (Tendu == 1.0)
            {
                B37();
                B37c();
            }
            for (j = 1; j <= B1i; j++)
                TEN[j, 2] = 0.0;

            if (Module1.MacroCHA == 1)
                SRsynthese2p();
            else
                SRsyntheseAppentis();
            QdoMacro = Qdo;
            Module1.MsStyle = Conversions.ToString(0);
            Module1.MsQuest = QdoMacro;
            Module1.MsNBt = 2;
            Module1.MsBtLab[1] = "IMPRIMER";
            Module1.MsBtLab[2] = "Fin";
            Module1.MsBtFocus = 1;
            SRisiQuestion();
            if (Module1.MsBtResu == 1)
                ImprimeMacroDraleria();
            regenere();
        }

        /// <summary>
        /// Nodes, bars, 2D plane, supports and sections of the first portal (X = Macro[11] +
        /// Macro[12], the first frame the épure draws). Nodes and bars go in the order whose
        /// numbers SRsynthese2p, SRsyntheseAppentis (through Rn1), SRmacroChargesV2p/V1p,
        /// SRmacro4vents2p/1p and SRmacroChargesPont name: the north side is the left of the 2D
        /// frame (bar 1 is the wall that the wind from the left meets), haunched rafter pieces
        /// follow the plain ones, whose ends carry the stresses read at the haunches.
        /// </summary>
        private void SRisiModele()
        {
            double yN = Macro[13] + Macro[1];
            double yS = Macro[13];
            double yM = Macro[13] + Macro[1] / 2.0;
            double z2 = Macro[2];
            double z3 = Macro[3];
            double z4 = Macro[4];
            double ag;
            double cj;
            double sj;
            double zq;
            int n;

            x1 = Macro[11] + Macro[12];
            if (Module1.MacroCHA == 1)
            {
                ag = Math.Atan((z4 - z3) / (Macro[1] / 2.0));
                cj = Macro[6] * Math.Cos(ag);
                sj = Macro[6] * Math.Sin(ag);
                if (Macro[7] == 0.0)
                {
                    SRisiNoeud(yN, z2);
                    SRisiNoeud(yN, z3);
                    SRisiNoeud(yS, z2);
                    SRisiNoeud(yS, z3);
                    SRisiNoeud(yM, z4);
                    SRisiNoeud(yN - cj, z3 + sj);
                    SRisiNoeud(yS + cj, z3 + sj);
                    if (Macro[40] == 1.0)
                    {
                        // 8, 10 consoles on the columns, 9, 11 their ends (crane between 9 and 11)
                        SRisiNoeud(yN, Macro[41]);
                        SRisiNoeud(yN - Macro[42], Macro[41]);
                        SRisiNoeud(yS, Macro[41]);
                        SRisiNoeud(yS + Macro[42], Macro[41]);
                        SRisiBarre(1, 8, Macro[31], 0.0);
                        SRisiBarre(3, 10, Macro[31], 0.0);
                        SRisiBarre(8, 2, Macro[31], 0.0);
                        SRisiBarre(10, 4, Macro[31], 0.0);
                        SRisiBarre(6, 5, Macro[32], 0.0);
                        SRisiBarre(5, 7, Macro[32], 0.0);
                        SRisiBarre(2, 6, Macro[32], 1.0);
                        SRisiBarre(7, 4, Macro[32], 1.0);
                        SRisiBarre(8, 9, Macro[34], 0.0);
                        SRisiBarre(10, 11, Macro[34], 0.0);
                    }
                    else
                    {
                        SRisiBarre(1, 2, Macro[31], 0.0);
                        SRisiBarre(3, 4, Macro[31], 0.0);
                        SRisiBarre(6, 5, Macro[32], 0.0);
                        SRisiBarre(5, 7, Macro[32], 0.0);
                        SRisiBarre(2, 6, Macro[32], 1.0);
                        SRisiBarre(7, 4, Macro[32], 1.0);
                    }
                    if (Macro[50] == 1.0)
                    {
                        n = N1i;
                        SRisiNoeud(yN, Macro[52]);
                        SRisiNoeud(yS, Macro[52]);
                        SRisiBarre(2, n + 1, Macro[35], 0.0);
                        SRisiBarre(4, n + 2, Macro[35], 0.0);
                    }
                    if (Macro[55] == 1.0)
                    {
                        // South canopy in the roof slope: 8 its end, 9 the end of its haunch
                        SRisiNoeud(yS - Macro[56], z3 - Macro[56] * Math.Tan(ag));
                        SRisiNoeud(yS - Macro[57] * Math.Cos(ag), z3 - Macro[57] * Math.Sin(ag));
                        SRisiBarre(9, 8, Macro[36], 0.0);
                        SRisiBarre(4, 9, Macro[36], 1.0);
                    }
                    SRisiPlan(3);
                    return;
                }
                // Centre column: quarter points in the middle of each slope, haunches at the
                // eaves and at the centre column.
                zq = z3 + Macro[1] / 4.0 * Math.Tan(ag);
                if (Macro[40] == 0.0)
                {
                    SRisiNoeud(yN, z2);
                    SRisiNoeud(yM, z2);
                    SRisiNoeud(yS, z2);
                    SRisiNoeud(yM, z4);
                    SRisiNoeud(yS + Macro[1] * 3.0 / 4.0, zq);
                    SRisiNoeud(yS + Macro[1] / 4.0, zq);
                    SRisiNoeud(yN - cj, z3 + sj);
                    SRisiNoeud(yS + cj, z3 + sj);
                    SRisiNoeud(yM + cj, z4 - sj);
                    SRisiNoeud(yM - cj, z4 - sj);
                    SRisiNoeud(yN, z3);
                    SRisiNoeud(yS, z3);
                    SRisiBarre(1, 11, Macro[31], 0.0);
                    SRisiBarre(3, 12, Macro[31], 0.0);
                    SRisiBarre(2, 4, Macro[33], 0.0);
                    SRisiBarre(7, 5, Macro[32], 0.0);
                    SRisiBarre(5, 9, Macro[32], 0.0);
                    SRisiBarre(6, 10, Macro[32], 0.0);
                    SRisiBarre(8, 6, Macro[32], 0.0);
                    SRisiBarre(11, 7, Macro[32], 1.0);
                    SRisiBarre(10, 4, Macro[32], 1.0);
                    SRisiBarre(9, 4, Macro[32], 1.0);
                    SRisiBarre(12, 8, Macro[32], 1.0);
                    if (Macro[50] == 1.0)
                    {
                        SRisiNoeud(yN, Macro[52]);
                        SRisiNoeud(yS, Macro[52]);
                        SRisiBarre(11, 13, Macro[35], 0.0);
                        SRisiBarre(12, 14, Macro[35], 0.0);
                    }
                }
                else
                {
                    // 4 console level on the centre column, 6 and 11 its console ends, 7 and 10
                    // console levels on the south and north columns, 12 and 13 their ends
                    // (crane between 12 and 6).
                    SRisiNoeud(yN, z2);
                    SRisiNoeud(yM, z2);
                    SRisiNoeud(yS, z2);
                    SRisiNoeud(yM, Macro[41]);
                    SRisiNoeud(yM, z4);
                    SRisiNoeud(yM + Macro[42], Macro[41]);
                    SRisiNoeud(yS, Macro[41]);
                    SRisiNoeud(yM + cj, z4 - sj);
                    SRisiNoeud(yM - cj, z4 - sj);
                    SRisiNoeud(yN, Macro[41]);
                    SRisiNoeud(yM - Macro[42], Macro[41]);
                    SRisiNoeud(yN - Macro[42], Macro[41]);
                    SRisiNoeud(yS + Macro[42], Macro[41]);
                    SRisiNoeud(yN, z3);
                    SRisiNoeud(yS, z3);
                    SRisiNoeud(yN - cj, z3 + sj);
                    SRisiNoeud(yS + cj, z3 + sj);
                    SRisiNoeud(yS + Macro[1] * 3.0 / 4.0, zq);
                    SRisiNoeud(yS + Macro[1] / 4.0, zq);
                    SRisiBarre(1, 10, Macro[31], 0.0);
                    SRisiBarre(3, 7, Macro[31], 0.0);
                    SRisiBarre(2, 4, Macro[33], 0.0);
                    SRisiBarre(10, 14, Macro[31], 0.0);
                    SRisiBarre(7, 15, Macro[31], 0.0);
                    SRisiBarre(4, 5, Macro[33], 0.0);
                    SRisiBarre(16, 18, Macro[32], 0.0);
                    SRisiBarre(17, 19, Macro[32], 0.0);
                    SRisiBarre(14, 16, Macro[32], 1.0);
                    SRisiBarre(15, 17, Macro[32], 1.0);
                    SRisiBarre(8, 5, Macro[32], 1.0);
                    SRisiBarre(9, 5, Macro[32], 1.0);
                    SRisiBarre(10, 12, Macro[34], 0.0);
                    SRisiBarre(4, 6, Macro[34], 0.0);
                    SRisiBarre(4, 11, Macro[34], 0.0);
                    SRisiBarre(7, 13, Macro[34], 0.0);
                    SRisiBarre(18, 8, Macro[32], 0.0);
                    SRisiBarre(19, 9, Macro[32], 0.0);
                    if (Macro[50] == 1.0)
                    {
                        SRisiNoeud(yN, Macro[52]);
                        SRisiNoeud(yS, Macro[52]);
                        SRisiBarre(14, 20, Macro[35], 0.0);
                        SRisiBarre(15, 21, Macro[35], 0.0);
                    }
                }
                SRisiPlan(3);
                return;
            }

            // Lean-to: high side on the north, low side on the south.
            ag = Math.Atan((z4 - z3) / Macro[1]);
            cj = Macro[6] * Math.Cos(ag);
            sj = Macro[6] * Math.Sin(ag);
            SRisiNoeud(yN, z2);
            SRisiNoeud(yS, z2);
            SRisiNoeud(yN, z4);
            SRisiNoeud(yS, z3);
            SRisiNoeud(yM, (z3 + z4) / 2.0);
            SRisiNoeud(yN - cj, z4 - sj);
            SRisiNoeud(yS + cj, z3 + sj);
            if (Macro[40] == 1.0)
            {
                // 8, 9 consoles on the high and low columns, 10, 11 their ends
                SRisiNoeud(yN, Macro[41]);
                SRisiNoeud(yS, Macro[41]);
                SRisiNoeud(yN - Macro[42], Macro[41]);
                SRisiNoeud(yS + Macro[42], Macro[41]);
                SRisiBarre(1, 8, Macro[31], 0.0);
                SRisiBarre(2, 9, Macro[31], 0.0);
            }
            else
            {
                SRisiBarre(1, 3, Macro[31], 0.0);
                SRisiBarre(2, 4, Macro[31], 0.0);
            }
            SRisiBarre(6, 5, Macro[32], 0.0);
            SRisiBarre(5, 7, Macro[32], 0.0);
            SRisiBarre(3, 6, Macro[32], 1.0);
            SRisiBarre(7, 4, Macro[32], 1.0);
            if (Macro[40] == 1.0)
            {
                SRisiBarre(8, 3, Macro[31], 0.0);
                SRisiBarre(9, 4, Macro[31], 0.0);
                SRisiBarre(8, 10, Macro[34], 0.0);
                SRisiBarre(9, 11, Macro[34], 0.0);
            }
            if (Macro[50] == 1.0)
            {
                // Parapet over the low side only
                SRisiNoeud(yS, Macro[52]);
                SRisiBarre(4, N1i, Macro[35], 0.0);
            }
            if (Macro[55] == 1.0)
            {
                // North canopy, in the roof slope or at its own slope Macro[58] %
                if (Macro[58] == 0.0)
                {
                    SRisiNoeud(yN + Macro[56], z4 + Macro[56] * Math.Tan(ag));
                    SRisiNoeud(yN + Macro[57] * Math.Cos(ag), z4 + Macro[57] * Math.Sin(ag));
                }
                else
                {
                    ag = Math.Atan(Macro[58] / 100.0);
                    SRisiNoeud(yN + Macro[56], z4 - Macro[56] * Math.Tan(ag));
                    SRisiNoeud(yN + Macro[57] * Math.Cos(ag), z4 - Macro[57] * Math.Sin(ag));
                }
                SRisiBarre(9, 8, Macro[36], 0.0);
                SRisiBarre(3, 9, Macro[36], 1.0);
            }
            SRisiPlan(2);
        }

        /// <summary>
        /// Calculation node at (x1, y, z), through SRpointsISI.
        /// </summary>
        private void SRisiNoeud(double y, double z)
        {
            y1 = y;
            z1 = z;
            SRpointsISI();
        }

        /// <summary>
        /// Bar from node n1 to node n2 with the catalogue profile given, haunched when jarret is
        /// 1 (SRmacroProfil with MacroJarr); TB1 takes its section row.
        /// </summary>
        private void SRisiBarre(int n1, int n2, double profil, double jarret)
        {
            B1i = checked(B1i + 1);
            BB1[B1i, 1] = n1;
            BB1[B1i, 2] = n2;
            CodeProfil = checked((int)Math.Round(profil));
            MacroJarr = jarret;
            SRmacroProfil();
            TB1[B1i] = QC3;
        }

        /// <summary>
        /// 2D plane from the north foot (node 1) to the south foot (node piedSud), as Button313
        /// gives it to Noeuds3Den2D, then the feet as supports: pinned (DN1 = 0) or fixed (NS1)
        /// after Macro[27]. With a centre column its foot is node 2.
        /// </summary>
        private void SRisiPlan(int piedSud)
        {
            Stx0 = NN3d[1, 1];
            Sty0 = NN3d[1, 2];
            Stz0 = NN3d[1, 3];
            Stx1 = NN3d[piedSud, 1];
            Sty1 = NN3d[piedSud, 2];
            Stz1 = NN3d[piedSud, 3];
            Noeuds3Den2D();
            for (j = 1; j <= piedSud; j++)
            {
                if (Module1.MacroCHA == 1 && j == 2 && Macro[7] == 0.0)
                    continue;
                if (Macro[27] == 0.0)
                {
                    DN1[j, 1] = 0.0;
                    DN1[j, 2] = 0.0;
                }
                else
                {
                    S1i = checked(S1i + 1);
                    NS1[S1i] = j;
                }
            }
        }

        /// <summary>
        /// Loads of every case DefiniCCmacros made, on the bars the load routines name, with the
        /// bay length Lgtra, continuity Ccont and the pressures of the Charges form, as B339
        /// takes them: permanent and snow loads on the roof, wind by SRmacro4vents, crane by
        /// SRmacroChargesPont. The accumulated snow (NGaccu1) is left to the user, as the summary
        /// says.
        /// </summary>
        private void SRisiCharges()
        {
            Lgtra = Conversion.Val(Module1.Hypodo[29]);
            Ccont = Conversion.Val(Module1.Hypodo[30]);
            // Ce = ±1 lets CalcuChaVent take the roof coefficient from the slope.
            S2p = 1.0;
            C4i = 0;
            QC4 = 0;
            for (Ncc = 1; Ncc <= C1i; Ncc++)
            {
                if (Operators.CompareString(Ccdo[Ncc], "PERMAN.", false) == 0)
                {
                    QchaM2 = checked((int)Math.Round(Conversion.Val(Module1.Hypodo[12]) + Conversion.Val(Module1.Hypodo[13]) + Conversion.Val(Module1.Hypodo[15]) + Conversion.Val(Module1.Hypodo[17])));
                    SRisiChargeToit();
                }
                else if (Operators.CompareString(Ccdo[Ncc], "NEIGE  ", false) == 0)
                {
                    QchaM2 = checked((int)Math.Round(Conversion.Val(Module1.Hypodo[20])));
                    SRisiChargeToit();
                }
                else if (Operators.CompareString(Conversions.ToString(Ccdo[Ncc][0]), "V", false) == 0)
                {
                    QchaM2 = checked((int)Math.Round(Conversion.Val(Module1.Hypodo[26])));
                    if (Module1.MacroCHA == 1)
                        SRmacro4vents2p();
                    else
                        SRmacro4vents1p();
                }
                else if (Operators.CompareString(Ccdo[Ncc], "Pont>CG", false) == 0)
                {
                    // Fills this case and the three next crane cases; Ncc ends on the last one.
                    SRmacroChargesPont();
                }
            }
        }

        /// <summary>
        /// Vertical load QchaM2 x Lgtra (downward, type 9) on the roof bars.
        /// </summary>
        private void SRisiChargeToit()
        {
            TypCC = 9;
            Qcha = -checked((int)Math.Round(QchaM2 * Lgtra));
            Cee = 0.0;
            Ci = 0.0;
            if (Module1.MacroCHA == 1)
                SRmacroChargesV2p();
            else
                SRmacroChargesV1p();
        }

        /// <summary>
        /// Shows Module1.MsQuest in the MyMsgBox style set, again while it is closed without a
        /// button.
        /// </summary>
        private void SRisiQuestion()
        {
            do
            {
                Module1.MsBtResu = 0;
                My.MyProject.Forms.MyMsgBox.ShowDialog();
            }
            while (Module1.MsBtResu == 0);
        }

        /// <summary>
        /// Oui / Non on Module1.MsQuest: MsBtResu 1 or 2.
        /// </summary>
        private void SRisiOuiNon()
        {
            Module1.MsStyle = Conversions.ToString(0);
            Module1.MsNBt = 2;
            Module1.MsBtLab[1] = "Oui";
            Module1.MsBtLab[2] = "Non";
            Module1.MsBtFocus = 1;
            SRisiQuestion();
        }

        /// <summary>
        /// Dimension on Module1.MsQuest, default in Module1.MsInput; MsBtResu 9 means leave.
        /// </summary>
        private void SRisiNombre()
        {
            Module1.MsStyle = Conversions.ToString(1);
            SRisiQuestion();
        }

        /// <summary>
        /// Catalogue code, 1 to 999, of an I or H profile for the question in Module1.MsQuest;
        /// the code is left in Module1.MsInput.
        /// </summary>
        private void SRisiProfil()
        {
            string question = Module1.MsQuest;
            while (true)
            {
                Module1.MsStyle = Conversions.ToString(11);
                Module1.MsQuest = question;
                Module1.MsInput = 0.0;
                My.MyProject.Forms.MyMsgBox.ShowDialog();
                q = Module1.MsInput;
                if (q < 1.0 || q > 999.0 || Conversion.Int(q) != q)
                    continue;
                NomProfil = Module1.TableauDeStruct[checked((int)Math.Round(q))].nom;
                Qdo = Conversions.ToString(NomProfil[0]);
                if (Operators.CompareString(Qdo, "I", false) == 0 || Operators.CompareString(Qdo, "H", false) == 0)
                    break;
                Interaction.MsgBox("Profils en I ou H seulement !", MsgBoxStyle.OkOnly, Module1.MsTitre);
            }
        }

        #endregion
    }
}
