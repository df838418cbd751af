using System;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

namespace DravaVia.Tests
{
    // Form1's designer code: the menu reaches every menu job, and each launcher opens its panel with its controls.
    [Collection("Form1")]
    public class DesignerTests : IDisposable
    {
        static Form1 Fenetre()
        {
            Module1.dossinstal = AppDomain.CurrentDomain.BaseDirectory.TrimEnd('/', '\\');
            Environment.CurrentDirectory = Module1.dossinstal;
            Module1.OKbase = 2; Module1.OKisical = 2; Module1.OKeurocode = 2; Module1.OKlaser = 2;   // as Main sets them
            Module1.OKDATE = new DateTime(2040, 6, 1, 12, 0, 0);
            var f = new Form1();
            Prive.Appel(f, "preliminaires");
            if (fermeur == null)
            {
                // A launcher may ask something first: its dialog is closed unanswered.
                fermeur = new Timer { Interval = 200 };
                fermeur.Tick += (s, e) => Application.OpenForms.Cast<Form>().LastOrDefault(x => x.Modal && x.Visible)?.Close();
                fermeur.Start();
            }
            return f;
        }
        static Timer fermeur;

        public void Dispose() { fermeur?.Stop(); fermeur = null; Module1.SismiqEnCours = 0; }

        // The form is not shown in a test, so Visible reads false everywhere: read the control's own flag.
        static bool Vu(Control c) => (bool)typeof(Control).GetField("is_visible", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(c);

        // A user's click: the control is shown and enabled with all its containers, then acts.
        static void Clic(Form1 f, string nom)
        {
            var c = (Control)Prive.Lire(f, nom);
            for (var d = c; !(d is Form); d = d.Parent) Assert.True(Vu(d) && d.Enabled, nom + " : " + d.Name);
            if (c is RadioButton r) r.Checked = true; else Prive.Appel(f, nom + "_Click", f, EventArgs.Empty);
        }

        // The panel lies in front of the one left open: the first control of a container is drawn in front.
        static void Devant(Form1 f, string panneau, string laisse)
        {
            var p = (Control)Prive.Lire(f, panneau);
            Assert.True(p.Parent.Controls.GetChildIndex(p) < p.Parent.Controls.GetChildIndex((Control)Prive.Lire(f, laisse)), panneau + " / " + laisse);
        }

        // Each control shown lies inside its container, clear of the others, with its text whole (beside its box for a check or
        // radio button: 15 px).
        internal static void Range(Control p)
        {
            var vus = p.Controls.Cast<Control>().Where(Vu).ToList();
            foreach (var c in vus)
            {
                Assert.True(p.ClientRectangle.Contains(c.Bounds), c.Name + " hors de " + p.Name);
                Assert.Equal("", string.Join(" ", vus.Where(d => d != c && d.Bounds.IntersectsWith(c.Bounds)).Select(d => c.Name + "/" + d.Name)));
                Assert.True(TextRenderer.MeasureText(c.Text, c.Font).Width + (c is CheckBox || c is RadioButton ? 15 : 0) <= c.Width, c.Name + " : " + c.Text);
                if (c is GroupBox) Range(c);
            }
        }

        [Fact]
        public void ChaqueMenuTraiteEstSousUnMenuVisible()
        {
            using (var f = Fenetre())
            {
                var noms = typeof(Form1).GetMethods(BindingFlags.Instance | BindingFlags.NonPublic)
                    .Select(m => System.Text.RegularExpressions.Regex.Match(m.Name, @"^(MenuItem\d+)_Click")).Where(m => m.Success).Select(m => m.Groups[1].Value).Distinct();
                foreach (var nom in noms)
                {
                    Menu m = (MenuItem)Prive.Lire(f, nom);
                    Assert.False(string.IsNullOrEmpty(((MenuItem)m).Text), nom);
                    while (m is MenuItem mi) { Assert.True(mi.Visible, nom); m = mi.Parent; }
                    Assert.Same(f.Menu, m);
                }
            }
        }

        [Fact]
        public void LesOptionsDAffichageDuDemarrageRestentCochees()
        {
            using (var f = Fenetre())
            {
                // MmPix ticks points, 3D dimensions, 3D fill and 2D fill: each option pair excludes only its partner.
                Prive.Appel(f, "MmPix");
                Assert.Equal(new object[] { 1, 1, 0, 0 }, new[] { "PointsVus", "Cote3dVu", "Edge2", "Edge1" }.Select(v => Prive.Lire(f, v)));
                Assert.All(new[] { "RadioButton1", "RadioButton10", "RadioButton11", "RadioButton14" }, r => Assert.True(((RadioButton)Prive.Lire(f, r)).Checked, r));
            }
        }

        [Fact]
        public void ChoisirUnFormatDImpressionGardeLaCouleurEtLaGrille()
        {
            using (var f = Fenetre())
            {
                // Colour, grid and paper format of the print panel are three options: a format leaves the other two as chosen.
                foreach (var r in new[] { "RadioButton4", "RadioButton7", "RadioButton5" }) ((RadioButton)Prive.Lire(f, r)).Checked = true;
                Assert.Equal(new object[] { 1.0, 1, "A3" }, new[] { "PrintCouleur", "GrillePrint", "FormatPrint" }.Select(v => Prive.Lire(f, v)));
            }
        }

        [Fact]
        public void AucunControleVisibleNAfficheSonNom()
        {
            using (var f = Fenetre())
            {
                Func<Control, System.Collections.Generic.IEnumerable<Control>> tous = null;
                tous = c => c.Controls.Cast<Control>().SelectMany(d => new[] { d }.Concat(tous(d)));
                Assert.Equal("", string.Join(" ", tous(f).Where(c => Vu(c) && c.Name != "" && c.Text == c.Name).Select(c => c.Name)));
            }
        }

        [Fact]
        public void LaListeDesBarresPeseSeFermeEtSImprimeDeSonPanneau()
        {
            using (var f = Fenetre())
            {
                var p = (Panel)Prive.Lire(f, "Panel35");
                Prive.Appel(f, "Button246_Click", f, EventArgs.Empty);
                Assert.All(new[] { "Button247", "Button248" }, b => Assert.Same(p, ((Control)Prive.Lire(f, b)).Parent));
                // With the start ticks every colour is weighed and painted.
                Prive.Appel(f, "FiltreCouleur");
                var filtre = (string[,])Prive.Lire(f, "FiltreLs");
                for (int j = 1; j <= 7; j++) Assert.Equal(("1", "1"), (filtre[j, 2], filtre[j, 3]));
                Prive.Appel(f, "Button247_Click", f, EventArgs.Empty);
                Assert.False(Vu(p));
            }
        }

        [Fact]
        public void LaMiseEnPageDesValeursDeDepartGardeLeCartoucheDansLaFeuille()
        {
            using (var f = Fenetre())
            {
                f.Show();
                Prive.Appel(f, "Button76_Click", f, EventArgs.Empty);
                ((CheckBox)Prive.Lire(f, "CheckBox4")).Checked = true;
                Prive.Appel(f, "Button78_Click", f, EventArgs.Empty);   // a scale of 0 threw here
                // The title block (270 x 16 mm) inside the landscape A4 sheet.
                Assert.Equal("A4", Prive.Lire(f, "FormatPrint"));
                Assert.InRange((int)Prive.Lire(f, "posicaX"), 0, 297 - 270);
                Assert.InRange((int)Prive.Lire(f, "posicay"), 0, 210 - 16);
            }
        }

        [Fact]
        public void SansPlanLaFicheDAccessoireEtLaToitureEurocodeSontAccessibles()
        {
            using (var f = Fenetre())
            {
                // No layout plan, one accessory traced: its fabrication sheet can be printed.
                var biac = (double[,])Prive.Lire(f, "Biac");
                double[] points = { 4, 0, 0, 1, 0, 50, 1, 200, 50, 1, 200, 80, 0 };
                for (int k = 0; k < points.Length; k++) biac[1, 1 + k] = points[k];
                ((string[])Prive.Lire(f, "Biacdo"))[1] = "Bavette";
                Prive.Ecrire(f, "Biac1", 1.0);
                Prive.Appel(f, "Button198_Click", f, EventArgs.Empty);
                Assert.True(((Button)Prive.Lire(f, "Button519")).Enabled);
                // Eurocode loads: after the permanent loads the roof type list is shown and enabled.
                Prive.Appel(f, "Button489_Click", f, EventArgs.Empty);
                Prive.Appel(f, "Button340_Click", f, EventArgs.Empty);
                Control c = (ComboBox)Prive.Lire(f, "ComboBox3");
                Assert.True(c.Enabled);
                for (; c != Prive.Lire(f, "Panel1"); c = c.Parent) Assert.True(Vu(c), c.Name);
            }
        }

        [Fact]
        public void LesColisSeSaisissentLaOuMeneLeCalepinageDesColis()
        {
            using (var f = Fenetre())
            {
                // With a plan laid, Calepinage (packages) of the count panel asks for the plans of package 1;
                // its sheet of colour 76 is listed to be named (n° 76).
                Prive.Ecrire(f, "Ncalepi", 1);
                Prive.Ecrire(f, "TOL1", 1); ((double[,])Prive.Lire(f, "Tol"))[1, 6] = 76;
                Prive.Appel(f, "Button198_Click", f, EventArgs.Empty);
                Prive.Appel(f, "Button210_Click", f, EventArgs.Empty);
                foreach (var nom in new[] { "NumericUpDown45", "Button211", "Button212" })
                    for (var c = (Control)Prive.Lire(f, nom); !(c is Form); c = c.Parent) Assert.True(Vu(c) && c.Enabled, nom + " : " + c.Name);
                Range((Control)Prive.Lire(f, "Panel29"));
            }
        }

        [Theory]
        [InlineData("Button62_Click", "Panel10", "Button132_Click", "Panel16")] [InlineData("Button13_Click", "Panel3", "Button297_Click", "Panel38")]
        [InlineData("Button143_Click", "Panel20", "MenuItem41_Click", "Panel34")] [InlineData("Button143_Click", "Panel20", "MenuItem48_Click", "RichTextBox2")]
        [InlineData("Button13_Click", "Panel3", "Button76_Click", "Panel7")] [InlineData("Button13_Click", "Panel3", "Button158_Click", "Panel22")]
        [InlineData("Button13_Click", "Panel3", "MenuItem15_Click", "Panel30")] [InlineData("Button76_Click", "Panel7", "MenuItem15_Click", "Panel30")]
        [InlineData("Button161_Click", "Panel25", "Button198_Click", "Panel29")]
        [InlineData("Button164_Click", "Panel14", "Button158_Click", "Panel22")] [InlineData("Button159_Click", "Panel24", "Button158_Click", "Panel22")]
        [InlineData("Button38_Click", "Panel2", "MenuItem4_Click", "Panel3")] [InlineData("Button417_Click", "Panel56", "Button277_Click", "Panel37")]
        [InlineData("Button323_Click", "Panel45", "Button298_Click", "Panel43")] [InlineData("Button406_Click", "Panel55", "Button298_Click", "Panel43")]
        [InlineData("Button158_Click", "Panel22", "Button198_Click", "Panel29")] [InlineData("Button164_Click", "Panel14", "Button198_Click", "Panel29")]
        [InlineData("Button159_Click", "Panel24", "Button198_Click", "Panel29")]
        [InlineData("Button323_Click", "Panel45", "Button320_Click", "Panel37")] [InlineData("Button406_Click", "Panel55", "Button320_Click", "Panel37")]
        [InlineData("MenuItem48_Click", "RichTextBox2", "MenuItem41_Click", "Panel34")] [InlineData("MenuItem48_Click", "RichTextBox2", "Button13_Click", "Panel3")]
        [InlineData("MenuItem48_Click", "RichTextBox2", "Button161_Click", "Panel25")] [InlineData("Button142_Click", "Panel19", "MenuItem41_Click", "Panel34")]
        [InlineData("Button13_Click", "Panel3", "Button162_Click", "Panel32")] [InlineData("Button191_Click", "Panel27", "Button162_Click", "Panel32")]
        [InlineData("Button38_Click", "Panel2", "Button249_Click", "Panel36")] [InlineData("Button161_Click", "Panel25", "Button249_Click", "Panel36")]
        [InlineData("Button13_Click", "Panel3", "Button249_Click", "Panel36")]
        [InlineData("Button191_Click", "Panel27", "PictureBox61_Click", "Panel8")] [InlineData("Button191_Click", "Panel27", "Button176_Click", "Panel8")]
        [InlineData("Button13_Click", "Panel3", "MenuItem13_Click", "Panel12")] [InlineData("Button13_Click", "Panel3", "Button294_Click", "Panel41")]
        [InlineData("Button323_Click", "Panel45", "Button406_Click", "Panel55")] [InlineData("Button323_Click", "Panel45", "Button198_Click", "Panel29")]
        [InlineData("Button323_Click", "Panel45", "Button158_Click", "Panel22")] [InlineData("Button143_Click", "Panel20", "Button13_Click", "Panel3")]
        [InlineData("Button132_Click", "Panel16", "Button138_Click", "Panel17")] [InlineData("Button13_Click", "Panel3", "Button333_Click", "Panel39")]
        [InlineData("Button13_Click", "Panel3", "Button424_Click", "Panel57")]
        public void LePanneauOuvertEnDernierEstDevantCeluiLaisseOuvert(string avant, string laisse, string lanceur, string panneau)
        {
            using (var f = Fenetre())
            {
                // 4: a calepinage plan is picked (Button161 works it); 1: CALEPINAGE's own menu, where Button162 is Saisir nouveau plan
                Prive.Ecrire(f, "MenuPanel22", lanceur == "Button162_Click" ? 1 : 4);
                Prive.Appel(f, avant, f, EventArgs.Empty);
                Prive.Appel(f, lanceur, f, EventArgs.Empty);
                Devant(f, panneau, laisse);
            }
        }

        [Fact]
        public void LePanneauMontreVientDevantCeluiLaisseOuvertMemeDejaOuvert()
        {
            using (var f = Fenetre())
            {
                f.Show();   // Visible reads true, so a panel comes in front as it is shown
                Prive.Appel(f, "Button13_Click", f, EventArgs.Empty);
                // QXYZ left open, BARRES > NOUVEAU; QXYZ, then the bar's Nouvelle barre (Découpe) while the other is still open; État du projet, QXYZ, État du projet again;
                // BARRES, QXYZ, Vue initiale (which enables BARRES again while its panel is open), BARRES again;
                // Liste des barres, Biblio. accessoires, Stations laser each shown, QXYZ, shown again; Modifier, Liste des barres, Modifier again.
                foreach (var (lanceur, panneau, laisse) in new[] { ("Button143_Click", "Panel20", "Panel3"), ("Button13_Click", "Panel3", "Panel20"),
                    ("Button268_Click", "Panel20", "Panel3"), ("MenuItem48_Click", "RichTextBox2", "Panel20"),
                    ("Button13_Click", "Panel3", "RichTextBox2"), ("MenuItem48_Click", "RichTextBox2", "Panel3"),
                    ("Button142_Click", "Panel19", "Panel3"), ("Button13_Click", "Panel3", "Panel19"), ("Button1_Click", "Panel3", "Panel19"), ("Button142_Click", "Panel19", "Panel3"),
                    ("Button246_Click", "Panel35", "Panel19"), ("Button13_Click", "Panel3", "Panel35"), ("Button246_Click", "Panel35", "Panel3"),
                    ("Button198_Click", "Panel29", "Panel35"), ("Button13_Click", "Panel3", "Panel29"), ("Button198_Click", "Panel29", "Panel3"),
                    ("MenuItem13_Click", "Panel12", "Panel29"), ("Button13_Click", "Panel3", "Panel12"), ("MenuItem13_Click", "Panel12", "Panel3"),
                    ("Button62_Click", "Panel10", "Panel12"), ("Button246_Click", "Panel35", "Panel10"), ("Button62_Click", "Panel10", "Panel35") })
                {
                    Prive.Appel(f, lanceur, f, EventArgs.Empty);
                    Devant(f, panneau, laisse);
                }
            }
        }

        [Theory]
        [InlineData("Button2_Click", "Panel11")] [InlineData("Button13_Click", "Panel3")] [InlineData("Button38_Click", "Panel2")]
        [InlineData("Button61_Click", "Panel5")] [InlineData("Button62_Click", "Panel10")] [InlineData("Button74_Click", "Panel6")]
        [InlineData("Button76_Click", "Panel7")] [InlineData("Button81_Click", "Panel9")] [InlineData("PictureBox4_Click", "Panel8")]
        [InlineData("Button115_Click", "Panel13")] [InlineData("Button132_Click", "Panel16")] [InlineData("Button158_Click", "Panel22")]
        [InlineData("Button246_Click", "Panel35")] [InlineData("Button250_Click", "Panel20")] [InlineData("MenuItem15_Click", "Panel30")]
        [InlineData("Button277_Click", "Panel37")] [InlineData("Button283_Click", "Panel42")]
        [InlineData("Button297_Click", "Panel38")] [InlineData("Button298_Click", "Panel43")] [InlineData("Button417_Click", "Panel56")]
        [InlineData("Button333_Click", "Panel39")] [InlineData("Button334_Click", "Panel47")] [InlineData("Button442_Click", "Panel46")]
        [InlineData("Button323_Click", "Panel45")] [InlineData("Button351_Click", "Panel49")] [InlineData("Button352_Click", "Panel50")]
        [InlineData("Button360_Click", "Panel54")] [InlineData("Button366_Click", "Panel60")] [InlineData("Button379_Click", "Panel53")]
        [InlineData("Button406_Click", "Panel55")] [InlineData("Button489_Click", "Panel47")]
        // With plans or calculations already made (up to 999 plans, 20 calculations): none or the last one in use.
        [InlineData("Button115_Click", "Panel13", "Nplancot", 999)] [InlineData("Button115_Click", "Panel13", "Nplancot Plancot", 999)]
        [InlineData("Button277_Click", "Panel37", "Nisical Isical", 20)]
        public void LeLanceurOuvreSonPanneauAvecSesControles(string lanceur, string panneau, string faits = "", int n = 0)
        {
            using (var f = Fenetre())
            {
                var p = (Panel)Prive.Lire(f, panneau);
                Assert.False(Vu(p));
                foreach (var v in faits.Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries)) Prive.Ecrire(f, v, n);
                Prive.Appel(f, lanceur, f, EventArgs.Empty);
                Assert.True(Vu(p));
                Assert.NotEmpty(p.Controls);
                Range(p);
            }
        }

