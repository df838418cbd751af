/*
 * Prints real pages. Each test opens a shown Form1, with Module1 fields set through reflection,
 * fills its arrays or controls, clicks the print handlers and reads the PDF back as text through
 * Pdf. Ouvre must run first in every test, because Dispose uses the timer and form it creates and
 * restores the directory it changes. A WinForms timer sets DialogResult.OK on every modal form
 * each 300 ms, so print dialogs and messages close without blocking. Pdf watches the PDF folder
 * for a new file and converts it with pdftotext -layout, and regexes then match its column-aligned
 * text.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Xunit;

namespace DravaVia.Tests
{
    // The print jobs through the program's own print buttons and PrintPage handlers, on the default
    // printer (.ci/printer: CUPS with its PDF printer): each test reads back the text of the PDF printed.
    // A timer answers the dialogs the way a user clicking OK would (print dialog, preview, messages).
    public class ImpressionTests : IDisposable
    {
        /// <summary>
        /// Module1 is reached by reflection on Form1's assembly; within this class this field hides
        /// the type name.
        /// </summary>
        static readonly Type Module1 = typeof(Form1).Assembly.GetType("DravaVia.Module1");
        /// <summary>
        /// The folder that the default PDF printer writes into, under the user's home.
        /// </summary>
        static readonly string DossierPdf = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF");

        /// <summary>
        /// Sets a public static field of Module1 by name.
        /// </summary>
        static void Module(string nom, object v) => Module1.GetField(nom).SetValue(null, v);
        static T C<T>(Form1 f, string nom) => (T)Prive.Lire(f, nom);
        static void Clic(Form1 f, string nom) => Prive.Appel(f, nom, f, EventArgs.Empty);

        /// <summary>
        /// Captured at construction so that Dispose can restore it after Ouvre changes directory.
        /// </summary>
        readonly string dossier = Directory.GetCurrentDirectory();
        System.Windows.Forms.Timer ok;
        Form1 f;

        public void Dispose()
        {
            ok.Dispose();
            f.Dispose();
            Directory.SetCurrentDirectory(dossier);
        }

        Form1 Ouvre()
        {
            // TrimEnd('/') drops the trailing separator of BaseDirectory.
            string d = AppDomain.CurrentDomain.BaseDirectory.TrimEnd('/');
            // The current directory follows as well, for code that opens files by relative path.
            Directory.SetCurrentDirectory(d);
            // Module1 state is set before Form1 is built, so the constructor already sees it.
            Module("dossinstal", d); Module("NomVersion", "Janv2026"); Module("OKbase", 2); Module("OKisical", 2);
            Module("OKDATE", new DateTime(2040, 6, 1)); Module("InscriptionFaite", true);
            // The private static chargercatalogue is invoked by reflection, with no arguments.
            Module1.GetMethod("chargercatalogue", BindingFlags.NonPublic | BindingFlags.Static).Invoke(null, null);
            ok = new System.Windows.Forms.Timer { Interval = 300 };
            // ToArray copies the list first, since setting DialogResult on a modal form closes it
            // and changes OpenForms during the loop.
            ok.Tick += (s, e) => { foreach (Form x in Application.OpenForms.Cast<Form>().Where(x => x.Modal).ToArray()) x.DialogResult = DialogResult.OK; };
            ok.Start();
            f = new Form1();
            f.Show();
            return f;
        }

        // The text of the PDF that the job started by imprime gives.
        internal static string Pdf(Action imprime)
        {
            // Created in case the printer has not written yet; the listing taken before the job
            // marks the files to ignore.
            Directory.CreateDirectory(DossierPdf);
            var avant = Directory.GetFiles(DossierPdf);
            imprime();
            string pdf = null;
            // Polls up to 100 times with a 200 ms pause after each check, about 20 s, for a PDF
            // missing from the earlier listing.
            for (int i = 0; i < 100 && pdf == null; i++, Thread.Sleep(200))
                pdf = Directory.GetFiles(DossierPdf, "*.pdf").Except(avant).FirstOrDefault();
            Assert.NotNull(pdf);
            // Another half second so the printer finishes writing the file before it is read.
            Thread.Sleep(500);
            // The trailing - sends the text to standard output; -layout keeps the columns that the
            // regexes' runs of spaces rely on.
            var p = Process.Start(new ProcessStartInfo("pdftotext", "-layout \"" + pdf + "\" -") { RedirectStandardOutput = true, UseShellExecute = false });
            return p.StandardOutput.ReadToEnd();
        }

        // A member between two points, as the building macros place them (colour range 6).
        static void Barre(Form1 f, int profil, string repere, double x2, double z2)
        {
            // Fields read by SRroulementTRANS: profile, mark and colour, with the start at the
            // origin and the end at (x2, 0, z2).
            foreach (var (nom, v) in new (string, object)[] { ("CodeProfil", profil), ("CodeForme", 2), ("Repdo", repere), ("Agpex", 0.0), ("GammeCoul", 6),
                ("Teinte8", 20), ("Teinte9", 12), ("Teinte11", 11), ("x10", 0.0), ("y10", 0.0), ("z10", 0.0), ("x20", x2), ("y20", 0.0), ("z20", z2) })
                Prive.Ecrire(f, nom, v);
            Prive.Appel(f, "SRroulementTRANS");
        }

        [Fact]
        public void DessinAvecSonCartouche()
        {
            var f = Ouvre();
            // The print buttons stay greyed until Mise en page (Button78) has set the print scale.
            Assert.False(C<Button>(f, "Button77").Enabled || C<Button>(f, "Button422").Enabled);
            // A horizontal member 5000 long.
            Barre(f, 7, "A", 5000, 0);
            Clic(f, "MenuItem15_Click");
            C<TextBox>(f, "TextBox6").Text = "Hangar"; C<TextBox>(f, "TextBox9").Text = "DUPONT"; C<TextBox>(f, "TextBox10").Text = "LYON";
            Clic(f, "Button215_Click");
            Clic(f, "Button76_Click");
            C<RadioButton>(f, "RadioButton6").Checked = true; C<NumericUpDown>(f, "NumericUpDown18").Value = 50;
            C<CheckBox>(f, "CheckBox4").Checked = true; C<NumericUpDown>(f, "NumericUpDown50").Value = 10; C<NumericUpDown>(f, "NumericUpDown51").Value = 180;
            // The title and plan number here, with TextBox6, come out together as Hangar - plan n°
            // 7.
            C<TextBox>(f, "TextBox12").Text = "Portique"; C<TextBox>(f, "TextBox13").Text = "7";
            Clic(f, "Button78_Click");
            Assert.True(C<Button>(f, "Button77").Enabled);
            Clic(f, "Button422_Click");
            string page = Pdf(() => Clic(f, "Button77_Click"));
            foreach (string s in new[] { "Portique", "DUPONT", "LYON", "Hangar - plan n° 7" })
                Assert.Contains(s, page);
            // Fin impr. with Mémoriser ticked, view 1 stored with its print settings; Impression with no page greys both.
            C<CheckBox>(f, "CheckBox64").Checked = true;
            // Stores the view, ends printing, then reopens Impression, which now finds no page
            // set.
            Clic(f, "Button79_Click"); Clic(f, "Button498_Click"); Clic(f, "Button76_Click");
            Assert.False(C<Button>(f, "Button77").Enabled || C<Button>(f, "Button422").Enabled);
            // View 1 read back (RELIRE steps back from MemVue 2): Impression restores its page, printable at once.
            Clic(f, "Button76_Click"); Prive.Ecrire(f, "MemVue", 2.0); Clic(f, "Button495_Click"); Clic(f, "Button76_Click");
            Assert.True(C<Button>(f, "Button77").Enabled && C<Button>(f, "Button422").Enabled);
        }

        [Fact]
        public void DessinAuxTextesReduits()
        {
            // A 5000 dimension in plan, its text size 10 shrunk to a hundredth by the print's text size: it still prints.
            var f = Ouvre();
            // Co3s is 1-based, so the 17 dimension values are copied from index 1.
            var co3s = C<double[]>(f, "Co3s");
            double[] cote = { 1, 1, 0, 0, 0, 5000, 0, 0, 0, -500, 0, 5000, -500, 0, 7, 10, 0 };
            cote.CopyTo(co3s, 1);
            Prive.Ecrire(f, "Nco3s", 20); Prive.Ecrire(f, "Plancot", 1); Prive.Ecrire(f, "typdess", "PLAN");
            Clic(f, "Button76_Click");
            C<RadioButton>(f, "RadioButton6").Checked = true; C<NumericUpDown>(f, "NumericUpDown18").Value = 50;
            C<NumericUpDown>(f, "NumericUpDown26").Value = 0.01m;
            Clic(f, "Button78_Click");
            Assert.Contains("5000", Pdf(() => Clic(f, "Button77_Click")));
        }

        [Fact]
        public void ListesEtPlanDesBarres()
        {
            var f = Ouvre();
            Barre(f, 7, "A", 5000, 0);
            Barre(f, 24, "B", 0, 3000);
            // Every colour weighed and painted (Panel35's boxes).
            foreach (int n in new[] { 28, 29, 30, 31, 32, 33, 34, 35, 36, 37, 38, 39, 59, 60 }) C<CheckBox>(f, "CheckBox" + n).Checked = true;
            Clic(f, "Button251_Click");
            string liste = Pdf(() => Clic(f, "Button248_Click"));
            // Profile 7 lists as IPE 200 and profile 24 as HEA 200, each counted once at its
            // length.
            Assert.Matches(@"IPE 200 +22\.4 kg/ml\s+1 +long\. +5000", liste);
            Assert.Matches(@"HEA 200 +42\.3 kg/ml\s+1 +long\. +3000", liste);
            Clic(f, "Button271_Click");
            Assert.Matches(@"IPE 200 +A1 +1 +Lg\.HT +5000", Pdf(() => Clic(f, "Button275_Click")));
            // Itrip is set before sr273, which prepares PrintDocument5; that document is then
            // printed directly, with no button.
            Prive.Ecrire(f, "Itrip", 1);
            Prive.Appel(f, "sr273");
            Assert.Matches(@"A1 +Qté 1 +IPE 200 +Lg\. Hors Tout : 5000", Pdf(() => C<System.Drawing.Printing.PrintDocument>(f, "PrintDocument5").Print()));
        }

        [Fact]
        public void DebitDesToles()
        {
            var f = Ouvre();
            var tol = C<double[,]>(f, "Tol");
            // Three sheets of the same kind: two 6000 long and one 4500.
            for (int k = 1; k <= 3; k++) { tol[k, 1] = 1; tol[k, 2] = 1; tol[k, 6] = 12; tol[k, 8] = k < 3 ? 6000 : 4500; }
            Prive.Ecrire(f, "TOL1", 3); Prive.Ecrire(f, "Bito1", 1);
            C<string[]>(f, "Bitodo")[1] = "Bac acier 40"; C<double[]>(f, "Bitolu")[1] = 1000; C<string[]>(f, "Bicodo")[12] = "RAL 9006";
            Clic(f, "Button484_Click");
            string page = Pdf(() => Clic(f, "Button209_Click"));
            // Sheets of equal length are grouped: 2 at 6000 and 1 at 4500.
            Assert.Matches(@"Bac acier 40 +- +lg\. utile 1000 +- +teinte : RAL 9006\s+2 +long\. +6000\s+1 +long\. +4500", page);
            // Surface: (6000 + 6000 + 4500) mm × 1000 mm useful width = 16.5 m2.
            Assert.Matches(@"Surface = +16\.5 m2", page);
        }

        [Fact]
        public void ColisDeVingtPlansAuPlus()
        {
            var f = Ouvre();
            // Marks 21 plans, one more than a bundle holds.
            for (int k = 1; k <= 21; k++) C<double[,]>(f, "Bd")[k, 1] = 1;
            Prive.Ecrire(f, "Ncalepi", 21);
            Clic(f, "Button210_Click");
            for (int k = 1; k <= 21; k++)
            {
                C<NumericUpDown>(f, "NumericUpDown45").Value = k;
                // Enter on NumericUpDown45 adds plan k to the current bundle.
                Prive.Appel(f, "NumericUpDown45_KeyPress", f, new KeyPressEventArgs('\r'));
            }
            // Slot 20 of bundle 1 holds plan 20, the last one that fits.
            Assert.Equal(20.0, C<double[,]>(f, "Lot")[1, 20]);
        }

        [Fact]
        public void FicheAccessoire()
        {
            var f = Ouvre();
            var biac = C<double[,]>(f, "Biac");
            // A count of 4, then one triple per point: (0,0,1), (0,50,1), (200,50,1), (200,80,0).
            // The developed length is 50 + 200 + 30 = 280.
            double[] points = { 4, 0, 0, 1, 0, 50, 1, 200, 50, 1, 200, 80, 0 };
            for (int k = 0; k < points.Length; k++) biac[1, 1 + k] = points[k];
            C<string[]>(f, "Biacdo")[1] = "Bavette";
            Prive.Ecrire(f, "Qa", 1.0);
            Clic(f, "Button518_Click");
            string page = Pdf(() => Clic(f, "Button519_Click"));
            Assert.Contains("Rep. N° 1 - Bavette - Dev. 280", page);
            Assert.Matches(@"Point n° 3 +200 +50 +1", page);
        }

        [Fact]
        public void RapportsIsical()
        {
            var f = Ouvre();
            // A calculation named, whose loads are not given yet.
            var hypodo = (string[])Module1.GetField("Hypodo").GetValue(null);
            // Clearing every Hypodo entry leaves the loads empty; only the name is then set.
            Array.Clear(hypodo, 0, hypodo.Length);
            hypodo[1] = "Hangar de stockage";
            // A two-node frame: one bar joins nodes 1 and 2, with one section.
            Prive.Ecrire(f, "TypCal", 1); Prive.Ecrire(f, "N1i", 2); Prive.Ecrire(f, "B1i", 1); Prive.Ecrire(f, "S1i", 1); Prive.Ecrire(f, "TypAffi", 2);
            C<double[,]>(f, "NN1")[2, 1] = 5; C<double[,]>(f, "NN2d")[2, 1] = 5000; C<double[,]>(f, "NN3d")[2, 1] = 5000;
            C<double[,]>(f, "BB1")[1, 1] = 1; C<double[,]>(f, "BB1")[1, 2] = 2; C<double[]>(f, "NS1")[1] = 1;
            Clic(f, "Button406_Click");
            C<RichTextBox>(f, "RichTextBox5").Text = "Neige région A1";
            Clic(f, "Button404_Click");
            // [\s\S]* spans line breaks, so the heading and the typed text may sit on different
            // lines.
            Assert.Matches(@"HYPOTHESES GENERALES - calculs selon CM66[\s\S]*Neige région A1", Pdf(() => Clic(f, "Button403_Click")));
            Assert.Matches(@"NOMBRE DE NOEUDS -+ +2[\s\S]*2 +5\.000 +0\.000", Pdf(() => Clic(f, "Button327_Click")));
            Assert.Contains("DEPLACEMENTS MAXI X / Y en Mm", Pdf(() => Clic(f, "Button301_Click")));
            Assert.Contains("Hangar de stockage", Pdf(() => Clic(f, "Button367_Click")));
            Assert.Contains(" + ISICAL v.Janv2026", Pdf(() => Clic(f, "Button157_Click")));
            Clic(f, "Button440_Click");
            Assert.Contains("Hypothèses SISMIQUES de la commune", Pdf(() => Clic(f, "Button439_Click")));
        }
    }
}
