/*
 * Picks one face's fill colour for the plan printout and stores it as a brush in PlumeFill,
 * reading the shared indexes qq and Itrip. In monochrome mode (TraEnCoul 0) it uses standard
 * colour 7; otherwise column 10 of TriPex picks a light tint.
 */
using System;
using System.Drawing;
using System.Windows.Forms;


namespace DravaVia
{
    public partial class Form1 : Form
    {
        private SolidBrush PlumeFill;
        /// <summary>
        /// Per-face data. Column 4 holds a colour index, read at row qq after half-to-even
        /// rounding, so qq 2.5 reads row 2.
        /// </summary>
        private double[,] CouFaces;

        // make the couler
        private void srDocu5_coul()
        {
            // value of stand-file coulor
            coul = Convert.ToInt32(Math.Round(CouFaces[Convert.ToInt32(Math.Round(qq)), 4]));
            if ((TraEnCoul == 0)) {
                coul = 7;
                rb1 = Convert.ToInt32(Math.Round(rgbstand[coul, 1]));
                rb2 = Convert.ToInt32(Math.Round(rgbstand[coul, 2]));
                rb3 = Convert.ToInt32(Math.Round(rgbstand[coul, 3]));

            }
            else {
                // Standard colour 7 stays the fill for any TriPex code outside 1 to 6.
                rb1 = Convert.ToInt32(Math.Round(rgbstand[7, 1]));
                rb2 = Convert.ToInt32(Math.Round(rgbstand[7, 2]));
                rb3 = Convert.ToInt32(Math.Round(rgbstand[7, 3]));


                // light orange
                if ((TriPex[Itrip, 10] == 1)) {
                    rb1 = 255;
                    rb2 = 213;
                    rb3 = 170;
                }

                // light green
                if ((TriPex[Itrip, 10] == 2)) {
                    rb1 = 215;
                    rb2 = 255;
                    rb3 = 174;
                }

                // light blue
                if ((TriPex[Itrip, 10] == 3)) {
                    rb1 = 183;
                    rb2 = 255;
                    rb3 = 255;
                }

                // light gray
                if ((TriPex[Itrip, 10] == 4)) {
                    rb1 = 235;
                    rb2 = 235;
                    rb3 = 235;
                }

                // light yellow
                if ((TriPex[Itrip, 10] == 5)) {
                    rb1 = 255;
                    rb2 = 252;
                    rb3 = 182;
                }

                // light red
                if ((TriPex[Itrip, 10] == 6)) {
                    rb1 = 255;
                    rb2 = 182;
                    rb3 = 157;
                }

            }

            // Color.FromArgb throws if any component falls outside 0 to 255, so rgbstand entries
            // must stay in that range.
            PlumeFill = new SolidBrush(Color.FromArgb(rb1, rb2, rb3));

        }

    }
}