        [Fact]
        public void LeNouveauCalculSeLitEnEntierQuandAucunNEstActif()
        {
            using (var f = Fenetre())
            {
                // 20 calculations, none in use: ISICAL offers 'Nouveau Calcul' beside 'Activer'.
                Prive.Ecrire(f, "Nisical", 20);
                Prive.Appel(f, "Button277_Click", f, EventArgs.Empty);
                var b = (Control)Prive.Lire(f, "Button281");
                Assert.True(Vu(b) && TextRenderer.MeasureText(b.Text, b.Font).Width <= b.Width, b.Text);
            }
        }

        [Fact]
        public void LesBoutonsDesCombinaisonsDisentOuIlsVont()
        {
            using (var f = Fenetre())
            {
                // ISICAL's moments of combination 1 / 4 of a seismic calculation (combi_auto1E8 after CbE set to -1 as Button319
                // does, cases 3 and 4 with their psi): Button383 goes to the previous one (4, the longest:
                // 'PERMAN. x1  Sismiq. x1  N2verAc x1x0.2 Planch3 x1x0.3 '), Button385 to the next (1 again); the combination reads whole.
                var (cs, psi, e) = ((double[,])Prive.Lire(f, "Cs"), (double[,])Prive.Lire(f, "CcPsi"), (double[])Prive.Lire(f, "CbE"));
                (cs[3, 1], cs[4, 1], psi[3, 2], psi[4, 2]) = (3, 4, 0.2, 0.3);
                for (int k = 0; k < e.Length; k++) e[k] = -1;
                new[] { "PERMAN.", "Sismiq.", "N2verAc", "Planch3" }.CopyTo((string[])Prive.Lire(f, "Ccdo"), 1);
                RoutinesTests.Fixe(f, "TypAffi TypCal", 4, 2);
                Prive.Appel(f, "combi_auto1E8");
                Prive.Appel(f, "Button379_Click", f, EventArgs.Empty);
                foreach (var (b, texte, n) in new[] { ("Button383", "Combinaison précédente", 4), ("Button385", "Combinaison suivante", 1) })
                {
                    Prive.Appel(f, b + "_Click", f, EventArgs.Empty);
                    Assert.Equal((texte, n), (((Control)Prive.Lire(f, b)).Text, (int)Prive.Lire(f, "DiagC2")));
                    Range((Control)Prive.Lire(f, "Panel53"));
                }
            }
        }

