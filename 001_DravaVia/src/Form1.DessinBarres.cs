/*
 * Builds, paints and exports one structural bar read from a row of the Pex table, and fills the
 * panel used to cut a bar. ToutesLesBarres copies the bar's corner points into f and resets the
 * face store (Nfaces). It then calls SRfacesFull or SRfacesLeger and paints any faces stored in
 * Faces and CouFaces from the largest depth key down through polygone, optionally marking corner
 * points with crosses via pointsecondaire. SRfaces stores the quad currently in Pg3d with a depth
 * key for later painting, or draws it at once. BarreEnDXF turns the same Pg3d quad into rows of
 * the Pdxf string table. All methods share form fields (Pg3d, Pg3d1, Nfaces, coul, typdess,
 * PexFilaire, Rx1..Rz1), so each field must be set before the call that reads it.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using System.Drawing.Imaging;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
    public partial class Form1 : System.Windows.Forms.Form
    {
        
        /// <summary>
        /// Processes bar Npex for the current view (typdess). It sets edge flags, loads points,
        /// builds faces, draws optional point markers, paints stored faces back to front and
        /// finally restores the edge flags it changed.
        /// </summary>
        private void ToutesLesBarres()
        {
            // Set here so the RecupPexList call at the end of this method runs whenever ListePex
            // is 1.
            this.Pex1ListVu = 1;
            // Edge1 and Edge2 are saved here and restored in the last two lines, so the edge
            // settings picked below apply to this bar only and don't leak into the next one.
            this.Edge1sos = this.Edge1;
            this.Edge2sos = this.Edge2;
            // DXF export turns both edge flags off, wireframe turns both on, and any other mode
            // turns on only Edge1.
            if (this.expDXF == 1)
            {
                this.Edge1 = 0;
                this.Edge2 = 0;
            }
            else if (this.PexFilaire == 1)
            {
                this.Edge1 = 1;
                this.Edge2 = 1;
            }
            else
            {
                this.Edge1 = 1;
                this.Edge2 = 0;
            }
            // Copies 12 corner points: point j takes columns 15+3(j−1) to 17+3(j−1) of row Npex,
            // e.g. j=1 reads columns 15,16,17 and j=12 reads 48,49,50.
            this.j = 1;
            do
            {
                this.f[this.j, 1] = this.Pex[this.Npex, 15 + this.j * 3 - 3];
                this.f[this.j, 2] = this.Pex[this.Npex, 15 + this.j * 3 - 2];
                this.f[this.j, 3] = this.Pex[this.Npex, 15 + this.j * 3 - 1];
                ++this.j;
            }
            while (this.j <= 12);

            // In full mode the profile section is read: profile code from column 2, and Htpex and
            // Lgpex from columns 4 and 5.
            if (this.FullPex == 1)
            {
                this.CodeProfil = (int)Math.Round(this.Pex[this.Npex, 2]);
                this.Htpex = this.Pex[this.Npex, 4];
                this.Lgpex = this.Pex[this.Npex, 5];
                // Code 1000 has no table entry; AffichePanel21 shows it as a rectangle built from
                // columns 4 and 5.
                if (this.CodeProfil != 1000)
                {
                    this.NomProfil = Module1.TableauDeStruct[this.CodeProfil].nom;
                    // Takes the first two characters of the profile name, so the name must have at
                    // least two characters or indexing throws.
                    this.Q1do = Conversions.ToString(this.NomProfil[0]) + Conversions.ToString(this.NomProfil[1]);
                    this.Aipex = Module1.TableauDeStruct[this.CodeProfil].aile;
                    this.Ampex = Module1.TableauDeStruct[this.CodeProfil].ame;
                    // For bar type 1 both thicknesses grow by a quarter, e.g. an aile of 10
                    // becomes 12.5.
                    if (this.Pex[this.Npex, 3] == 1.0)
                    {
                        this.Aipex *= 1.25;
                        this.Ampex *= 1.25;
                    }
                }
                else
                {
                    // A code-1000 section gets fixed thicknesses of 1.5 for both values.
                    this.Aipex = 1.5;
                    this.Ampex = 1.5;
                }
                // Types 1–4, 7 and 8 go to FullIetUetTGetZ and types 5 and 6 go to FullCorniere;
                // any other type gets neither.
                if (this.Pex[this.Npex, 3] == 1.0 || this.Pex[this.Npex, 3] == 2.0 || (this.Pex[this.Npex, 3] == 3.0 || this.Pex[this.Npex, 3] == 4.0) || (this.Pex[this.Npex, 3] == 7.0 || this.Pex[this.Npex, 3] == 8.0))
                    this.FullIetUetTGetZ();
                if (this.Pex[this.Npex, 3] == 5.0 || this.Pex[this.Npex, 3] == 6.0)
                    this.FullCorniere();
            }
            // Type 9 carries 8 more points in f[13..20] from columns 55 to 78: j=1 reads 55,56,57
            // and j=8 reads 76,77,78.
            if (this.Pex[this.Npex, 3] == 9.0)
            {
                this.j = 1;
                do
                {
                    this.f[this.j + 12, 1] = this.Pex[this.Npex, 55 + checked(this.j * 3) - 3];
                    this.f[this.j + 12, 2] = this.Pex[this.Npex, 55 + checked(this.j * 3) - 2];
                    this.f[this.j + 12, 3] = this.Pex[this.Npex, 55 + checked(this.j * 3) - 1];
                    ++this.j;
                }
                while (this.j <= 8);
            }
            // Faces are four-vertex quads (Pg3d1 = 4), and BarreEnDXF's closing edge relies on
            // this. Nfaces restarts at zero so the painting passes below see only this bar's
            // faces. coulEdge comes from column 11.
            this.Pg3d1 = 4;
            this.Nfaces = 0;
            this.coulEdge = (int)Math.Round(this.Pex[this.Npex, 11]);
            // SRfacesFull is used only in full mode for types below 9; type 9 and the non-full
            // mode use SRfacesLeger.
            if (this.FullPex == 1)
            {
                if (this.Pex[this.Npex, 3] < 9.0)
                    this.SRfacesFull();
                else
                    this.SRfacesLeger();
            }
            else
                this.SRfacesLeger();
            // Point markers are drawn only when either zoom factor is non-zero.
            if (this.zoomF8 != 0.0 || this.zoomF != 0.0)
            {
                this.j = 1;
                do
                {
                    // Depending on bar type, four points (types 3, 4, 7, 8) or six points (types
                    // 5, 6) out of the twelve get no marker.
                    bool skip = false;
                    if (this.Pex[this.Npex, 3] == 3.0 && (this.j == 5 || this.j == 6 || this.j == 9 || this.j == 10))
                        skip = true;
                    if (this.Pex[this.Npex, 3] == 4.0 && (this.j == 8 || this.j == 7 || this.j == 11 || this.j == 12))
                        skip = true;
                    if (this.Pex[this.Npex, 3] == 7.0 && (this.j == 8 || this.j == 7 || this.j == 9 || this.j == 10))
                        skip = true;
                    if (this.Pex[this.Npex, 3] == 8.0 && (this.j == 5 || this.j == 6 || this.j == 11 || this.j == 12))
                        skip = true;
                    if (this.Pex[this.Npex, 3] == 5.0 && (this.j == 9 || this.j == 10 || this.j == 11 || this.j == 12 || this.j == 5 || this.j == 6))
                        skip = true;
                    if (this.Pex[this.Npex, 3] == 6.0 && (this.j == 9 || this.j == 10 || this.j == 11 || this.j == 12 || this.j == 7 || this.j == 8))
                        skip = true;
                    if (!skip)
                    {
                        // Rx1..Rz1 are refilled each pass because pointsecondaire overwrites Rx1
                        // and Ry1 with section coordinates in the QQ view.
                        this.Rx1 = this.f[this.j, 1];
                        this.Ry1 = this.f[this.j, 2];
                        this.Rz1 = this.f[this.j, 3];
                        this.pointsecondaire();
                    }
                    ++this.j;
                }
                while (this.j <= 12);
                // Two more markers sit at the midpoints of points 1–4 and 2–3, e.g. f[1]=(0,0,0)
                // and f[4]=(0,0,300) give (0,0,150).
                this.Rx1 = (this.f[1, 1] + this.f[4, 1]) / 2.0;
                this.Ry1 = (this.f[1, 2] + this.f[4, 2]) / 2.0;
                this.Rz1 = (this.f[1, 3] + this.f[4, 3]) / 2.0;
                this.pointsecondaire();
                this.Rx1 = (this.f[2, 1] + this.f[3, 1]) / 2.0;
                this.Ry1 = (this.f[2, 2] + this.f[3, 2]) / 2.0;
                this.Rz1 = (this.f[2, 3] + this.f[3, 3]) / 2.0;
                this.pointsecondaire();
            }
            // Back-to-front painting of the stored faces for the 2D views PLAN, LONG, TRANS and QQ
            // in full mode.
            if (this.FullPex == 1)
            {
                bool flag;
                if (Operators.CompareString(this.typdess, "PLAN", false) != 0 && Operators.CompareString(this.typdess, "LONG", false) != 0 && (Operators.CompareString(this.typdess, "TRANS", false) != 0 && Operators.CompareString(this.typdess, "QQ", false) != 0))
                {
                    flag = false;
                }
                else
                {
                    flag = true;
                }

                if (flag)
                {
                    bool dessine = true;
                    // In QQ with PexVisuQQ, faces are painted only when the section plane has a
                    // constant x (rounded to 0.1) with QQ1y > QQ2y, or a constant y with QQ1x >
                    // QQ2x. These are the same tests SRfaces uses to decide whether to store
                    // faces.
                    if (Operators.CompareString(this.typdess, "QQ", false) == 0 && this.PexVisuQQ == 1)
                    {
                        dessine = (Math.Round(this.QQ1x, 1) == Math.Round(this.QQ2x, 1) && Math.Round(this.QQ1x, 1) == Math.Round(this.QQ3x, 1) && this.QQ1y > this.QQ2y)
                            || (Math.Round(this.QQ1y, 1) == Math.Round(this.QQ2y, 1) && Math.Round(this.QQ1y, 1) == Math.Round(this.QQ3y, 1) && this.QQ1x > this.QQ2x);
                    }
                    if (dessine)
                    {
                        // polygone is run with PexFilaire forced to 2 during the painting loop;
                        // the previous value is put back right after it.
                        this.PexFilaireSOS = this.PexFilaire;
                        this.PexFilaire = 2;
                        // Ut flags mark faces already painted. The threshold is set 1000 below the
                        // smallest key, so every stored face is above it and gets picked.
                        this.qqq = 1000000.0;
                        int num2 = this.Nfaces;
                        for (this.j = 1; this.j <= num2; ++this.j)
                        {
                            this.Ut[this.j] = 0.0;
                            if (this.CouFaces[this.j, 3] < this.qqq)
                                this.qqq = this.CouFaces[this.j, 3];
                        }
                        this.qqq -= 1000.0;
                        // Selection pass: each round picks the unpainted face with the largest
                        // key, so with keys 5, 20, 12 the order is face 2, face 3, face 1, and
                        // nearer faces cover farther ones.
                        do
                        {
                            this.q = this.qqq;
                            this.qq = 0.0;
                            int num4 = this.Nfaces;
                            for (this.j = 1; this.j <= num4; ++this.j)
                            {
                                if (this.Ut[this.j] == 0.0 && this.CouFaces[this.j, 3] > this.q)
                                {
                                    this.q = this.CouFaces[this.j, 3];
                                    this.qq = (double)this.j;
                                }
                            }
                            // qq stays 0 once every face is flagged in Ut, which ends the loop.
                            if (this.qq == 0.0) break;
                            this.Ut[(int)Math.Round(this.qq)] = 1.0;
                            // Column 1 of CouFaces is the fill colour and column 2 is the edge
                            // colour; the face's four vertices are then copied into Pg3d for
                            // polygone.
                            this.coul = (int)Math.Round(this.CouFaces[(int)Math.Round(this.qq), 1]);
                            this.coulBarre = (int)Math.Round(this.CouFaces[(int)Math.Round(this.qq), 2]);
                            this.jj = 1;
                            do
                            {
                                this.jjj = 1;
                                do
                                {
                                    this.Pg3d[this.jj, this.jjj] = this.Faces[(int)Math.Round(this.qq), this.jj, this.jjj];
                                    ++this.jjj;
                                }
                                while (this.jjj <= 3);
                                ++this.jj;
                            }
                            while (this.jj <= 4);
                            this.polygone();
                        }
                        while (true);
                        this.PexFilaire = this.PexFilaireSOS;
                    }
                }
            }
            // In painted 3D mode the keys are distances from the viewpoint, so the farthest face
            // is drawn first.
            if (Operators.CompareString(this.typdess, "3D", false) == 0 && this.PexFilaire == 2)
            {
                this.qqq = 1000000.0;
                int num2 = this.Nfaces;
                for (this.j = 1; this.j <= num2; ++this.j)
                {
                    this.Ut[this.j] = 0.0;
                    if (this.CouFaces[this.j, 3] < this.qqq)
                        this.qqq = this.CouFaces[this.j, 3];
                }
                do
                {
                    // The start threshold is 0, or the floor of the smallest key minus one when
                    // conique is 1 and Rott is 3 (e.g. smallest 37.6 gives 36). Only faces with
                    // keys strictly above it are picked.
                    if (this.conique == 1 && this.Rott == 3)
                        this.q = Conversion.Int(this.qqq) - 1.0;
                    else
                        this.q = 0.0;
                    this.qq = 0.0;
                    int num4 = this.Nfaces;
                    for (this.j = 1; this.j <= num4; ++this.j)
                    {
                        if (this.Ut[this.j] == 0.0)
                        {
                            if (this.conique == 1 && this.Rott == 3)
                            {
                                if (this.CouFaces[this.j, 3] > this.q)
                                {
                                    this.q = this.CouFaces[this.j, 3];
                                    this.qq = (double)this.j;
                                }
                            }
                            else if (this.CouFaces[this.j, 3] > this.q)
                            {
                                this.q = this.CouFaces[this.j, 3];
                                this.qq = (double)this.j;
                            }
                        }
                    }
                    // The loop ends when no unflagged face beats the threshold.
                    if (this.qq == 0.0) break;
                    this.Ut[(int)Math.Round(this.qq)] = 1.0;
                    this.coul = (int)Math.Round(this.CouFaces[(int)Math.Round(this.qq), 1]);
                    this.coulBarre = (int)Math.Round(this.CouFaces[(int)Math.Round(this.qq), 2]);
                    this.jj = 1;
                    do
                    {
                        this.jjj = 1;
                        do
                        {
                            this.Pg3d[this.jj, this.jjj] = this.Faces[(int)Math.Round(this.qq), this.jj, this.jjj];
                            ++this.jjj;
                        }
                        while (this.jjj <= 3);
                        ++this.jj;
                    }
                    while (this.jj <= 4);
                    this.polygone();
                }
                while (true);
            }
            // RecupPexList runs only when bar listing is on; Pex1ListVu is always 1 at this point
            // because it was set at the start.
            if (this.ListePex == 1 && this.Pex1ListVu == 1)
                this.RecupPexList();
            // Restores the edge flags saved at the start.
            this.Edge1 = this.Edge1sos;
            this.Edge2 = this.Edge2sos;
        }
        
        /// <summary>
        /// Handles the quad in Pg3d for the current view. In full mode for 2D views, or with
        /// PexFilaire 2 in 3D, it appends the quad as face Nfaces: column 1 is fill, 2 is edge
        /// colour, 3 is depth key and 4 is coul, and the 4×3 vertices go into Faces. Otherwise it
        /// draws the quad at once through polygone.
        /// </summary>
        private void SRfaces()
        {
            if (Operators.CompareString(this.typdess, "QQ", false) == 0)
            {
                if (this.FullPex == 1 && this.PexVisuQQ == 1)
                {
                    // The non-short-circuit & only combines plain comparisons here, so it acts
                    // like &&.
                    if (Math.Round(this.QQ1x, 1) == Math.Round(this.QQ2x, 1) & Math.Round(this.QQ1x, 1) == Math.Round(this.QQ3x, 1) & this.QQ1y > this.QQ2y)
                    {
                        ++this.Nfaces;
                        // In all 2D views a stored face is filled with 7 when printing and 255 on
                        // screen, whatever coul is.
                        if (this.Imprime != 0.0)
                            this.CouFaces[this.Nfaces, 1] = 7.0;
                        else
                            this.CouFaces[this.Nfaces, 1] = 255.0;
                        this.CouFaces[this.Nfaces, 2] = (double)this.coulEdge;
                        // The depth key uses the midpoint of the diagonal from vertex 1 to vertex
                        // 3, e.g. x values 30 and 50 give 40; with Vx0 = 10 the key is 30.
                        this.x = (this.Pg3d[1, 1] + this.Pg3d[3, 1]) / 2.0;
                        this.CouFaces[this.Nfaces, 3] = this.x - this.Vx0;
                        this.j = 1;
                        do
                        {
                            this.jj = 1;
                            do
                            {
                                this.Faces[this.Nfaces, this.j, this.jj] = this.Pg3d[this.j, this.jj];
                                ++this.jj;
                            }
                            while (this.jj <= 3);
                            ++this.j;
                        }
                        while (this.j <= 4);
                        return;
                    }
                    if (Math.Round(this.QQ1y, 1) == Math.Round(this.QQ2y, 1) & Math.Round(this.QQ1y, 1) == Math.Round(this.QQ3y, 1) & this.QQ1x > this.QQ2x)
                    {
                        ++this.Nfaces;
                        if (this.Imprime != 0.0)
                            this.CouFaces[this.Nfaces, 1] = 7.0;
                        else
                            this.CouFaces[this.Nfaces, 1] = 255.0;
                        this.CouFaces[this.Nfaces, 2] = (double)this.coulEdge;
                        // For a section of constant y, the key is Vy0 minus the mid y.
                        this.y = (this.Pg3d[1, 2] + this.Pg3d[3, 2]) / 2.0;
                        this.CouFaces[this.Nfaces, 3] = this.Vy0 - this.y;
                        this.j = 1;
                        do
                        {
                            this.jj = 1;
                            do
                            {
                                this.Faces[this.Nfaces, this.j, this.jj] = this.Pg3d[this.j, this.jj];
                                ++this.jj;
                            }
                            while (this.jj <= 3);
                            ++this.j;
                        }
                        while (this.j <= 4);
                        return;
                    }
                    // Reached when neither plane orientation matches: coul goes into column 4 of
                    // slot Nfaces without adding a face, and the quad is then drawn at once.
                    this.CouFaces[this.Nfaces, 4] = (double)this.coul;
                }
                this.polygone();
            }
            if (Operators.CompareString(this.typdess, "PLAN", false) == 0)
            {
                if (this.FullPex == 1)
                {
                    ++this.Nfaces;
                    if (this.Imprime != 0.0)
                        this.CouFaces[this.Nfaces, 1] = 7.0;
                    else
                        this.CouFaces[this.Nfaces, 1] = 255.0;
                    this.CouFaces[this.Nfaces, 2] = (double)this.coulEdge;
                    this.CouFaces[this.Nfaces, 4] = (double)this.coul;
                    // PLAN key is Vz0 minus mid z, e.g. Vz0 500 and vertex z values 0 and 200 give
                    // 400, so lower faces get larger keys and are painted first.
                    this.z = (this.Pg3d[1, 3] + this.Pg3d[3, 3]) / 2.0;
                    this.CouFaces[this.Nfaces, 3] = this.Vz0 - this.z;
                    this.j = 1;
                    do
                    {
                        this.jj = 1;
                        do
                        {
                            this.Faces[this.Nfaces, this.j, this.jj] = this.Pg3d[this.j, this.jj];
                            ++this.jj;
                        }
                        while (this.jj <= 3);
                        ++this.j;
                    }
                    while (this.j <= 4);
                }
                else
                    this.polygone();
            }
            if (Operators.CompareString(this.typdess, "LONG", false) == 0)
            {
                if (this.FullPex == 1)
                {
                    ++this.Nfaces;
                    if (this.Imprime != 0.0)
                        this.CouFaces[this.Nfaces, 1] = 7.0;
                    else
                        this.CouFaces[this.Nfaces, 1] = 255.0;
                    this.CouFaces[this.Nfaces, 2] = (double)this.coulEdge;
                    this.CouFaces[this.Nfaces, 4] = (double)this.coul;
                    // LONG key is the mid y minus Vy0.
                    this.y = (this.Pg3d[1, 2] + this.Pg3d[3, 2]) / 2.0;
                    this.CouFaces[this.Nfaces, 3] = this.y - this.Vy0;
                    this.j = 1;
                    do
                    {
                        this.jj = 1;
                        do
                        {
                            this.Faces[this.Nfaces, this.j, this.jj] = this.Pg3d[this.j, this.jj];
                            ++this.jj;
                        }
                        while (this.jj <= 3);
                        ++this.j;
                    }
                    while (this.j <= 4);
                }
                else
                    this.polygone();
            }
            if (Operators.CompareString(this.typdess, "TRANS", false) == 0)
            {
                if (this.FullPex == 1)
                {
                    ++this.Nfaces;
                    if (this.Imprime != 0.0)
                        this.CouFaces[this.Nfaces, 1] = 7.0;
                    else
                        this.CouFaces[this.Nfaces, 1] = 255.0;
                    this.CouFaces[this.Nfaces, 2] = (double)this.coulEdge;
                    this.CouFaces[this.Nfaces, 4] = (double)this.coul;
                    // TRANS key is Vx0 minus the mid x.
                    this.x = (this.Pg3d[1, 1] + this.Pg3d[3, 1]) / 2.0;
                    this.CouFaces[this.Nfaces, 3] = this.Vx0 - this.x;
                    this.j = 1;
                    do
                    {
                        this.jj = 1;
                        do
                        {
                            this.Faces[this.Nfaces, this.j, this.jj] = this.Pg3d[this.j, this.jj];
                            ++this.jj;
                        }
                        while (this.jj <= 3);
                        ++this.j;
                    }
                    while (this.j <= 4);
                }
                else
                    this.polygone();
            }
            if (Operators.CompareString(this.typdess, "3D", false) == 0)
            {
                if (this.PexFilaire == 2)
                {
                    ++this.Nfaces;
                    // In 3D the stored fill is coul itself, with no print override.
                    this.CouFaces[this.Nfaces, 1] = (double)this.coul;
                    this.CouFaces[this.Nfaces, 2] = (double)this.coulEdge;
                    // When Ruse1 is 1, the x, y, z already in the fields act as the reference
                    // point instead of the diagonal midpoint. Ruse1 is cleared just below, so this
                    // affects one face only.
                    if (this.Ruse1 == 1)
                    {
                    }
                    else
                    {
                        this.x = (this.Pg3d[1, 1] + this.Pg3d[3, 1]) / 2.0;
                        this.y = (this.Pg3d[1, 2] + this.Pg3d[3, 2]) / 2.0;
                        this.z = (this.Pg3d[1, 3] + this.Pg3d[3, 3]) / 2.0;
                    }
                    // Euclidean distance to the viewpoint, e.g. midpoint (2,1,2) and viewpoint
                    // (2,1,12) give a key of 10.
                    this.q = Math.Sqrt(Math.Pow(this.x - this.Vx0, 2.0) + Math.Pow(this.y - this.Vy0, 2.0) + Math.Pow(this.z - this.Vz0, 2.0));
                    this.Ruse1 = 0;
                    this.CouFaces[this.Nfaces, 3] = this.q;
                    this.CouFaces[this.Nfaces, 4] = (double)this.coul;
                    this.j = 1;
                    do
                    {
                        this.jj = 1;
                        do
                        {
                            this.Faces[this.Nfaces, this.j, this.jj] = this.Pg3d[this.j, this.jj];
                            ++this.jj;
                        }
                        while (this.jj <= 3);
                        ++this.j;
                    }
                    while (this.j <= 4);
                }
                else
                    this.polygone();
            }
        }
        
        /// <summary>
        /// Draws a small cross at point (Rx1, Ry1, Rz1) projected into the current view. This
        /// happens only in wireframe (PexFilaire 1), not when printing and with Opgl at 0; slicing
        /// limits can suppress the marker.
        /// </summary>
        private void pointsecondaire()
        {
            if (Operators.CompareString(this.typdess, "3D", false) == 0 && this.PexFilaire == 1 && (this.Imprime == 0.0 && this.Opgl == 0))
            {
                // Each active 3D slice keeps only points strictly between its two bounds, so a
                // point lying exactly on a bound gets no marker.
                if (this.DesacTranche == 0)
                {
                    if (this.TrancheV3D == 1 && (this.Rz1 >= this.Niveauh3D || this.Rz1 <= this.Niveaub3D))
                        return;
                    if (this.TrancheH3D == 1 && (this.Ry1 >= this.Longhaut3D || this.Ry1 <= this.Longbas3D))
                        return;
                    if (this.TrancheT3D == 1 && (this.Rx1 >= this.Lardroi3D || this.Rx1 <= this.Largau3D))
                        return;
                }
                // The pixel origin comes from the view offsets times the scale. conversion3d2d
                // projects to x1pp and y1pp, and y is subtracted because screen y grows downward.
                this.Xgpix = -this.XgmmS * this.rapixS;
                this.Yhpix = this.YhmmS * this.rapixS;
                this.conversion3d2d();
                this.x1p = (int)Math.Round(this.Xgpix + this.x1pp * this.rapixS);
                this.y1p = (int)Math.Round(this.Yhpix - this.y1pp * this.rapixS);
            }
            if (Operators.CompareString(this.typdess, "PLAN", false) == 0 && this.PexFilaire == 1 && this.Imprime == 0.0 && this.Opgl == 0)
            {
                if (this.DesacTranche == 0 && this.TrancheV == 1 && (this.Rz1 >= this.Niveauh || this.Rz1 <= this.Niveaub))
                    return;
                this.Xgpix = -this.XgmmP * this.rapixP;
                this.Yhpix = this.YhmmP * this.rapixP;
                // Example: XgmmP 10, YhmmP 200, rapixP 2 and point (30,50) give origin (−20,400)
                // and pixel (40,300).
                this.x1p = (int)Math.Round(this.Xgpix + this.Rx1 * this.rapixP);
                this.y1p = (int)Math.Round(this.Yhpix - this.Ry1 * this.rapixP);
            }
            if (Operators.CompareString(this.typdess, "QQ", false) == 0 && this.PexFilaire == 1 && this.Imprime == 0.0 && this.Opgl == 0)
            {
                this.Xgpix = -this.XgmmQ * this.rapixQ;
                this.Yhpix = this.YhmmQ * this.rapixQ;
                // PointSurQQ reads QQrx0..QQrz0 and sets HorsQQ, QQx and QQy; HorsQQ equal to 1
                // means the point is off the section and gets no marker.
                this.QQrx0 = this.Rx1;
                this.QQry0 = this.Ry1;
                this.QQrz0 = this.Rz1;
                this.PointSurQQ();
                if (this.HorsQQ == 1.0)
                    return;
                try
                {
                    // Rx1 and Ry1 are overwritten with the section coordinates, which callers must
                    // refill afterwards; if the copy throws, both fall back to 0.
                    this.Rx1 = this.QQx;
                    this.Ry1 = this.QQy;
                }
                catch (Exception ex)
                {
                    ProjectData.SetProjectError(ex);
                    this.Rx1 = this.Ry1 = 0.0;
                    ProjectData.ClearProjectError();
                }
                try
                {
                    // If the pixel conversion throws, the marker falls back to the view origin.
                    this.x1p = (int)Math.Round(this.Xgpix + this.Rx1 * this.rapixQ);
                    this.y1p = (int)Math.Round(this.Yhpix - this.Ry1 * this.rapixQ);
                }
                catch (Exception ex)
                {
                    ProjectData.SetProjectError(ex);
                    this.x1p = (int)Math.Round(this.Xgpix);
                    this.y1p = (int)Math.Round(this.Yhpix);
                    ProjectData.ClearProjectError();
                }
            }
            if (Operators.CompareString(this.typdess, "LONG", false) == 0 && this.PexFilaire == 1 && this.Imprime == 0.0 && this.Opgl == 0)
            {
                // LONG maps x to horizontal and z to vertical, with an optional slice on y.
                if (this.DesacTranche == 0 && this.TrancheH == 1 && (this.Ry1 >= this.Longhaut || this.Ry1 <= this.Longbas))
                    return;
                this.Xgpix = -this.XgmmL * this.rapixL;
                this.Yhpix = this.YhmmL * this.rapixL;
                this.x1p = (int)Math.Round(this.Xgpix + this.Rx1 * this.rapixL);
                this.y1p = (int)Math.Round(this.Yhpix - this.Rz1 * this.rapixL);
            }
            if (Operators.CompareString(this.typdess, "TRANS", false) == 0 && this.PexFilaire == 1 && this.Imprime == 0.0 && this.Opgl == 0)
            {
                // TRANS maps y to horizontal and z to vertical, with an optional slice on x.
                if (this.DesacTranche == 0 && this.TrancheT == 1 && (this.Rx1 >= this.Lardroi || this.Rx1 <= this.Largau))
                    return;
                this.Xgpix = -this.XgmmT * this.rapixT;
                this.Yhpix = this.YhmmT * this.rapixT;
                this.x1p = (int)Math.Round(this.Xgpix + this.Ry1 * this.rapixT);
                this.y1p = (int)Math.Round(this.Yhpix - this.Rz1 * this.rapixT);
            }
            // When no view block applied, no cross is drawn.
            if (this.PexFilaire != 1 || this.Imprime != 0.0 || this.Opgl != 0)
                return;
            // Each arm spans taillePTs on each side, e.g. taillePTs 3 draws from x1p−3 to x1p+3,
            // using pen PlumePTs.
            this.graph.DrawLine(this.PlumePTs, this.x1p - (int)this.taillePTs, this.y1p, this.x1p + (int)this.taillePTs, this.y1p);
            this.graph.DrawLine(this.PlumePTs, this.x1p, this.y1p - (int)this.taillePTs, this.x1p, this.y1p + (int)this.taillePTs);
        }
        
        
        /// <summary>
        /// Appends the quad in Pg3d to the Pdxf string table, using colour coul. Wireframe writes
        /// one line row per edge; painted mode (PexFilaire 2) writes one polygon row.
        /// </summary>
        private void BarreEnDXF()
        {
            if (this.PexFilaire == 1)
            {
                // Solid lines use linetype "CONTINU" with scale "0.75"; the dashed option switches
                // to "CACHé" with scale "3".
                this.lignedo = "CONTINU";
                this.pas = "0.75";
                if (this.PointiBarreDXF == 1)
                {
                    this.lignedo = "CACHé";
                    this.pas = "3";
                }
                this.ii = 1;
                int num = (this.Pg3d1 - 1);
                // Writes edges 1→2 up to (Pg3d1−1)→Pg3d1; index and ii advance together, and the
                // rows are filled from ii.
                for (int index = this.ii; index <= num; ++index)
                {
                    // checked arithmetic throws OverflowException if the row counter passes
                    // int.MaxValue.
                    this.Pdxf1 = checked(this.Pdxf1 + 1);
                    // Column 63 holds the row code: 4 for a dashed line, 1 for a solid line, and 2
                    // for a polygon below.
                    if (this.PointiBarreDXF == 1)
                        this.Pdxf[this.Pdxf1, 63] = Conversions.ToString(4);
                    else
                        this.Pdxf[this.Pdxf1, 63] = Conversions.ToString(1);
                    // Columns 1–3 hold the start point, 4–6 the end point, 7 the colour, 8 the
                    // linetype name and 9 the scale.
                    this.Pdxf[this.Pdxf1, 1] = Conversions.ToString(this.Pg3d[this.ii, 1]);
                    this.Pdxf[this.Pdxf1, 2] = Conversions.ToString(this.Pg3d[this.ii, 2]);
                    this.Pdxf[this.Pdxf1, 3] = Conversions.ToString(this.Pg3d[this.ii, 3]);
                    this.Pdxf[this.Pdxf1, 4] = Conversions.ToString(this.Pg3d[this.ii + 1, 1]);
                    this.Pdxf[this.Pdxf1, 5] = Conversions.ToString(this.Pg3d[this.ii + 1, 2]);
                    this.Pdxf[this.Pdxf1, 6] = Conversions.ToString(this.Pg3d[this.ii + 1, 3]);
                    this.Pdxf[this.Pdxf1, 7] = Conversions.ToString(this.coul);
                    this.Pdxf[this.Pdxf1, 8] = this.lignedo;
                    this.Pdxf[this.Pdxf1, 9] = this.pas;
                    ++this.ii;
                }
                // The closing edge runs from vertex 4 back to vertex 1, which closes the outline
                // when Pg3d1 is 4, as ToutesLesBarres sets it. A quad therefore yields 4 rows.
                this.Pdxf1 = checked(this.Pdxf1 + 1);
                if (this.PointiBarreDXF == 1)
                    this.Pdxf[this.Pdxf1, 63] = Conversions.ToString(4);
                else
                    this.Pdxf[this.Pdxf1, 63] = Conversions.ToString(1);
                this.Pdxf[this.Pdxf1, 1] = Conversions.ToString(this.Pg3d[4, 1]);
                this.Pdxf[this.Pdxf1, 2] = Conversions.ToString(this.Pg3d[4, 2]);
                this.Pdxf[this.Pdxf1, 3] = Conversions.ToString(this.Pg3d[4, 3]);
                this.Pdxf[this.Pdxf1, 4] = Conversions.ToString(this.Pg3d[1, 1]);
                this.Pdxf[this.Pdxf1, 5] = Conversions.ToString(this.Pg3d[1, 2]);
                this.Pdxf[this.Pdxf1, 6] = Conversions.ToString(this.Pg3d[1, 3]);
                this.Pdxf[this.Pdxf1, 7] = Conversions.ToString(this.coul);
                this.Pdxf[this.Pdxf1, 8] = this.lignedo;
                this.Pdxf[this.Pdxf1, 9] = this.pas;
            }
            if (this.PexFilaire == 2)
            {
                // A single polygon row: column 61 holds the vertex count and column 62 the colour.
                // Vertex i, coordinate j goes to column 3(i−1)+j, so vertex 2's z lands in column
                // 6 and a quad fills columns 1–12.
                this.Pdxf1 = checked(this.Pdxf1 + 1);
                this.Pdxf[this.Pdxf1, 63] = Conversions.ToString(2);
                this.Pdxf[this.Pdxf1, 61] = Conversions.ToString(this.Pg3d1);
                this.Pdxf[this.Pdxf1, 62] = Conversions.ToString(this.coul);
                this.Nqq = 0;
                this.i = 1;
                int Pg3d1 = this.Pg3d1;
                for (; this.i <= Pg3d1; ++this.i)
                {
                    this.j = 1;
                    do
                    {
                        this.Nqq = checked(this.Nqq + 1);
                        this.Pdxf[this.Pdxf1, this.Nqq] = Conversions.ToString(this.Pg3d[this.i, this.j]);
                        ++this.j;
                    }
                    while (this.j <= 3);
                }
            }
        }
        
        /// <summary>
        /// Shows the cut panel for bar Qpex, fills its title and rotation labels, and enables the
        /// radio buttons that apply to a post or a beam.
        /// </summary>
        private void AffichePanel21()
        {
            this.Panel21.Visible = true;
            // The panel is made visible and then passed to PanneauDevant.
            this.PanneauDevant(this.Panel21, EventArgs.Empty);
            // This text is replaced a few lines below by the full title held in Qdo.
            this.Label56.Text = "BARRE à découper N° " + Conversions.ToString(this.Qpex);
            // Column 1 equal to 1 marks a post, whose ends are labelled Bas and Haut; any other
            // value is a beam with ends Début and Fin.
            if (this.Pex[this.Qpex, 1] == 1.0)
            {
                this.Qdo = "POTEAU N° " + Conversions.ToString(this.Qpex) + " : ";
                this.ItIsPoteau = 1;
                this.RadioButton43.Text = "Bas";
                this.RadioButton44.Text = "Haut";
            }
            else
            {
                this.Qdo = "POUTRE N° " + Conversions.ToString(this.Qpex) + " : ";
                this.ItIsPoteau = 0;
                this.RadioButton43.Text = "Début";
                this.RadioButton44.Text = "Fin";
            }
            // Profile code 1000 is titled as a rectangle from columns 4 and 5, e.g. "Rectangle
            // 200x100"; other codes use the table name.
            if (this.Pex[this.Qpex, 2] != 1000.0)
            {
                this.NomProfil = Module1.TableauDeStruct[(int)Math.Round(this.Pex[this.Qpex, 2])].nom;
                this.Qdo += this.NomProfil;
            }
            else
            {
                this.Qdo = this.Qdo + "Rectangle " + Conversions.ToString(this.Pex[this.Qpex, 4]) + "x" + Conversions.ToString(this.Pex[this.Qpex, 5]);
            }
            this.Label56.Text = this.Qdo;
            // Posts show their orientation in degrees. Beams show DEBOUT at exactly 0, A PLAT at
            // exactly ±90 or ±270, and the angle itself otherwise.
            if (this.Pex[this.Qpex, 1] == 1.0)
                this.Qdo = "Orientation  " + Conversions.ToString(this.Pex[this.Qpex, 7]) + " °";
            else if (this.Pex[this.Qpex, 7] == 0.0)
                this.Qdo = "Rotation : DEBOUT";
            else if (this.Pex[this.Qpex, 7] == 90.0 || this.Pex[this.Qpex, 7] == 270.0 || (this.Pex[this.Qpex, 7] == -90.0 || this.Pex[this.Qpex, 7] == -270.0))
                this.Qdo = "Rotation : A PLAT";
            else
                this.Qdo = "Rotation : " + Conversions.ToString(this.Pex[this.Qpex, 7]) + " °";
            this.Label57.Text = this.Qdo;
            // Buttons 49 and 76 are enabled for every bar.
            this.RadioButton49.Enabled = true;
            this.RadioButton76.Enabled = true;
            // Posts disable buttons 45, 46, 74, 75, 47, 39 and 40, and enable 51 and 77.
            if (this.Pex[this.Qpex, 1] == 1.0)
            {
                this.RadioButton45.Enabled = false;
                this.RadioButton46.Enabled = false;
                this.RadioButton74.Enabled = false;
                this.RadioButton75.Enabled = false;
                this.RadioButton47.Enabled = false;
                this.RadioButton39.Enabled = false;
                this.RadioButton40.Enabled = false;
                this.RadioButton51.Enabled = true;
                this.RadioButton77.Enabled = true;
            }
            else
            {
                this.RadioButton51.Enabled = false;
                this.RadioButton77.Enabled = false;
                this.RadioButton47.Enabled = true;
                this.RadioButton39.Enabled = true;
                this.RadioButton40.Enabled = true;
                // For beams, buttons 45, 46, 74 and 75 are enabled only when columns 17 and 20
                // differ. These are the third coordinates of corner points 1 and 2, as
                // ToutesLesBarres reads them into f.
                if (this.Pex[this.Qpex, 17] == this.Pex[this.Qpex, 20])
                {
                    this.RadioButton45.Enabled = false;
                    this.RadioButton46.Enabled = false;
                    this.RadioButton74.Enabled = false;
                    this.RadioButton75.Enabled = false;
                }
                else
                {
                    this.RadioButton45.Enabled = true;
                    this.RadioButton46.Enabled = true;
                    this.RadioButton74.Enabled = true;
                    this.RadioButton75.Enabled = true;
                }
            }
        }
        
    }
}
