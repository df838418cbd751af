using System;
using System.Linq;
using System.Reflection;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using Xunit;

namespace DravaVia.Tests
{
    // The building macros of the Macros menu, their prompts answered as a user would.
    [Collection("Form1")]
    public class MacrosTests
    {
        // Form1 as the program starts it in the run folder: catalogue, then Form1_Load (its
        // Form4 and notices closed).
        internal static Form1 Demarre()
        {
            Module1.dossinstal = AppDomain.CurrentDomain.BaseDirectory.TrimEnd('/');
            typeof(Module1).GetMethod("chargercatalogue", BindingFlags.Static | BindingFlags.NonPublic).Invoke(null, null);
            var f = new Form1();
            Reponses.Pendant(() => Prive.Appel(f, "Form1_Load", f, EventArgs.Empty));
            return f;
        }

        // 10000 wide, eaves at 5000, ridge (or high side) at 6000, 2 bays of 6000, IPE 300 (code
        // 11) everywhere, at X 0 and Y 0; no crane, no parapet.
        static readonly (string, object)[] Batiment =
        {
            ("LARGEUR", 10000.0), ("NIVEAU BAS", 5000.0), ("FAITAGE", 6000.0), ("HAUT de PENTE ?", 6000.0),
            ("NOMBRE de TRAVEES", 2.0), ("LONGUEUR des TRAVEES ?", 6000.0), ("Code profil POTEAUX", 11.0),
            ("Code profil poteaux", 11.0), ("Code profil TRAVERSES", 11.0), ("ROUL", 2), ("ACROTERES", 2),
        };

        static (string, object)[] Et(params (string, object)[] plus) => Batiment.Concat(plus).ToArray();

        [Theory]
        [InlineData("MenuItem62_Click", 3, 0.0, 300.0, 10000.0)]
        [InlineData("MenuItem63_Click", 4, 10000.0, 9700.0, 0.0)]
        public void DemiBatiment2PentesEnAppentisDontLeHautEstLeFaitage(string menu, double type, double yMur, double yTraverse, double yFaitage)
        {
            var f = Demarre();
            var vues = Reponses.Pendant(() => Prive.Appel(f, menu, f, EventArgs.Empty), Et(("AXES", 2), ("PANNES ?", 2), ("MASSIFS", 2)));
            Assert.Contains(vues, q => q.Contains("COMPLEMENTS"));
            Assert.Equal(type, Prive.Lire(f, "MacroType"));
            var pex = (double[,])Prive.Lire(f, "Pex");
            // A column and a rafter on each of the 3 frames, none on the ridge side.
            Assert.Equal(6, Prive.Lire(f, "Pex1"));
            for (int r = 1; r <= 6; r++)
                if (pex[r, 1] == 1)
                    for (int c = 16; c <= 49; c += 3)
                        Assert.InRange(pex[r, c], Math.Min(yMur, yTraverse), Math.Max(yMur, yTraverse));
                else
                    Assert.Equal((yTraverse, yFaitage, 6000.0), (pex[r, 16], pex[r, 19], pex[r, 20]));
        }

        [Theory]
        [InlineData("MenuItem65_Click", 1, 5000.0, 6000.0)]
        [InlineData("MenuItem66_Click", 2, 6000.0, 5500.0)]
        public void CalculDuPortiqueIsical(string menu, int macroCHA, double zNord, double zMilieu)
        {
            var f = Demarre();
            // The Charges form: snow zone A1 and wind zone 2 as the maps give them, roof 15 and
            // frame 10 kg/m², then Calcul and OK.
            Action<Form> charges = x =>
            {
                var c = (Charges)x;
                Module1.Hypodo[18] = "A1";
                Module1.Hypodo[24] = "2";
                c.NumericUpDown2.Value = 6000;
                c.NumericUpDown4.Value = 15;
                c.NumericUpDown10.Value = 10;
                c.Button2.PerformClick();
                c.Button3.PerformClick();
            };
            var vues = Reponses.Pendant(() => Prive.Appel(f, menu, f, EventArgs.Empty),
                Et(("CENTRAL", 2), ("AUVENT", 2), ("TRAVERSES  ", 2), ("Charges", charges)));
            Assert.Equal(macroCHA, Module1.MacroCHA);
            // Feet, eaves, ridge or middle of the slope and the 2 haunch ends; 2 columns, 2 rafters
            // and 2 haunches.
            Assert.Equal((7, 6), ((int)Prive.Lire(f, "N1i"), (int)Prive.Lire(f, "B1i")));
            var nn = (double[,])Prive.Lire(f, "NN3d");
            var noeuds = Enumerable.Range(1, 7).Select(n => (nn[n, 1], nn[n, 2], nn[n, 3])).ToList();
            foreach (var n in new[] { (12000.0, 10000.0, 0.0), (12000.0, 0.0, 0.0), (12000.0, 10000.0, zNord), (12000.0, 0.0, 5000.0), (12000.0, 5000.0, zMilieu) })
                Assert.Contains(n, noeuds);
            Assert.StartsWith("TRAVERSES  IPE 300", (string)Prive.Lire(f, "QdoMacro"));
        }

