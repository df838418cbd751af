using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Drawing;
using System.Drawing.Printing;
using System.IO;
using System.Windows.Forms;

namespace DravaVia
{
    public partial class Form1 : Form
    {
        /// <summary>
        /// Asks psi0 then psi2 (0 to 1, two decimals) for the load category named in Qdo, each
        /// starting from the value the caller proposed; cancelling keeps the proposed value.
        /// </summary>
        private void psi0psi2()
        {
            Module1.MsTitre = " Coefficients psi ";
            My.MyProject.Forms.MyMsgBox.Text = Module1.MsTitre;
            Module1.MsStyle = Conversions.ToString(1);
            Module1.MsDeci = 2;
            Module1.MsInput = psi0;
            do
            {
                Module1.MsQuest = "\n" + Qdo + "\n Coefficient psi0 ? (de 0 à 1)";
                Module1.MsBtResu = 0;
                My.MyProject.Forms.MyMsgBox.ShowDialog();
            }
            while (Module1.MsInput < 0.0 | Module1.MsInput > 1.0);
            psi0 = Module1.MsInput;
            Module1.MsInput = psi2;
            do
            {
                Module1.MsQuest = "\n" + Qdo + "\n Coefficient psi2 ? (de 0 à 1)";
                Module1.MsBtResu = 0;
                My.MyProject.Forms.MyMsgBox.ShowDialog();
            }
            while (Module1.MsInput < 0.0 | Module1.MsInput > 1.0);
            psi2 = Module1.MsInput;
        }

        /// <summary>
        /// Describes the outline of accessory Qa by hand: point count Nac (2 to 16) in Biac[Qa, 1],
        /// then for point n X, Y and dimension code in Biac[Qa, 3n-1 .. 3n+1] (point 1 has code 0),
        /// and the thickness in 1/100 mm in Biac[Qa, 50]. The outline is moved to X, Y >= 0 and
        /// shown as a sheet, then the model list is rebuilt as DepuisBibAccess does.
        /// </summary>
        private void FormeManuelle()
        {
            int qa = checked((int)Math.Round(Qa));
            string titre = "Accessoire N° " + Conversions.ToString(Qa);
            do
            {
                Nac = Conversion.Val(Interaction.InputBox("NOMBRE de POINTS du contour ? (de 2 à 16, ou 0)", titre, Conversions.ToString(Biac[qa, 1]), -1, -1));
                if (Nac == 0.0)
                {
                    Panel29.Visible = true;
                    ComboBox7.Focus();
                    return;
                }
            }
            while (Nac < 2.0 | Nac > 16.0 | Conversion.Int(Nac) != Nac);
            AideDO = "Aide_calepi_coteaccess.bmp";
            Aide();
            for (j = 1; j <= (int)Math.Round(Nac); j++)
            {
                jj = j * 3 - 2;
                Xac = Conversion.Val(Interaction.InputBox("Position X du point N° " + Conversions.ToString(j) + " / " + Conversions.ToString(Nac) + "  ?", titre, Conversions.ToString(Biac[qa, jj + 1]), -1, -1));
                Yac = Conversion.Val(Interaction.InputBox("Position Y du point N° " + Conversions.ToString(j) + " / " + Conversions.ToString(Nac) + "  ?", titre, Conversions.ToString(Biac[qa, jj + 2]), -1, -1));
                Cac = 0.0;
                if (j > 1)
                {
                    do
                    {
                        Cac = Conversion.Val(Interaction.InputBox("Code pour cotation du point " + Conversions.ToString(j - 1) + " au point " + Conversions.ToString(j) + " ?\n(fiche ci-contre : 4, 40, 41, 42, 6, 60, 61, 62)", titre, Conversions.ToString(Biac[qa, jj + 3]), -1, -1));
                    }
                    while (Cac != 4.0 & Cac != 40.0 & Cac != 41.0 & Cac != 42.0 & Cac != 6.0 & Cac != 60.0 & Cac != 61.0 & Cac != 62.0);
                }
                Biac[qa, jj + 1] = Xac;
                Biac[qa, jj + 2] = Yac;
                Biac[qa, jj + 3] = Cac;
            }
            PictureBox68.Visible = false;
            Biac[qa, 1] = Nac;
            Biac[qa, 50] = Conversion.Val(Interaction.InputBox("EPAISSEUR en 1/100e de mm ?", titre, Conversions.ToString(Biac[qa, 50]), -1, -1));
            recalXYaccess();
            VisuAccessEcran();
            Interaction.MsgBox(titre + "\n( " + Biacdo[qa] + " )", MsgBoxStyle.OkOnly, titre);
            typdess = typdessSos;
            LiEcranOri();
            regenere();
            ListeCB7();
            Panel29.Visible = true;
            ComboBox7.Focus();
        }

