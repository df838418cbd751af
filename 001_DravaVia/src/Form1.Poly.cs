/*
 * Draws a sample string inside a visible outline, and starts polygon entry from a button click:
 * the click hides two panels, zeros the stored polygon coordinates, sets the entry mode to "POLY"
 * and prompts in the status bar for the first of up to 20 points.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
    public partial class Form1 : Form
    {
        // Methods
        public void DrawStringRectangleF(PaintEventArgs e)
        {
            string s = "Sample Text";
            Font font = new Font("Arial", 16f);
            SolidBrush brush = new SolidBrush(Color.Black);

            // Define um retângulo para a área onde o texto será desenhado
            float x = 150f;
            float y = 150f;
            float width = 200f;
            float height = 50f;
            // DrawString with a layout rectangle wraps the text to the 200-unit width and clips
            // whatever falls outside the 50-unit height.
            RectangleF rect = new RectangleF(x, y, width, height);

            // Desenha o retângulo para visualizar a área do texto
            Pen pen = new Pen(Color.Black);
            e.Graphics.DrawRectangle(pen, x, y, width, height);

            // Desenha o texto dentro do retângulo
            e.Graphics.DrawString(s, font, brush, rect);
        }

        private void Button80_Click(object sender, EventArgs e)
        {
            this.IlyaDesModifs = 1;
            this.Panel3.Visible = false;
            this.Panel2.Visible = false;
            // The status text below shows this count plus one, so a fresh start reads "1/20".
            this.Pg3d1s = 0;
            // Indices run 1 to 20 and 1 to 3, so row 0 and column 0 of Pg3ds are never cleared
            // here.
            this.Inu = 1;
            do
            {
                this.Jnu = 1;
                do
                {
                    this.Pg3ds[this.Inu, this.Jnu] = 0.0;
                    checked { ++this.Jnu; }
                }
                while (this.Jnu <= 3);
                checked { ++this.Inu; }
            }
            while (this.Inu <= 20);
            this.TypSaisie = "POLY";
            this.AnnuReta();
            this.Question();
            this.StatusBarPanel1.Text = " Cliquer sur POINT du POLYGONE N° " + Conversions.ToString(checked(this.Pg3d1s + 1)) + "/20 ... ";
        }

        // Properties



        // Fields
        private int Inu;
        private int Jnu;
        private int Pg3d1s;
    }
}