        // -2 bays is asked again. Intermediate purlins 1000 and 2000, both taken back with -1,
        // then 1500: each prompt tells the length left.
        [Theory]
        [InlineData("MenuItem61_Click")]
        [InlineData("MenuItem62_Click")]
        [InlineData("MenuItem68_Click")]
        public void TraveesNegativesRedemandeesEtPannesEffacees(string menu)
        {
            var f = Demarre();
            var vues = Reponses.Pendant(() => Prive.Appel(f, menu, f, EventArgs.Empty), new (string, object)[] { ("NOMBRE de TRAVEES", -2.0),
                ("PANNES ?", 1), ("Code profil PANNES", 11.0), ("PANNE HAUTE", 200.0), ("PANNE BASSE", 200.0), ("intermédiaire", 1000.0),
                ("intermédiaire", 2000.0), ("intermédiaire", -1.0), ("intermédiaire", -1.0), ("intermédiaire", 1500.0), ("intermédiaire", 0.0),
                ("côté SUD", 5000.0), ("côté NORD", 6000.0) }.Concat(Et(("AXES", 2), ("MASSIFS", 2))).ToArray());
            var reste = vues.Where(q => q.Contains("intermédiaire")).Select(q => double.Parse(Regex.Match(q, "il reste (\\S+) mm").Groups[1].Value)).ToArray();
            Assert.Equal(new[] { 0, 1000, 3000, 1000, 0, 1500.0 }, reste.Select(r => Math.Round(reste[0] - r, 1)));
        }

        // A click on the marker of bar n, as the drawing's click handler takes it.
        static void ClicBarre(Form1 f, int n)
        {
            var axym = (double[,])Prive.Lire(f, "axym");
            int k = (int)Prive.Lire(f, "axy1m");
            while (axym[k, 3] != 996 || axym[k, 6] != n) k--;
            Prive.Appel(f, "picturebox1_MouseDown", f, new MouseEventArgs(MouseButtons.Left, 1, (int)axym[k, 1], (int)axym[k, 2], 0));
        }

        [Fact]
        public void FenetreDesAidesEntreDeuxPoteauxAuxDimensionsRepondues()
        {
            var f = Demarre();
            Reponses.Pendant(() => Prive.Appel(f, "MenuItem61_Click", f, EventArgs.Empty), Et(("AXES", 2), ("PANNES ?", 2), ("MASSIFS", 2)));
            var pex = (double[,])Prive.Lire(f, "Pex");
            // The south columns (Y 0, IPE 300) of the first two frames, at X 0 and 6000.
            var poteaux = Enumerable.Range(1, (int)Prive.Lire(f, "Pex1")).Where(r => pex[r, 1] == 1 && pex[r, 16] == 0 && pex[r, 15] <= 6000).OrderBy(r => pex[r, 15]).ToArray();
            ((TextBox)Prive.Lire(f, "TextBox7")).Text = "IPE 300";
            Prive.Appel(f, "Button249_Click", f, EventArgs.Empty);
            // "Fenêtre SUD": a UPN 80 (code 101) frame on 1000, 1200 high, one window 2000 wide
            // whose first jamb is 1000 from the column.
            Reponses.Pendant(() => ((RadioButton)Prive.Lire(f, "RadioButton148")).Checked = true, ("chassis", 101.0), ("LETTRES", "F"),
                ("APPUIS BAS", 1000.0), ("Hauteur", 1200.0), ("1ère", 2000.0), ("1er montant", 1000.0), ("2ème", 0.0));
            int avant = (int)Prive.Lire(f, "Pex1");
            Prive.Appel(f, "Button252_Click", f, EventArgs.Empty);
            ClicBarre(f, poteaux[0]);
            Prive.Appel(f, "Button255_Click", f, EventArgs.Empty);
            ClicBarre(f, poteaux[1]);
            Reponses.Pendant(() => Prive.Appel(f, "Button256_Click", f, EventArgs.Empty));
            // The top and bottom rails between the columns' flanges (half of 150 in from each axis),
            // then the two jambs; each as profile, start X and Z, end X and Z.
            pex = (double[,])Prive.Lire(f, "Pex");
            var barres = Enumerable.Range(avant + 1, (int)Prive.Lire(f, "Pex1") - avant).Select(r => (pex[r, 2], pex[r, 15], pex[r, 17], pex[r, 18], pex[r, 20]));
            Assert.Equal(new[] { (101.0, 75.0, 2200.0, 5925.0, 2200.0), (101, 75, 1000, 5925, 1000), (101, 1000, 1000, 1000, 2200), (101, 3000, 1000, 3000, 2200) }, barres);
        }
    }
}