        /// <summary>
        /// Rebuilds the model list, each model "pas décrit" or "FAIT", with model Qa selected and
        /// the count of described models in Label338.
        /// </summary>
        private void ListeCB7()
        {
            Qdo = Conversions.ToString(Biac1) + " modèles - ";
            Fbiac1 = 0d;
            ComboBox7.Items.Clear();
            for (j = 1; j <= (int)Math.Round(Biac1); j++)
            {
                if (Biac[j, 1] == 0d)
                    ComboBox7.Items.Add(Conversions.ToString(j) + " : " + Biacdo[j] + " - pas décrit");
                else
                {
                    Fbiac1++;
                    ComboBox7.Items.Add(Conversions.ToString(j) + " : " + Biacdo[j] + " -  FAIT");
                }
            }
            if (Fbiac1 == 0d) Qdo += " aucun n'est décrit";
            else Qdo += Conversions.ToString(Fbiac1) + " sont décrits";
            IndexCB7 = Qa - 1d;
            ComboBox7.SelectedIndex = (int)Math.Round(IndexCB7);
            Label338.Text = Qdo;
        }

        /// <summary>
        /// Offers the building complements after a macro until FIN: each choice sets MacroCOMP
        /// (1 windows, 2 doors, 3 sectional door, 4 stability frame, 5 wall bracing, 6 roof
        /// bracing), which the SRdim routines read, and places them in the bays they ask for.
        /// </summary>
        private void SRmacroCOMP()
        {
            MacroIndep = 0.0;
            MacroCOMP1 = 0.0;
            while (true)
            {
                do
                {
                    Module1.MsStyle = Conversions.ToString(0);
                    Module1.MsQuest = " COMPLEMENTS du BATIMENT : ";
                    Module1.MsNBt = 7;
                    Module1.MsBtLab[1] = "Fenêtres";
                    Module1.MsBtLab[2] = "Portes";
                    Module1.MsBtLab[3] = "Porte sectionnelle";
                    Module1.MsBtLab[4] = "Portique de stabilité";
                    Module1.MsBtLab[5] = "Croix verticale";
                    Module1.MsBtLab[6] = "Croix de toiture";
                    Module1.MsBtLab[7] = "FIN";
                    Module1.MsBtFocus = 7;
                    Module1.MsBtResu = 0;
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                }
                while (Module1.MsBtResu == 0);
                MacroCOMP = Module1.MsBtResu;
                if (MacroCOMP == 1.0) SRdimFENETRE();
                else if (MacroCOMP == 2.0 | MacroCOMP == 3.0) SRdimPORTE();
                else if (MacroCOMP == 4.0) SRdimPORSTAB();
                else if (MacroCOMP == 5.0) SRdimCROIXVER();
                else if (MacroCOMP == 6.0) SRdimCROIXTOIT();
                else break;
            }
            MacroCOMP = 0.0;
        }

