using System;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using Xunit;

namespace DravaVia.Tests
{
    // The clicks on the drawing (picturebox1_MouseDown) in the modes that Form1's buttons set, at
    // the pixels where the redraw put the points and markers.
    public class ClicTests
    {
        internal static Form1 Fenetre()
        {
            string d = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../bin/Debug/net48"));
            typeof(Form1).Assembly.GetType("DravaVia.Module1").GetField("dossinstal").SetValue(null, d);
            // The message boxes of the start (trial period, screen height) are answered OK.
            var t = new Timer { Interval = 300 };
            t.Tick += (s, a) => { foreach (var m in Application.OpenForms.Cast<Form>().Where(m => m.Modal).ToList()) m.Close(); };
            t.Start();
            var f = new Form1();
            f.Size = new Size(1920, 1080);
            // Width of the drawing in mm (the designer code gives it no text yet).
            ((TextBox)Prive.Lire(f, "TextBox3")).Text = "10000";
            Prive.Appel(f, "Form1_Load", f, EventArgs.Empty);
            t.Stop();
            Prive.Ecrire(f, "typdess", "PLAN");
            return f;
        }

        // A drafting line (type 1, pen 7) appended to epu; the drawing is redrawn.
        static void Ligne(Form1 f, double x1, double y1, double z1, double x2, double y2, double z2)
        {
            var epu = (double[,])Prive.Lire(f, "epu");
            int n = (int)Prive.Lire(f, "epu1") + 1;
            double[] v = { x1, y1, z1, x2, y2, z2, 1, 7, 1 };
            for (int j = 1; j <= 13; j++) epu[n, j] = j <= 9 ? v[j - 1] : 0;
            Prive.Ecrire(f, "epu1", n);
            Prive.Appel(f, "regenere");
        }

        // Pixel of the drawn point (X, Y, Z) in axy.
        static Point Pixel(Form1 f, double X, double Y, double Z)
        {
            var axy = (double[,])Prive.Lire(f, "axy");
            for (int k = 1; k <= (int)Prive.Lire(f, "axy1"); k++)
                if (axy[k, 3] == X && axy[k, 4] == Y && axy[k, 5] == Z) return new Point((int)axy[k, 1], (int)axy[k, 2]);
            throw new Exception("point pas dessiné");
        }

        static void Clic(Form1 f, Point p, MouseButtons b = MouseButtons.Left) =>
            Prive.Appel(f, "picturebox1_MouseDown", f, new MouseEventArgs(b, 1, p.X, p.Y, 0));

        static void Bouton(Form1 f, string nom) => Prive.Appel(f, nom, f, EventArgs.Empty);

        static double[,] Epu(Form1 f) => (double[,])Prive.Lire(f, "epu");

        [Fact]
        public void ZoomParBoiteAuBoutonDuMilieu()
        {
            var f = Fenetre();
            double large = (double)Prive.Lire(f, "XdmmP") - (double)Prive.Lire(f, "XgmmP");
            Clic(f, new Point(200, 200), MouseButtons.Middle);
            Assert.Equal("OK", Prive.Lire(f, "ZoomMid"));
            Prive.Appel(f, "picturebox1_MouseUp", f, new MouseEventArgs(MouseButtons.Middle, 1, 400, 300, 0));
            Assert.True((double)Prive.Lire(f, "XdmmP") - (double)Prive.Lire(f, "XgmmP") < large / 4);
        }

        [Fact]
        public void TrancheEnPlanAuPointClique()
        {
            var f = Fenetre();
            Ligne(f, 1000, 1000, 3000, 4000, 1000, 3000);
            Bouton(f, "Button63_Click");
            Clic(f, Pixel(f, 1000, 1000, 3000));
            Assert.Equal("PLAN", Prive.Lire(f, "typdess"));
            Assert.Equal(1, Prive.Lire(f, "TrancheV"));
            Assert.InRange(3000, (int)Prive.Lire(f, "Niveaub"), (int)Prive.Lire(f, "Niveauh"));
        }

