using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

namespace DravaVia.Tests
{
    // ISICAL driven as a user does it: the buttons of its panels, the clicks on the drawing, and
    // the answers to its dialogs.
    [Collection("Form1")]
    public class IsicalTests
    {
        // Answers the dialogs while the action runs, in turn: MyMsgBox with the button number
        // given, an input box with the text given; any other modal window (message box) with Yes
        // or the DialogResult given.
        static void Repond(Action action, params object[] reponses)
        {
            var suite = new Queue<object>(reponses);
            var b = My.MyProject.Forms.MyMsgBox;
            EventHandler h = (s, e) =>
            {
                foreach (var x in Application.OpenForms.Cast<Form>().ToList())
                    if (x.Modal && x.Visible)
                    {
                        if (x == b) { Module1.MsBtResu = (int)suite.Dequeue(); b.Close(); continue; }
                        var t = x.Controls.OfType<TextBox>().FirstOrDefault();
                        if (t == null) { x.DialogResult = suite.Count > 0 && suite.Peek() is DialogResult ? (DialogResult)suite.Dequeue() : DialogResult.Yes; continue; }
                        t.Text = suite.Count > 0 ? (string)suite.Dequeue() : t.Text;
                        x.DialogResult = DialogResult.OK;
                    }
            };
            Application.Idle += h;
            try { action(); }
            finally { Application.Idle -= h; }
        }

        static void Bouton(Form1 f, string nom, params object[] reponses) =>
            Repond(() => Prive.Appel(f, nom + "_Click", f, EventArgs.Empty), reponses);

        static void Clic(Form1 f, double x, double y, params object[] reponses) =>
            Repond(() => Prive.Appel(f, "picturebox1_MouseDown", f, new MouseEventArgs(MouseButtons.Left, 1, (int)Math.Round(x), (int)Math.Round(y), 0)), reponses);

        static double[,] T(Form1 f, string nom) => (double[,])Prive.Lire(f, nom);

        // Click on the line end at (x, y, z) of the drawing.
        static void ClicPoint(Form1 f, double x, double y, double z)
        {
            var a = T(f, "axy");
            int k = Enumerable.Range(1, Convert.ToInt32(Prive.Lire(f, "axy1"))).First(r => a[r, 3] == x && a[r, 4] == y && a[r, 5] == z);
            Clic(f, a[k, 1], a[k, 2]);
        }

        // Click on the marker of ISICAL node (992) or bar (991) n.
        static void ClicMarque(Form1 f, double genre, double n, params object[] reponses)
        {
            var a = T(f, "axym");
            int k = Enumerable.Range(1, Convert.ToInt32(Prive.Lire(f, "axy1m"))).First(r => a[r, 3] == genre && a[r, 6] == n);
            Clic(f, a[k, 1], a[k, 2], reponses);
        }

        // Click on bar n a little off its middle, on the side of its node 1.
        static void ClicBarreCote1(Form1 f, int n)
        {
            var a = T(f, "axym");
            int k = Enumerable.Range(1, Convert.ToInt32(Prive.Lire(f, "axy1m"))).First(r => a[r, 3] == 991 && a[r, 6] == n);
            Clic(f, a[k, 1] + 3 * Math.Sign(a[k, 7] - a[k, 1]), a[k, 2] + 3 * Math.Sign(a[k, 8] - a[k, 2]));
        }

        // Node of the 2D frame at (x, y) mm.
        static int Noeud(Form1 f, double x, double y)
        {
            var nn = T(f, "NN2d");
            return Enumerable.Range(1, Convert.ToInt32(Prive.Lire(f, "N1i"))).First(j => nn[j, 1] == x && nn[j, 2] == y);
        }

        static void Vide(Form1 f) => Clic(f, 1200, 1000);

