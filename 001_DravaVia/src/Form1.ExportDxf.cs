/*
 * Exports the current drawing as a DXF file. It copies a header template into "DXF export" under
 * the install folder, then runs epure() with expDXF raised so that drawing records land in the
 * Pdxf table. It then appends each record as a DXF entity through the dxf14* writers, which share
 * the open StreamWriter and the fields x1..z2, coul, lignedo and pas. Entities are written in
 * three passes: polygons, lines and circles; then kind-4 lines; then texts. An end-of-file
 * template is appended only for the "DXF R14" format.
 */
using System;
using System.Drawing;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using System.Drawing.Drawing2D;
using System.IO;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
    public partial class Form1 : Form
    {
        private String fichier;
        /// <summary>
        /// Running column index into a Pdxf row while a polygon's flattened coordinates are
        /// unpacked into poly.
        /// </summary>
        private int Nqq;
        /// <summary>
        /// npoly is the polygon vertex count; LdirDXF, LorgDXF and CsizeDXF carry text parameters
        /// to dxf14texte; RayDXF is the circle radius; bDXF is the entity handle counter, bumped
        /// once per circle written.
        /// </summary>
        private Int32 npoly, LdirDXF, LorgDXF, CsizeDXF, RayDXF, bDXF;
        /// <summary>
        /// Vertex table indexed [vertex, axis], both from 1, filled just before a polygon writer is
        /// called.
        /// </summary>
        private Double[,] poly;

        private void exportDXF14()
        {

            // The message is drawn and the picture box refreshed so it shows at once, before the
            // export runs on the same thread.
            graph.DrawString(" Création DXF en cours...", new Font("Arial", 26, FontStyle.Bold), Brushes.Red, 0, Module1.Ytotpix - 52);
            PictureBox1.Refresh();
            string nomDXF, nomDXFbase, nomDXFEOF;
            StreamWriter @out;
            StreamReader sr2;

            string type2D3D;

            // The suffix names the output file, e.g. typdess "PLAN" gives "_2D_PLAN" and the file
            // AffaireNunu + "_2D_PLAN.dxf".
            if (Operators.CompareString(typdess, "3D", false) == 0)
                type2D3D = "_3D";
            else
                type2D3D = "_2D_" + typdess;

            nomDXFbase = Module1.dossinstal + "\\Dxf14base.dvy";
            nomDXFEOF = Module1.dossinstal + "\\Dxf14eof.dvy";
            nomDXF = Module1.dossinstal + "\\DXF export\\" + AffaireNunu + type2D3D + ".dxf";

            // ouvre et recopie au bout le fichier EOF
            sr2 = new StreamReader(nomDXFEOF);

            // Efface le fichier nomDXF  
            try
            {
                // Overwriting with the header template discards any earlier export. If the copy
                // fails, a message is shown and the export stops before anything is written.
                File.Copy(nomDXFbase, nomDXF, true);
            }
            catch (Exception ex)
            {
                Interaction.MsgBox(" Il y a déjà une autre application qui utilise ce fichier ! ", MsgBoxStyle.OkOnly, null);
                return;
            }


            // Ensuite on le rouvre pour ajouter le fichier en entier
            @out = new StreamWriter(nomDXF, true, Encoding.Default);

            // On execute les tracés
            expDXF = 1;
            // Handles start from 29 and dxf14cercle increments before writing, so the first circle
            // gets handle 30.
            bDXF = 29;
            // Pdxf1 is reset so that only rows produced by this epure() run are exported. expDXF
            // is raised only for the duration of that call.
            Pdxf1 = 0;
            epure();
            expDXF = 0;

            // Column 63 of each row holds the entity kind. This pass takes polygons (2), lines (1)
            // and circles (5) in table order; kind 4 and texts (3) follow in later passes, so all
            // texts come after all geometry.
            for (i = 1; i <= Pdxf1; i++)
            {
                if (Conversions.ToDouble(Pdxf[i, 63]) == 2.0)  // POLYGONE
                {

                    // A polygon row stores its vertex count in column 61 and its colour in 62. Its
                    // coordinates are flattened from column 1.
                    npoly = Conversions.ToInteger(Pdxf[i, 61]);
                    coul = Conversions.ToInteger(Pdxf[i, 62]);

                    Nqq = 0;
                    // Point j, axis jj comes from column 3*(j-1)+jj; e.g. with npoly 3, columns
                    // 1..9 are read and vertex 2's X is column 4.
                    for (j = 1; j <= npoly; j++)
                    {
                        for (jj = 1; jj <= 3; jj++)
                        {
                            Nqq = Nqq + 1;
                            poly[j, jj] = Conversions.ToDouble(Pdxf[i, Nqq]);
                        }
                    }

                    // 3D views use the 3D polygon writer; every other view type uses the 2D one.
                    // Both read npoly and poly.
                    if (Operators.CompareString(typdess, "3D", false) == 0)
                        dxf14polyg3Dbis(@out);
                    else
                        dxf14polyg2D(@out);
                }

                if (Conversions.ToDouble(Pdxf[i, 63]) == 1.0)  // LIGNE
                {
                    // For PLAN, 3D and QQ views, the two stored points are copied straight:
                    // columns 1-3 and 4-6.
                    if (Operators.CompareString(typdess, "PLAN", false) == 0 | Operators.CompareString(typdess, "3D", false) == 0 | Operators.CompareString(typdess, "QQ", false) == 0)
                    {
                        x1 = Conversions.ToDouble(Pdxf[i, 1]);
                        y1 = Conversions.ToDouble(Pdxf[i, 2]);
                        z1 = Conversions.ToDouble(Pdxf[i, 3]);
                        x2 = Conversions.ToDouble(Pdxf[i, 4]);
                        y2 = Conversions.ToDouble(Pdxf[i, 5]);
                        z2 = Conversions.ToDouble(Pdxf[i, 6]);
                    }

                    // A LONG view swaps the second and third coordinates, e.g. a stored point (10,
                    // 20, 5) is written as x 10, y 5, z 20.
                    if (Operators.CompareString(typdess, "LONG", false) == 0)
                    {
                        x1 = Conversions.ToDouble(Pdxf[i, 1]);
                        y1 = Conversions.ToDouble(Pdxf[i, 3]);
                        z1 = Conversions.ToDouble(Pdxf[i, 2]);
                        x2 = Conversions.ToDouble(Pdxf[i, 4]);
                        y2 = Conversions.ToDouble(Pdxf[i, 6]);
                        z2 = Conversions.ToDouble(Pdxf[i, 5]);
                    }

                    // A TRANS view rotates axes, e.g. stored (10, 20, 5) becomes x 20, y 5, z 10.
                    if (Operators.CompareString(typdess, "TRANS", false) == 0)
                    {
                        x1 = Conversions.ToDouble(Pdxf[i, 2]);
                        y1 = Conversions.ToDouble(Pdxf[i, 3]);
                        z1 = Conversions.ToDouble(Pdxf[i, 1]);
                        x2 = Conversions.ToDouble(Pdxf[i, 5]);
                        y2 = Conversions.ToDouble(Pdxf[i, 6]);
                        z2 = Conversions.ToDouble(Pdxf[i, 4]);
                    }

                    // Columns 7-9 give the colour, the linetype name and the linetype scale, which
                    // the entity writers emit under DXF groups 62, 6 and 48.
                    coul = Conversions.ToInteger(Pdxf[i, 7]);
                    lignedo = Pdxf[i, 8];
                    pas = Pdxf[i, 9];
                    dxf14ligne(@out);
                }

                if (Conversions.ToDouble(Pdxf[i, 63]) == 5.0)  // CERCLE
                {
                    if (Operators.CompareString(typdess, "PLAN", false) == 0 | Operators.CompareString(typdess, "3D", false) == 0 | Operators.CompareString(typdess, "QQ", false) == 0)
                    {
                        x1 = Conversions.ToDouble(Pdxf[i, 1]);
                        y1 = Conversions.ToDouble(Pdxf[i, 2]);
                        z1 = Conversions.ToDouble(Pdxf[i, 3]);
                    }

                    if (Operators.CompareString(typdess, "LONG", false) == 0)
                    {
                        x1 = Conversions.ToDouble(Pdxf[i, 1]);
                        y1 = Conversions.ToDouble(Pdxf[i, 3]);
                        z1 = Conversions.ToDouble(Pdxf[i, 2]);
                    }

                    if (Operators.CompareString(typdess, "TRANS", false) == 0)
                    {
                        x1 = Conversions.ToDouble(Pdxf[i, 2]);
                        y1 = Conversions.ToDouble(Pdxf[i, 3]);
                        z1 = Conversions.ToDouble(Pdxf[i, 1]);
                    }

                    // A circle row holds its centre in columns 1-3 and its radius in column 6,
                    // converted to an integer.
                    RayDXF = Conversions.ToInteger(Pdxf[i, 6]);
                    coul = Conversions.ToInteger(Pdxf[i, 7]);
                    lignedo = Pdxf[i, 8];
                    pas = Pdxf[i, 9];
                    dxf14cercle(@out);
                }
            }

            // This second pass writes kind-4 records with the same layout and axis mapping as kind
            // 1.
            for (i = 1; i <= Pdxf1; i++)
            {
                if (Conversions.ToDouble(Pdxf[i, 63]) == 4.0) // Droite
                {
                    if (Operators.CompareString(typdess, "PLAN", false) == 0 | Operators.CompareString(typdess, "3D", false) == 0 | Operators.CompareString(typdess, "QQ", false) == 0)
                    {
                        x1 = Conversions.ToDouble(Pdxf[i, 1]);
                        y1 = Conversions.ToDouble(Pdxf[i, 2]);
                        z1 = Conversions.ToDouble(Pdxf[i, 3]);
                        x2 = Conversions.ToDouble(Pdxf[i, 4]);
                        y2 = Conversions.ToDouble(Pdxf[i, 5]);
                        z2 = Conversions.ToDouble(Pdxf[i, 6]);
                    }

                    if (Operators.CompareString(typdess, "LONG", false) == 0)
                    {
                        x1 = Conversions.ToDouble(Pdxf[i, 1]);
                        y1 = Conversions.ToDouble(Pdxf[i, 3]);
                        z1 = Conversions.ToDouble(Pdxf[i, 2]);
                        x2 = Conversions.ToDouble(Pdxf[i, 4]);
                        y2 = Conversions.ToDouble(Pdxf[i, 6]);
                        z2 = Conversions.ToDouble(Pdxf[i, 5]);
                    }

                    if (Operators.CompareString(typdess, "TRANS", false) == 0)
                    {
                        x1 = Conversions.ToDouble(Pdxf[i, 2]);
                        y1 = Conversions.ToDouble(Pdxf[i, 3]);
                        z1 = Conversions.ToDouble(Pdxf[i, 1]);
                        x2 = Conversions.ToDouble(Pdxf[i, 5]);
                        y2 = Conversions.ToDouble(Pdxf[i, 6]);
                        z2 = Conversions.ToDouble(Pdxf[i, 4]);
                    }

                    coul = Conversions.ToInteger(Pdxf[i, 7]);
                    lignedo = Pdxf[i, 8];
                    pas = Pdxf[i, 9];
                    dxf14ligne(@out);
                }
            }


            for (i = 1; i <= Pdxf1; i++)
            {
                if (Conversions.ToDouble(Pdxf[i, 63]) == 3.0)
                {

                    if (Operators.CompareString(typdess, "PLAN", false) == 0 | Operators.CompareString(typdess, "3D", false) == 0 | Operators.CompareString(typdess, "QQ", false) == 0)
                    {
                        x1 = Conversions.ToDouble(Pdxf[i, 1]);
                        y1 = Conversions.ToDouble(Pdxf[i, 2]);
                        z1 = Conversions.ToDouble(Pdxf[i, 3]);
                    }

                    if (Operators.CompareString(typdess, "LONG", false) == 0)
                    {
                        x1 = Conversions.ToDouble(Pdxf[i, 1]);
                        y1 = Conversions.ToDouble(Pdxf[i, 3]);
                        z1 = Conversions.ToDouble(Pdxf[i, 2]);
                    }

                    if (Operators.CompareString(typdess, "TRANS", false) == 0)
                    {
                        x1 = Conversions.ToDouble(Pdxf[i, 2]);
                        y1 = Conversions.ToDouble(Pdxf[i, 3]);
                        z1 = Conversions.ToDouble(Pdxf[i, 1]);
                    }

                    // A text row carries its string in column 4 and its parameters in 5-7. Its
                    // colour is in column 8, one column later than for lines and circles.
                    LgCotedo = Pdxf[i, 4];
                    LdirDXF = Conversions.ToInteger(Pdxf[i, 5]);
                    LorgDXF = Conversions.ToInteger(Pdxf[i, 6]);
                    CsizeDXF = Conversions.ToInteger(Pdxf[i, 7]);
                    coul = Conversions.ToInteger(Pdxf[i, 8]);
                    
                    dxf14texte(@out);
                }
            }


            // Only for "DXF R14" is the entity section closed and the tail template appended; for
            // any other tydxf value the file ends after the last entity.
            if (Operators.CompareString(tydxf, "DXF R14", false) == 0)
            {
                // fin
                @out.WriteLine(" 0");
                @out.WriteLine("ENDSEC");
                lignetxt = "";
                // Template lines are copied until a line equal to "EOF" has been written, so the
                // closing marker itself ends up in the output.
                while ((Operators.CompareString(lignetxt, "EOF", false) != 0))
                {
                    try
                    {
                        lignetxt = sr2.ReadLine();
                        @out.WriteLine(lignetxt);
                    }
                    catch (Exception ex)
                    {
                    }
                }
            }
            // Closing the writer flushes the appended entities to disk.
            @out.Close();

            sr2.Close();

            regenere();
            // The message rebuilds the output path, e.g. " " + install folder + "\DXF export\" +
            // AffaireNunu + "_3D" + ".dxf  FAIT !".
            string[] Message = new string[6];
            Message[0] = " ";
            Message[1] = Module1.dossinstal;
            Message[2] = "\\DXF export\\";
            Message[3] = AffaireNunu;
            Message[4] = type2D3D;
            Message[5] = ".dxf  FAIT !";
            Interaction.MsgBox(String.Concat(Message), MsgBoxStyle.OkOnly, null);
        }

		/// <summary>
		/// Writes one CIRCLE entity as DXF group-code/value line pairs, taking the centre, radius,
		/// colour and linetype from the form fields. The argument must be a StreamWriter, or the
		/// cast below throws.
		/// </summary>
		private void dxf14cercle(object @out)
        {
            StreamWriter sw = (StreamWriter)@out;

			// Incrementing before writing gives each circle a new handle value.
			bDXF = bDXF + 1;

			// 2 - marqueur d'entité. Marque le debut d'une nouvelle entitée
            sw.WriteLine("  0");
            sw.WriteLine("CIRCLE");


			// 4 - marqueur d'identification d'entité (handle). L'affichage de la une valeur unique pour chaque entité.
            sw.WriteLine("  5");
            sw.WriteLine(bDXF);

            // Group 330 is the owner handle; it is fixed to "1F" for every circle.
            sw.WriteLine("330");
            sw.WriteLine("1F");

			// 5 - identification de sous classes d'entité. Défini de quelle classe d'objet les informations de l'entité dépendent
		    //		Marche uniquement avec le DXF Version AutoCAD R14 OU +
		    //		doit toujours suivre le marqueur d'identification d'entité (ou commencer par celui-ci dans le cas ou il n'y en a pas)
            sw.WriteLine("100");
            sw.WriteLine("AcDbEntity");

            // Group 8 is the layer name; every circle goes on layer "1".
            sw.WriteLine("  8");
            sw.WriteLine("1");
		    // 6 - DType de ligne

            sw.WriteLine("  6");
            sw.WriteLine(lignedo);

			// 62 - Valeur de la couleur 0-256
			//		CODE spécial :par blocs (No 0), couleur prend la couleur du bloc.
			//					par calque (No 256), couleur prend la couleur du calque

            sw.WriteLine(" 62");

            sw.WriteLine("     " + Conversions.ToString(coul));
            sw.WriteLine(" 48");
            sw.WriteLine(pas);
		
		    // 5 - identification de sous classes d'entité. Défini de quelle classe d'objet les informations de l'entité dépendent
		    //		Marche uniquement avec le DXF Version AutoCAD R14 OU +
		    //		doit toujours suivre le marqueur d'identification d'entité ou "100" (ou commencer par celui-ci dans le cas ou il n'y en a pas)
            sw.WriteLine("100");
            sw.WriteLine("AcDbCircle");

		
		
			// 10,20,30 point central du cercle
			if (Operators.CompareString(sensdxf, "normal", false) == 0)
			{
                sw.WriteLine(" 10");
                sw.WriteLine(x1);
            
                sw.WriteLine(" 20");
                sw.WriteLine(y1);
			
                sw.WriteLine(" 30");
                sw.WriteLine(z1);
			}

			// 40 - rayon du cercle
            sw.WriteLine(" 40");
            // Group 40 is the radius, written from the integer RayDXF.
            sw.WriteLine(RayDXF);
        }
    }
}
