using System;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

namespace DravaVia.Tests
{
    // The member and calepinage modes of the drawing's click handler, clicked on a small drawing.
    public class BarresTests : IDisposable
    {
        static Timer t;

        public void Dispose() => t.Stop();

        static Form1 Fenetre()
        {
            string d = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../bin/Debug/net48"));
            var m = typeof(Form1).Assembly.GetType("DravaVia.Module1");
            m.GetField("dossinstal").SetValue(null, d);
            // As Main: the full licence level, then the catalogue.
            m.GetField("OKbase").SetValue(null, 2);
            m.GetMethod("chargercatalogue", BindingFlags.Static | BindingFlags.NonPublic).Invoke(null, null);
            var f = new Form1();
            f.Size = new Size(1920, 1080);
            // A drawing 20 m wide, for the drawings below.
            ((TextBox)Prive.Lire(f, "TextBox3")).Text = "20000";
            // The presentation screen of Form1_Load and the program's messages wait for an answer:
            // a timer closes them.
            t = new Timer { Interval = 300 };
            t.Tick += (s, e) => { foreach (Form o in new System.Collections.ArrayList(Application.OpenForms)) if (o.Modal) o.Close(); };
            t.Start();
            Prive.Appel(f, "Form1_Load", f, EventArgs.Empty);
            return f;
        }

        // Lines of the épure, then the drawing redrawn in the view given.
        static void Epure(Form1 f, string vue, params double[][] lignes)
        {
            var epu = (double[,])Prive.Lire(f, "epu");
            int n = (int)Prive.Lire(f, "epu1");
            foreach (var l in lignes)
            {
                n++;
                for (int j = 0; j < 6; j++) epu[n, j + 1] = l[j];
                epu[n, 7] = 1; epu[n, 8] = 7; epu[n, 9] = 1;
            }
            Prive.Ecrire(f, "epu1", n);
            Prive.Ecrire(f, "typdess", vue);
            Prive.Appel(f, "regeneretout");
        }

        // A left click at the pixel of a point of the drawing (axy) or of a marker of a kind (axym).
        static void Clic(Form1 f, double x, double y, double z)
        {
            var axy = (double[,])Prive.Lire(f, "axy");
            for (int k = (int)Prive.Lire(f, "axy1"); k >= 1; k--)
                if (axy[k, 3] == x && axy[k, 4] == y && axy[k, 5] == z)
                {
                    Souris(f, axy[k, 1], axy[k, 2]);
                    return;
                }
            throw new Exception("point absent du dessin");
        }

        static void ClicMarque(Form1 f, double genre, int element)
        {
            var axym = (double[,])Prive.Lire(f, "axym");
            for (int k = (int)Prive.Lire(f, "axy1m"); k >= 1; k--)
                if (axym[k, 3] == genre && axym[k, 6] == element)
                {
                    Souris(f, axym[k, 1], axym[k, 2]);
                    return;
                }
            throw new Exception("marque absente du dessin");
        }

        static void Souris(Form1 f, double px, double py) =>
            Prive.Appel(f, "picturebox1_MouseDown", f, new MouseEventArgs(MouseButtons.Left, 1, (int)px, (int)py, 0));

        static void Bouton(Form1 f, string nom) => Prive.Appel(f, nom, f, EventArgs.Empty);

        // An IPE 100 beam entered from its start to its end on a line of the plan.
        static Form1 Poutre()
        {
            var f = Fenetre();
            Epure(f, "PLAN", new double[] { 1000, 1000, 0, 6000, 1000, 0 });
            ((NumericUpDown)Prive.Lire(f, "NumericUpDown2")).Value = 2;
            Prive.Ecrire(f, "PotPou", 2.0);
            Bouton(f, "Button243_Click");
            Clic(f, 1000, 1000, 0);
            Clic(f, 6000, 1000, 0);
            // A click in the void ends the chain.
            Souris(f, 5, 5);
            return f;
        }

        [Fact]
        public void PoutreIpeEntreDeuxPoints()
        {
            var f = Poutre();
            var pex = (double[,])Prive.Lire(f, "Pex");
            Assert.Equal(1, (int)Prive.Lire(f, "Pex1"));
            // Its ends, and the section of the catalogue: under the top (height 100), the flange
            // on either side of the axis (width 55).
            Assert.Equal(new double[] { 2, 2, 2, 100, 55 }, new[] { pex[1, 1], pex[1, 2], pex[1, 3], pex[1, 4], pex[1, 5] });
            Assert.Equal(new double[] { 1000, 1000, 0, 6000, 1000, 0 }, new[] { pex[1, 15], pex[1, 16], pex[1, 17], pex[1, 18], pex[1, 19], pex[1, 20] });
            Assert.Equal(-100, pex[1, 26], 6);
            Assert.Equal(1027.5, pex[1, 28], 6);
            Assert.Equal(972.5, pex[1, 37], 6);
        }