        /// <summary>
        /// Pans the 3D window, keeping its size, so that the centre of the macro's footprint (X
        /// Macro[12] to Macro[12] + Macro[11], Y Macro[13] to Macro[13] + Macro[1], Z 0) is in
        /// the middle of the screen, then redraws.
        /// </summary>
        private void SRdeplaceMacro()
        {
            Rx1 = Macro[12] + Macro[11] / 2.0;
            Ry1 = Macro[13] + Macro[1] / 2.0;
            Rz1 = 0.0;
            Rx2 = Rx1;
            Ry2 = Ry1;
            Rz2 = Rz1;
            conversion3d2d();
            double dx = x1pp - (XgmmS + XdmmS) / 2.0, dy = y1pp - (YbmmS + YhmmS) / 2.0;
            XgmmS += dx;
            XdmmS += dx;
            YbmmS += dy;
            YhmmS += dy;
            regenere();
        }

        /// <summary>
        /// Asks through MyMsgBox for a whole number from 0 to maxi; 0 or cancel gives 0.
        /// </summary>
        private double NumeroDemande(string quest, double maxi)
        {
            Module1.MsStyle = Conversions.ToString(1);
            Module1.MsDeci = 0;
            do
            {
                Module1.MsQuest = quest;
                Module1.MsInput = 0.0;
                Module1.MsBtResu = 0;
                My.MyProject.Forms.MyMsgBox.ShowDialog();
                if (Module1.MsBtResu != 8)
                    return 0.0;
            }
            while (Module1.MsInput < 0.0 | Module1.MsInput > maxi | Conversion.Int(Module1.MsInput) != Module1.MsInput);
            return Module1.MsInput;
        }

        /// <summary>
        /// Plan panel, first step: shows an existing plan (1 to Ncalepi) and opens it for work as
        /// a newly validated plan would be (MenuPanel22 4: work, sheets, accessories).
        /// </summary>
        private void Button160_Click(object sender, EventArgs e)
        {
            q = NumeroDemande("\n N° du PLAN à afficher ? (1 à " + Conversions.ToString(Ncalepi) + ", ou 0)", Ncalepi);
            if (q == 0.0)
                return;
            NOcalepi = (int)Math.Round(q);
            SelecPlan = 0;
            relirePlanCalepi();
            if (Bd[NOcalepi, 1] == 0.0)
                return;
            AffiB3d = 1;
            regenere();
            Label58.Text = "Plan N° " + Conversions.ToString(NOcalepi);
            Button160.Visible = false;
            Button162.Visible = false;
            Button161.Text = "Travailler le plan N° " + Conversions.ToString(NOcalepi);
            Button161.Visible = true;
            Button159.Text = "Saisie  TOLES";
            Button159.Visible = true;
            Button164.Text = "Saisie Accessoires";
            Button164.Visible = true;
            MenuPanel22 = 4;
        }

        /// <summary>
        /// One Eurocode wind case k of category Ncat, listed in RichTextBox4 as Button341 does.
        /// </summary>
        private void CasVentEC(int k, string code, string libelle)
        {
            Ncc = Ncc + 1; Cs[Ncat, k] = Ncc; Csdo[Ncat, k] = code;
            RichTextBox4.Text = RichTextBox4.Text + " - Cc" + Conversions.ToString(Ncc) + "  " + code + " - " + libelle + "\r";
        }

        /// <summary>
        /// Eurocode wind, category 3, as Button341 for CM66: RadioButton136 an open building (2
        /// cases); otherwise closed, 4 cases, plus the 2 gable cases when RadioButton135 is checked.
        /// </summary>
        private void Button443_Click(object sender, EventArgs e)
        {
            Ncat = 3;
            RichTextBox4.Text = RichTextBox4.Text + "Catégorie de charges N° " + Conversions.ToString(Ncat) + "\r";
            if (RadioButton136.Checked)
            {
                CasVentEC(1, "VG.ouv.", "Vent à gauche, ouvert");
                CasVentEC(2, "VD.ouv.", "Vent à droite, ouvert");
            }
            else
            {
                CasVentEC(1, "VG.depr", "Vent gauche dépression");
                CasVentEC(2, "VG.surp", "Vent gauche surpression");
                CasVentEC(3, "VD.depr", "Vent droite dépression");
                CasVentEC(4, "VD.surp", "Vent droite surpression");
                if (RadioButton135.Checked)
                {
                    CasVentEC(5, "VP.depr", "Vent pignon dépression");
                    CasVentEC(6, "VP.surp", "Vent pignon surpression");
                }
            }
            PictureBox68.Visible = false;
            GroupBox118.Enabled = false;
            GroupBox103.Enabled = true;
            Button344.Enabled = false;
            Button345.Enabled = false;
            Button346.Enabled = false;
            Button342.Focus();
        }