        [Fact]
        public void CoteHorizontaleEntreDeuxPoints()
        {
            var f = Fenetre();
            Ligne(f, 1000, 1000, 0, 4000, 2000, 0);
            Bouton(f, "Button122_Click");
            Bouton(f, "Button116_Click");
            Point a = Pixel(f, 1000, 1000, 0);
            Clic(f, a);
            Clic(f, Pixel(f, 4000, 2000, 0));
            Clic(f, new Point(a.X, a.Y + 60));
            var co3s = (double[])Prive.Lire(f, "Co3s");
            Assert.Equal(20, Prive.Lire(f, "Nco3s"));
            Assert.Equal(new double[] { 1, 1, 1000, 4000, 1000, 4000 }, new[] { co3s[1], co3s[2], co3s[3], co3s[6], co3s[9], co3s[12] });
            Assert.True(co3s[4] < 1000);
        }

        [Fact]
        public void FenetreEffaceLesLignesDedans()
        {
            var f = Fenetre();
            Ligne(f, 1000, 1000, 0, 2000, 1000, 0);
            Ligne(f, 1000, 5000, 0, 2000, 5000, 0);
            int n = (int)Prive.Lire(f, "epu1");
            Point a = Pixel(f, 1000, 1000, 0), b = Pixel(f, 2000, 1000, 0);
            Bouton(f, "Button98_Click");
            Clic(f, new Point(a.X - 10, a.Y + 10));
            Assert.Equal("RECELA1", Prive.Lire(f, "TypSaisie"));
            Clic(f, new Point(b.X + 10, b.Y - 10));
            Assert.Equal(n - 1, Prive.Lire(f, "epu1"));
            Assert.Equal(5000, Epu(f)[n - 1, 2]);
        }

        [Fact]
        public void BlocCopieParFenetre()
        {
            var f = Fenetre();
            Ligne(f, 1000, 1000, 0, 2000, 1000, 0);
            int n = (int)Prive.Lire(f, "epu1");
            Point a = Pixel(f, 1000, 1000, 0), b = Pixel(f, 2000, 1000, 0);
            Bouton(f, "MenuItem7_Click");
            Clic(f, new Point(a.X - 10, a.Y + 10));
            Clic(f, new Point(b.X + 10, b.Y - 10));
            Assert.Equal("DEPLACOPIE", Prive.Lire(f, "TypSaisie"));
            var nud = (NumericUpDown)Prive.Lire(f, "NumericUpDown3");
            nud.Value = 3000;
            Prive.Appel(f, "NumericUpDown5_KeyPress", f, new KeyPressEventArgs('\r'));
            ((NumericUpDown)Prive.Lire(f, "NumericUpDown5")).Value = 1;
            Prive.Appel(f, "NumericUpDown5_KeyPress", f, new KeyPressEventArgs('\r'));
            Assert.Equal(n + 1, Prive.Lire(f, "epu1"));
            Assert.Equal(new double[] { 4000, 1000, 5000, 1000 }, new[] { Epu(f)[n + 1, 1], Epu(f)[n + 1, 2], Epu(f)[n + 1, 4], Epu(f)[n + 1, 5] });
        }

