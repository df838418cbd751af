// Stand-in for Dyna3D.exe, the 3D viewer of poutres.txt: it reads the file it is given (first
// argument, else poutres.txt in its own folder) and shows how many segments and faces it holds.
using System;
using System.IO;
using System.Windows.Forms;

namespace Dyna3D
{
    static class Program
    {
        [STAThread]
        static void Main(string[] args)
        {
            // The callers start it as dossinstal + "\\Dyna3D.exe", so its own path may hold a backslash.
            string dossier = Path.GetDirectoryName(typeof(Program).Assembly.Location.Replace('\\', Path.DirectorySeparatorChar));
            string fichier = args.Length > 0 ? args[0] : Path.Combine(dossier, "poutres.txt");
            string texte;
            try
            {
                int[] n = Compte(File.ReadAllLines(fichier));
                texte = fichier + "\r\n\r\nSegments : " + n[0] + "\r\nFaces : " + n[1];
            }
            catch (Exception ex)
            {
                texte = fichier + "\r\n\r\n" + ex.Message;
            }
            Form f = new Form { Text = "Dyna3D", Width = 500, Height = 200 };
            f.Controls.Add(new Label { Text = texte, Dock = DockStyle.Fill });
            Application.Run(f);
        }

        // After the 23 header lines, each record starts with its type: 2 grid/centre (7 values),
        // 3 face of 4 points, 4 face of n points (n after the colour), 5 segment, 8 point marker.
        // Returns { segments, faces }.
        public static int[] Compte(string[] l)
        {
            int segments = 0, faces = 0;
            int i = 23;
            while (i < l.Length)
            {
                switch (l[i].Trim())
                {
                    case "2": i += 8; break;
                    case "3": faces++; i += 17; break;
                    case "4": faces++; i += 6 + 3 * int.Parse(l[i + 5]); break;
                    case "5": segments++; i += 12; break;
                    case "8": i += 8; break;
                    default: throw new FormatException("Ligne " + (i + 1) + " : type inconnu " + l[i]);
                }
            }
            return new[] { segments, faces };
        }
    }
}
