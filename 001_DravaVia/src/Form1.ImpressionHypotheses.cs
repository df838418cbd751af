/*
 * Draws one printed page of project hypotheses for the form's structural model: an optional
 * diagonal banner, a framed header with version, timestamp, client details and two logo bitmaps, a
 * clipped 3D view produced through the form's drawing methods, the gross structure weight summed
 * from the bar and node arrays, and the snow, wind and seismic assumptions read from the
 * Module1.Hypodo strings. Which sections appear depends on TypCal, Module1.SismiqEnCours,
 * OptimiMacro and EnteteProvi. An EnteteProvi other than 0 gives a short header, and the value 1
 * adds advice on where to place nodes. Every text line is placed by a vertical cursor that each
 * section advances, so moving or removing a section shifts all the text after it. The handler
 * writes many form and Module1 fields as side effects, and it resets EnteteProvi to 0 unless the
 * macro branch returns early.
 */
namespace DravaVia {
    
    
    public partial class Form1 : System.Windows.Forms.Form {
        
        /// <summary>
        /// Renders a single page: e.HasMorePages is never set, so it keeps its default of false and
        /// the print job ends after this page. Coordinates are in the printer Graphics' default
        /// page unit, hundredths of an inch, so the 750-wide frame spans about 7.5 inches.
        /// </summary>
        private void PrintDocument10_PrintPage(object sender, System.Drawing.Printing.PrintPageEventArgs e) {
            // T is the y position of the next text line. Sections only move it down, except for
            // the one step back before the seismic block.
            int T; 
            int Marge;
            int Hau2;
            System.Drawing.Pen plume;
		    System.Drawing.Font Police1;
		    System.Drawing.Font Police2;
		    System.Drawing.Font Police3;
		    System.Drawing.Font Police6;
		    System.Drawing.Font Police7;
		    System.Drawing.Font Police8;
            System.Drawing.SolidBrush fondbleuclair;
            int E;
            int H;
            System.DateTime HEUR;
            System.Drawing.Point[] Rect1;
            System.Drawing.Image IMLOGO1;
            System.Drawing.Point Rect21;
            System.Drawing.Point Rect21M;
            System.Drawing.Point Rect31E;
            System.Drawing.Point[] Rect2;
            System.Drawing.Image IMLOGO2;
            System.Drawing.Rectangle ZONE1;
            int I;
            // When Module1.OKbase is 0, a large light-gray diagonal text is painted first, so all
            // later content prints over it. The transform is shifted 90 units right and turned
            // 55°, and the string is drawn at the new origin. The two changes are then undone in
            // reverse order. Undoing them in the other order would leave a residual offset and
            // misplace everything drawn afterwards.
            if ((Module1.OKbase == 0)) {
                e.Graphics.TranslateTransform(90F, 0F);
                e.Graphics.RotateTransform(55);
                e.Graphics.DrawString("    Version  de  présentation", new System.Drawing.Font("Impact", 75F, System.Drawing.FontStyle.Bold), System.Drawing.Brushes.LightGray, 0F, 0F);
                e.Graphics.RotateTransform(-55);
                e.Graphics.TranslateTransform(-90F, 0F);
            }
            // Every line and box uses this single 1-unit black pen. HEUR reads the clock once, so
            // the header shows a single timestamp for the page.
            plume = new System.Drawing.Pen(System.Drawing.Color.Black, 1F);
            HEUR = System.DateTime.Now;
            // Police1, a bold monospaced 10-point font, is used for section titles. Police2 (bold)
            // is used for standard headings, Police7 (regular) for body lines, and Police8
            // (italic) for the provisional-mode advice.
            Police6 = new System.Drawing.Font("Lucida Console", 8F);
            Police7 = new System.Drawing.Font("Times New Roman", 10F);
            Police2 = new System.Drawing.Font("Times New Roman", 10F, System.Drawing.FontStyle.Bold);
            Police8 = new System.Drawing.Font("Times New Roman", 10F, System.Drawing.FontStyle.Italic);
            Police3 = new System.Drawing.Font("Arial", 10F);
            Police1 = new System.Drawing.Font("Lucida Console", 10F, System.Drawing.FontStyle.Bold);
            // H is the line pitch and Marge the left x of body text; both are set again at the
            // title stage. E shifts the framed header block 40 units down, below the version bar.
            H = 16;
            Marge = 60;
            T = 0;
            e.Graphics.ResetClip();
            E = 40;
            // Full report only: this draws the outer page frame from y 60 to 1110 (20 + E, height
            // 1090 − E) and the 64-high box that holds the logos.
            if ((EnteteProvi == 0)) {
                e.Graphics.DrawRectangle(plume, 20, (20 + E), 750, (1090 - E));
                e.Graphics.DrawRectangle(plume, 20, (20 + E), 750, 64);
            }
            // Version bar at y 25, 20 units high, drawn in both modes. The 750, 200 and 500 wide
            // rectangles share one corner, which yields dividers at x 220 and 520. The version
            // string at x 45 and the timestamp at x 545 therefore sit in separate cells.
            e.Graphics.DrawRectangle(plume, 20, 25, 750, 20);
            e.Graphics.DrawRectangle(plume, 20, 25, 200, 20);
            e.Graphics.DrawRectangle(plume, 20, 25, 500, 20);
            // Qdo is a form field used as the scratch string for each line on the page. Each
            // section overwrites it before drawing.
            this.Qdo = ("ATOMCAD + ISICAL v." 
                        + Module1.NomVersion);
            e.Graphics.DrawString(this.Qdo, new System.Drawing.Font("Arial", 8F), System.Drawing.Brushes.Black, 45, 30);
            // Conversions.ToString formats the DateTime with the current culture's date and time
            // pattern.
            e.Graphics.DrawString(("Le " 
                            + Microsoft.VisualBasic.CompilerServices.Conversions.ToString(HEUR)), 
                    new System.Drawing.Font("Arial", 9F), System.Drawing.Brushes.Black, 545, 28);
            // Two 40-high rows sit under the logo box: client name and town on the first,
            // reference, project and date on the second. Each row is a 375-wide and a 750-wide
            // rectangle from x 20, and the narrower one supplies the divider at x 395. Labels go
            // at x 25 and 400, values at 85 and 445, and Tdate1 at 600. Only Tref[1] is printed.
            if ((EnteteProvi == 0)) {
                e.Graphics.DrawRectangle(plume, 20, (84 + E), 375, 40);
                e.Graphics.DrawRectangle(plume, 20, (84 + E), 750, 40);
                e.Graphics.DrawString("Client : ", new System.Drawing.Font("Arial", 12F), System.Drawing.Brushes.Black, 25, (94 + E));
                e.Graphics.DrawString(Module1.Tnom1, new System.Drawing.Font("Arial", 12F, System.Drawing.FontStyle.Bold), System.Drawing.Brushes.Black, 85, (94 + E));
                e.Graphics.DrawString("Ville : ", new System.Drawing.Font("Arial", 12F), System.Drawing.Brushes.Black, 400, (94 + E));
                e.Graphics.DrawString(Module1.Tville1, new System.Drawing.Font("Arial", 12F, System.Drawing.FontStyle.Bold), System.Drawing.Brushes.Black, 445, (94 + E));
                e.Graphics.DrawRectangle(plume, 20, (124 + E), 375, 40);
                e.Graphics.DrawRectangle(plume, 20, (124 + E), 750, 40);
                e.Graphics.DrawString("Ref. : ", new System.Drawing.Font("Arial", 12F), System.Drawing.Brushes.Black, 25, (134 + E));
                e.Graphics.DrawString(Module1.Tref[1], new System.Drawing.Font("Arial", 12F, System.Drawing.FontStyle.Bold), System.Drawing.Brushes.Black, 85, (134 + E));
                e.Graphics.DrawString("Aff. : ", new System.Drawing.Font("Arial", 12F), System.Drawing.Brushes.Black, 400, (134 + E));
                e.Graphics.DrawString(Module1.Taff1, new System.Drawing.Font("Arial", 12F, System.Drawing.FontStyle.Bold), System.Drawing.Brushes.Black, 445, (134 + E));
                e.Graphics.DrawString(Module1.Tdate1, new System.Drawing.Font("Arial", 12F), System.Drawing.Brushes.Black, 600, (134 + E));
                // Title band: a light-blue fill two units inside the frame (x 22 to 768, y 206 to
                // 242) with a rule at y 244 and Hypodo[1] drawn at y 215. In the else branch the
                // same Hypodo[1] goes at y 80, with no band and no client rows.
                fondbleuclair = new System.Drawing.SolidBrush(System.Drawing.Color.LightBlue);
                e.Graphics.FillRectangle(fondbleuclair, 22, 206, 746, 36);
                e.Graphics.DrawLine(plume, 20, 244, 770, 244);
                this.Qdo = Module1.Hypodo[1];
                e.Graphics.DrawString(this.Qdo, new System.Drawing.Font("Arial", 12F, System.Drawing.FontStyle.Bold), System.Drawing.Brushes.Black, 30, 215);
            }
            else {
                this.Qdo = Module1.Hypodo[1];
                e.Graphics.DrawString(this.Qdo, new System.Drawing.Font("Arial", 12F, System.Drawing.FontStyle.Bold), System.Drawing.Brushes.Black, 30, 80);
            }
            // The logos use the three-point DrawImage overload (upper-left, upper-right,
            // lower-left), which stretches the bitmap to fit whatever its pixel size. Here that is
            // a 271×60 box at (22, 62), two units inside the frame top at 60. posicaX and posicay
            // are form fields, overwritten for each logo.
            if ((EnteteProvi == 0)) {
                int L;
                int H1;
                L = 271;
                H1 = 60;
                posicaX = 22;
                posicay = (20 + (E + 2));
                try {
                    // The path is built with a backslash, and then every backslash is turned into
                    // a slash before loading. If the file is missing or unreadable, FromFile
                    // throws. The catch shows a message box and the page continues without that
                    // logo. The box appears again every time the page is rendered.
                    IMLOGO1 = System.Drawing.Image.FromFile((Module1.dossinstal + "\\logoatomcad.bmp").Replace("\\", "/"));
                    Rect1 = new System.Drawing.Point[] {
                        new System.Drawing.Point(posicaX, posicay),
                        new System.Drawing.Point((posicaX + L), posicay),
                        new System.Drawing.Point(posicaX, (posicay + H1))};
                    e.Graphics.DrawImage(IMLOGO1, Rect1);
                }
                catch (System.Exception ex) {
                    // SetProjectError and ClearProjectError keep the VB Err object in step with
                    // the caught exception, as the VB runtime does around Try/Catch.
                    Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(ex);
                    Microsoft.VisualBasic.Interaction.MsgBox("Il n'y a pas de LOGO 'logoatomcad.bmp' ", Microsoft.VisualBasic.MsgBoxStyle.OkOnly, "Atomcad");
                    Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
                }
			
                // The second box starts at x 295, two units after the first box ends (22 + 271 =
                // 293). It is 460×60, the size the error message names.
                L = 460;
                H1 = 60;
                posicaX = 295;
                posicay = (20 + (E + 2));
                try {
                    IMLOGO2 = System.Drawing.Image.FromFile((Module1.dossinstal + "\\logosocial.bmp").Replace("\\", "/"));
                    Rect21 = new System.Drawing.Point(posicaX, posicay);
                    Rect21M = new System.Drawing.Point((posicaX + L), posicay);
                    Rect31E = new System.Drawing.Point(posicaX, (posicay + H1));
                    Rect2 = new System.Drawing.Point[] {
                        Rect21,
                        Rect21M,
                        Rect31E};
                    e.Graphics.DrawImage(IMLOGO2, Rect2);
                }
                catch (System.Exception ex) {
                    Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(ex);
                    Microsoft.VisualBasic.Interaction.MsgBox("Il n'y a pas de LOGO 'logosocial.bmp' (taille 460 x 60 pixels) ", Microsoft.VisualBasic.MsgBoxStyle.OkOnly, "Atomcad");
                    Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
                }
            }
            // The 3D view band starts at Hau2. Its default is 660; it moves up to 550 for TypCal
            // 0, and for TypCal 2 when SismiqEnCours is above 2.
            if ((EnteteProvi == 0)) {
                Hau2 = 660;
                if ((TypCal == 0)) {
                    Hau2 = 550;
                }
			
                if (((TypCal == 2) 
                            && (Module1.SismiqEnCours > 2))) {
                    Hau2 = 550;
                }
			
                // Rectangle takes x, y, width and height, so cliX2i and cliY2i act as sizes here.
                // The clip spans x 27 to 768 and y Hau2 to Hau2 + 445 (660 to 1105 by default, 550
                // to 995 otherwise). All four clip values are form fields and stay set after
                // printing.
                cliX1i = 27;
                cliY1i = Hau2;
                cliX2i = 741;
                cliY2i = 445;
                ZONE1 = new System.Drawing.Rectangle(cliX1i, cliY1i, cliX2i, cliY2i);
                e.Graphics.SetClip(ZONE1);
                // ModeIsi and typdess are forced to "3D" before regenere and epure run. Imprime is
                // 1 only while epure runs, and the four counters are zeroed just before it. Rapp
                // is set to 0.51 before SRisi3D1 receives the page Graphics and Hau2. The clip is
                // reset right afterwards, so text drawn later is not cut to the view band.
                ModeIsi = "3D";
                typdess = "3D";
                this.regenere();
                Imprime = 1;
                LigneP1 = 0;
                LigneC1 = 0;
                IPolyg1 = 0;
                LigneS1 = 0;
                this.epure();
                Imprime = 0;
                Rapp = 0.51;
                this.SRisi3D1(e, Hau2);
                e.Graphics.ResetClip();
            }
			
            // In the full report, body text starts at y 250 with a 16-unit pitch; the provisional
            // branch starts at y 120 with 18. When none of the TypCal or SismiqEnCours branches
            // matches, Qdo is not assigned here, and the title line draws whatever Qdo last held.
            if ((EnteteProvi == 0)) {
                T = 250;
                Marge = 60;
                H = 16;
                if ((TypCal == 0)) {
                    this.Qdo = "HYPOTHESES GENERALES";
                }
			
                if ((TypCal == 1)) {
                    if ((OptimiMacro == 0)) {
                        this.Qdo = "HYPOTHESES GENERALES - calculs selon CM66";
                    }
                    else {
                        this.Qdo = "CALCUL MACRO-EXPRESS selon CM66";
                    }
                }
			
                if ((TypCal == 2)) {
                    if ((Module1.SismiqEnCours == 0)) {
                        this.Qdo = "HYPOTHESES GENERALES - BATIMENT selon EUROCODES";
                    }
				
                    if ((Module1.SismiqEnCours == 1)) {
                        this.Qdo = "HYPOTHESES GENERALES - BATIMENT PARASISMIQUE selon Eurocode 8";
                    }
				
                    if ((Module1.SismiqEnCours == 2)) {
                        this.Qdo = "HYPOTHESES GENERALES - STRUCTURE selon EUROCODES";
                    }
				
                    if ((Module1.SismiqEnCours == 3)) {
                        this.Qdo = "HYPOTHESES GENERALES - POUTRE PLANCHER selon EUROCODES";
                    }
				
                    if ((Module1.SismiqEnCours == 4)) {
                        this.Qdo = "HYPOTHESES GENERALES - STABILITE au VENT selon EUROCODES";
                    }
				
                    if ((Module1.SismiqEnCours > 4)) {
                        this.Qdo = "HYPOTHESES GENERALES - STRUCTURE ???? selon EUROCODES";
                    }
                }
			
                e.Graphics.DrawString(this.Qdo, Police1, System.Drawing.Brushes.Black, Marge, T);
                // Half step after the title. With T = 250 and H = 16 the dashed underline lands at
                // 258, and the full step before the next section brings T to 274. In provisional
                // mode the values are 120, then 129, then 147. The underline is omitted when
                // OptimiMacro is 1.
                T = System.Convert.ToInt32(System.Math.Round((T + (H * 0.5))));
                this.Qdo = "--------------------";
                if ((OptimiMacro == 0)) {
                    e.Graphics.DrawString(this.Qdo, Police1, System.Drawing.Brushes.Black, Marge, T);
                }
			
            }
            else {
                T = 120;
                Marge = 60;
                H = 18;
                if ((TypCal == 0)) {
                    this.Qdo = "HYPOTHESES GENERALES";
                }
			
                if ((TypCal == 1)) {
                    this.Qdo = "Hypothèses PROVISOIRES pour aider à saisir les charges selon règles CM66";
                }
			
                if ((TypCal == 2)) {
                    if ((Module1.SismiqEnCours == 1)) {
                        this.Qdo = "Hypothèses PROVISOIRES pour aider à saisir les charges selon EUROCODE PARASISMIQUE";
                    }
                    else {
                        this.Qdo = "Hypothèses PROVISOIRES pour aider à saisir les charges selon EUROCODE";
                    }
                }
			
                e.Graphics.DrawString(this.Qdo, Police1, System.Drawing.Brushes.Black, Marge, T);
                T = System.Convert.ToInt32(System.Math.Round((T + (H * 0.5))));
            }
			
            T = (T + H);
            // Macro summary line. Macro[90] = 0 reads closed and any other value reads open,
            // followed by Macro[1] x Macro[11]. Each height is printed as its difference from
            // Macro[2]; for example, Macro[3] = 106.5 and Macro[2] = 100 print "Ht.bas 6.5".
            // MacroCHA 1 or 2 picks the label of the second height, and other values print no
            // heights at all. The parapet, crane and canopy parts are appended only when
            // Macro[50], Macro[40] or Macro[55] is exactly 1.
            if ((OptimiMacro == 1)) {
                if ((Macro[90] == 0)) {
                    this.Qdo = "Bâtiment fermé  ";
                }
                else {
                    this.Qdo = "Bâtiment ouvert  ";
                }
			
                this.Qdo = (this.Qdo 
                            + (Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Macro[1]) + (" x " 
                            + (Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Macro[11]) + "  "))));
                if ((Module1.MacroCHA == 1)) {
                    this.Qdo = (this.Qdo + ("   Ht.bas " 
                                + (Microsoft.VisualBasic.CompilerServices.Conversions.ToString((Macro[3] - Macro[2])) 
                                + ("   Ht.faitage " 
                                + Microsoft.VisualBasic.CompilerServices.Conversions.ToString((Macro[4] - Macro[2]))))));
                }
			