        [Theory]
        [InlineData(0, 1, null)] [InlineData(0, 3, "Button433")] [InlineData(1, 3, "Button433")]
        public void LaFicheSismiqueSImprimeSeFermeEtPasseALaSuite(int isical, int zone, string sol)
        {
            using (var f = Fenetre())
            {
                Module1.SismiqEnCours = isical;
                Prive.Appel(f, "Button424_Click", f, EventArgs.Empty);
                // The zone picked on the map, a building of category II, the soil.
                Module1.RegSis = zone; Module1.RegSisDo = zone == 1 ? "très faible" : "modérée"; Module1.ChargesFait = 2;
                Prive.Appel(f, "Form1_activate", f, EventArgs.Empty);
                Clic(f, "Button426");
                if (sol != null) Clic(f, sol);
                if (isical == 1)
                {
                    // ISICAL: the ductility class and its q confirmed unlock Suite.
                    Clic(f, "RadioButton156");
                    Prive.Appel(f, "NumericUpDown116_KeyPress", f, new KeyPressEventArgs('\r'));
                    // q's box on the row of 'Coeff. comportement q =', right after it.
                    Control q = (Control)Prive.Lire(f, "NumericUpDown116"), l = (Control)Prive.Lire(f, "Label324");
                    Assert.True(q.Parent == l.Parent && q.Left >= l.Right && q.Left < l.Right + 8 && q.Top < l.Bottom && l.Top < q.Bottom, q.Parent.Name);
                    ((string[])Prive.Lire(f, "Ccdo"))[1] = "PERMAN.";
                }
                var p = (Panel)Prive.Lire(f, "Panel57");
                Range(p);
                if (isical == 0) { Clic(f, "Button440"); Clic(f, "Button439"); }
                Clic(f, "Button429");
                Assert.False(Vu(p));
                // ISICAL's Suite passes to the load cases (Panel48): ' Passe au Cc N° 1 - PERMAN.'
                if (isical == 1) Range((Control)Prive.Lire(f, "Panel48"));
            }
        }

