/*
 * Handles two tools on the main form: capturing a series of measured points into the Topcon table
 * and exporting them, and managing dimension planes (cotation) attached to a 2D view. Captured
 * points go from Topcon into ListView1 and the text lines of TopExp, and Button112 writes those
 * lines to a file. Each dimension plane is kept as a block in the flat array MatCo3. liCo3s loads
 * the current plane (Plancot) into Co3s, the dimension tools append 20-value elements to Co3s, and
 * stockCo3s writes Co3s back into its block, moving the later planes when the element count has
 * changed. Loop counters i, j and q are fields shared across methods, so a method overwrites their
 * values.
 */
using System;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Drawing;
using System.Windows.Forms;
using System.IO;

namespace DravaVia {
    public partial class Form1 : System.Windows.Forms.Form
    {
        /// <summary>
        /// Controls of the point-capture panel (Panel12, ListView1, Button105 to Button112), the
        /// dimension-plane panel (Panel13, Label34, Button120 to Button123) and the text-entry
        /// panel (Panel15, TextBox1).
        /// </summary>
        internal virtual Panel Panel12 { get; set; }
        internal virtual GroupBox GroupBox24 { get; set; }
        internal virtual NumericUpDown NumericUpDown24 { get; set; }
        internal virtual Button Button105 { get; set; }
        internal virtual GroupBox GroupBox25 { get; set; }
        internal virtual RadioButton RadioButton15 { get; set; }
        internal virtual RadioButton RadioButton16 { get; set; }
        internal virtual Label Label33 { get; set; }
        internal virtual Button Button110 { get; set; }
        internal virtual ListView ListView1 { get; set; }
        internal virtual Button Button111 { get; set; }
        internal virtual Button Button112 { get; set; }
        internal virtual Button Button115 { get; set; }
        internal virtual Button Button116 { get; set; }
        internal virtual Button Button117 { get; set; }
        internal virtual Button Button118 { get; set; }
        internal virtual Button Button119 { get; set; }
        internal virtual Panel Panel13 { get; set; }
        internal virtual Label Label34 { get; set; }
        internal virtual Button Button120 { get; set; }
        internal virtual Button Button121 { get; set; }
        internal virtual Button Button122 { get; set; }
        internal virtual Button Button123 { get; set; }
        internal virtual Button Button126 { get; set; }
        internal virtual Button Button127 { get; set; }
        internal virtual Panel Panel15 { get; set; }
        internal virtual TextBox TextBox1 { get; set; }
        internal virtual Button Button128 { get; set; }

        
        /// <summary>
        /// Path of the last export file; when it is empty, Button112 replaces it with the Topcon
        /// folder under Module1.dossinstal.
        /// </summary>
        private string cheminTopcon;
        /// <summary>
        /// Reset to 0 each time a capture mode is chosen in Button110_Click.
        /// </summary>
        private int Deplacopie;
// mesure rapide point sur vue
        private int TypGlobe; //=100 en fenêtre SERIE, =0 en SAISIE 1par 1
 //numero des plan de cotation dans l'ordre de création, si supprimé le numéro reste attribué
 //=0 pas de plan en cours , =N plan de cotation en cours //N de 1 à nco3s
        private int Nco3; //nombre de plans de cotation au total : (nplancot=Nco3)
 //nombre d'élements dans le plan en cours, si Plancot 0 = les Nco3 s 
        private int Nco3sORI; //nombre d'élements dans le plan en cours, si Plancot 0 = les Nco3 s 
        private int DiffCo3; //différence nco3ORI-nco3s 
        private int Qpcot;//numero du premier élement du detail du plan de cotation en question
        private int Qtotcot;//numero du dernier? élement du detail du plan de cotation en question
        /// <summary>
        /// Vertical pixel position of the dimension line; stockCOTEH turns it into model units
        /// using Yhpix and the view's pixel ratio.
        /// </summary>
        private double PosiV;
        /// <summary>
        /// Flat store of all dimension planes, starting at index 1: each plane is a count n
        /// followed by its n values, and the next plane's count follows right after. With two
        /// planes of 20 values, the counts sit at 1 and 22 and the values at 2 to 21 and 23 to 42.
        /// </summary>
        private double[] MatCo3;
        
        /// <summary>
        /// Text typed in TextBox1, saved just before stockCOTELT is called.
        /// </summary>
        private string LabTxtDo;
        /// <summary>
        /// Number of points held in Topcon; it is shown in Label33 and bounds every loop over
        /// Topcon, TopExp and the ListView rows.
        /// </summary>
        private int Topcon1;
        private int TopCon2;
        /// <summary>
        /// 0 for one-by-one capture and 1 for the series window, kept in step with RadioButton16
        /// and RadioButton15.
        /// </summary>
        private int SaisieTopcon;
        /// <summary>
        /// Value read from NumericUpDown24, which MenuItem13_Click sets to 100 by default.
        /// </summary>
        private int IncrTopcon;
        /// <summary>
        /// Number of rows already added to ListView1; rows are added again only when Topcon1 grows
        /// past it.
        /// </summary>
        private int Nlistview1;
        /// <summary>
        /// Captured points indexed from 1 to Topcon1; column 1 is shown as the point number and
        /// columns 2 to 4 are divided by 1000 for display and export.
        /// </summary>
        private double[,] Topcon;
        /// <summary>
        /// Export lines indexed from 1 to Topcon1, one comma-separated line per point, built in
        /// Button105_Click.
        /// </summary>
        private string[] TopExp;
        private int fin;

//true ou false
        