                if ((Module1.MacroCHA == 2)) {
                    this.Qdo = (this.Qdo + ("   Ht.bas " 
                                + (Microsoft.VisualBasic.CompilerServices.Conversions.ToString((Macro[3] - Macro[2])) 
                                + ("   Ht.haut " 
                                + Microsoft.VisualBasic.CompilerServices.Conversions.ToString((Macro[4] - Macro[2]))))));
                }
			
                if ((Macro[50] == 1)) {
                    this.Qdo = (this.Qdo + ("   Ht.acrot. " + Microsoft.VisualBasic.CompilerServices.Conversions.ToString((Macro[52] - Macro[2]))));
                }
			
                if ((Macro[40] == 1)) {
                    this.Qdo = (this.Qdo + ("   Ht.cr. " + Microsoft.VisualBasic.CompilerServices.Conversions.ToString((Macro[41] - Macro[2]))));
                }
			
                if ((Macro[55] == 1)) {
                    this.Qdo = (this.Qdo + ("   Auvent Lg. " + Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Macro[56])));
                }
			
                e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                T = (T + H);
            }
			
            // The structure weight is printed only in the full report. An extra blank row comes
            // before it when SismiqEnCours is above 1.
            if ((EnteteProvi == 0)) {
                if ((Module1.SismiqEnCours > 1)) {
                    T = (T + H);
                }
			
                // The loop runs over bars 1 to B1i. For each bar it takes the length between the
                // bar's two end nodes, using only columns 1 and 2 of NN1, and multiplies it by
                // CR1[j, 9], where j is the bar's rounded TB1 entry. Node numbers are stored as
                // doubles in BB1 and rounded before they index NN1. Example: nodes at (0, 0) and
                // (3, 4) give Lg = 5, and CR1[j, 9] = 20 adds 100. If B1i is below 1 the loop does
                // not run and 0 kg is printed. jj, j, Lg and Poids are form fields and keep the
                // last bar's values.
                Poids = 0;
                jj = 1;
                I = B1i;
                for (; (jj <= I); 
                jj = (jj + 1)) {
                    Lg = System.Math.Sqrt((System.Math.Pow((NN1[System.Convert.ToInt32(System.Math.Round(BB1[jj, 1])), 1] - NN1[System.Convert.ToInt32(System.Math.Round(BB1[jj, 2])), 1]), 2) 
                                + System.Math.Pow((NN1[System.Convert.ToInt32(System.Math.Round(BB1[jj, 1])), 2] - NN1[System.Convert.ToInt32(System.Math.Round(BB1[jj, 2])), 2]), 2)));
                    j = System.Convert.ToInt32(System.Math.Round(TB1[jj]));
                    Poids = (Poids + (Lg * CR1[j, 9]));
                }
			
                // Math.Round to 0 decimals rounds halves to the even neighbour, so 1234.5 prints
                // as 1234.
                this.Qdo = ("Poids brut STRUCTURE :   " 
                            + (Microsoft.VisualBasic.CompilerServices.Conversions.ToString(System.Math.Round(Poids, 0)) + " kg"));
                e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                T = (T + H);
                // Spacing after the weight: one extra row for TypCal 0, and one for TypCal 2 when
                // SismiqEnCours is above 0.
                if ((TypCal == 0)) {
                    T = (T + H);
                }
			
                if (((TypCal == 2) 
                            && (Module1.SismiqEnCours > 0))) {
                    T = (T + H);
                }
			
            }
			
            // The span and roof lines print for CM66 and Eurocode jobs only when SismiqEnCours is
            // 0. The span Hypodo[29] and the coefficient Hypodo[30] shown here are the same values
            // later multiplied into the suggested snow line loads.
            if (((TypCal == 1) 
                        || (TypCal == 2))) {
                if ((Module1.SismiqEnCours == 0)) {
                    this.Qdo = ("Longueur TRAVEE : " 
                                + (Module1.Hypodo[29] + (" m      Coeff. CONTINUITE PANNES : " + Module1.Hypodo[30])));
                    e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                    T = System.Convert.ToInt32(System.Math.Round((T + (H * 1.5))));
                    this.Qdo = "TOITURE : ";
                    e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                    // An empty Hypodo[11] is replaced by the word "Couverture". The values are
                    // drawn 85 units further right, on the same row as the "TOITURE : " label.
                    if ((Microsoft.VisualBasic.CompilerServices.Operators.CompareString(Module1.Hypodo[11], "", false) != 0)) {
                        this.Qdo = Module1.Hypodo[11];
                    }
                    else {
                        this.Qdo = "Couverture";
                    }
				
                    this.Qdo = (this.Qdo 
                                + (" " 
                                + (Module1.Hypodo[12] + (" kg/m²    Ossature (traverses et pannes) " 
                                + (Module1.Hypodo[13] + " kg/m²")))));
                    e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, (Marge + 85), T);
                    T = (T + H);
                    // The test is a binary text comparison with "0", so only that exact string
                    // suppresses a part; "0.0" would print. Example: Hypodo[15] = "0" and
                    // Hypodo[17] = "12" give a line that starts with four spaces, then Hypodo[16]
                    // and "12 kg/m²".
                    if (((Microsoft.VisualBasic.CompilerServices.Operators.CompareString(Module1.Hypodo[15], "0", false) != 0) 
                                || (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(Module1.Hypodo[17], "0", false) != 0))) {
                        this.Qdo = "";
                        if ((Microsoft.VisualBasic.CompilerServices.Operators.CompareString(Module1.Hypodo[15], "0", false) != 0)) {
                            this.Qdo = (this.Qdo + (Module1.Hypodo[14] 
                                        + (" " 
                                        + (Module1.Hypodo[15] + " kg/m²"))));
                        }
                        if ((Microsoft.VisualBasic.CompilerServices.Operators.CompareString(Module1.Hypodo[17], "0", false) != 0)) {
                            this.Qdo = (this.Qdo + ("    " + (Module1.Hypodo[16] + (" " 
                                        + (Module1.Hypodo[17] + " kg/m²")))));
                        }
                        e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, (Marge + 85), T);
                        T = (T + H);
                    }
				
                    T = System.Convert.ToInt32(System.Math.Round((T + (H * 0.5))));
                }
			
            }
			
            // Full Eurocode reports with SismiqEnCours below 3 show a Yes/No box with No as the
            // default button. The question is asked each time this page is rendered. Yes draws ten
            // fixed rows of text, then adds a half-row gap.
            if ((EnteteProvi == 0)) {
                if (((TypCal == 2) 
                            && (Module1.SismiqEnCours < 3))) {
                    Reponse = Microsoft.VisualBasic.Interaction.MsgBox("On imprime les généralités sur l'Eurocode , ELU, ELS  ? ", Microsoft.VisualBasic.MsgBoxStyle.YesNo | Microsoft.VisualBasic.MsgBoxStyle.DefaultButton2, "Impression généralités Eurocode");
                    if ((Reponse == Microsoft.VisualBasic.MsgBoxResult.Yes)) {
                        // The bold heading and the situation text at Marge + 80 share one row, so
                        // T advances only after the second string.
                        this.Qdo = "Eurocode 0";
                        e.Graphics.DrawString(this.Qdo, Police2, System.Drawing.Brushes.Black, Marge, T);
                        this.Qdo = "Bâtiment acier en France métropolitaine en situation de projet durable (ou transitoire)";
                        e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, (Marge + 80), T);
                        T = (T + H);
                        this.Qdo = "Combinaisons d\'actions ELU = états limites ultimes";
                        e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                        T = (T + H);
                        this.Qdo = "     - combinaisons d\'actions fondamentales (Permanente + 1 ou 2 actions variables)";
                        e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                        T = (T + H);
                        this.Qdo = "     - combinaisons d\'actions accidentelles (Ex.: Permanente + Neige accidentelle ou Sismique + 0 ou 1 action variable)";
                        e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                        T = (T + H);
                        this.Qdo = "       -----> pour résistance des sections transversales et résistance des barres aux instabilités";
                        e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                        T = (T + H);
                        this.Qdo = "       -----> pour descentes de charges et calcul des assemblages";
                        e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                        T = (T + H);
                        this.Qdo = "Combinaisons d\'actions ELS = états limites de service (sans objet pour sismique Eurocode 8) ";
                        e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                        T = (T + H);
                        this.Qdo = "     - combinaisons caractéristiques (idem combinaisons fondamentales ELU mais avec coefficients pondération =1";
                        e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                        T = (T + H);
                        this.Qdo = "       -----> pour étude des déformations verticales et horizontales";
                        e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                        T = (T + H);
                        this.Qdo = "NOTA : Toutes les combinaisons possibles sont étudiées.";
                        e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                        T = (T + H);
                        T = System.Convert.ToInt32(System.Math.Round((T + (H * 0.5))));
                    }
				
                }
			
            }
			
            if ((TypCal == 1)) {
                if ((Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[22]) == 2000)) {
                    this.Qdo = ("Neige normale imposée : " 
                                + (Module1.Hypodo[20] + (" kg/m²    Neige extrême imposée : " + (Module1.Hypodo[21] + " kg/m²"))));
                    e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                    T = (T + H);
                }
                else {
                    this.Qdo = ("NEIGE région : " 
                                + (Module1.Hypodo[18] + ("    Altitude : " 
                                + (Module1.Hypodo[19] + " m"))));
                    e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                    T = (T + H);
                    this.Qdo = ("Neige normale : " 
                                + (Module1.Hypodo[20] + (" kg/m²    Neige extrême : " 
                                + (Module1.Hypodo[21] + (" kg/m²    Neige accidentelle : " 
                                + (Module1.Hypodo[22] + " kg/m²"))))));
                    e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                    T = (T + H);
                }
			
                // In this CM66 wind block, Hypodo[24] to [28] hold region, site coefficient, base
                // pressure and the two wind speeds. Under TypCal 2 the same indices carry other
                // meanings; for instance, Hypodo[26] = "1" switches on the seismic block. What an
                // index means therefore depends on TypCal.
                T = System.Convert.ToInt32(System.Math.Round((T + (H * 0.5))));
                this.Qdo = ("VENT région : " 
                            + (Module1.Hypodo[24] + ("   Coeff. SITE : " 
                            + (Module1.Hypodo[25] + ("   PRESSION de BASE : " 
                            + (Module1.Hypodo[26] + " kg/m²"))))));
                e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                T = (T + H);
                this.Qdo = ("Vent normal : " 
                            + (Module1.Hypodo[27] + (" km/h     Vent extrême : " 
                            + (Module1.Hypodo[28] + " km/h"))));
                e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                T = System.Convert.ToInt32(System.Math.Round((T + (H * 1.5))));
                // The macro calculation ends the page here. It draws the optional crane line (only
                // when Macro[40] is 1 and Macro[70] is nonzero), the limit criteria with
                // Macro[26], and the prepared QdoMacro text at Marge + 20. It then shows a message
                // box and returns. The return skips the Eurocode sections, the Hypodo[41..60]
                // listing, the EnteteProvi reset and the final regenere call.
                if ((OptimiMacro == 1)) {
                    if (((Macro[40] == 1) 
                                && (Macro[70] != 0))) {
                        this.Qdo = ("PONT " 
                                    + (Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Macro[70]) 
                                    + (" T    Vmaxi= " 
                                    + (Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Macro[71]) 
                                    + (" kg    Hmaxi= " 
                                    + (Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Macro[72]) 
                                    + (" kg    Vmini=" 
                                    + (Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Macro[73]) 
                                    + (" kg    Hmini= " 
                                    + (Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Macro[74]) + " kg"))))))))));
                        e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                        T = System.Convert.ToInt32(System.Math.Round((T + (H * 1.5))));
                    }
				
                    this.Qdo = ("IL FAUT :  contraintes < " 
                                + (Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Macro[26]) + " , flèche verticale < 1/200è portée , déplacement horizontal < 1/150è Ht poteau"));
                    e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, (Marge + 20), T);
                    T = System.Convert.ToInt32(System.Math.Round((T + (H * 1.5))));
                    e.Graphics.DrawString(this.QdoMacro, Police7, System.Drawing.Brushes.Black, (Marge + 20), T);
                    // The box blocks until it is dismissed, while the page is still being
                    // rendered.
                    Microsoft.VisualBasic.Interaction.MsgBox("Cliquez ce bouton pour IMPRIMER", Microsoft.VisualBasic.MsgBoxStyle.OkOnly, "Atomcad");
                    e.Graphics.ResetClip();
                    return;
                }
			
            }
			
            // The Eurocode snow block prints only when the region Hypodo[18] is not empty.
            // Hypodo[71] selects the slope layout: 1, 2 or 3, each with a .1 variant, matched by
            // exact double equality after parsing; the .1 variants also add the parapet line
            // below. The building-type text is drawn only inside these branches, so for any other
            // value it is built but never printed.
            if ((TypCal == 2)) {
                if ((Microsoft.VisualBasic.CompilerServices.Operators.CompareString(Module1.Hypodo[18], "", false) != 0)) {
                    T = System.Convert.ToInt32(System.Math.Round((T + (H * 0.5))));
                    this.Qdo = "NEIGE selon Eurocode 1-3 et Annexe nationale NF EN 1991-1-3/NA de Mai 2007";
                    e.Graphics.DrawString(this.Qdo, Police2, System.Drawing.Brushes.Black, Marge, T);
                    T = (T + H);
                    this.Qdo = ("Région : " 
                                + (Module1.Hypodo[18] + ("     Neige de base à <200m : Sk0= " 
                                + (Module1.Hypodo[20] + " kg/m²"))));
                    e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                    T = (T + H);
                    this.Qdo = ("Neige à l'altitude +" 
                                + (Module1.Hypodo[19] + (" m : Sk= " 
                                + (Module1.Hypodo[21] + " kg/m²"))));
                    e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                    T = (T + H);
                    this.Qdo = ("Neige exceptionnelle : Sad= " 
                                + (Module1.Hypodo[22] + " kg/m²"));
                    e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                    T = (T + H);
                    this.Qdo = ("Coeff. d\'exposition : Ce= " 
                                + (Module1.Hypodo[23] + ("     Coeff. thermique : Ct= " + Module1.Hypodo[25])));
                    e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                    T = (T + H);
                    this.Qdo = ("Bâtiment type  \' " 
                                + (Module1.Hypodo[70] + " \'"));
                    if (((Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[71]) == 1) 
                                || (Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[71]) == 1.1))) {
                        this.Qdo = (this.Qdo + ("  Angle versant: " 
                                    + (Module1.Hypodo[72] + ("°  mu1= " + Module1.Hypodo[73]))));
                        e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                        T = (T + H);
                    }
				
                    if (((Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[71]) == 2) 
                                || (Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[71]) == 2.1))) {
                        this.Qdo = (this.Qdo + ("  Angle versant / : " 
                                    + (Module1.Hypodo[72] + ("°  mu1= " + Module1.Hypodo[73]))));
                        this.Qdo = (this.Qdo + ("  Angle versant \\ : " 
                                    + (Module1.Hypodo[74] + ("°  mu1= " + Module1.Hypodo[75]))));
                        e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                        T = (T + H);
                    }
				
                    if (((Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[71]) == 3) 
                                || (Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[71]) == 3.1))) {
                        this.Qdo = (this.Qdo + ("  Angle versant / : " 
                                    + (Module1.Hypodo[72] + ("°  mu1= " + Module1.Hypodo[73]))));
                        this.Qdo = (this.Qdo + ("  Angle versant \\ : " 
                                    + (Module1.Hypodo[74] + ("°  mu1= " + Module1.Hypodo[75]))));
                        e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                        T = (T + H);
                        this.Qdo = ("Noue entre 2 versants : mu2= " 
                                    + (Module1.Hypodo[76] + " dégressif jusqu\'à \'mu1\' de fin de versant"));
                        e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                        T = (T + H);
                        // Valley advice appears only in provisional mode with SismiqEnCours 0.
                        // Each suggested load is Sk (Hypodo[21]) × span (Hypodo[29]) × coefficient
                        // (Hypodo[30]) × a shape value between mu1 (Hypodo[73]) and mu2
                        // (Hypodo[76]). The result is rounded and then negated, so every load
                        // prints as negative.
                        if (((EnteteProvi == 1) 
                                    && (Module1.SismiqEnCours == 0))) {
                            this.Qdo = "Vous aurez besoin de nouveaux noeuds pour installer l\'accumulation de neige du centre noue jusqu\'en haut de versant.";
                            e.Graphics.DrawString(this.Qdo, Police8, System.Drawing.Brushes.Black, Marge, T);
                            T = (T + H);
                            this.Qdo = "Nous vous suggérons 2 solutions pour approcher au plus près la réalité de l\'accumulation :";
                            e.Graphics.DrawString(this.Qdo, Police8, System.Drawing.Brushes.Black, Marge, T);
                            T = (T + H);
                            // The two-part scheme uses 0.75 and 0.25 of the mu2 − mu1 gap, which
                            // are the midpoint values of each half of a linear drop from mu2 to
                            // mu1. Example: Sk 45, span 6, coefficient 1.25, mu1 0.8 and mu2 1.6
                            // give 337.5 per unit of mu. A mu of 1.4 gives 472.5, which rounds to
                            // the even 472 and prints as −472; a mu of 1.0 gives 337.5 and prints
                            // as −338.
                            EcVmu = (Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[76]) 
                                        - Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[73]));
                            VmuA = ((Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[21]) * Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[29])) 
                                        * (Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[30]) * (Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[73]) + (EcVmu * 0.75))));
                            VmuA = (-1 * System.Math.Round(VmuA, 0));
                            VmuB = ((Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[21]) * Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[29])) 
                                        * (Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[30]) * (Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[73]) + (EcVmu * 0.25))));
                            VmuB = (-1 * System.Math.Round(VmuB, 0));
                            this.Qdo = ("  - soit " 
                                        + (Microsoft.VisualBasic.CompilerServices.Conversions.ToString(VmuA) 
                                        + (" kg/ml sur moitié basse du versant et " 
                                        + (Microsoft.VisualBasic.CompilerServices.Conversions.ToString(VmuB) + " kg/ml sur le reste (suffisamment précis)"))));
                            e.Graphics.DrawString(this.Qdo, Police8, System.Drawing.Brushes.Black, Marge, T);
                            T = (T + H);
                            // EcVmu is divided in place, so the three-part scheme must follow the
                            // two-part one. The factors 5, 3 and 1 sixths are the midpoint values
                            // of each third of the same drop. With the example above, each sixth
                            // is 0.8 / 6 ≈ 0.133, giving mu 1.467, 1.2 and 0.933 and printed loads
                            // of −495, −405 and −315.
                            EcVmu = (EcVmu / 6);
                            VmuA = ((Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[21]) * Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[29])) 
                                        * (Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[30]) * (Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[73]) + (EcVmu * 5))));
                            VmuA = (-1 * System.Math.Round(VmuA, 0));
                            VmuB = ((Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[21]) * Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[29])) 
                                        * (Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[30]) * (Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[73]) + (EcVmu * 3))));
                            VmuB = (-1 * System.Math.Round(VmuB, 0));
                            VmuC = ((Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[21]) * Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[29])) 
                                        * (Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[30]) * (Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[73]) + (EcVmu * 1))));
                            VmuC = (-1 * System.Math.Round(VmuC, 0));
                            this.Qdo = ("  - ou " 
                                        + (Microsoft.VisualBasic.CompilerServices.Conversions.ToString(VmuA) 
                                        + (" kg/ml sur 1er tiers bas du versant , " 
                                        + (Microsoft.VisualBasic.CompilerServices.Conversions.ToString(VmuB) 
                                        + (" kg/ml sur le 2ème tiers et " 
                                        + (Microsoft.VisualBasic.CompilerServices.Conversions.ToString(VmuC) + " kg/ml sur le reste"))))));
                            e.Graphics.DrawString(this.Qdo, Police8, System.Drawing.Brushes.Black, Marge, T);
                            // A two-row gap follows the valley advice.
                            T = (T + (H * 2));
                        }
				
                    }
				
                    // The parapet line prints only for the .1 slope layouts. It shows the height
                    // Hypodo[77], mu2 Hypodo[79] and the drift length Hypodo[78].
                    if (((Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[71]) == 1.1) 
                                || ((Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[71]) == 2.1) 
                                || (Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[71]) == 3.1)))) {
                        this.Qdo = ("Acrotère Ht. " 
                                    + (Module1.Hypodo[77] + (" m  mu2= " 
                                    + (Module1.Hypodo[79] + ("  sur " 
                                    + (Module1.Hypodo[78] + " m dégressif jusqu\'à \'mu1\'"))))));
                        e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                        T = (T + H);
                        if (((EnteteProvi == 1) 
                                    && (Module1.SismiqEnCours == 0))) {
                            this.Qdo = "Vous aurez besoin de nouveaux noeuds pour installer l\'accumulation de neige contre les acrotères :";
                            e.Graphics.DrawString(this.Qdo, Police8, System.Drawing.Brushes.Black, Marge, T);
                            T = (T + H);
                            this.Qdo = ("   - un noeud à " 
                                        + (Module1.Hypodo[78] + " m  depuis le pied de l\'acrotère + plus éventuellement un noeud intermédiaire"));
                            e.Graphics.DrawString(this.Qdo, Police8, System.Drawing.Brushes.Black, Marge, T);
                            T = (T + H);
                            // The parapet advice uses the same product with mu2 taken from
                            // Hypodo[79]. It applies 0.75 and 0.25 of the gap over the first and
                            // second halves of the drift length, then plain mu1 beyond it. Example
                            // with mu1 0.8, mu2 2.0, length 4 and 337.5 per unit of mu: 573.75
                            // gives −574 on 0 to 2 m, 371.25 gives −371 on 2 to 4 m, and −270
                            // applies after that.
                            VmuA = ((Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[21]) * Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[29])) 
                                        * (Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[30]) * (Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[73]) + ((Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[79]) - Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[73])) 
                                            * 0.75))));
                            VmuA = (-1 * System.Math.Round(VmuA, 0));
                            VmuB = ((Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[21]) * Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[29])) 
                                        * (Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[30]) * (Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[73]) + ((Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[79]) - Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[73])) 
                                            * 0.25))));
                            VmuB = (-1 * System.Math.Round(VmuB, 0));
                            VmuC = ((Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[21]) * Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[29])) 
                                        * (Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[30]) * Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[73])));
                            VmuC = (-1 * System.Math.Round(VmuC, 0));
                            // Half the drift length is printed through Conversions.ToString of the
                            // quotient, so a length of 4 shows 2 and a length of 5 shows 2.5.
                            this.Qdo = ("Nous vous suggérons d\'appliquer " 
                                        + (Microsoft.VisualBasic.CompilerServices.Conversions.ToString(VmuA) 
                                        + (" kg/ml sur " 
                                        + (Microsoft.VisualBasic.CompilerServices.Conversions.ToString((Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[78]) / 2)) 
                                        + (" m et " 
                                        + (Microsoft.VisualBasic.CompilerServices.Conversions.ToString(VmuB) 
                                        + (" kg/ml de " 
                                        + (Microsoft.VisualBasic.CompilerServices.Conversions.ToString((Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[78]) / 2)) 
                                        + (" m à " 
                                        + (Module1.Hypodo[78] + (" m , puis " 
                                        + (Microsoft.VisualBasic.CompilerServices.Conversions.ToString(VmuC) + " kg/ml sur le reste"))))))))))));
                            e.Graphics.DrawString(this.Qdo, Police8, System.Drawing.Brushes.Black, Marge, T);
                            T = (T + (H * 2));
                        }
				
                    }
				
                    // The anti-slip and roof-overhang notes print only when SismiqEnCours is 0.
                    if ((Module1.SismiqEnCours == 0)) {
                        this.Qdo = "Systemes anti glissement : NON PREVU     Majoration de +20kg/m² sur 2 m en noue de pente<3% : A VOIR";
                        e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                        T = (T + H);
                        // Val reads the leading number of the altitude Hypodo[19] and returns 0
                        // when there is none. Missing text therefore falls into the below-900
                        // wording.
                        if ((Microsoft.VisualBasic.Conversion.Val(Module1.Hypodo[19]) > 900)) {
                            this.Qdo = "Charge débord toit à + de 900m : A ETUDIER";
                        }
                        else {
                            this.Qdo = "Charge débord toit : NEANT (altitude <900m) ";
                        }
				
                        e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                    }
				
                    // A two-row gap follows the snow block; the seismic block takes one of these
                    // rows back.
                    T = (T + (H * 2));
                }
			
                // The seismic block prints only when Hypodo[26] is exactly "1". When the snow
                // block printed just before it, T steps back one row, so the two blocks are
                // separated by one blank row instead of two.
                if ((Microsoft.VisualBasic.CompilerServices.Operators.CompareString(Module1.Hypodo[26], "1", false) == 0)) {
                    if ((Microsoft.VisualBasic.CompilerServices.Operators.CompareString(Module1.Hypodo[18], "", false) != 0)) {
                        T = (T - H);
                    }
				
                    this.Qdo = "SISMICITE selon Eurocode 8  NF EN 1998-1 sept.2005 + NA déc.2013";
                    e.Graphics.DrawString(this.Qdo, Police2, System.Drawing.Brushes.Black, Marge, T);
                    T = (T + H);
                    this.Qdo = ("Zone sismique : " 
                                + (Module1.Hypodo[27] + ("     Agr=" 
                                + (Module1.Hypodo[28] + " m/s²"))));
                    e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                    T = (T + H);
                    this.Qdo = ("Catégorie de bâtiment : " 
                                + (Module1.Hypodo[31] + ("     Ag=Agr*Gamma_i ---> " 
                                + (Module1.Hypodo[28] + ("*" 
                                + (Module1.Hypodo[32] + (" = " 
                                + (Module1.Hypodo[65] + " m/s²"))))))));
                    e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                    T = (T + H);
                    this.Qdo = ("Classe de sol : " 
                                + (Module1.Hypodo[33] + ("     Spectre horizontal : S=" 
                                + (Module1.Hypodo[34] + ("  Tb=" 
                                + (Module1.Hypodo[35] + ("  Tc=" 
                                + (Module1.Hypodo[36] + ("  Td=" + Module1.Hypodo[37])))))))));
                    e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                    T = (T + H);
                    // The period line shows the fixed factor 0.085 with Hypodo[61] as the height.
                    // The result is read from Hypodo[40]; nothing is recomputed here.
                    this.Qdo = ("Période T = Ct x H^0.75 ---> 0.085 x " 
                                + (Module1.Hypodo[61] + ("^0.75 ---> T = " 
                                + (Module1.Hypodo[40] + " s"))));
                    e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                    T = (T + H);
                    this.Qdo = ("Classe de ductilité : " 
                                + (Module1.Hypodo[38] + ("     Coefficient de comportement  q = " + Module1.Hypodo[39])));
                    e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                    T = (T + H);
                    this.Qdo = Module1.Hypodo[66];
                    e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                    T = (T + H);
                    this.Qdo = ("Effort tranchant à la base du bâtiment = MASSE TOTALE x " 
                                + (Module1.Hypodo[64] + " x Lambda  "));
                    e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                    T = (T + H);
                    this.Qdo = "( à répartir en forces horizontales à chaque niveau )";
                    e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                    T = (T + H);
                    this.Qdo = "( Lambda = 0.85 si T<=2Tc et plus de 2 étages, ou 1 sinon )";
                    e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                    T = (T + (H * 2));
                }
			
                // The Eurocode wind block prints only when the region Hypodo[24] is not empty. Val
                // is used for height, width, length and slope, so blank or non-numeric text
                // becomes 0 instead of throwing.
                if ((Microsoft.VisualBasic.CompilerServices.Operators.CompareString(Module1.Hypodo[24], "", false) != 0)) {
                    this.Qdo = "VENT selon Eurocode 1-4 et Annexe nationale NF EN 1991-1-4/NA de Mars 2008";
                    e.Graphics.DrawString(this.Qdo, Police2, System.Drawing.Brushes.Black, Marge, T);
                    T = (T + H);
                    hEC = Microsoft.VisualBasic.Conversion.Val(Module1.Hypodo[61]);
                    dEC = Microsoft.VisualBasic.Conversion.Val(Module1.Hypodo[62]);
                    bEC = Microsoft.VisualBasic.Conversion.Val(Module1.Hypodo[63]);
                    AgVG = Microsoft.VisualBasic.Conversion.Val(Module1.Hypodo[72]);
                    this.Qdo = "STRUCTURE interprétée par \'Eurocode Vent\' comme un bâtiment : ";
                    // Any slope strictly between −5° and 5° is labelled a flat roof, whatever the
                    // layout. Otherwise the wording follows Hypodo[71]: single, double or multiple
                    // slopes.
                    if (((Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[71]) == 1) 
                                || (Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[71]) == 1.1))) {
                        if (((AgVG < 5) 
                                    && (AgVG > -5))) {
                            this.Qdo = (this.Qdo + "TOITURE TERRASSE  (versant < 5°) ");
                        }
                        else {
                            this.Qdo = (this.Qdo + "1 VERSANT  (>= 5°)");
                        }
				
                    }
				
                    if (((Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[71]) == 2) 
                                || (Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[71]) == 2.1))) {
                        if (((AgVG < 5) 
                                    && (AgVG > -5))) {
                            this.Qdo = (this.Qdo + "TOITURE TERRASSE  (versant < 5°) ");
                        }
                        else {
                            this.Qdo = (this.Qdo + "2 VERSANTS  (>= 5°)");
                        }
				
                    }
				
                    if (((Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[71]) == 3) 
                                || (Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[71]) == 3.1))) {
                        if (((AgVG < 5) 
                                    && (AgVG > -5))) {
                            this.Qdo = (this.Qdo + "TOITURE TERRASSE  (versant < 5°) ");
                        }
                        else {
                            this.Qdo = (this.Qdo + "TOITURES MULTIPLES  (>= 5°) ");
                        }
				
                    }
				
                    e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                    T = (T + H);
                    this.Qdo = ("Hauteur " 
                                + (Microsoft.VisualBasic.CompilerServices.Conversions.ToString(hEC) 
                                + (" m  -  Largeur " 
                                + (Microsoft.VisualBasic.CompilerServices.Conversions.ToString(dEC) 
                                + (" m  -  Longueur " 
                                + (Microsoft.VisualBasic.CompilerServices.Conversions.ToString(bEC) 
                                + (" m  -  Angle versant " 
                                + (Microsoft.VisualBasic.CompilerServices.Conversions.ToString(AgVG) + "°"))))))));
                    e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                    T = (T + H);
                    this.Qdo = ("Région : " 
                                + (Module1.Hypodo[24] + ("   Hauteur construction depuis le sol : Z= " 
                                + (Module1.Hypodo[34] + " m"))));
                    e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                    T = (T + H);
                    this.Qdo = ("Catégorie de terrain : " 
                                + (Module1.Hypodo[35] + ("      Coeff. d\'exposition : Cez= " 
                                + (Module1.Hypodo[37] + ("  (pour orographie Co=1)   Coeff. structural= " + Module1.Hypodo[67])))));
                    e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                    T = (T + H);
                    // q is reused for two values. First it holds the reference speed converted
                    // from m/s to km/h (×3.6, one decimal; 26 m/s gives 93.6). Then it holds
                    // √(Hypodo[38] × 16.3) × 3.6; for example, 81.5 gives √1328.45 ≈ 36.45,
                    // printed as 131.2 km/h.
                    q = System.Math.Round((Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(Module1.Hypodo[31]) * 3.6), 1);
                    this.Qdo = ("Vitesse de référence à +10m  Vb=Vb0= " 
                                + (Module1.Hypodo[31] + (" m/s   (" 
                                + (Microsoft.VisualBasic.CompilerServices.Conversions.ToString(q) + " km/h)"))));
                    e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                    T = (T + H);
                    q = System.Math.Round((System.Math.Sqrt((Microsoft.VisualBasic.Conversion.Val(Module1.Hypodo[38]) * 16.3)) 
                                    * 3.6), 1);
                    this.Qdo = ("Pression dynamique de pointe à +" 
                                + (Module1.Hypodo[34] + (" m : Qpz= " 
                                + (Module1.Hypodo[38] + (" kg/m²   (" 
                                + (Microsoft.VisualBasic.CompilerServices.Conversions.ToString(q) + " km/h)"))))));
                    e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                    T = (T + H);
                    // Module1.TypVersant is written from the printed data, so printing changes
                    // this shared value. TypVersantV is a copy in which types 3 and 3.1 become 2
                    // and 2.1, so the node advice below uses the two-slope wording for them.
                    Module1.TypVersant = Microsoft.VisualBasic.Conversion.Val(Module1.Hypodo[71]);
                    TypVersantV = Module1.TypVersant;
                    if (((Module1.TypVersant == 3) 
                                || (Module1.TypVersant == 3.1))) {
                        if ((Microsoft.VisualBasic.Conversion.Val(Module1.Hypodo[72]) >= 5)) {
                            this.Qdo = "Bâtiment multiversant : Versants >= 5° , PROVISOIREMENT le bâtiment est traité par excès comme un 2 VERSANTS !";
                            e.Graphics.DrawString(this.Qdo, Police8, System.Drawing.Brushes.Black, Marge, T);
                            T = (T + H);
                        }
				
                        if ((Module1.TypVersant == 3)) {
                            TypVersantV = 2;
                        }
				
                        if ((Module1.TypVersant == 3.1)) {
                            TypVersantV = 2.1;
                        }
				
                    }
				
                    // e is the smaller of twice the height and the length, and each fraction is
                    // rounded to one decimal. Example: h 8 and b 30 give e 16, e/4 = 4, e/10 = 1.6
                    // and e/2 = 8. e/2 is printed only for slopes under 5°, the same case in which
                    // the node advice uses it.
                    this.Qdo = "Vent sur longpan : e= minimum de 2H ou b(longueur bâtiment) ";
                    eB2H = System.Math.Min((hEC * 2), bEC);
                    Esur4 = System.Math.Round((eB2H / 4), 1);
                    Esur10 = System.Math.Round((eB2H / 10), 1);
                    Esur2 = System.Math.Round((eB2H / 2), 1);
                    if ((AgVG < 5)) {
                        this.Qdo = (this.Qdo 
                                    + (" e= " 
                                    + (Microsoft.VisualBasic.CompilerServices.Conversions.ToString(eB2H) 
                                    + ("   e/4= " 
                                    + (Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Esur4) 
                                    + ("   e/10= " 
                                    + (Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Esur10) 
                                    + ("   e/2= " 
                                    + Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Esur2)))))))));
                        e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                        T = (T + H);
                    }
                    else {
                        this.Qdo = (this.Qdo + (" e= " 
                                        + (Microsoft.VisualBasic.CompilerServices.Conversions.ToString(eB2H) 
                                        + ("   e/4= " 
                                        + (Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Esur4) 
                                        + ("   e/10= " 
                                        + Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Esur10)))))));
                        e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                        T = (T + H);
                    }
				
                    // A Hypodo[66] value of 1 adds the note that wind cases were entered manually.
                    if ((Microsoft.VisualBasic.Conversion.Val(Module1.Hypodo[66]) == 1)) {
                        this.Qdo = "NOTA: Les cas de charges et charges VENT ont été saisis manuellement.";
                        e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                        T = (T + H);
                    }
				
                    // The three lines about the correlation reduction factor Kdc (Hypodo[65])
                    // print only when Kdc is neither 0 nor 1. Cdc (Hypodo[64]) picks the usage
                    // sentence: 0 for not used, 1 for all columns, 2 for some columns.
                    Kdc = Microsoft.VisualBasic.Conversion.Val(Module1.Hypodo[65]);
                    Cdc = Microsoft.VisualBasic.Conversion.Val(Module1.Hypodo[64]);
                    if (((Kdc != 1) 
                                && (Kdc != 0))) {
                        this.Qdo = ("Ce bâtiment bénéficie d\'un coefficient de réduction pour défaut de corrélation \'au vent\' et \'sous le vent\' =  " 
                                    + Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Kdc));
                        e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                        T = (T + H);
                        this.Qdo = "à appliquer sur Cpe faces D et E pour diminuer la force horizontale résultante";
                        e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                        T = (T + H);
                        if ((Cdc == 0)) {
                            this.Qdo = "( il n\'a pas été utilisé )";
                        }
				
                        if ((Cdc == 1)) {
                            this.Qdo = "( ce coefficient a été utilisé automatiquement pour tous les poteaux )";
                        }
				
                        if ((Cdc == 2)) {
                            this.Qdo = "( ce coefficient a été utilisé au cas par cas pour certains poteaux )";
                        }
				
                        e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                        T = (T + H);
                    }
				
                    // This is the provisional-mode node advice. Slopes under 5° get nodes at e/10
                    // and e/2 from the windward face. Steeper slopes get the generic e/10 text,
                    // which is replaced by the single- or double-slope wording when TypVersantV
                    // matches. The distances are plan values that the user converts for the slope.
                    if ((EnteteProvi == 1)) {
                        this.Qdo = "Vous aurez besoin de nouveaux noeuds sur les versants de la structure :";
                        e.Graphics.DrawString(this.Qdo, Police8, System.Drawing.Brushes.Black, Marge, T);
                        T = (T + H);
                        if ((AgVG < 5)) {
                            this.Qdo = ("   - 1 noeud à e/10 depuis face au vent et 1 noeud à e/2 , SOIT à " 
                                        + (Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Esur10) 
                                        + (" m  et " 
                                        + (Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Esur2) + " m  (plus les symétriques)"))));
                        }
                        else {
                            this.Qdo = ("   - 1 noeud à e/10 depuis face au vent , SOIT à " 
                                        + (Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Esur10) + " m à convertir selon la pente (plus les symétriques)"));
                            if (((TypVersantV == 1) 
                                        || (TypVersantV == 1.1))) {
                                this.Qdo = ("   - 1 noeud à e/10 depuis bas du versant et 1 noeud à e/10 depuis le haut, SOIT à " 
                                            + (Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Esur10) + " m à convertir selon la pente"));
                            }
				
                            if (((TypVersantV == 2) 
                                        || (TypVersantV == 2.1))) {
                                this.Qdo = ("   - 1 noeud à e/10 depuis bas du versant et 1 noeud à e/10 depuis faitage, SOIT à " 
                                            + (Microsoft.VisualBasic.CompilerServices.Conversions.ToString(Esur10) + " m à convertir selon la pente"));
                            }
                        }
				
                        e.Graphics.DrawString(this.Qdo, Police8, System.Drawing.Brushes.Black, Marge, T);
                        T = (T + H);
                        this.Qdo = "     (si un nouveau noeud se trouve sensiblement près d\'une fin de jarret, utilisez ce dernier)";
                        e.Graphics.DrawString(this.Qdo, Police8, System.Drawing.Brushes.Black, Marge, T);
                        T = (T + H);
                    }
				
                    // A two-row gap follows the wind block.
                    T = (T + (H * 2));
                }
			
            }
			
            // The full report ends with Hypodo[41] to Hypodo[60]: twenty rows drawn in order even
            // when blank, using 20 × 16 = 320 units of height.
            if ((EnteteProvi == 0)) {
                j = 41;
                do {
                    this.Qdo = Module1.Hypodo[j];
                    e.Graphics.DrawString(this.Qdo, Police7, System.Drawing.Brushes.Black, Marge, T);
                    T = (T + H);
                    j = (j + 1);
                }
                while ((j <= 60));
            }
			
            // Resetting EnteteProvi means the next rendering is a full report unless the caller
            // sets the flag again. regenere is then called once more after printing, and the clip
            // is cleared.
            EnteteProvi = 0;
            this.regenere();
            e.Graphics.ResetClip();
        }
    }
}
