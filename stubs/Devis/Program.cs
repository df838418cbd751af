// Stand-in for the steel quantities program Devis.exe, started by DravaVia's MenuItem76:
// it starts and shows in a window what it was started for, with its arguments if any.
using System;
using System.Windows.Forms;

namespace Devis
{
    static class Program
    {
        [STAThread]
        static void Main(string[] args)
        {
            Form f = new Form { Text = "Devis", Width = 500, Height = 200 };
            f.Controls.Add(new Label { Text = "Remplaçant du quantitatif acier (Devis.exe), lancé par DravaVia, menu MenuItem76.\r\n\r\nArguments : " + string.Join(" ", args), Dock = DockStyle.Fill });
            Application.Run(f);
        }
    }
}