        [Fact]
        public void DeplacementParFenetreDeDeuxPolygones()
        {
            var f = Fenetre();
            Ligne(f, 1000, 1000, 0, 2000, 1000, 0);
            // Two triangles on the line: records of 70 values, count, colour, 8 free values, the points.
            var pg = (double[])Prive.Lire(f, "Polyg");
            for (int k = 0; k < 2; k++)
            {
                pg[k * 70 + 1] = 3; pg[k * 70 + 2] = 7;
                for (int v = 0; v < 3; v++) { pg[k * 70 + 11 + 3 * v] = 1200 + 300 * v; pg[k * 70 + 12 + 3 * v] = 1000; }
            }
            Prive.Ecrire(f, "Polyg1", 2);
            Prive.Appel(f, "regenere");
            Point a = Pixel(f, 1000, 1000, 0), b = Pixel(f, 2000, 1000, 0);
            Bouton(f, "Button102_Click");
            Clic(f, new Point(a.X - 10, a.Y + 10));
            Clic(f, new Point(b.X + 10, b.Y - 10));
            ((NumericUpDown)Prive.Lire(f, "NumericUpDown3")).Value = 3000;
            Prive.Appel(f, "NumericUpDown5_KeyPress", f, new KeyPressEventArgs('\r'));
            Assert.Equal(new double[] { 4200, 4500, 4800 }, new[] { pg[81], pg[84], pg[87] });
        }

        [Fact]
        public void PlanDeCotationDuMilieuRaccourci()
        {
            var f = Fenetre();
            Ligne(f, 1000, 1000, 0, 4000, 2000, 0);
            Point a = Pixel(f, 1000, 1000, 0), b = Pixel(f, 4000, 2000, 0);
            Action<int> cote = d => { Bouton(f, "Button116_Click"); Clic(f, a); Clic(f, b); Clic(f, new Point(a.X, a.Y + d)); };
            // Plane 1 with two dimensions (40 values), plane 2 with one.
            Bouton(f, "Button122_Click"); cote(60); cote(90); Bouton(f, "Button127_Click");
            Bouton(f, "Button122_Click"); cote(120); Bouton(f, "Button127_Click");
            var mat = (double[])Prive.Lire(f, "MatCo3");
            var plan2 = mat.Skip(42).Take(21).ToArray();
            // Plane 1 attached again, its second dimension erased, stored again.
            Prive.Ecrire(f, "Plancot", 1);
            Prive.Appel(f, "liCo3s");
            Prive.Ecrire(f, "Nco3s", 20);
            Bouton(f, "Button127_Click");
            Assert.Equal(20, mat[1]);
            Assert.Equal(plan2, mat.Skip(22).Take(21));
        }

        [Fact]
        public void DeuxLignesCroiseesCoupeesGardentLeurEpaisseur()
        {
            var f = Fenetre();
            Ligne(f, 0, 0, 0, 2000, 2000, 0);
            Ligne(f, 0, 2000, 0, 2000, 0, 0);
            int n = (int)Prive.Lire(f, "epu1");
            Epu(f)[n, 9] = 2;
            Bouton(f, "Button106_Click");
            Assert.Equal(n + 2, Prive.Lire(f, "epu1"));
            Assert.Equal(new double[] { 1000, 1000, 2000, 0, 2 }, new[] { 1, 2, 4, 5, 9 }.Select(j => Math.Round(Epu(f)[n + 2, j], 3)));
        }

        [Fact]
        public void PointsStationLaserUnParUn()
        {
            var f = Fenetre();
            Ligne(f, 1000, 1000, 0, 2000, 3000, 500);
            ((RadioButton)Prive.Lire(f, "RadioButton16")).Checked = true;
            Bouton(f, "Button110_Click");
            Clic(f, Pixel(f, 1000, 1000, 0));
            Clic(f, Pixel(f, 2000, 3000, 500));
            Clic(f, new Point(5, 5));
            Assert.Equal(2, Prive.Lire(f, "Topcon1"));
            var top = (double[,])Prive.Lire(f, "Topcon");
            Assert.Equal(new double[] { 2000, 3000, 500 }, new[] { top[2, 2], top[2, 3], top[2, 4] });
            Assert.Equal("", Prive.Lire(f, "TypSaisie"));
            // The list of the points, in metres.
            Bouton(f, "Button105_Click");
            var l = (ListView)Prive.Lire(f, "ListView1");
            Assert.Equal(new[] { "2", "2.000", "3.000", "0.500" }, l.Items[1].SubItems.Cast<ListViewItem.ListViewSubItem>().Take(4).Select(s => s.Text));
        }

