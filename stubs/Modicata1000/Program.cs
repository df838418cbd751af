// Stand-in for the catalogue editor Modicata1000.exe, started by DravaVia's MenuItem24:
// it starts and shows in a window what it was started for, with its arguments if any.
using System;
using System.Windows.Forms;

namespace Modicata1000
{
    static class Program
    {
        [STAThread]
        static void Main(string[] args)
        {
            Form f = new Form { Text = "Modicata1000", Width = 500, Height = 200 };
            f.Controls.Add(new Label { Text = "Remplaçant de l'éditeur du catalogue des profils (Modicata1000.exe), lancé par DravaVia, menu MenuItem24.\r\n\r\nArguments : " + string.Join(" ", args), Dock = DockStyle.Fill });
            Application.Run(f);
        }
    }
}
