using System;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using Xunit;

namespace DravaVia.Tests
{
    // What a user met on a drawing of his own: the dimension plane's "O K", the end of a measure,
    // the list of the laser points.
    public class UsageTests
    {
        static Form1 Fenetre()
        {
            string d = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../bin/Debug/net48"));
            typeof(Form1).Assembly.GetType("DravaVia.Module1").GetField("dossinstal").SetValue(null, d);
            var t = new Timer { Interval = 300 };
            t.Tick += (s, a) => { foreach (var m in Application.OpenForms.Cast<Form>().Where(m => m.Modal).ToList()) m.Close(); };
            t.Start();
            var f = new Form1();
            f.Size = new Size(1920, 1080);
            Prive.Appel(f, "Form1_Load", f, EventArgs.Empty);
            t.Stop();
            Prive.Ecrire(f, "typdess", "PLAN");
            var epu = (double[,])Prive.Lire(f, "epu");
            double[] v = { 100, 100, 0, 200, 300, 50, 1, 7, 1 };
            for (int j = 1; j <= 9; j++) epu[1, j] = v[j - 1];
            Prive.Ecrire(f, "epu1", 1);
            Prive.Appel(f, "regenere");
            return f;
        }

        static void Clic(Form1 f, double X, double Y, double Z)
        {
            var axy = (double[,])Prive.Lire(f, "axy");
            int k = Enumerable.Range(1, (int)Prive.Lire(f, "axy1")).First(i => axy[i, 3] == X && axy[i, 4] == Y && axy[i, 5] == Z);
            Clic(f, new Point((int)axy[k, 1], (int)axy[k, 2]));
        }

        static void Clic(Form1 f, Point p) =>
            Prive.Appel(f, "picturebox1_MouseDown", f, new MouseEventArgs(MouseButtons.Left, 1, p.X, p.Y, 0));

        [Fact]
        public void PremierPlanDeCotationParOK()
        {
            var f = Fenetre();
            Prive.Appel(f, "Button115_Click", f, EventArgs.Empty);
            Prive.Appel(f, "Button120_Click", f, EventArgs.Empty);
            Assert.Equal(1, Prive.Lire(f, "Plancot"));
            Assert.True(((Button)Prive.Lire(f, "Button116")).Enabled);
        }

        [Fact]
        public void MesureFinieParUnClicDansLeVide()
        {
            var f = Fenetre();
            Prive.Appel(f, "Button11_Click", f, EventArgs.Empty);
            Clic(f, 100, 100, 0);
            Clic(f, 200, 300, 50);
            Assert.Equal(2, Prive.Lire(f, "TypMesure"));
            Clic(f, new Point(5, 5));
            Assert.Equal(0, Prive.Lire(f, "TypMesure"));
        }

        [Fact]
        public void ListeDesPointsLaser()
        {
            var f = Fenetre();
            Prive.Appel(f, "Button110_Click", f, EventArgs.Empty);
            Clic(f, 100, 100, 0);
            Clic(f, 200, 300, 50);
            Clic(f, new Point(5, 5));
            Prive.Appel(f, "Button105_Click", f, EventArgs.Empty);
            var l = (ListView)Prive.Lire(f, "ListView1");
            Assert.Equal(new[] { "2", "0.200", "0.300", "0.050" }, l.Items[1].SubItems.Cast<ListViewItem.ListViewSubItem>().Take(4).Select(s => s.Text));
        }
    }
}