        /// <summary>
        /// Complements (windows, doors, bracing ...) added later to the last building macro.
        /// </summary>
        private void Button486_Click(object sender, EventArgs e)
        {
            if (Macro[9] < 1.0)
            {
                Interaction.MsgBox("Pas de bâtiment MACRO avec travées en cours !", MsgBoxStyle.OkOnly, "Macros");
                return;
            }
            SRmacroCOMP();
        }

        /// <summary>
        /// Eurocode loads (Panel61): TypCal 2, with SismiqEnCours from the option chosen:
        /// RadioButton160 snow and wind (0), 161 seismic (1, asks the site altitude), 162 without
        /// climatic loads (2), 163 seismic forces entered by hand (4, manual cases as Button333).
        /// The mode is kept in Hypodo[26], where the hypotheses print and relireisical read it.
        /// </summary>
        private void Button489_Click(object sender, EventArgs e)
        {
            int sismiq = 0;
            if (RadioButton161.Checked) sismiq = 1;
            if (RadioButton162.Checked) sismiq = 2;
            if (RadioButton163.Checked) sismiq = 4;
            Panel61.Visible = false;
            if (sismiq == 4)
                Button333_Click(sender, e);
            else
            {
                Button334_Click(sender, e);
                Label261.Text = "Selon Eurocodes";
                // The Eurocode wind (Button443) that the end of the snow enables, and the roof
                // type (ComboBox3) that Button340 enables.
                GroupBox118.Visible = true;
                GroupBox116.Visible = true;
            }
            TypCal = 2;
            Module1.SismiqEnCours = sismiq;
            Module1.Hypodo[26] = Conversions.ToString(sismiq);
            if (sismiq == 1)
            {
                Module1.MsStyle = Conversions.ToString(11);
                Module1.MsDeci = 0;
                Module1.MsQuest = "\n ALTITUDE du site en m ?";
                do
                {
                    Module1.MsInput = Module1.AltiSismiq;
                    Module1.MsBtResu = 0;
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                }
                while (Module1.MsBtResu == 0);
                Module1.AltiSismiq = (int)Math.Round(Module1.MsInput);
            }
        }

        /// <summary>
        /// Stores the current view again under an existing number (1 to NmemVue).
        /// </summary>
        private void Button496_Click(object sender, EventArgs e)
        {
            q = NumeroDemande("\n REMEMORISER la vue actuelle sous le N° ? (1 à " + Conversions.ToString(NmemVue) + ", ou 0)", NmemVue);
            if (q == 0.0)
                return;
            MemVue = q;
            StockMemDo();
            if (MemImprime == 1.0) Qdo = "AVEC paramètres d'impression.";
            else Qdo = "SANS paramètres d'impression.";
            Label334.Text = "Vue mémorisée N° " + Conversions.ToString(MemVue) + " / " + Conversions.ToString(NmemVue) + " en cours " + Qdo;
            Button493.Text = "O K";
        }

        /// <summary>
        /// Reads back a stored view chosen by number (1 to NmemVue).
        /// </summary>
        private void Button497_Click(object sender, EventArgs e)
        {
            q = NumeroDemande("\n N° de la vue à RELIRE ? (1 à " + Conversions.ToString(NmemVue) + ", ou 0)", NmemVue);
            if (q == 0.0)
                return;
            // Button495 steps back one view from MemVue and does the reading and the labels.
            MemVue = q + 1.0;
            Button495_Click(sender, e);
        }