        [Fact]
        public void LesPlansCalepinesSeVoientEtSeQuittentDeLeurPanneau()
        {
            using (var f = Fenetre())
            {
                Prive.Ecrire(f, "Ncalepi", 1);
                Prive.Appel(f, "Button197_Click", f, EventArgs.Empty);
                ((CheckBox)Prive.Lire(f, "CheckBox8")).Checked = true;
                Clic(f, "Button207");
                Assert.Equal(1, ((double[])Prive.Lire(f, "TypCalepi"))[1]);
                Clic(f, "Button204");
                Assert.False(Vu((Control)Prive.Lire(f, "Panel28")));
            }
        }

        [Fact]
        public void LesParametresDeLObjetSeVoientEtSeChangentACoteDeSonPanneau()
        {
            using (var f = Fenetre())
            {
                f.Show();
                // OBJETS 3D, NOUVEAU: the example object (L = 1000) as selectionOB opens it after its file dialog.
                Prive.Appel(f, "Button132_Click", f, EventArgs.Empty);
                Prive.Ecrire(f, "cheminOB", Module1.dossinstal + "\\CreationObjets3D\\exemple.txt");
                Prive.Ecrire(f, "fichierOB", Module1.dossinstal + "\\CreationObjets3D\\exemple.txt");
                Prive.Appel(f, "ouvrirOB");
                var p = (Panel)Prive.Lire(f, "Panel17");
                var o = (Panel)Prive.Lire(f, "Panel16");
                var l = (ListBox)Prive.Lire(f, "ListBox1");
                Assert.Same(p, l.Parent);
                Range(p);
                Assert.True(l.ClientSize.Height >= l.Items.Count * l.ItemHeight);
                foreach (var c in o.Controls.Cast<Control>().Where(Vu))
                    Assert.False(new System.Drawing.Rectangle(c.Left + o.Left, c.Top + o.Top, c.Width, c.Height).IntersectsWith(p.Bounds), c.Name);
                // Its preview (here pasdimage) at the drawing's top-right corner, beside the panels.
                var v = (Control)Prive.Lire(f, "PictureBox16");
                Assert.Equal((o.Parent, (int)Prive.Lire(f, "Pb1LX") + Module1.Xtotpix - 1), (v.Parent, v.Right));
                // L's row clicked, 2000 typed + Enter; then ACTUALISE + Enter: the object's point wh2 (at L) moves.
                var t = (TextBox)Prive.Lire(f, "TextBox2");
                l.SelectedIndex = 0;
                t.Text = "2000";
                Prive.Appel(f, "TextBox2_KeyPress", t, new KeyPressEventArgs('\r'));
                Assert.Equal("L = 2000", l.Items[0]);
                l.SelectedIndex = l.Items.Count - 1;
                Prive.Appel(f, "TextBox2_KeyPress", t, new KeyPressEventArgs('\r'));
                Assert.Equal(2000, ((double[,])Prive.Lire(f, "Wh"))[2, 1]);
            }
        }