        [Fact]
        public void PointDeplaceSurUnAutre()
        {
            var f = Fenetre();
            Ligne(f, 1000, 1000, 0, 2000, 1000, 0);
            Ligne(f, 5000, 3000, 200, 6000, 3000, 200);
            int n = (int)Prive.Lire(f, "epu1");
            Bouton(f, "Button225_Click");
            Clic(f, Pixel(f, 2000, 1000, 0));
            Clic(f, Pixel(f, 5000, 3000, 200));
            Assert.Equal(new double[] { 5000, 3000, 200 }, new[] { Epu(f)[n - 1, 4], Epu(f)[n - 1, 5], Epu(f)[n - 1, 6] });
            Assert.Equal(0, Prive.Lire(f, "Qec1"));
        }

        [Fact]
        public void LigneRedecoupeeAuPiedDuPoint()
        {
            var f = Fenetre();
            Ligne(f, 0, 4000, 0, 6000, 4000, 0);
            Ligne(f, 2000, 6000, 0, 2000, 7000, 0);
            int n = (int)Prive.Lire(f, "epu1");
            Bouton(f, "Button224_Click");
            // The marker of the first line is at its middle.
            Point a = Pixel(f, 0, 4000, 0), b = Pixel(f, 6000, 4000, 0);
            Clic(f, new Point((a.X + b.X) / 2, a.Y));
            Clic(f, Pixel(f, 2000, 6000, 0));
            Assert.Equal(n + 1, Prive.Lire(f, "epu1"));
            Assert.Equal(2000, Math.Round(Epu(f)[n - 1, 4]));
            Assert.Equal(new double[] { 2000, 4000, 6000 }, new[] { Math.Round(Epu(f)[n + 1, 1]), Math.Round(Epu(f)[n + 1, 2]), Epu(f)[n + 1, 4] });
        }

        [Fact]
        public void MesureDUneLigne()
        {
            var f = Fenetre();
            Ligne(f, 1000, 1000, 0, 4000, 5000, 0);
            Bouton(f, "Button11_Click");
            Clic(f, Pixel(f, 1000, 1000, 0));
            Clic(f, Pixel(f, 4000, 5000, 0));
            Assert.StartsWith(" L=5000 ", ((StatusBarPanel)Prive.Lire(f, "StatusBarPanel2")).Text);
            // A click in empty space ends the measure.
            Clic(f, new Point(5, 5));
            Assert.Equal(0, Prive.Lire(f, "TypMesure"));
        }

        [Fact]
        public void AngleDeDeuxPlansAuPiedEnBoutDeCharniere()
        {
            var f = Fenetre();
            // Horizontal hinge A B; the feet of C and D both fall exactly at B.
            Ligne(f, 0, 0, 0, 2000, 0, 0);
            Ligne(f, 2000, 0, 0, 2000, 1500, 0);
            Ligne(f, 2000, 0, 0, 2000, -900, 1200);
            Bouton(f, "Button9_Click");
            Clic(f, Pixel(f, 0, 0, 0));
            Clic(f, Pixel(f, 2000, 0, 0));
            Clic(f, Pixel(f, 2000, 1500, 0));
            Clic(f, Pixel(f, 2000, -900, 1200));
            Assert.Equal(" ANGLE des 2 PLANS = 126.9 °", ((StatusBarPanel)Prive.Lire(f, "StatusBarPanel2")).Text);
        }

        [Fact]
        public void PremierPlanDeCotationParOK()
        {
            var f = Fenetre();
            Bouton(f, "Button115_Click");
            Bouton(f, "Button120_Click");
            Assert.Equal(1, Prive.Lire(f, "Plancot"));
            Assert.True(((Button)Prive.Lire(f, "Button116")).Enabled);
        }
    }
}