        /// <summary>
        /// Composition of stored views: a new number (NtotCompo + 1, at most 30) is filled with up
        /// to 40 view numbers in MemCo (count in column 41); the composition is then laid out in
        /// the print frame (PosiVuesSimu) and can be printed, one page per view (ImprCompo).
        /// </summary>
        private void Button499_Click(object sender, EventArgs e)
        {
            if (NmemVue == 0.0)
            {
                Interaction.MsgBox("Aucune vue mémorisée !", MsgBoxStyle.OkOnly, "Compositions de vues");
                return;
            }
            q = NumeroDemande("\n N° de la COMPOSITION ? (1 à " + Conversions.ToString(Math.Min(NtotCompo + 1.0, 30.0)) + ", ou 0)", Math.Min(NtotCompo + 1.0, 30.0));
            if (q == 0.0)
                return;
            Ncompo = q;
            int n = (int)Math.Round(q);
            if (Ncompo > NtotCompo)
            {
                int k = 0;
                while (k < 40)
                {
                    double v = NumeroDemande("\n Composition N° " + Conversions.ToString(n) + " : vue n° " + Conversions.ToString(k + 1) + " ? (1 à " + Conversions.ToString(NmemVue) + ", ou 0 pour finir)", NmemVue);
                    if (v == 0.0)
                        break;
                    k++;
                    MemCo[n, k] = v;
                }
                if (k == 0)
                {
                    Ncompo = 0.0;
                    return;
                }
                MemCo[n, 41] = k;
                NtotCompo = q;
            }
            Panel62.Visible = false;
            GroupBox3.Enabled = true;
            StockEcranOri();
            PosiVuesSimu();
            StatusBarPanel1.Text = "Composition N° " + Conversions.ToString(n) + " : " + Conversions.ToString(MemCo[n, 41]) + " vues";
            Reponse = Interaction.MsgBox("IMPRIMER cette composition ?", MsgBoxStyle.YesNo, "Composition N° " + Conversions.ToString(n));
            if (Reponse == MsgBoxResult.Yes)
            {
                ImprCompo = 1;
                Button77_Click(sender, e);
                ImprCompo = 0;
            }
            Panel7.Visible = true;
            PanelPrint = 1;
            Button77.Enabled = true;
            Button422.Enabled = true;
        }

        /// <summary>
        /// Shows one layout plan chosen by number (1 to Ncalepi), then lets Button502/501 page
        /// through the others and Button206 add it to the selection.
        /// </summary>
        private void Button503_Click(object sender, EventArgs e)
        {
            q = NumeroDemande("\n N° du PLAN à visualiser ? (1 à " + Conversions.ToString(Ncalepi) + ", ou 0)", Ncalepi);
            if (q == 0.0)
                return;
            VueCalepi = 1;
            paravuecalepi();
            // Button501 steps forward one plan from NOcalepi and does the drawing and the labels.
            NOcalepi = (int)Math.Round(q) - 1;
            Button501_Click(sender, e);
        }

        /// <summary>
        /// Validates the profile chosen in ComboBox2, as Enter does in the list.
        /// </summary>
        private void Button510_Click(object sender, EventArgs e)
        {
            ComboBox2_KeyPress(sender, new KeyPressEventArgs((char)13));
        }

        /// <summary>
        /// Validates the accessory chosen in ComboBox6, as Enter does in the list.
        /// </summary>
        private void Button516_Click(object sender, EventArgs e)
        {
            ComboBox6_KeyPress(sender, new KeyPressEventArgs((char)13));
        }

