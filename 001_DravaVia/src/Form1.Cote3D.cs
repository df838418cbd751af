using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Drawing;
using System.Windows.Forms;

namespace DravaVia
{
    public partial class Form1 : Form
    {
        /// <summary>
        /// Projects the point (Rx1, Ry1, Rz1) to (x1p, y1p) for the current view, with the same
        /// slice tests as ligne(). On screen (Imprime 0, no OpenGL, no DXF) it draws a small cross
        /// with myPen and records the point in axy for selection, column 6 holding the epu row i1.
        /// </summary>
        private void pointepure()
        {
            bool dedans = true;
            bool tranches = DesacTranche == 0;
            if (typdess == "PLAN")
            {
                if (tranches && TrancheV == 1) dedans = Rz1 < Niveauh && Rz1 > Niveaub;
                Xgpix = -XgmmP * rapixP;
                Yhpix = YhmmP * rapixP;
                x1p = (int)Math.Round(Xgpix + Rx1 * rapixP);
                y1p = (int)Math.Round(Yhpix - Ry1 * rapixP);
            }
            if (typdess == "QQ")
            {
                Xgpix = -XgmmQ * rapixQ;
                Yhpix = YhmmQ * rapixQ;
                QQrx0 = Rx1;
                QQry0 = Ry1;
                QQrz0 = Rz1;
                PointSurQQ();
                dedans = HorsQQ == 0.0;
                x1p = (int)Math.Round(Xgpix + QQx * rapixQ);
                y1p = (int)Math.Round(Yhpix - QQy * rapixQ);
            }
            if (typdess == "LONG")
            {
                if (tranches && TrancheH == 1) dedans = Ry1 < Longhaut && Ry1 > Longbas;
                Xgpix = -XgmmL * rapixL;
                Yhpix = YhmmL * rapixL;
                x1p = (int)Math.Round(Xgpix + Rx1 * rapixL);
                y1p = (int)Math.Round(Yhpix - Rz1 * rapixL);
            }
            if (typdess == "TRANS")
            {
                if (tranches && TrancheT == 1) dedans = Rx1 < Lardroi && Rx1 > Largau;
                Xgpix = -XgmmT * rapixT;
                Yhpix = YhmmT * rapixT;
                x1p = (int)Math.Round(Xgpix + Ry1 * rapixT);
                y1p = (int)Math.Round(Yhpix - Rz1 * rapixT);
            }
            if (typdess == "3D")
            {
                if (tranches && TrancheV3D == 1 && !(Rz1 < Niveauh3D && Rz1 > Niveaub3D)) dedans = false;
                if (tranches && TrancheH3D == 1 && !(Ry1 < Longhaut3D && Ry1 > Longbas3D)) dedans = false;
                if (tranches && TrancheT3D == 1 && !(Rx1 < Lardroi3D && Rx1 > Largau3D)) dedans = false;
                Xgpix = -XgmmS * rapixS;
                Yhpix = YhmmS * rapixS;
                conversion3d2d();
                x1p = (int)Math.Round(Xgpix + x1pp * rapixS);
                y1p = (int)Math.Round(Yhpix - y1pp * rapixS);
            }
            if (!dedans || Imprime != 0.0 || Opgl != 0 || expDXF == 1)
                return;
            graph.DrawLine(myPen, x1p - 2, y1p, x1p + 2, y1p);
            graph.DrawLine(myPen, x1p, y1p - 2, x1p, y1p + 2);
            axy1++;
            axy[axy1, 1] = x1p;
            axy[axy1, 2] = y1p;
            axy[axy1, 3] = Rx1;
            axy[axy1, 4] = Ry1;
            axy[axy1, 5] = Rz1;
            axy[axy1, 6] = i1;
            axy[axy1, 7] = 0.0;
        }

        /// <summary>
        /// Draws the 3D dimension of epu row i1 (column 7 = 3): the line from (Rx1..Rz1) to
        /// (Rx2..Rz2) through ligne() with end circles, then its text at the screen midpoint along
        /// the line. The text is LgCote when epu[i1, 10] is 1; for 30 the caller has put the letter
        /// in LgCotedo. The DXF anchor is the 3D midpoint.
        /// </summary>
        private void cote3D()
        {
            if (epu[i1, 10] == 1.0)
                LgCotedo = Conversions.ToString(LgCote);
            Rx1DXF = (Rx1 + Rx2) / 2.0;
            Ry1DXF = (Ry1 + Ry2) / 2.0;
            Rz1DXF = (Rz1 + Rz2) / 2.0;
            myPen = new Pen(Color.FromArgb(rb1, rb2, rb3), 1f);
            TypeLigne = 1.0;
            EpLigne = 1;
            // A line dropped by a slice leaves x1p at this value, and then no text is written.
            x1p = int.MinValue;
            Style1Cote = 1;
            ligne();
            Style1Cote = 0;
            if (x1p == int.MinValue)
                return;
            xpm = (int)Math.Round((x1p + (double)x2p) / 2.0);
            ypm = (int)Math.Round((y1p + (double)y2p) / 2.0);
            if (x2p == x1p)
                Ldir = -1.57;
            else
                Ldir = Math.Atan(((double)y2p - y1p) / (x2p - x1p));
            Ldir = Ldir * 180 / Math.PI;
            if (expDXF == 1)
                Ldir = -Ldir;
            Lorg = 0;
            TexteCote();
        }

