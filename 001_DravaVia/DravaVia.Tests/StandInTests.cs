using System;
using System.Diagnostics;
using System.IO;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Xunit;

namespace DravaVia.Tests
{
    // What DravaVia starts outside itself, reached through its own menu and macro code. The outside
    // program is a script that notes how it was started, so that nothing waits on a window.
    public class StandInTests
    {
        static string Dossier()
        {
            string d = Path.Combine(Path.GetTempPath(), "standin" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(d);
            return d;
        }

        // Module1 is internal and the build writes no InternalsVisibleTo (GenerateAssemblyInfo is off).
        static string Dossinstal(string d)
        {
            typeof(Form1).Assembly.GetType("DravaVia.Module1").GetField("dossinstal").SetValue(null, d);
            return d;
        }

        static void Script(string chemin, string corps)
        {
            File.WriteAllText(chemin, "#!/bin/sh\n" + corps + "\n");
            Process.Start("chmod", "+x \"" + chemin + "\"").WaitForExit();
        }

        [Fact]
        public void ManuelPdfOuvertParLeShell()
        {
            string d = Dossier();
            Script(Path.Combine(d, "xdg-open"), "echo \"$1\" > \"" + d + "/ouvert.txt\"");
            string path = Environment.GetEnvironmentVariable("PATH");
            Environment.SetEnvironmentVariable("PATH", d + ":" + path);
            try
            {
                string dossinstal = Dossinstal(AppDomain.CurrentDomain.BaseDirectory.TrimEnd('/'));
                var f = new Form1();
                Prive.Appel(f, "MenuItem85_Click", f, EventArgs.Empty);
                string ouvert = File.ReadAllText(Path.Combine(d, "ouvert.txt")).Trim();
                Assert.StartsWith(dossinstal + "/Documents PDF/Manuel_", ouvert);
                Assert.EndsWith("_general_Fevrier15.pdf", ouvert);
            }
            finally { Environment.SetEnvironmentVariable("PATH", path); Directory.Delete(d, true); }
        }

        [Fact]
        public void ExportMacro3DLanceLeVisualiseur()
        {
            string d = Dossier();
            Script(Path.Combine(d, "Dyna3D.exe"), "cp \"$(dirname \"$0\")/poutres.txt\" \"$(dirname \"$0\")/vu.txt\"");
            Dossinstal(d);
            var f = new Form1();
            // The designer code does not create every control yet: the missing ones get a plain instance.
            foreach (var p in typeof(Form1).GetProperties(BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.DeclaredOnly))
                if (typeof(Control).IsAssignableFrom(p.PropertyType) && !typeof(Form).IsAssignableFrom(p.PropertyType) && p.CanWrite && p.GetValue(f) == null)
                    p.SetValue(f, Activator.CreateInstance(p.PropertyType));
            // One drafting line from (0, 0, 0) to (1000, 2000, 500) in the 3D view.
            var epu = (double[,])Prive.Lire(f, "epu");
            epu[1, 4] = 1000; epu[1, 5] = 2000; epu[1, 6] = 500; epu[1, 7] = 1; epu[1, 8] = 1;
            Prive.Ecrire(f, "epu1", 1);
            Prive.Ecrire(f, "LignesVues", 1);
            Prive.Ecrire(f, "ModeIsi", "3D");
            Prive.Ecrire(f, "typdess", "3D");
            Prive.Appel(f, "SRDynaMacro");
            string vu = Path.Combine(d, "vu.txt");
            for (int i = 0; i < 50 && !File.Exists(vu); i++) Thread.Sleep(100);
            Thread.Sleep(200);
            string[] l = File.ReadAllLines(vu);
            // After the 23 header lines, the line's one segment record: "5", colour, type, width, ends as (-X, Z, Y).
            Assert.Equal(35, l.Length);
            Assert.Equal(new[] { "5", "-1000", "500", "2000" }, new[] { l[23], l[32], l[33], l[34] });
            Directory.Delete(d, true);
        }
    }
}
