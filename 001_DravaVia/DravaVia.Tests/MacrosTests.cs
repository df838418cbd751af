using System;
using System.Linq;
using System.Reflection;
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
    }
}