        // The form is not shown in a test, so Visible reads false everywhere: read the control's own flag.
        static bool Vu(Control c) => (bool)typeof(Control).GetField("is_visible", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(c);

        // An L frame drawn in the épure (column A-B 3 m, beam B-C 4 m, ground A-D), made an
        // ISICAL frame node by node and bar by bar, with its 2D base A-D, A pinned and C on a
        // roller, IPE 200 bars, 1000 kg pushing B along the beam, calculated.
        static Form1 Portique(Action<Form1> charges = null)
        {
            var f = Profils();
            Bouton(f, "Button333");
            (charges ?? (g => Charge(g, "Button291", 1000, 992, Noeud(g, 0, 3000))))(f);
            Bouton(f, "Button294");
            Bouton(f, "Button295");
            Bouton(f, "Button298");
            Bouton(f, "Button300");
            return f;
        }

        // The frame of Portique up to its profiles, then Calculs clicked (its Click event) and
        // the load cases asked for.
        static Form1 Profils()
        {
            string d = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../bin/Debug/net48"));
            Module1.dossinstal = d;
            Module1.OKbase = 2;
            Module1.OKisical = 2;
            typeof(Module1).GetMethod("chargercatalogue", BindingFlags.NonPublic | BindingFlags.Static).Invoke(null, null);
            var f = new Form1();
            f.Size = new System.Drawing.Size(1920, 1080);
            Repond(() => Prive.Appel(f, "Form1_Load", f, EventArgs.Empty));
            foreach (var l in new[] { new[] { 0, 0, 0, 0, 0, 3000.0 }, new[] { 0, 0, 3000, 0, 4000, 3000.0 }, new[] { 0, 0, 0, 0, 4000, 0.0 } })
            {
                string[] c = { "x1", "y1", "z1", "x2", "y2", "z2" };
                for (int k = 0; k < 6; k++) Prive.Ecrire(f, c[k], l[k]);
                Prive.Appel(f, "SRmacroLigne");
            }
            f.TextBox3.Text = "12000";
            Prive.Appel(f, "TextBox3_KeyPress", f, new KeyPressEventArgs('\r'));

            Bouton(f, "Button277");
            Bouton(f, "Button281");
            Bouton(f, "Button307");
            ClicPoint(f, 0, 0, 0);
            ClicPoint(f, 0, 0, 3000);
            ClicPoint(f, 0, 4000, 3000);
            Bouton(f, "Button312");
            foreach (int n in new[] { 1, 2, 2, 3 })
                ClicMarque(f, 992, n);
            Bouton(f, "Button313");
            ClicPoint(f, 0, 0, 0);
            ClicPoint(f, 0, 4000, 0);
            Bouton(f, "Button314");
            ClicMarque(f, 992, Noeud(f, 0, 0), 2);
            ClicMarque(f, 992, Noeud(f, 4000, 3000), 3);
            Vide(f);
            Bouton(f, "Button308");

            f.CheckBox45.Checked = true;
            f.RadioButton103.Checked = true;
            f.NumericUpDown76.Value = 7;
            Bouton(f, "Button287");
            Bouton(f, "Button286");
            ClicMarque(f, 991, 1);
            ClicMarque(f, 991, 2);
            Vide(f);
            Repond(() => Prive.Appel(f.Button285, "OnClick", EventArgs.Empty));
            return f;
        }

        // A load of the type of the button, of the value typed, on the node or bar clicked.
        static void Charge(Form1 f, string bouton, decimal valeur, double genre, int n)
        {
            Bouton(f, bouton);
            f.NumericUpDown74.Value = valeur;
            Prive.Appel(f, "NumericUpDown74_KeyPress", f, new KeyPressEventArgs('\r'));
            ClicMarque(f, genre, n);
            Vide(f);
        }

        [Fact]
        public void CalculsCliqueUneFoisOuvreLaSaisieDesCasDeCharges()
        {
            var f = Profils();
            Assert.True(Vu(f.Panel46));
            Assert.False(Vu(f.Panel43));
        }

        [Fact]
        public void UneChargeSaisieLaissePasserAuCasSuivant()
        {
            int b = 0;
            var f = Portique(g =>
            {
                b = Noeud(g, 0, 3000);
                Charge(g, "Button291", 1000, 992, b);
                Assert.True(g.Button296.Enabled);
                Bouton(g, "Button296");
                Charge(g, "Button288", -500, 992, b);
                // A point load on the beam: its position asked in the load panel, typed 1 m from B.
                Bouton(g, "Button372");
                g.NumericUpDown74.Value = -300;
                Prive.Appel(g, "NumericUpDown74_KeyPress", g, new KeyPressEventArgs('\r'));
                Assert.True(Vu(g.GroupBox105) && Vu(g.Panel39));
                Assert.Same(g.Panel39, g.GroupBox105.Parent);
                Assert.True(g.Panel39.ClientRectangle.Contains(g.GroupBox105.Bounds));
                Assert.DoesNotContain(g.Panel39.Controls.Cast<Control>(), c => c != g.GroupBox105 && Vu(c) && c.Bounds.IntersectsWith(g.GroupBox105.Bounds));
                DesignerTests.Range(g.GroupBox105);
                g.NumericUpDown99.Value = 1;
                Prive.Appel(g, "NumericUpDown99_KeyPress", g, new KeyPressEventArgs('\r'));
                ClicMarque(g, 991, 2);
                Vide(g);
            });
            var ch = (double[])Prive.Lire(f, "CH1");
            Assert.Equal(new[] { 1.0, 1, b, 1000, 2, 2, b, -500, 2, 5, 2, -300, 1 }, new[] { ch[1], ch[2], ch[3], ch[4], ch[7], ch[8], ch[9], ch[10], ch[13], ch[14], ch[15], ch[16], ch[17] });
            // Tableaux d'analyses, read by CALCULS, stands in Calculs ISICAL.
            Assert.Same(f.Panel43, f.CheckBox52.Parent);
            // After CALCULS, back to case 1, its load panel holding Charges and the case buttons: -1000 at 2 m on the beam, x2; then case 2: -200 on B.
            int a = Noeud(f, 0, 0), c = Noeud(f, 4000, 3000);
            var r = T(f, "Mdc");
            Func<double[]> ry = () => new[] { (a, 1), (c, 1), (a, 2), (c, 2) }.Select(l => r[Enumerable.Range(1, 4).First(k => r[k, 1] == l.Item1 && r[k, 2] == l.Item2), 4]).ToArray();
            var avant = ry();
            f.NumericUpDown93.Value = 1;
            Prive.Appel(f, "NumericUpDown93_KeyPress", f, new KeyPressEventArgs('\r'));
            Assert.All(new Control[] { f.Button410, f.Button411, f.Button412 }, x => Assert.Same(f.Panel39, x.Parent));
            DesignerTests.Range(f.Panel39);
            Bouton(f, "Button372");
            f.NumericUpDown74.Value = -1000;
            Prive.Appel(f, "NumericUpDown74_KeyPress", f, new KeyPressEventArgs('\r'));
            f.NumericUpDown99.Value = 2;
            Prive.Appel(f, "NumericUpDown99_KeyPress", f, new KeyPressEventArgs('\r'));
            ClicMarque(f, 991, 2);
            Vide(f);
            Bouton(f, "Button410", "2");
            ClicMarque(f, 991, 2);
            Vide(f);
            Bouton(f, "Button412");
            Charge(f, "Button288", -200, 992, b);
            Bouton(f, "Button294");
            Bouton(f, "Button300");
            // The reactions of each case change by the hand values; CH1 stays sorted by case.
            Assert.Equal(new[] { -1000.0, -1000, -200, 0 }, ry().Zip(avant, (x, y) => Math.Round(x - y)));
            Assert.Equal(new[] { 1.0, 1, 2, 2, 2 }, Enumerable.Range(0, 5).Select(k => ch[k * 6 + 1]));
        }

        [Fact]
        public void LesBoutonsDeCasSuiventUneNouvelleSaisieDePlusDeCas()
        {
            // After CALCULS of one case, the loads erased and typed again in three cases: précédent and suivant step 3 -> 2 -> 3, and each case's loads go through.
            var f = Portique();
            f.NumericUpDown93.Value = 1;
            Prive.Appel(f, "NumericUpDown93_KeyPress", f, new KeyPressEventArgs('\r'));
            Bouton(f, "Button294");
            Bouton(f, "Button303", DialogResult.Yes);
            Bouton(f, "Button280");
            Bouton(f, "Button333");
            int a = Noeud(f, 0, 0), b = Noeud(f, 0, 3000), c = Noeud(f, 4000, 3000);
            Charge(f, "Button288", -1000, 992, b);
            Bouton(f, "Button296");
            Charge(f, "Button291", 1000, 992, b);
            Bouton(f, "Button296");
            Charge(f, "Button289", -100, 991, 2);
            foreach (var (bouton, cas) in new[] { ("Button411", 2), ("Button412", 3) })
            {
                Bouton(f, bouton);
                Assert.Equal(new[] { cas, cas }, new[] { Prive.Lire(f, "Ncc"), f.NumericUpDown93.Value }.Select(Convert.ToInt32));
            }
            foreach (var n in new[] { "Button294", "Button295", "Button298", "Button300" }) Bouton(f, n);
            // A and C's vertical reactions by case: -1000 on B down the column to A; 1000 pushing B, 1000 x 3 m / 4 m lifting A and pressing C; -100 kg/ml on the 4 m beam, half to each end.
            var r = T(f, "Mdc");
            Assert.Equal(new[] { -1000.0, 0, 750, -750, -200, -200 }, from k in new[] { 1, 2, 3 } from n in new[] { a, c } select Math.Round(r[Enumerable.Range(1, 6).First(i => r[i, 1] == n && r[i, 2] == k), 4]));
        }

        [Fact]
        public void UnPortiqueDessineAuClicDonneLesReactionsDeLaStatique()
        {
            var f = Portique();
            var r = T(f, "Mdc");
            int a = Noeud(f, 0, 0), c = Noeud(f, 4000, 3000);
            var lignes = Enumerable.Range(1, Convert.ToInt32(Prive.Lire(f, "Mdc1"))).ToDictionary(k => (int)r[k, 1]);
            Assert.Equal(2, lignes.Count);
            // The forces the frame puts on its supports: A takes the 1000 kg, and the overturning
            // moment 1000 kg x 3 m over the 4 m lifts A and presses C by 750 kg; no moments.
            Assert.Equal(1000, r[lignes[a], 3], 0);
            Assert.Equal(750, r[lignes[a], 4], 0);
            Assert.Equal(0, r[lignes[c], 3], 0);
            Assert.Equal(-750, r[lignes[c], 4], 0);
            Assert.Equal(0, r[lignes[a], 5] + r[lignes[c], 5], 0);
        }
    
        [Fact]
        public void LesTableauxDeResultatsSePlacentSeDeplacentEtSEffacent()
        {
            var f = Portique();
            f.NumericUpDown100.Value = 1;
            Bouton(f, "Button351");
            Bouton(f, "Button352");
            // Forces of bar 2 (the beam) at its end B, placed at (600, 300).
            Bouton(f, "Button356");
            ClicBarreCote1(f, 2);
            Clic(f, 600, 300);
            var ana = (double[,,])Prive.Lire(f, "Ana");
            var boite = T(f, "PosiAna");
            int b = Noeud(f, 0, 3000);
            Assert.Equal(new[] { 1.0, 1, 2, b }, new[] { ana[1, 1, 1], ana[1, 1, 2], ana[1, 1, 4], ana[1, 1, 5] });
            Assert.Equal(new[] { 600.0, 300 }, new[] { boite[1, 1], boite[1, 2] });
            // Back to the sheet's panel for the next table.
            Assert.True(Vu(f.Panel50));
            // Buckling of the column A-B (bar 1), factor typed 0.7, placed below.
            Bouton(f, "Button362");
            ClicMarque(f, 992, Noeud(f, 0, 0));
            ClicMarque(f, 992, b);
            ClicMarque(f, 991, 1, "0.7");
            Clic(f, 600, 600);
            Assert.Equal(new[] { 9.0, Noeud(f, 0, 0), b, 1, 0.7 }, new[] { ana[1, 2, 2], ana[1, 2, 13], ana[1, 2, 14], ana[1, 2, 15], ana[1, 2, 16] });
            // The first table moved to (900, 300), then erased: the buckling table takes its row.
            Bouton(f, "Button364");
            Clic(f, 600, 300);
            Clic(f, 900, 300);
            Assert.Equal(900, T(f, "PosiAna")[1, 1], 0);
            Bouton(f, "Button365");
            Clic(f, 900, 300);
            Assert.True(Vu(f.Panel50));
            Assert.Equal(9, ana[1, 1, 2]);
            Assert.Equal(0, ana[1, 2, 1]);
        }
    
        [Fact]
        public void LaFeuilleDAnalyseOffreLesVerificationsEurocode3()
        {
            var f = Portique();
            f.NumericUpDown100.Value = 1;
            Bouton(f, "Button351");
            Bouton(f, "Button352");
            // The Eurocode 3 column and rafter checks start from the sheet's panel, which they hide.
            foreach (var b in new[] { f.Button492, f.Button494 })
                for (Control c = b; c != f; c = c.Parent)
                    Assert.True(Vu(c), c.Name);
        }

        [Fact]
        public void LaVerificationEurocode3DuPoteauDonneSesEfforts()
        {
            // 1000 kg down on B: the column A-B (bar 1), pinned at A, is compressed.
            var f = Portique(g => { Prive.Ecrire(g, "TypCal", 2); Charge(g, "Button288", -1000, 992, Noeud(g, 0, 3000)); });
            f.NumericUpDown100.Value = 1;
            Bouton(f, "Button351");
            Bouton(f, "Button352");
            Bouton(f, "Button492");
            ClicMarque(f, 992, Noeud(f, 0, 0));
            ClicMarque(f, 992, Noeud(f, 0, 3000));
            ClicMarque(f, 991, 1);
            Clic(f, 600, 300);
            // The beam B-C holds the column's top: a finite buckling length, and the force found.
            var fi = (double[])Prive.Lire(f, "Fi");
            Assert.InRange(fi[24], 3000, 1e6);
            Assert.NotEqual(0, fi[2]);
        }

        // On the L frame's sheet, the table of the button given, through the clicks given, placed
        // at (600, 300).
        static void Table(Form1 f, string bouton, Action<Form1> clics)
        {
            f.NumericUpDown100.Value = 1;
            Bouton(f, "Button351");
            Bouton(f, "Button352");
            Bouton(f, bouton);
            clics(f);
            Clic(f, 600, 300);
        }

        [Fact]
        public void LeFlambementXYDuPoteauTenduCompteSaTraction()
        {
            // Case 1: 10000 kg down on B; case 2: 1000 kg pushing B, which lifts A by 750 kg and
            // bends the column. Case 2 is the worst, its axial stress that of 750 kg in tension.
            var f = Portique(g =>
            {
                Charge(g, "Button288", -10000, 992, Noeud(g, 0, 3000));
                Bouton(g, "Button296");
                Charge(g, "Button291", 1000, 992, Noeud(g, 0, 3000));
            });
            Table(f, "Button363", g => ClicBarreCote1(g, 1));
            Assert.Equal(750 / 2850.0, (double)Prive.Lire(f, "Qqr3"), 2);
        }

        [Fact]
        public void LeCzyEurocode3DuPoteauTresComprimeSuitLAnnexeA()
        {
            // 30000 kg down on B. Czy = 1 + (wy - 1)(2 - 14 Cmy² lambdaZ² / wy^5) npl, with wy =
            // 220.6 / 194.3, Cmy 0.733, lambdaZ 1.429 and npl 0.448, is 0.628, above its floor
            // 0.6 sqrt(wy / wz) Wel,y / Wpl,y = 0.46 (wz capped at 1.5).
            var f = Portique(g => { Prive.Ecrire(g, "TypCal", 2); Charge(g, "Button288", -30000, 992, Noeud(g, 0, 3000)); });
            Table(f, "Button492", g => { ClicMarque(g, 992, Noeud(g, 0, 0)); ClicMarque(g, 992, Noeud(g, 0, 3000)); ClicMarque(g, 991, 1); });
            Assert.Equal(0.628, ((double[])Prive.Lire(f, "Fi"))[41]);
        }

        [Fact]
        public void LaPressionDiametraleEurocodeDUnBoulonPrendSonDiametre()
        {
            // Bolt 20 (hole 22), class 8.8, 10 mm thick: 90 x 20 x 10 / 1.25.
            var f = Portique();
            Table(f, "Button366", g =>
            {
                g.RadioButton138.Checked = true;
                g.ComboBox5.Text = "20";
                g.ComboBox4.Text = "8.8";
                g.NumericUpDown115.Value = 10;
                Bouton(g, "Button483");
            });
            Assert.Equal(14400.0, Prive.Lire(f, "FbE3"));
        }

        [Fact]
        public void UneChargeUniformeDevientPonctuelleEtSeMultiplie()
        {
            int b = 0, c = 0;
            var f = Portique(g =>
            {
                // -100 kg/ml down the beam, made two point loads on B and C, B's doubled.
                b = Noeud(g, 0, 3000);
                c = Noeud(g, 4000, 3000);
                Charge(g, "Button289", -100, 991, 2);
                Bouton(g, "Button481");
                ClicMarque(g, 991, 2);
                Vide(g);
                Bouton(g, "Button410", "2");
                ClicMarque(g, 992, b);
                Vide(g);
            });
            var ch = (double[])Prive.Lire(f, "CH1");
            Assert.Equal(4, Prive.Lire(f, "C4i"));
            Assert.Equal(new[] { 1.0, 1, b, 0, 1, 1, c, 0, 1, 2, b, -400, 1, 2, c, -200 },
                Enumerable.Range(0, 4).SelectMany(k => new[] { ch[k * 6 + 1], ch[k * 6 + 2], ch[k * 6 + 3], ch[k * 6 + 4] }));
            // B's load goes down the column to A; C's is on its support.
            var r = T(f, "Mdc");
            Assert.Equal(-400, r[Enumerable.Range(1, 2).First(k => r[k, 1] == Noeud(f, 0, 0)), 4], 0);
        }
    
        [Fact]
        public void UnNoeudSeRajouteSurUneBarreSeDeplaceEtLesBarresSeRefont()
        {
            var f = Portique();
            var bb = T(f, "BB1");
            // A node 1000 mm along the beam from B, cutting it in two.
            Bouton(f, "Button328");
            ClicMarque(f, 991, 2, "1000");
            Vide(f);
            int n = Noeud(f, 1000, 3000), c = Noeud(f, 4000, 3000);
            Assert.Equal(new[] { 3.0, n, c }, new[] { Convert.ToDouble(Prive.Lire(f, "B1i")), bb[2, 2], bb[3, 2] });
            // Its bar to C taken away and drawn again, then the node raised by 500 mm.
            Bouton(f, "Button331");
            ClicMarque(f, 991, 3);
            Vide(f);
            Assert.Equal(2, Prive.Lire(f, "B1i"));
            Bouton(f, "Button330");
            ClicMarque(f, 992, n);
            ClicMarque(f, 992, c);
            Vide(f);
            Assert.Equal(new[] { 3.0, n, c }, new[] { Convert.ToDouble(Prive.Lire(f, "B1i")), bb[3, 1], bb[3, 2] });
            Bouton(f, "Button329", "500");
            ClicMarque(f, 992, n);
            Vide(f);
            Assert.Equal(3500, T(f, "NN2d")[n, 2]);
        }

        [Fact]
        public void LesLignesDuRapportSeRelisentUneParLigne()
        {
            // Rapports puts the report's lines 41 to 60 in the editor, one a line; Aperçu takes them back as they were.
            var f = ClicTests.Fenetre();
            Module1.Hypodo[41] = "Affaire 12"; Module1.Hypodo[42] = "Hangar";
            Bouton(f, "Button406");
            Bouton(f, "Button404");
            Assert.Equal(new[] { "Affaire 12", "Hangar", "" }, Module1.Hypodo.Skip(41).Take(3));
        }

        [Fact]
        public void UnCalculEurocodeSismiqueReactiveResteSismique()
        {
            // The Eurocode start, seismic, its altitude confirmed; the calculation left (QUITTER
            // stores it) and activated again by its number.
            var f = Profils();
            f.RadioButton161.Checked = true;
            Bouton(f, "Button489", 8);
            Bouton(f, "Button279");
            Bouton(f, "Button283");
            Prive.Appel(f, "NumericUpDown92_KeyPress", f, new KeyPressEventArgs('\r'));
            string calcul = f.Label167.Text;
            DesignerTests.Range(f.Panel42);
            // Its seismic mark shown in Calculs ISICAL, with the node by a point and the differential displacement, read whole.
            Assert.True(Vu(f.Label327));
            foreach (var c in new Control[] { f.Label327, f.Button468, f.Button480 }) Assert.Same(f.Panel43, c.Parent);
            DesignerTests.Range(f.Panel43);
            Bouton(f, "Button279");
            Assert.EndsWith("(EUROCODE sismique)", calcul);
        }

        [Fact]
        public void LePontRoulantNAjouteSesQuatreCasQueSIlsTiennentDansLaCategorie()
        {
            // A second category holding 9 Divers cases: the crane's 4 cases would pass its 12 slots.
            var f = ClicTests.Fenetre();
            Module1.SismiqEnCours = 0;
            Bouton(f, "Button340");
            Bouton(f, "Button343");
            for (int k = 0; k < 9; k++) Bouton(f, "Button346");
            Bouton(f, "Button345");
            Assert.Equal(9.0, Prive.Lire(f, "q"));
            Assert.Equal(10, Prive.Lire(f, "Ncc"));
        }

        // The L frame under the automatic Eurocode wind cases given: 3 m high, 4 m wide, flat roof; bays 5 m, qp 56 kg/m2.
        static Form1 VentEurocode(params string[] cas)
        {
            var f = Profils();
            foreach (var (k, v) in new[] { (29, "5"), (30, "1"), (0x26, "56"), (0x3d, "3"), (0x3e, "4"), (0x3f, "20"), (0x43, "1"), (0x48, "0"), (0x4a, "0") })
                Module1.Hypodo[k] = v;
            cas.CopyTo((string[])Prive.Lire(f, "Ccdo"), 1);
            RoutinesTests.Fixe(f, "TypCal AutoCharges AutoVent C1i Ncc TypVersantV", 2, 1, 1, cas.Length, 1, 2.0);
            return f;
        }

        [Fact]
        public void LeVentEurocodeRejoueLaZoneDeToitureChoisieEnDepression()
        {
            // Closed building.
            var f = VentEurocode("VG.depr", "VG.surp", "VD.depr", "VD.surp");
            for (int w = 0; w < 2; w++)
            {
                // Depression case: past the walls, the beam in roof zone H.
                Bouton(f, "Button339");
                Vide(f); Vide(f);
                Bouton(f, "Button449");
                ClicMarque(f, 991, 2);
                // Its load (Label289) and the zone widths (e/4 = 1.5 ...) read whole.
                DesignerTests.Range(f.Panel58);
                for (int k = 0; k < 5; k++) Vide(f);
                // The pressure case, replayed from it.
                Bouton(f, "Button339");
            }
            // Case and Cpe of each load: the beam's only, Ce 0.7 (H -0.7) in each case.
            var ch = (double[])Prive.Lire(f, "CH1");
            Assert.Equal(new[] { 1.0, 0.7, 2, 0.7, 3, 0.7, 4, 0.7 }, Enumerable.Range(0, (int)Prive.Lire(f, "C4i")).SelectMany(k => new[] { ch[k * 6 + 1], ch[k * 6 + 5] }));
        }

        [Fact]
        public void LeVentEurocodeOuvertChargeLeVersantSousLeVentAvecSonCi()
        {
            var f = VentEurocode("VG.ouv.", "VD.ouv.");
            foreach (var ci in new[] { "0.8", "-0.5" })
            {
                // The column as wall, past the windward rafters, the beam as leeward rafter, its Ci typed.
                Bouton(f, "Button339");
                ClicMarque(f, 991, 1);
                Vide(f); Vide(f);
                ClicMarque(f, 991, 2, ci);
                for (int k = 0; k < 4; k++) Vide(f);
            }
            // Case, bar and Ci of each load.
            var ch = (double[])Prive.Lire(f, "CH1");
            Assert.Equal(new[] { 1.0, 1, 0.5, 1, 2, 0.8, 2, 1, -0.5, 2, 2, -0.5 }, Enumerable.Range(0, (int)Prive.Lire(f, "C4i")).SelectMany(k => new[] { ch[k * 6 + 1], ch[k * 6 + 3], ch[k * 6 + 6] }));
        }

        [Fact]
        public void ApresLesCalculsLesCouleursParRatioSOuvrentEtLeurListingSImprime()
        {
            var f = Portique();
            // Couleurs par ratio and Cas de charges shown and enabled with their containers.
            foreach (var b in new[] { f.Button323, f.Button321 })
                for (Control c = b; c != f; c = c.Parent)
                    Assert.True(Vu(c) && c.Enabled, b.Name + " : " + c.Name);
            Bouton(f, "Button323");
            Assert.True(Vu(f.Panel45));
            // The listing of the calculated L frame, its drawing with C's roller.
            f.RadioButton120.Checked = true;
            Assert.Contains("NOMBRE DE NOEUDS", ImpressionTests.Pdf(() => Bouton(f, "Button327", DialogResult.OK)));
        }
    }
}
