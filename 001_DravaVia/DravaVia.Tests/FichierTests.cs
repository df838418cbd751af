/*
 * Drives the Fichier menu jobs of Form1 end to end. Each test builds a Form1, sets its arrays and
 * counters by name through Prive, calls a MenuItem handler and checks the arrays or files left
 * behind. The constructor builds a throwaway install folder with the subfolders and seed files the
 * handlers work in, and points Module1.dossinstal at it. Dispose stops the answering timer and
 * deletes that folder. Dialogs opened by a handler are answered by Repondre's timer from a queue
 * filled before the menu call, and ToutRepondu then asserts that the queue is empty and no
 * unplanned dialog appeared.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using Xunit;

namespace DravaVia.Tests
{
    // The project-file jobs of the Fichier menu, run through their menu handlers in a fresh data folder.
    [Collection("Form1")]
    public class FichierTests : IDisposable
    {
        /// <summary>
        /// A GUID in N format (32 hex digits, no dashes) gives each test instance its own folder,
        /// so runs do not share files; Dispose removes it recursively.
        /// </summary>
        readonly string d = Path.Combine(Path.GetTempPath(), "DravaFichiers" + Guid.NewGuid().ToString("N"));

        public FichierTests()
        {
            // Objets3D/tempOB is made with its parent in one call, since CreateDirectory creates
            // every missing level.
            foreach (var s in new[] { "Affaires", "Blocs", "DXF export", "Back", "Objets3D/tempOB" })
                Directory.CreateDirectory(Path.Combine(d, s));
            // Each address file holds just a newline and is written before any test builds a
            // Form1.
            File.WriteAllText(Path.Combine(d, "adressepures.txt"), "\n");
            File.WriteAllText(Path.Combine(d, "adressebloc.txt"), "\n");
            // The DXF header and end templates are copied from the test output folder; the export
            // test compares its file against these same copies.
            foreach (var s in new[] { "Dxf14base.dvy", "Dxf14eof.dvy" })
                File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, s), Path.Combine(d, s));
            // Set last, once the folder is complete. It is static, so the Collection attribute
            // keeps the tests that share it from running in parallel.
            Module1.dossinstal = d;
        }

        public void Dispose()
        {
            // Null-conditional because a test that never calls Repondre never creates the timer.
            minuterie?.Dispose();
            Directory.Delete(d, true);
        }

        // Answers the modal dialogs in turn: int = MyMsgBox button, double = number typed then OK,
        // string = path typed in a file dialog ("" keeps the preset one), DialogResult = message box.
        // A dialog with no answer left is closed and its title kept in Imprevu.
        readonly Queue<object> Reponses = new Queue<object>();
        /// <summary>
        /// Created by the first Repondre call and left running for the rest of the test; later
        /// calls only add answers to the queue.
        /// </summary>
        Timer minuterie;
        string Imprevu;
        /// <summary>
        /// Answers must be queued before the handler that opens the dialogs is called, since
        /// ShowDialog blocks the test thread; the WinForms Timer still ticks inside the dialog's
        /// own message loop.
        /// </summary>
        void Repondre(params object[] r)
        {
            foreach (var x in r) Reponses.Enqueue(x);
            if (minuterie != null) return;
            minuterie = new Timer { Interval = 100 };
            minuterie.Tick += (s, e) =>
            {
                // The last visible modal form in OpenForms is taken as the topmost, so a dialog
                // opened from another dialog is answered first.
                var f = Application.OpenForms.Cast<Form>().LastOrDefault(x => x.Modal && x.Visible);
                if (f == null) return;
                // An unplanned dialog is closed rather than left blocking, and its title is kept
                // so that ToutRepondu fails.
                if (Reponses.Count == 0) { Imprevu = f.Text; f.Close(); return; }
                var rep = Reponses.Dequeue();
                if (rep is DialogResult dr) f.DialogResult = dr;
                else if (rep is string chemin)
                {
                    // Finds the file name box as the one plain editable ComboBox, excluding
                    // derived combo types, among all nested controls that Tous collects.
                    var nom = Tous(f).OfType<ComboBox>().First(c => c.GetType() == typeof(ComboBox) && c.DropDownStyle == ComboBoxStyle.DropDown);
                    if (chemin != "") nom.Text = chemin;
                    ((Button)f.AcceptButton).PerformClick();
                }
                else
                {
                    Prive.Appel(f, "MyMsgBox_activate", f, EventArgs.Empty);
                    // A double fills the number box and then Button8 is clicked, the default when
                    // no int is given; an int clicks that button number directly.
                    if (rep is double v) ((MyMsgBox)f).NumericUpDown1.Value = (decimal)v;
                    ((Button)Prive.Lire(f, "Button" + (rep is int n ? n : 8))).PerformClick();
                }
            };
            minuterie.Start();
        }
        /// <summary>
        /// Compares a tuple, so a failure shows both the count of answers left and the title of any
        /// unplanned dialog.
        /// </summary>
        void ToutRepondu() => Assert.Equal((0, (string)null), (Reponses.Count, Imprevu));
        /// <summary>
        /// Recursive depth-first walk that returns every descendant control, each parent before its
        /// children.
        /// </summary>
        static IEnumerable<Control> Tous(Control c) => c.Controls.Cast<Control>().SelectMany(x => new[] { x }.Concat(Tous(x)));

        // Two lines from the origin (5000 along X, 3000 along Y) and one bar.
        static Form1 Modele()
        {
            var f = new Form1();
            var epu = (double[,])Prive.Lire(f, "epu");
            var pex = (double[,])Prive.Lire(f, "Pex");
            // Rows start at index 1; column 4 holds the X end of row 1 and column 5 the Y end of
            // row 2.
            epu[1, 4] = 5000; epu[1, 7] = 1; epu[1, 8] = 3;
            epu[2, 5] = 3000; epu[2, 7] = 1; epu[2, 8] = 5;
            pex[1, 1] = 1; pex[1, 18] = 5000;
            // The counts and their Ouv copies match the rows filled, 2 lines and 1 bar, so the
            // handlers see those rows.
            Prive.Ecrire(f, "epu1", 2); Prive.Ecrire(f, "Epu1Ouv", 2);
            Prive.Ecrire(f, "Pex1", 1); Prive.Ecrire(f, "Pex1Ouv", 1);
            return f;
        }
        /// <summary>
        /// Copies columns 1..n of row i from a 1-based 2D array read by name, so two forms can be
        /// compared element by element.
        /// </summary>
        static T[] Ligne<T>(Form1 f, string nom, int i, int n) => Enumerable.Range(1, n).Select(j => ((T[,])Prive.Lire(f, nom))[i, j]).ToArray();
        /// <summary>
        /// Calls MenuItem&lt;n&gt;_Click directly, so tests reach a menu handler by its number.
        /// </summary>
        static void Menu(Form1 f, int n) => Prive.Appel(f, "MenuItem" + n + "_Click", f, EventArgs.Empty);

        [Fact]
        public void UneAffaireEnregistreeSeRouvreAvecSesPointsBarresEtIsical()
        {
            var f = Modele();
            var sisi = (double[,])Prive.Lire(f, "Sisi");
            sisi[1, 1] = 4; sisi[1, 2] = 1.25; sisi[1, 4] = 7;
            ((string[,])Prive.Lire(f, "SisiCcdo"))[1, 3] = "Ccdo";
            ((string[,])Prive.Lire(f, "SisiHypodo"))[1, 18] = "A1";
            Prive.Ecrire(f, "Nisical", 1);
            var chemin = d + "\\Affaires\\Essai.dv3";
            Prive.Ecrire(f, "chemin", chemin);
            // Save (MenuItem6) opens a file dialog, and the empty answer accepts the path preset
            // in chemin.
            Repondre("");
            Menu(f, 6);

            // A second, fresh Form1 opens the file, so matching values came through the file and
            // not through f's fields.
            var g = new Form1();
            Repondre(chemin);
            Menu(g, 2);
            Assert.Equal((2, 1, 1), ((int)Prive.Lire(g, "epu1"), (int)Prive.Lire(g, "Pex1"), (int)Prive.Lire(g, "Nisical")));
            for (int i = 1; i <= 2; i++) Assert.Equal(Ligne<double>(f, "epu", i, 13), Ligne<double>(g, "epu", i, 13));
            Assert.Equal(Ligne<double>(f, "Pex", 1, 100), Ligne<double>(g, "Pex", 1, 100));
            Assert.Equal(Ligne<double>(f, "Sisi", 1, 4), Ligne<double>(g, "Sisi", 1, 4));
            // Ligne returns 0-based arrays, so index 2 is column 3 and index 17 is column 18.
            Assert.Equal(new[] { "Ccdo", "A1" }, new[] { Ligne<string>(g, "SisiCcdo", 1, 30)[2], Ligne<string>(g, "SisiHypodo", 1, 100)[17] });
            ToutRepondu();
        }

        [Fact]
        public void UnBlocEnregistrePuisImporteAjouteSesElements()
        {
            var f = Modele();
            // Create: yes, file, no bar group, no line group, not moved to 0, points+lines, all bars, OK.
            Repondre(1, d + "\\Blocs\\Bloc1.dv3", 2, 2, 2, 1, 1, 8);
            // MenuItem99 creates the block file from the eight answers queued above.
            Menu(f, 99);
            // Import: yes, file, right block, move by X Y Z = 10000 0 0, OK + end.
            Repondre(1, d + "\\Blocs\\Bloc1.dv3", 1, 1, 10000.0, 0.0, 0.0, 1);
            Menu(f, 55);
            // The import doubles the model: 2 + 2 lines and 1 + 1 bars.
            Assert.Equal((4, 2), ((int)Prive.Lire(f, "epu1"), (int)Prive.Lire(f, "Pex1")));
            Assert.Equal(new[] { 10000.0, 0, 0, 15000, 0, 0 }, Ligne<double>(f, "epu", 3, 6));
            // Skip(14) keeps columns 15 to 18 of the new bar: start 10000, 0, 0, and column 18 at
            // 5000 + 10000 = 15000.
            Assert.Equal(new[] { 10000.0, 0, 0, 15000 }, Ligne<double>(f, "Pex", 2, 18).Skip(14));
            // Create again, not moved to 0 then moved by X Y = 5000 -1000: the drawing stays, the second file holds it moved.
            var epu = ((double[,])Prive.Lire(f, "epu")).Cast<double>().ToArray();
            var pex = ((double[,])Prive.Lire(f, "Pex")).Cast<double>().ToArray();
            // One queue serves both creations: the first saves Bloc2 as before, the second answers
            // the move question and gives the shift 5000, -1000.
            Repondre(1, d + "\\Blocs\\Bloc2.dv3", 2, 2, 2, 1, 1, 8, 1, d + "\\Blocs\\Bloc3.dv3", 2, 2, 1, 5000.0, -1000.0, 1, 1, 8);
            Menu(f, 99);
            Menu(f, 99);
            Assert.Equal(epu, ((double[,])Prive.Lire(f, "epu")).Cast<double>());
            Assert.Equal(pex, ((double[,])Prive.Lire(f, "Pex")).Cast<double>());
            // After the 3 header lines and 2 rows of 13 values, the file holds values shifted by
            // the move: 10000 + 5000 = 15000, 0 - 1000 = -1000, 15000 + 5000 = 20000.
            Assert.Equal(new[] { "15000", "-1000", "0", "20000", "-1000" }, File.ReadAllLines(d + "/Blocs/Bloc3.dv3").Skip(3 + 2 * 13).Take(5));
            ToutRepondu();
        }

        [Fact]
        public void LExportDxfDeDeuxLignesTientDeuxLINEEntreEnTeteEtFin()
        {
            var f = Modele();
            Prive.Ecrire(f, "AffaireNunu", "Essai");
            // One message box is expected during the export, and it is answered OK.
            Repondre(DialogResult.OK);
            Menu(f, 22);
            // The output name is AffaireNunu plus _3D.dxf, inside the DXF export folder.
            var dxf = File.ReadAllLines(d + "/DXF export/Essai_3D.dxf");
            var tete = File.ReadAllLines(d + "/Dxf14base.dvy");
            var fin = File.ReadAllLines(d + "/Dxf14eof.dvy");
            Assert.Equal(tete, dxf.Take(tete.Length));
            Assert.Equal(fin, dxf.Skip(dxf.Length - fin.Length));
            // Between the copied header and end blocks, each of the two model lines gives one LINE
            // entity.
            Assert.Equal(2, dxf.Skip(tete.Length).Take(dxf.Length - tete.Length - fin.Length).Count(l => l == "LINE"));
            ToutRepondu();
        }

        [Fact]
        public void UnePolyligneFermeeImporteeALEchelle2AChaqueSommetMisALEchelleUneFois()
        {
            var f = Modele();
            // A closed (group 70 = 1) lightweight polyline with 3 vertices (group 90): (0,0),
            // (1000,0), (1000,500).
            File.WriteAllLines(d + "/DXF export/Essai.dxf", new[] { "0", "SECTION", "2", "ENTITIES", "0", "LWPOLYLINE", "90", "3", "70", "1",
                "10", "0", "20", "0", "10", "1000", "20", "0", "10", "1000", "20", "500", "0", "ENDSEC", "0", "EOF" });
            Repondre(d + "/DXF export/Essai.dxf");
            Menu(f, 41);
            ((NumericUpDown)Prive.Lire(f, "NumericUpDown61")).Value = 2;
            // Button235 runs the import at the scale typed in NumericUpDown61.
            Prive.Appel(f, "Button235_Click", f, EventArgs.Empty);
            // At scale 2, (1000,0) becomes (2000,0) and (1000,500) becomes (2000,1000); the
            // closing segment returns to the origin. The doubled values appear once, not scaled
            // twice.
            Assert.Equal(new[] { new[] { 0.0, 0, 0, 2000, 0, 0 }, new[] { 2000.0, 0, 0, 2000, 1000, 0 }, new[] { 2000.0, 1000, 0, 0, 0, 0 } },
                Enumerable.Range(3, (int)Prive.Lire(f, "epu1") - 2).Select(i => Ligne<double>(f, "epu", i, 6)));
            ToutRepondu();
        }

        [Fact]
        public void UneAffaireAuNombreDePointsIllisibleSOuvreVideALaLargeurParDefaut()
        {
            var f = new Form1();
            // The third line, where the point count is read, is a word that does not parse as a
            // number.
            File.WriteAllText(d + "/Affaires/Abime.dv3", "Dorvivel\nv1\ndeux\n");
            Repondre(d + "\\Affaires\\Abime.dv3");
            Menu(f, 2);
            // No points are loaded and TextBox3 shows 100.
            Assert.Equal((0, "100"), ((int)Prive.Lire(f, "epu1"), ((TextBox)Prive.Lire(f, "TextBox3")).Text));
            ToutRepondu();
        }

        [Fact]
        public void UnMailTeklaDe18ArretesToutesLonguesSImporte()
        {
            var f = Modele();
            // 18 vertices on a circle of radius 5000, then 9 faces (1,2,3), (3,4,5) ... (17,18,1): 18 edges of 1736.
            var l = new List<string> { "0", "SECTION", "2", "ENTITIES", "0", "POLYLINE", "100", "AcDbPolyFaceMesh" };
            // Angles step by π/9 (20°), so 18 vertices close the circle; coordinates are rounded
            // to whole units.
            for (int k = 0; k < 18; k++)
                l.AddRange(new[] { "0", "VERTEX", "100", "AcDbPolyFaceMeshVertex", "10", Math.Round(5000 * Math.Cos(k * Math.PI / 9)).ToString(), "20", Math.Round(5000 * Math.Sin(k * Math.PI / 9)).ToString(), "30", "0" });
            // Face k joins vertices 2k+1, 2k+2 and 2k+3, the last face wrapping back to 1; group
            // 70 = 128 marks a face record. Each chord is 2 × 5000 × sin 10°.
            for (int k = 0; k < 9; k++)
                l.AddRange(new[] { "0", "VERTEX", "100", "AcDbFaceRecord", "10", "0", "20", "0", "30", "0", "70", "128", "71", (2 * k + 1).ToString(), "72", (2 * k + 2).ToString(), "73", (k == 8 ? 1 : 2 * k + 3).ToString(), "74", "0" });
            l.AddRange(new[] { "0", "SEQEND", "0", "ENDSEC", "0", "EOF" });
            File.WriteAllLines(d + "/DXF export/Tekla.dxf", l);
            Repondre(d + "/DXF export/Tekla.dxf");
            Menu(f, 41);
            Prive.Appel(f, "Button239_Click", f, EventArgs.Empty);
            // The model's 2 lines plus one line per edge: 2 + 18 = 20.
            Assert.Equal(2 + 18, (int)Prive.Lire(f, "epu1"));
            ToutRepondu();
        }

        [Fact]
        public void NouveauSansDossierBackEnregistreLAffaireSousSonNom()
        {
            var f = Modele();
            Prive.Ecrire(f, "IlyaDesModifs", 1);
            Prive.Ecrire(f, "chemin", d + "\\Affaires\\Essai.dv3");
            // A file named Back stops the folder: both messages, then save yes, in the dialog as preset.
            Directory.Delete(d + "/Back");
            File.WriteAllText(d + "/Back", "");
            Repondre(DialogResult.OK, DialogResult.OK, DialogResult.Yes, "");
            Menu(f, 3);
            // The first line of the saved file proves the save went through under the preset name.
            Assert.Equal("Atomcad", File.ReadLines(d + "/Affaires/Essai.dv3").First());
            ToutRepondu();
        }

        [Fact]
        public void AnnulerApresNouveauRendLeModele()
        {
            var f = Modele();
            // Nouveau with no pending changes opens no dialog and leaves one line slot and no bar.
            Menu(f, 3);
            Assert.Equal((1, 0), ((int)Prive.Lire(f, "epu1"), (int)Prive.Lire(f, "Pex1")));
            // MenuItem11 undoes the reset, so the counts and rows equal those of a freshly built
            // model.
            Menu(f, 11);
            Assert.Equal((2, 1), ((int)Prive.Lire(f, "epu1"), (int)Prive.Lire(f, "Pex1")));
            // A new Modele() is built for the comparison, since f's own arrays were cleared and
            // then restored.
            Assert.Equal(Ligne<double>(Modele(), "epu", 2, 13), Ligne<double>(f, "epu", 2, 13));
            Assert.Equal(Ligne<double>(Modele(), "Pex", 1, 100), Ligne<double>(f, "Pex", 1, 100));
            ToutRepondu();
        }
    }
}