        private void MenuItem93_Click(object sender, EventArgs e)
        {
            if (File.Exists(Module1.dossinstal + "\\Documents PDF\\Manuel_ISI_deversement Ec3.pdf"))
            {
                NewLateBinding.LateCall(Interaction.CreateObject("Shell.Application", ""), null, "ShellExecute", new object[] { Module1.dossinstal + "\\Documents PDF\\Manuel_ISI_deversement Ec3.pdf", "", "", "open", 1 }, null, null, null, true);
            }
            else
            {
                Interaction.MsgBox("Absent !", MsgBoxStyle.OkOnly, "Documents PDF");
            }
        }

        /// <summary>
        /// Fabrication sheet of accessory Qa on one page, after VisuAccessEcran has computed
        /// Devac, Eac, MaxacX and MaxacY: header, point table (X, Y, dimension code), then the
        /// outline to scale with the length of each side.
        /// </summary>
        private void PrintDocument13_PrintPage(object sender, PrintPageEventArgs e)
        {
            int qa = (int)Math.Round(Qa);
            int n = (int)Math.Round(Biac[qa, 1]);
            Font police = new Font("Arial", 10f);
            if (Qa == 100) Qdo = "";
            else Qdo = "Rep. N° " + Conversions.ToString(Qa) + "  -  ";
            Qdo = Qdo + Biacdo[qa] + "  -  Dev. " + Conversions.ToString(Devac) + "  -  Ep. " + Conversions.ToString(Eac) + "/100e";
            e.Graphics.DrawString(Qdo, new Font("Arial", 12f), Brushes.Black, 50f, 40f);
            e.Graphics.DrawString("Le " + Conversions.ToString(DateTime.Now), police, Brushes.Black, 600f, 20f);
            e.Graphics.DrawString("X", police, Brushes.Black, 250f, 80f);
            e.Graphics.DrawString("Y", police, Brushes.Black, 350f, 80f);
            e.Graphics.DrawString("Cote", police, Brushes.Black, 450f, 80f);
            float yt = 100f;
            for (int k = 1; k <= n; k++)
            {
                e.Graphics.DrawString("Point n° " + Conversions.ToString(k), police, Brushes.Black, 120f, yt);
                e.Graphics.DrawString(Conversions.ToString(Biac[qa, 3 * k - 1]), police, Brushes.Black, 250f, yt);
                e.Graphics.DrawString(Conversions.ToString(Biac[qa, 3 * k]), police, Brushes.Black, 350f, yt);
                e.Graphics.DrawString(Conversions.ToString(Biac[qa, 3 * k + 1]), police, Brushes.Black, 450f, yt);
                yt += 18f;
            }
            // The outline fills the space left under the table, 700 wide, with its origin at the
            // bottom left.
            double ech = Math.Min(700.0 / Math.Max(MaxacX, 1.0), (1000.0 - yt - 60.0) / Math.Max(MaxacY, 1.0));
            Pen plume = new Pen(Color.Black, 2f);
            for (int k = 1; k <= n; k++)
            {
                float xa = (float)(60.0 + Biac[qa, 3 * k - 1] * ech), ya = (float)(1040.0 - Biac[qa, 3 * k] * ech);
                e.Graphics.DrawString(Conversions.ToString(k), police, Brushes.Blue, xa, ya);
                if (k == n)
                    break;
                float xb = (float)(60.0 + Biac[qa, 3 * k + 2] * ech), yb = (float)(1040.0 - Biac[qa, 3 * k + 3] * ech);
                e.Graphics.DrawLine(plume, xa, ya, xb, yb);
                LgCote = Math.Round(Math.Sqrt(Math.Pow(Biac[qa, 3 * k + 2] - Biac[qa, 3 * k - 1], 2) + Math.Pow(Biac[qa, 3 * k + 3] - Biac[qa, 3 * k], 2)), 0);
                e.Graphics.DrawString(Conversions.ToString(LgCote), police, Brushes.Black, (xa + xb) / 2f, (ya + yb) / 2f);
            }
            e.HasMorePages = false;
        }
    }
}