        [Fact]
        public void BarreModifiee()
        {
            var f = Poutre();
            Bouton(f, "Button155_Click");
            ClicMarque(f, 996, 1);
            Assert.Equal(2m, ((NumericUpDown)Prive.Lire(f, "NumericUpDown2")).Value);
            // A rotation typed over the bar's values, then applied.
            ((NumericUpDown)Prive.Lire(f, "NumericUpDown33")).Value = 90;
            Bouton(f, "Button150_Click");
            var pex = (double[,])Prive.Lire(f, "Pex");
            Assert.Equal(90, pex[1, 7]);
            Assert.Equal(2, pex[1, 2]);
        }

        [Fact]
        public void BarreDecaleePuisTourneeGardeSonDecalageSeul()
        {
            var f = Poutre();
            Bouton(f, "Button155_Click");
            ClicMarque(f, 996, 1);
            // An offset of 50 (the level beam rises by 50), then only the rotation changed: the
            // rise is undone and the offset goes along the turned axis.
            ((NumericUpDown)Prive.Lire(f, "NumericUpDown62")).Value = 50;
            Bouton(f, "Button150_Click");
            var pex = (double[,])Prive.Lire(f, "Pex");
            Assert.Equal(50, pex[1, 17]);
            ((NumericUpDown)Prive.Lire(f, "NumericUpDown33")).Value = 90;
            Bouton(f, "Button150_Click");
            Assert.Equal(new double[] { 0, 0 }, new[] { pex[1, 17], pex[1, 20] }.Select(z => Math.Round(z, 6)));
        }

        [Fact]
        public void BarreSupprimee()
        {
            var f = Poutre();
            Bouton(f, "Button535_Click");
            ClicMarque(f, 996, 1);
            Assert.Equal(0, ((double[,])Prive.Lire(f, "Pex"))[1, 1]);
            // Gone from the drawing's list of bars.
            Assert.Throws<Exception>(() => ClicMarque(f, 996, 1));
        }

        [Fact]
        public void SerieDeTolesEntreDeuxPoints() => Assert.Equal(6, (int)Prive.Lire(Toles(), "TOL1"));

        [Fact]
        public void PositionDUnPlanACreerAnnulee()
        {
            var f = Fenetre();
            Prive.Ecrire(f, "typdess", "LONG");
            ((RadioButton)Prive.Lire(f, "RadioButton87")).Checked = true;
            Bouton(f, "Button218_Click");
            Assert.Equal("NCALEPI", Prive.Lire(f, "TypSaisie"));
        }

        [Fact]
        public void EnleverDerniereSArreteAuDebutDeLaSerie()
        {
            var f = Toles();
            for (int k = 0; k < 7; k++) Bouton(f, "Button170_Click");
            Assert.Equal(0, (int)Prive.Lire(f, "TOL1"));
        }

        [Fact]
        public void PositionDUneToleReelleSaisieDansSonPanneau()
        {
            var f = Toles();
            // Réaligner (Panel27), then a sheet's start moved from its Tôles réelles group.
            Bouton(f, "Button191_Click");
            Bouton(f, "Button195_Click");
            ClicMarque(f, 994, 1);
            Assert.True(Vu(f, "Panel26"));
            Assert.False(Vu(f, "Panel27"));
        }

        // The form is not shown in a test, so Visible reads false everywhere: read the control's own flag.
        static bool Vu(Form1 f, string nom) => (bool)typeof(Control).GetField("is_visible", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(Prive.Lire(f, nom));

        // A run of six sheets laid on a wall's plan.
        static Form1 Toles()
        {
            var f = Fenetre();
            // A wall 6000 long and 3000 high at Y 0, seen from the side.
            Epure(f, "LONG", new double[] { 0, 0, 0, 6000, 0, 0 }, new double[] { 6000, 0, 0, 6000, 0, 3000 },
                new double[] { 6000, 0, 3000, 0, 0, 3000 }, new double[] { 0, 0, 3000, 0, 0, 0 });
            // Its plan: the contour clicked round to its first point, validated (Button162, 217, 162).
            Prive.Ecrire(f, "AffiB3d", 1);
            Prive.Ecrire(f, "TypSaisie", "NCALEPI");
            Clic(f, 0, 0, 0);
            Clic(f, 6000, 0, 0);
            Clic(f, 6000, 0, 3000);
            Clic(f, 0, 0, 3000);
            Clic(f, 0, 0, 0);
            Assert.Equal(2, (int)Prive.Lire(f, "MenuPanel22"));
            Bouton(f, "Button162_Click");
            Bouton(f, "Button217_Click");
            Bouton(f, "Button162_Click");
            Assert.Equal(1.0, ((double[,])Prive.Lire(f, "Bd"))[1, 2]);
            // Vertical sheets 1000 wide from the bottom to the top, the run clicked from end to end.
            ((RadioButton)Prive.Lire(f, "RadioButton65")).Checked = true;
            ((NumericUpDown)Prive.Lire(f, "NumericUpDown35")).Value = 1000;
            ((NumericUpDown)Prive.Lire(f, "NumericUpDown37")).Value = 3000;
            Bouton(f, "Button167_Click");
            Clic(f, 0, 0, 0);
            Bouton(f, "Button168_Click");
            Clic(f, 6000, 0, 0);
            Assert.Equal(6000m, ((NumericUpDown)Prive.Lire(f, "NumericUpDown38")).Value);
            Bouton(f, "Button166_Click");
            return f;
        }
    }
}