        private void MenuItem13_Click(object sender, EventArgs e)
        {
            //TOPCON SAISIE DE POINTS à l'écran 3D(MATRICIEL), en chiffres....
            if (Module1.OKlaser == 0)
            {
                Interaction.MsgBox("Le module 'Stations Laser' est absent !", MsgBoxStyle.OkOnly, Title: "Dorvivel");
            }
            else
            {
                if (Module1.OKlaser == 2)
                {
                    DateTime today = DateTime.Now;
                    if (DateTime.Compare(today, Module1.OKDATE) > 0)
                    {
                        Interaction.MsgBox("Le module 'Stations Laser' version temporaire est périmé, contactez-nous !", MsgBoxStyle.Critical, "DORVIVEL :"); return;
                    }
                }
                // The panel opens with the point counter at 0 and one-by-one capture selected;
                // TypSaisie is cleared so that no click mode stays active until SAISIR is pressed.
                Panel12.Visible = true;
                PanneauDevant(Panel12, EventArgs.Empty);
                Button110.Visible = true;
                Topcon1 = 0;
                SaisieTopcon = 0;
                NumericUpDown24.Value = 100;//par défaut
                IncrTopcon = Convert.ToInt32(NumericUpDown24.Value);
                Label33.Text = Conversions.ToString(Topcon1);
                TypSaisie = "";
                StatusBarPanel1.Text = "Sélectionner TYPE SAISIE et N° du POINT... et clic SAISIR";
            }
        }
        private void MenuItem14_Click(object sender, EventArgs e)
        {
        }
        private void RadioButton16_CheckedChanged(object sender, EventArgs e)
        {
            // The two radio handlers set the same field in opposite ways, so whichever of them
            // fires last leaves SaisieTopcon matching the checked button.
            if (RadioButton16.Checked)
                SaisieTopcon = 0;
            else
                SaisieTopcon = 1;
        }
        private void RadioButton15_CheckedChanged(object sender, EventArgs e)
        {
            if (RadioButton15.Checked)
                SaisieTopcon = 1;
            else
                SaisieTopcon = 0;
        }
        /// <summary>
        /// Starts a capture by setting TypSaisie ("TOPCON" one by one, "RECELA" for the series
        /// window) and TypGlobe (0 or 100), then hides the start button and reads the increment
        /// again.
        /// </summary>
        private void Button110_Click(object sender, EventArgs e)
        {
            //MODE SAISIE 1 par 1 ou FENETRE SERIE
            regenere();
            Deplacopie = 0;
            if (RadioButton16.Checked)//SAISIE 1 par 1
            {
                SaisieTopcon = 0;
                StatusBarPanel1.Text = "SAISIR POINTS 1 par 1... dans le vide pour fin de la série";
                Question();
                TypSaisie = "TOPCON";
                TypGlobe = 0;
            }
            else //SAISIE en Fenetre SERIE
            {
                SaisieTopcon = 1;
                StatusBarPanel1.Text = " OUVRIR FENETRE pour SAISIR une SERIE de POINTS... ";
                TypSaisie = "RECELA";
                TypGlobe = 100; //un peu simpliste car 100 valeurs max dans le tableau Topcon
                TopCon2 = 0;
            }
            // This second test runs after the first and assigns the same fields again, so the
            // values left by this block are the ones that stay.
            if (RadioButton15.Checked) // SAISIE en Fenetre SERIE
            {
                SaisieTopcon = 1;
                StatusBarPanel1.Text = " OUVRIR FENETRE pour SAISIR une SERIE de POINTS... ";
                TypSaisie = "RECELA";
                TypGlobe = 100; //un peu simpliste car 100 valeurs max dans le tableau Topcon
                TopCon2 = 0;
            }
            else
            {
                SaisieTopcon = 0; //SAISIE 1 par 1
                StatusBarPanel1.Text = "SAISIR POINTS 1 par 1... dans le vide pour fin de la série";
                Question();
                TypSaisie = "TOPCON";
                TypGlobe = 0;
            }
            Button110.Visible = false;
            IncrTopcon = Convert.ToInt32(NumericUpDown24.Value);
        }
        /// <summary>
        /// Switches Panel12 from capture settings to the results list. With no points it only
        /// closes the panel; otherwise it shows the list with the delete and save buttons, fills
        /// one row per point and builds the export lines.
        /// </summary>
        private void Button105_Click(object sender, EventArgs e)
        {
            //FERMER OU AFFICHER LISTVIEW
            StatusBarPanel1.Text = "";
            TypSaisie = "";
            ListView.ListViewItemCollection Item;
            if (Topcon1 == 0)
                Panel12.Visible = false;
            else
            {//BOUTON 105                     
                GroupBox25.Visible = false;
                GroupBox24.Visible = false;
                Button110.Visible = false;
                Button105.Visible = false;
                ListView1.Location = new Point(8, 32);
                ListView1.Size = new Size(224, 80);
                Button111.Location = new Point(24, 116);
                Button112.Location = new Point(144, 116);
                ListView1.Visible = true;
                Button111.Visible = true;
                Button112.Visible = true;
                Item = ListView1.Items;
                // Each new row gets its item plus four subitems, so subitems 0 to 3 used below
                // exist; rows are added only when more points are held than on a previous display.
                if (Topcon1 > Nlistview1)
                {
                    i = 0;
                    while (i <= Topcon1 - 1)
                    {
                        ListView1.Items.Add("");
                        j = 0;
                        while (j <= 3)
                        {
                            ListView1.Items[i].SubItems.Add("");
                            j = checked(j + 1);
                        }
                        i = i + 1;
                    }
                }
                i = 1;
                while (i <= Topcon1)
                {
                    // Coordinates are shown in thousandths: a stored value of 12345 is displayed
                    // as 12.345 with the "#0.000" format.
                    Item[i - 1].SubItems[0].Text = Conversions.ToString(Topcon[i, 1]);
                    Item[i - 1].SubItems[1].Text = Strings.Format(Topcon[i, 2] / 1000, "#0.000");
                    Item[i - 1].SubItems[2].Text = Strings.Format(Topcon[i, 3] / 1000, "#0.000");
                    Item[i - 1].SubItems[3].Text = Strings.Format(Topcon[i, 4] / 1000, "#0.000");
                    i = i + 1;
                }
                i = 1;
                while (i <= Topcon1)
                {
                    // Builds the same four fields as the row, joined by commas, as the line later
                    // written to the file.
                    Qdo = Conversions.ToString(Topcon[i, 1]) + "," + Strings.Format(Topcon[i, 2] / 1000, "#0.000") + "," + Strings.Format(Topcon[i, 3] / 1000, "#0.000") + "," + Strings.Format(Topcon[i, 4] / 1000, "#0.000");
                    TopExp[i] = Qdo;
                    i = i + 1;
                }
                if (Topcon1 > Nlistview1) Nlistview1 = Topcon1;
            }//fin de l'else remplissage des lignes du listview
        }
        /// <summary>
        /// Clears the text of the first Topcon1 rows without removing them, so Nlistview1 stays
        /// valid, then brings back the capture controls and closes the panel.
        /// </summary>
        private void Button111_Click(object sender, EventArgs e)
        {
            //SUPPRIMER DE LA LISTVIEW
            StatusBarPanel1.Text = "";
            i = 0;
            while (i <= Topcon1 - 1)
            {
                j = 0;
                while (j <= 3)
                {
                    ListView1.Items[i].SubItems[j].Text = "";
                    j = checked(j + 1);
                }
                i = i + 1;
            }
            GroupBox25.Visible = true;
            GroupBox24.Visible = true;
            Button110.Visible = true;
            Button105.Visible = true;
            ListView1.Visible = false;
            Button111.Visible = false;
            Button112.Visible = false;
            Panel12.Visible = false;
            regenere();
        }
        private void Button112_Click(object sender, EventArgs e)
        {
            StatusBarPanel1.Text = "";
            SaveFileDialog saveFileDialog1 = new SaveFileDialog();
            StreamWriter monStream;
            // Operators.CompareString treats a null string as equal to "", so an unset path also
            // gets the default.
            if (Operators.CompareString(cheminTopcon, "", false) == 0)
            {
                cheminTopcon = Module1.dossinstal + "\\Topcon\\test.txt";
            }
            saveFileDialog1.InitialDirectory = cheminTopcon;
            saveFileDialog1.Filter = "Fichier Topcon (*.txt)|*.txt";
            saveFileDialog1.FilterIndex = 1;
            saveFileDialog1.RestoreDirectory = true;
            saveFileDialog1.FileName = Module1.dossinstal + "\\Topcon";//Nom fichier par défaut
            if (saveFileDialog1.ShowDialog() == DialogResult.OK)
            {
                // The chosen name is kept as the default path for the next export.
                cheminTopcon = saveFileDialog1.FileName;
                monStream = new StreamWriter(cheminTopcon);
                i = 1;
                int loopTo1 = Topcon1;
                while (i <= loopTo1)
                {
                    monStream.WriteLine(TopExp[i]);
                    i = i + 1;
                }
                monStream.Close();
            }
            i = 0;
            int loopTo2 = checked(Topcon1 - 1);
            while (i <= loopTo2)
            {
                j = 0;
                while (j <= 3)
                {
                    ListView1.Items[i].SubItems[j].Text = "";
                    j = checked(j + 1);
                }
                i = i + 1;
            }
            GroupBox25.Visible = true;
            GroupBox24.Visible = true;
            Button110.Visible = true;
            Button105.Visible = true;
            ListView1.Visible = false;
            Button111.Visible = false;
            Button112.Visible = false;
            Panel12.Visible = false;
            regenere();
        }
        /// <summary>
        /// Toggles Panel13. When it opens, it hides all four choice buttons and shows only those
        /// that fit the state: create plane 1 when none exist (Nplancot 0), attach or create when
        /// planes exist but none is on this view (Plancot 0), and attach, detach, create or
        /// continue when a plane is current.
        /// </summary>
        private void Button115_Click(object sender, EventArgs e)
        {//COTATION*******************************************************
            TypMesure = 0;
            TypModif = "";
            TypSaisie = "";
            StatusBarPanel1.Text = "";
            StatusBarPanel2.Text = "";
            regenere();
            // Marks the drawing as changed as soon as the dimension panel is used.
            IlyaDesModifs = 1;
            if (Panel13.Visible == false)
            {
                Panel13.Visible = true;
                panel13boutons();
                if (Nplancot == 0)//condition vraie si pas de plan de cotation existant dans cette vue
                {
                    Label34.Text = "CREATION d'un PLAN de COTATION N° 1 pour CETTE VUE ?";
                    Button120.Text = "O K";
                    Button120.Visible = true;
                }
                else //cas oú il y a deja des plans de cotations (nplancot>0)
                {
                    Qdo = Conversions.ToString(Nplancot) + " PLANS de COTATION EXISTENT DEJA : ";
                    if(Plancot==0) // cas oú il n'y en pas dans cette vue
                    {
                        Qdo +=" aucun n'est associé à la vue en cours ";
                        Label34.Text = Qdo;
                        Button120.Text = "Associer plan N° 1 à " + Conversions.ToString(Nplancot);
                        Button120.Visible = true;
                        Button122.Text = "Créer plan nouveau N° " + Conversions.ToString(Nplancot + 1);
                        Button122.Visible = true;
                    }
                    else //cas oú il y en a un associé (plancot)
                    {
                        Qdo = Qdo + " dont N° " + Conversions.ToString(Plancot) + " en cours... ";
                        Label34.Text = Qdo;
                        Button120.Text = "Associer plan N° 1 à " + Conversions.ToString(Nplancot);
                        Button120.Visible = true;
                        Button121.Text = "Dissocier  plan N° " + Conversions.ToString(Plancot);
                        Button121.Visible = true;
                        Button122.Text = "Créer plan nouveau N° " + Conversions.ToString(Nplancot + 1);
                        Button122.Visible = true;
                        Button123.Text = "Continuer plan N° " + Conversions.ToString(Plancot);
                        Button123.Visible = true;
                    }
                }// fin du else de l'association
            }
            else //panel13 déjà visible
            {
                Panel13.Visible = false;
            }
        }// FIN DE LA COTATION
        /// <summary>
        /// Clears and hides the four choice buttons so that Button115_Click can show only the ones
        /// that apply.
        /// </summary>
        private void panel13boutons()
        {
            Button120.Text = "";
            Button120.Visible = false;
            Button121.Text = "";
            Button121.Visible = false;
            Button122.Text = "";
            Button122.Visible = false;
            Button123.Text = "";
            Button123.Visible = false;
        }
        /// <summary>
        /// Only detaches the current plane from the view; its block in MatCo3 and Nplancot stay as
        /// they are.
        /// </summary>
        private void Button121_Click(object sender, EventArgs e)
        {//DISSOCIER DU PLAN ACTUEL
            Plancot = 0;
            regenere();
            Panel13.Visible = false;
            // When the panel was opened from Panel43, that panel is shown again and the flag is
            // reset.
            if(CotaIsiEnCours == 1)
            {
                Panel43.Visible = true;
                CotaIsiEnCours = 0;
            }
        }
        /// <summary>
        /// "O K" creates plane N° 1 when there is none; otherwise it attaches the plane whose
        /// number is asked (1 to Nplancot) to the view, loaded by liCo3s.
        /// </summary>
        private void Button120_Click(object sender, EventArgs e)
        {//ASSOCIER un PLAN de COTATION
            // With no plane yet, "O K" behaves as the create button.
            if (Nplancot == 0)
            {
                Button122_Click(sender, e);
                return;
            }
            // Conversion.Val returns 0 for text that is not a number, so such input, a cancelled
            // box or a number outside 1..Nplancot leaves Plancot at 0; with Nplancot 3, typing 5
            // gives 0.
            Plancot = checked((int)Math.Round(Conversion.Val(Interaction.InputBox("N° du PLAN de COTATION (1 à " + Conversions.ToString(Nplancot) + ") ?", "Plan de cotation", Conversions.ToString(Nplancot), -1, -1))));
            if (Plancot < 1 || Plancot > Nplancot)
                Plancot = 0;
            // Loads the chosen plane into Co3s; liCo3s may itself reset Plancot to 0 when the
            // plane's view type differs from this view, so the test below is done after it.
            liCo3s();
            if (Plancot != 0)
            {
                BoutonsCotesVus();
                Panel13.Visible = false;
            }
            regenere();
        }
        /// <summary>
        /// Adds a new empty plane numbered Nplancot + 1, makes it current and turns on the
        /// dimension tools; in a 3D view only a message is shown.
        /// </summary>
        private void Button122_Click(object sender, EventArgs e)
        {//CREER nouveau PLAN de COTATION
            if (Operators.CompareString(typdess, "3D", false) == 0)
                Interaction.MsgBox("Pas de COTATION en vue 3D !",MsgBoxStyle.OkOnly, Title: "Dorvivel");
            else
            {
                // The previous plane is detached and the view redrawn before the numbering moves
                // on.
                if (Plancot != 0)
                {
                    Plancot = 0;
                    regenere();
                }
                Nplancot += 1;
                Plancot = Nplancot;
                // The new plane starts with no elements in Co3s.
                Nco3s = 0;
                BoutonsCotesVus();
                Panel13.Visible = false;
                AideDO = "Aide_ratiocotation.bmp";
                Aide();
            }
        }// FIN DU PLAN ASSOCIER
        /// <summary>
        /// Keeps the current Plancot and Co3s as loaded and only turns the dimension tools back on.
        /// </summary>
        private void Button123_Click(object sender, EventArgs e)
        {// CONTINUER le PLAN de COTATION existant associé à la vue
            //plancot est le plan modifiable et ajoutable de ..., si 0 il n'y en a pas
            //nplancot est le nombre total de plan de cotation crées
            Panel13.Visible = false;
            BoutonsCotesVus();
            AideDO = "Aide_ratiocotation.bmp";
            Aide();
        }//FIN CONTINUER le PLAN associé à la vue
        private void Button124_Click(object sender, EventArgs e)
        {//FERMER
            Panel13.Visible = false;
            if(CotaIsiEnCours == 1)
            {
                Panel43.Visible = true;
                CotaIsiEnCours = 0;
            }
        }
        private void Button125_Click(object sender, EventArgs e)
        {//NON UTILISE

        }
        private void TextBox1_KeyPress(object sender, KeyPressEventArgs e)
        {
            // Only Enter (code 13) confirms the text; other keys are left to the text box.
            int KeyAscii = Strings.Asc(e.KeyChar);
            if (KeyAscii == 13)
            {
                LabTxtDo = TextBox1.Text;
                stockCOTELT();
                Panel15.Visible = false;
                TypSaisie = "";
                regenere();
            }
        }
        /// <summary>
        /// While a plane is being edited, the entry to the dimension panel (Button115), GroupBox3
        /// and MenuItem1 are disabled and the dimension tools enabled; BoutonsCotesPasvus sets
        /// every one of these controls the other way.
        /// </summary>
        private void BoutonsCotesVus()
        {//ENABLED
            Button115.Enabled = false;
            GroupBox3.Enabled = false;
            MenuItem1.Enabled = false;
            Button116.Enabled = true;
            Button117.Enabled = true;
            Button118.Enabled = true;
            Button119.Enabled = true;
            Button126.Enabled = true;
            Button128.Enabled = true;
            Button127.Visible = true;
            Button75.Enabled = true;
            Button140.Enabled = true;
        }
        private void BoutonsCotesPasvus()
        {//DISABLED
            Button115.Enabled = true;
            GroupBox3.Enabled = true;
            MenuItem1.Enabled = true;
            Button116.Enabled = false;
            Button117.Enabled = false;
            Button118.Enabled = false;
            Button119.Enabled = false;
            Button126.Enabled = false;
            Button128.Enabled = false;
            Button127.Visible = false;
            Button75.Enabled = false;
            Button140.Enabled = false;
        }
        /// <summary>
        /// Writes Co3s[1..Nco3s] back into MatCo3 as the block of plane Plancot. It finds a block
        /// by walking the count headers from index 1, adding count + 1 per plane; a plane in the
        /// middle whose element count changed first makes room or closes the gap by moving
        /// everything after it.
        /// </summary>
        private void stockCo3s()
        {
            // With a single plane, its block always starts at index 1.
            if (Nplancot == 1)//premier plan de cotation de cette vue
            {
                MatCo3[1] = Nco3s;
                i = 1;
                int loopTo = Nco3s;
                while (i <= loopTo)
                {
                    MatCo3[i + 1] = Co3s[i];
                    i += 1;
                }
            }
            else // y a deja des plans de cotation dans cette vue (nplancot>1)
            {//quel plan de cotation en cours ?:
                // The last plane has nothing after it, so its block can be rewritten in place
                // after walking past the Nplancot - 1 planes before it.
                if (Plancot == Nplancot)//le dernier existant
                {
                    q = 1d;
                    i = 1;
                    int loopTo1 = checked(Nplancot - 1);
                    while (i <= loopTo1)
                    {
                        Nco3 = Convert.ToInt32(System.Math.Round(MatCo3[Convert.ToInt32(System.Math.Round(q))]));
                        q = q + Nco3 + 1d;
                        i += 1;
                    }
                    MatCo3[Convert.ToInt32(System.Math.Round(q))] = Nco3s;
                    i = 1;
                    int loopTo2 = Nco3s;
                    while (i <= loopTo2)
                    {
                        MatCo3[Convert.ToInt32(System.Math.Round((q + i)))] = Co3s[i];
                        i += 1;
                    }
                }
                else //c'est un plan indéterminé au millieu de la matrice
                {
                    // Nco3sORI is the count read by liCo3s; an unchanged count means the block
                    // keeps its size and is overwritten in place.
                    if (Nco3s == Nco3sORI)//remplacement d'élément du plan de cotation sans ajout
                    {
                        q = 1d; //i commence sur le premier plan de cotation donc on boucle sur nplancot-1 
                        i = 1;
                        int loopTo3 = checked(Plancot - 1);
                        while (i <= loopTo3)
                        {
                            Nco3 = Convert.ToInt32(System.Math.Round(MatCo3[Convert.ToInt32(System.Math.Round(q))]));
                            q = q + Nco3 + 1d;
                            i += 1;
                        }
                        MatCo3[Convert.ToInt32(System.Math.Round(q))] = Nco3s;
                        i = 1;
                        int loopTo4 = Nco3s;
                        while (i <= loopTo4)
                        {
                            MatCo3[Convert.ToInt32(System.Math.Round((q + i)))] = Co3s[i];
                            i += 1;
                        }
                    }//fin du if remplacement
                    else //NCO3S different de NCO3ORI donc Nco3s est sup ou inf a nco3sORI
                    {
                        //calcul de la différence
                        DiffCo3 = checked(Nco3s - Nco3sORI);
                        q = 1d;
                        i = 1;
                        int loopTo5 = Plancot;
                        // Walking Plancot headers, one more than for writing, gives Qpcot as the
                        // header of the plane that follows the current one, using the old count
                        // still stored in MatCo3.
                        while (i <= loopTo5)
                        {
                            Nco3 = Convert.ToInt32(System.Math.Round(MatCo3[Convert.ToInt32(System.Math.Round(q))]));
                            q = q + Nco3 + 1d;
                            i += 1;
                        }// à ce stade q donne le numero du premier element du plan de cotation en question
                        Qpcot = Convert.ToInt32(System.Math.Round(q));
                        q = 1d;
                        i = 1;
                        int loopTo6 = Nplancot;
                        // Walking all Nplancot headers gives the index just past the last plane,
                        // so the move covers the whole tail. With three planes of 20 values and
                        // plane 2 growing to 40: Qpcot is 43, Qtotcot is 64, indices 42 to 63 move
                        // to 62 to 83, and plane 3's header moves from 43 to 63.
                        while (i <= loopTo6)
                        {
                            Nco3 = Convert.ToInt32(System.Math.Round(MatCo3[Convert.ToInt32(System.Math.Round(q))]));
                            q = q + Nco3 + 1d;
                            i += 1;
                        }// à ce stade q donne le numero du DERNIER element du plan de cotation EXISTANTS
                        Qtotcot = Convert.ToInt32(System.Math.Round(q)); 
                        i = Qtotcot;
                        int loopTo7 = Qpcot;
                        // The tail is moved by DiffCo3 (new count minus old), working from the top
                        // index down when the plane grows and from the bottom up when it shrinks,
                        // so each entry is copied before the slot it came from can be overwritten.
                        if (DiffCo3 > 0)
                        {
                            while (i >= loopTo7)
                            {
                                MatCo3[i - 1 + DiffCo3] = MatCo3[i - 1];
                                i = checked(i + -1);
                            }
                        }
                        else
                        {
                            i = Qpcot;
                            while (i <= Qtotcot)
                            {
                                MatCo3[i - 1 + DiffCo3] = MatCo3[i - 1];
                                i = checked(i + 1);
                            }
                        }//ON a décalé le tableau vers le haut ou le bas selon diffCo3 à partir du premier element 
                         // du plan en question jusqu'à la fin
                        q = 1d;
                        i = 1;
                        int loopTo8 = checked(Plancot - 1);
                        while (i <= loopTo8)
                        {
                            Nco3 = Convert.ToInt32(System.Math.Round(MatCo3[Convert.ToInt32(System.Math.Round(q))]));
                            q = q + Nco3 + 1d;
                            i += 1;
                        }
                        MatCo3[Convert.ToInt32(System.Math.Round(q))] = Nco3s;
                        i = 1;
                        int loopTo9 = Nco3s;
                        while (i <= loopTo9)
                        {
                            MatCo3[Convert.ToInt32(System.Math.Round((q + i)))] = Co3s[i];
                            i += 1;
                        }
                    }//fin du else changt du nombre d'éléments du plan en cours
                }// fin du else : nest pas le dernier : ni PREMIER
            }// fin du else : n'est pas le PREMIER mais ce n'est pas le dernier non plus 
        }//fin de stockco3s
        /// <summary>
        /// Copies plane Plancot from MatCo3 into Co3s and records its count in Nco3sORI for
        /// stockCo3s. It then checks that the plane's view type matches typdess and, if not, warns
        /// and sets Plancot to 0.
        /// </summary>
        private void liCo3s()
        {
            // In a 3D view no plane can be current, so Plancot is cleared and Qdo holds the
            // reason.
            if (Operators.CompareString(typdess, "3D", false) == 0)
            {
                Plancot = 0;
                Qdo = "Pas de COTATION en vue 3D !";
            }
            else
            {
                if (Plancot == 0)
                {
                    return;
                }
                else if (Plancot == 1)//le premier plan de cotation de cette vue
                {
                    Nco3s = Convert.ToInt32(System.Math.Round(MatCo3[1]));
                    Nco3sORI = Nco3s;
                    i = 1;
                    int loopTo = Nco3s;
                    while (i <= loopTo)
                    {
                        Co3s[i] = MatCo3[i + 1];
                        i += 1;
                    }
                }
                else
                {
                    // Walks the headers of the Plancot - 1 planes before the one wanted; for plane
                    // 2 after a plane of 20 values, q goes from 1 to 22.
                    q = 1d;
                    i = 1;
                    int loopTo1 = checked(Plancot - 1);
                    while (i <= loopTo1)
                    {
                        Nco3 = Convert.ToInt32(System.Math.Round(MatCo3[Convert.ToInt32(System.Math.Round(q))]));
                        q = q + Nco3 + 1d;
                        i += 1;
                    }
                    Nco3s = Convert.ToInt32(System.Math.Round(MatCo3[Convert.ToInt32(System.Math.Round(q))]));
                    Nco3sORI = Nco3s;
                    i = 1;
                    int loopTo2 = Nco3s;
                    while (i <= loopTo2)
                    {
                        Co3s[i] = MatCo3[Convert.ToInt32(System.Math.Round(q + i))];
                        i += 1;
                    }
                }
                // Co3s[2] is the view-type code stored in the first element (1 PLAN, 2 LONG, 3
                // TRANS, 4 QQ); a match leaves the plane loaded.
                if (Operators.CompareString(typdess, "PLAN", false) == 0 & Co3s[2] == 1d) return;
                if (Operators.CompareString(typdess, "LONG", false) == 0 & Co3s[2] == 2d) return;
                if (Operators.CompareString(typdess, "TRANS", false) == 0 & Co3s[2] == 3d) return;
                if (Operators.CompareString(typdess, "QQ", false) == 0 & Co3s[2] == 4d) return;
                Qdo = "";
                if (Co3s[2] == 1d) Qdo = " en PLAN";
                if (Co3s[2] == 2d) Qdo = " en LONG";
                if (Co3s[2] == 3d) Qdo = " TRANSVERSAL";
                if (Co3s[2] == 4d) Qdo = " QUELCONQUE";
                // A code of 0 gives no warning and leaves the plane current.
                if (Co3s[2] == 0d)
                {
                    // Ne fait rien
                }
                else
                {
                    // On a mismatch, Qdo is left describing the plane's type and Plancot is
                    // cleared, so the caller does not treat the plane as attached.
                    Interaction.MsgBox("Ce plan de cotation de type " + Qdo + " ne correspond pas à cette VUE !", MsgBoxStyle.OkOnly, Title: "Plan de cotation");
                    Qdo = "Le plan de cotation N° " + Conversions.ToString(Plancot) + " est de type " + Qdo;
                    Plancot = 0;
                }
            }//fin else
        }
        /// <summary>
        /// Arms the horizontal-dimension click mode: TypSaisie "COTEH" tells the drawing code that
        /// the next clicks are the points of this dimension.
        /// </summary>
        private void Button116_Click(object sender, EventArgs e)
        {//COTE HORIZONTALE
            Question();
            AnnuReta();
            TypSaisie = "COTEH";
            StatusBarPanel1.Text = " COTE HORIZONTALE : Cliquer sur 1er POINT ... ";
        }// FIN DE LA COTATION HORIZONTALE
        /// <summary>
        /// Appends one 20-value horizontal dimension element to Co3s after the Nco3s values already
        /// there: slot 1 kind (1), slot 2 view code, slots 3 to 8 the two ends of the dimension
        /// line, slots 9 to 14 the two picked points, slot 15 pen, slot 16 size and slots 17 to 20
        /// zero.
        /// </summary>
        private void stockCOTEH()
        {
            Co3s[checked(Nco3s + 1)] = 1d; //Type de cotation H pour l'isométrie
            if (Operators.CompareString(typdess, "PLAN", false) == 0)
            {
                Co3s[checked(Nco3s + 2)] = 1d;
                // Moves the dimension line's vertical pixel position into model units with the
                // view's ratio: with PosiV 300, Yhpix 100 and rapixP 2, q is -(300 - 100) / 2 =
                // -100.
                q = -(PosiV - Yhpix) / rapixP;
                Co3s[checked(Nco3s + 3)] = x1;
                Co3s[checked(Nco3s + 4)] = q;
                Co3s[checked(Nco3s + 5)] = 0d;
                Co3s[checked(Nco3s + 6)] = x2;
                Co3s[checked(Nco3s + 7)] = q;
                Co3s[checked(Nco3s + 8)] = 0d;
                Co3s[checked(Nco3s + 9)] = x1;
                Co3s[checked(Nco3s + 10)] = y1;
                Co3s[checked(Nco3s + 11)] = 0d;
                Co3s[checked(Nco3s + 12)] = x2;
                Co3s[checked(Nco3s + 13)] = y2;
                Co3s[checked(Nco3s + 14)] = 0d;
            }
            if (Operators.CompareString(typdess, "LONG", false) == 0)
            {
                Co3s[checked(Nco3s + 2)] = 2d;
                // In a longitudinal view the dimension line level goes in the third coordinate and
                // the picked points use x and z, with y set to 0.
                q = -(PosiV - Yhpix) / rapixL;
                Co3s[checked(Nco3s + 3)] = x1;
                Co3s[checked(Nco3s + 4)] = 0d;
                Co3s[checked(Nco3s + 5)] = q;
                Co3s[checked(Nco3s + 6)] = x2;
                Co3s[checked(Nco3s + 7)] = 0d;
                Co3s[checked(Nco3s + 8)] = q;
                Co3s[checked(Nco3s + 9)] = x1;
                Co3s[checked(Nco3s + 10)] = 0d;
                Co3s[checked(Nco3s + 11)] = z1;
                Co3s[checked(Nco3s + 12)] = x2;
                Co3s[checked(Nco3s + 13)] = 0d;
                Co3s[checked(Nco3s + 14)] = z2;
            }
            if (Operators.CompareString(typdess, "QQ", false) == 0)
            {
                Co3s[checked(Nco3s + 2)] = 4d;
                // The QQ view stores the same layout as PLAN but with its own ratio rapixQ and
                // view code 4.
                q = -(PosiV - Yhpix) / rapixQ;
                Co3s[checked(Nco3s + 3)] = x1;
                Co3s[checked(Nco3s + 4)] = q;
                Co3s[checked(Nco3s + 5)] = 0d;
                Co3s[checked(Nco3s + 6)] = x2;
                Co3s[checked(Nco3s + 7)] = q;
                Co3s[checked(Nco3s + 8)] = 0d;
                Co3s[checked(Nco3s + 9)] = x1;
                Co3s[checked(Nco3s + 10)] = y1;
                Co3s[checked(Nco3s + 11)] = 0d;
                Co3s[checked(Nco3s + 12)] = x2;
                Co3s[checked(Nco3s + 13)] = y2;
                Co3s[checked(Nco3s + 14)] = 0d;
            }
            if (Operators.CompareString(typdess, "TRANS", false) == 0)
            {
                Co3s[checked(Nco3s + 2)] = 3d;
                // In a transverse view the points use y and z with x set to 0, and the line level
                // goes in the third coordinate.
                q = -(PosiV - Yhpix) / rapixT;
                Co3s[checked(Nco3s + 3)] = 0d;
                Co3s[checked(Nco3s + 4)] = y1;
                Co3s[checked(Nco3s + 5)] = q;
                Co3s[checked(Nco3s + 6)] = 0d;
                Co3s[checked(Nco3s + 7)] = y2;
                Co3s[checked(Nco3s + 8)] = q;
                Co3s[checked(Nco3s + 9)] = 0d;
                Co3s[checked(Nco3s + 10)] = y1;
                Co3s[checked(Nco3s + 11)] = z1;
                Co3s[checked(Nco3s + 12)] = 0d;
                Co3s[checked(Nco3s + 13)] = y2;
                Co3s[checked(Nco3s + 14)] = z2;
            }
            Co3s[checked(Nco3s + 15)] = PlumeEnCours;
            Co3s[checked(Nco3s + 16)] = CsizeEnCours;
            Co3s[checked(Nco3s + 17)] = 0d;
            Co3s[checked(Nco3s + 18)] = 0d;
            Co3s[checked(Nco3s + 19)] = 0d;
            Co3s[checked(Nco3s + 20)] = 0d;
            // The count moves on by the element's fixed size of 20, so the next element starts
            // right after this one.
            Nco3s = checked(Nco3s + 20);
        }
        /// <summary>
        /// Arms the vertical-dimension click mode with TypSaisie "COTEV", as Button116_Click does
        /// for horizontal dimensions.
        /// </summary>
        private void Button117_Click(object sender, EventArgs e)
        {//COTE VERTICALE
            Question();
            TypSaisie = "COTEV";
            AnnuReta();
            StatusBarPanel1.Text = " COTE VERTICALE : Cliquer sur 1er POINT ... ";
        }// FIN DE LA COTATION VERTICALE
    }
}
