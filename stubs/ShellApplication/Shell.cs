// Stand-in for the Windows shell's COM object "Shell.Application": CreateObject("Shell.Application")
// makes this class under Mono, and ShellExecute opens the file with the desktop's default viewer.
using System;
using System.Diagnostics;
using System.IO;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace ShellApplication
{
    [ComVisible(true)]
    [ProgId("Shell.Application")]
    public class Shell
    {
        // Same arguments as the shell's ShellExecute(file, args, dir, verb, show); the file is
        // handed to xdg-open, and a message says so when no viewer is there.
        public void ShellExecute(string File, object vArgs = null, object vDir = null, object vOperation = null, object vShow = null)
        {
            string fichier = File.Replace('\\', Path.DirectorySeparatorChar);
            string viewer = null;
            foreach (string dir in (Environment.GetEnvironmentVariable("PATH") ?? "").Split(Path.PathSeparator))
                if (dir != "" && System.IO.File.Exists(Path.Combine(dir, "xdg-open"))) { viewer = Path.Combine(dir, "xdg-open"); break; }
            if (viewer == null)
            {
                MessageBox.Show("Aucun visualiseur n'est installé pour ouvrir :\r\n" + fichier, "Shell.Application");
                return;
            }
            Process p = Process.Start(new ProcessStartInfo(viewer, "\"" + fichier + "\"") { UseShellExecute = false });
            if (p.WaitForExit(3000) && p.ExitCode != 0)
                MessageBox.Show("Aucun visualiseur n'a pu ouvrir :\r\n" + fichier, "Shell.Application");
        }
    }
}