        /// <summary>
        /// Writes the text LgCotedo (size Csize, angle Ldir in degrees, alignment Lorg, colour coul
        /// / rb1..rb3). DXF export: a Pdxf row of kind 3 at Rx1DXF..Rz1DXF. Printing: a LigneC row
        /// at (xpm, ypm), columns 8 and 10 at "0" for the caller to set. Screen: drawn on graph at
        /// the anchor from LorgTexte, scaled with the zoom like the dimension markers.
        /// </summary>
        private void TexteCote()
        {
            if (Opgl != 0)
                return;
            if (expDXF == 1)
            {
                Pdxf1++;
                Pdxf[Pdxf1, 63] = Conversions.ToString(3);
                Pdxf[Pdxf1, 1] = Conversions.ToString(Rx1DXF);
                Pdxf[Pdxf1, 2] = Conversions.ToString(Ry1DXF);
                Pdxf[Pdxf1, 3] = Conversions.ToString(Rz1DXF);
                Pdxf[Pdxf1, 4] = LgCotedo;
                Pdxf[Pdxf1, 5] = Conversions.ToString(Ldir);
                Pdxf[Pdxf1, 6] = Conversions.ToString(Lorg);
                Pdxf[Pdxf1, 7] = Conversions.ToString(Csize);
                Pdxf[Pdxf1, 8] = Conversions.ToString(coul);
                return;
            }
            if (Imprime == 1.0)
            {
                LigneC1 += 1.0;
                int n = (int)Math.Round(LigneC1);
                LigneC[n, 1] = Conversions.ToString(coul);
                LigneC[n, 2] = Conversions.ToString(xpm);
                LigneC[n, 3] = Conversions.ToString(ypm);
                LigneC[n, 4] = LgCotedo;
                LigneC[n, 5] = Conversions.ToString(Csize);
                LigneC[n, 6] = Conversions.ToString(Ldir);
                LigneC[n, 7] = Conversions.ToString(Lorg);
                LigneC[n, 8] = Conversions.ToString(0);
                LigneC[n, 10] = Conversions.ToString(0);
                return;
            }
            if (typdess == "PLAN") ZoomTxt = Xtotmm / (XdmmP - XgmmP);
            if (typdess == "LONG") ZoomTxt = Xtotmm / (XdmmL - XgmmL);
            if (typdess == "TRANS") ZoomTxt = Xtotmm / (XdmmT - XgmmT);
            if (typdess == "3D") ZoomTxt = Xtotmm / (XdmmS - XgmmS);
            if (typdess == "QQ") ZoomTxt = Xtotmm / (XdmmQ - XgmmQ);
            int csizeSos = Csize;
            Csize = (int)Math.Round(Csize * ZoomTxt * ZoomTxt2 * RatioBase);
            if (Csize < 1) Csize = 1;
            LorgTexte();
            var sf = new StringFormat();
            // Origins 9 and 30 lay the text out right to left, so it ends at the anchor.
            if (Lorg == 9 | Lorg == 30)
                sf.FormatFlags = StringFormatFlags.DirectionRightToLeft;
            graph.TranslateTransform(xpmLorg, ypmLorg);
            graph.RotateTransform((float)Ldir);
            graph.DrawString(LgCotedo, new Font(FontEnCours, Csize, FontStyle.Regular), new SolidBrush(Color.FromArgb(rb1, rb2, rb3)), 0f, 0f, sf);
            graph.RotateTransform((float)(0 - Ldir));
            graph.TranslateTransform(0 - xpmLorg, 0 - ypmLorg);
            Csize = csizeSos;
        }

        /// <summary>
        /// Top-left anchor (xpmLorg, ypmLorg) at which LgCotedo, rotated by Ldir degrees about it,
        /// sits as Lorg asks relative to (xpm, ypm). The text is taken as Csize * 1.6 high and
        /// Csize * 0.9 wide per character (as in dxf14texte). Lorg 5 centres it on the anchor, 0
        /// centres it above, 1 below; 3 and 90 start at the anchor, 9 and 30 end there (drawn right
        /// to left by the caller), all four centred in height.
        /// </summary>
        private void LorgTexte()
        {
            double w = Strings.Len(LgCotedo) * Csize * 0.9, h = Csize * 1.6;
            double dx = 0.0, dy = -h / 2.0;
            if (Lorg == 5) dx = -w / 2.0;
            if (Lorg == 0) { dx = -w / 2.0; dy = -h; }
            if (Lorg == 1) { dx = -w / 2.0; dy = 0.0; }
            double a = Ldir * Math.PI / 180.0;
            xpmLorg = (int)Math.Round(xpm + dx * Math.Cos(a) - dy * Math.Sin(a));
            ypmLorg = (int)Math.Round(ypm + dx * Math.Sin(a) + dy * Math.Cos(a));
        }
    }
}