        [Fact]
        public void LesCoefficientsDeNeigeDuCasSeLisentEnEntier()
        {
            using (var f = Fenetre())
            {
                // Eurocode snow on two slopes swept from the left: the left slope's 0.8 halved ('versant gauche= 0.4').
                ((string[])Prive.Lire(f, "Ccdo"))[1] = "N2verVg";
                foreach (var k in new[] { 73, 75, 76, 79 }) Module1.Hypodo[k] = "0.8";
                RoutinesTests.Fixe(f, "TypCal AutoCharges Ncc", 2, 1, 1);
                Prive.Appel(f, "Button339_Click", f, EventArgs.Empty);
                Range((Control)Prive.Lire(f, "GroupBox122"));
            }
        }

        [Fact]
        public void LaCouleurChoisieSurLePlanCalepineSeLitEnEntier()
        {
            using (var f = Fenetre())
            {
                // A calepinage plan worked, its edge colour picked from the palette: back on the plan, 'N° 81' and its R, V, B read whole.
                Prive.Ecrire(f, "MenuPanel22", 4);
                Prive.Appel(f, "Button161_Click", f, EventArgs.Empty);
                Clic(f, "Button176");
                Clic(f, "PictureBox15");
                var p = (Control)Prive.Lire(f, "Panel25");
                Assert.True(Vu(p));
                Range(p);
            }
        }

        [Theory]
        [InlineData("RadioButton136", null, 2)] [InlineData("RadioButton137", "RadioButton135", 6)]
        public void LeVentEurocodeSuitLeBatimentChoisiAvantLaToiture(string batiment, string pignon, int cas)
        {
            using (var f = Fenetre())
            {
                // Closed and without gable until the user says otherwise.
                Assert.True(((RadioButton)Prive.Lire(f, "RadioButton137")).Checked && ((RadioButton)Prive.Lire(f, "RadioButton134")).Checked);
                Prive.Appel(f, "Button489_Click", f, EventArgs.Empty);
                Prive.Appel(f, "Button340_Click", f, EventArgs.Empty);
                Clic(f, batiment);
                var toiture = (ComboBox)Prive.Lire(f, "ComboBox3");
                toiture.Text = "1 versant";
                Prive.Appel(f, "ComboBox3_KeyPress", toiture, new KeyPressEventArgs('\r'));
                if (pignon != null) Clic(f, pignon);
                Clic(f, "Button443");
                var cs = (double[,])Prive.Lire(f, "Cs");
                Assert.Equal(cas, Enumerable.Range(1, 12).Count(k => cs[3, k] != 0));
            }
        }
    }
}
