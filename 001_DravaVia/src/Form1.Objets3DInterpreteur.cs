/*
 * Interprets the steps of a small 3D drawing script and keeps its table of named values, lpado,
 * whose row count is Lpa1. Ob_pr fills the table from section dimensions and Ob_ca from
 * assignments, and Ob_if reads it back to compare two operands. The caller puts a step's operands
 * as text in ps1do to ps4do before calling Ob_if or Ob_ca, and Ob_if leaves its answer in Ifthen.
 * Geometry helpers rotate a 2D offset, record segments in rapiL after ligne(), and fill an arc
 * point by point by repeated bisection over C3d. Two event handlers let the arrow keys in TextBox2
 * move through ListBox1 and load the chosen parameter for editing.
 */
using DravaVia;
using System;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
    public partial class Form1 : Form
    {

        /// <summary>
        /// Derived from Nseg in calcularc: Nseg1 is half of Nseg rounded down, and Nseg2 lies
        /// beyond it by an eighth of the remainder, at least one.
        /// </summary>
        double Nseg1, Nseg2;
        /// <summary>
        /// Arc points in rows 1 to Nseg, with columns 1 to 3 holding x, y and z; rows 1 and Nseg
        /// must hold the arc's ends before calcularc fills the rest.
        /// </summary>
        double[,] C3d = new double[454, 3 + 1];
        /// <summary>
        /// Named script values: column 1 holds the name and column 2 the value as text; rows 1 to
        /// Lpa1 are in use and row 0 is never read.
        /// </summary>
        String[,] lpado = new String[254, 3 + 1];
        /// <summary>
        /// Number of rows in use in lpado; each new name raises it by one.
        /// </summary>
        int Lpa1;
        /// <summary>
        /// Points addressed as whN by Ob_ca, where N is the row and columns 1 to 3 hold x, y and z.
        /// </summary>
        double[,] Wh = new double[153, 3 + 1];
        /// <summary>
        /// Parameter rows shown for editing; row whsyb + 1 matches list entry whsyb, because the
        /// list counts from 0 and this table counts from 1.
        /// </summary>
        string[,] listepara = new string[253, 3 + 1];
        /// <summary>
        /// Rows 1 to nre are drawn by dessinelistere, with column 1 as the label and column 2 as
        /// its value.
        /// </summary>
        string[,] listere = new string[253, 2 + 1];
        /// <summary>
        /// peno becomes column 12 of each rapiL record, whsyb keeps the index selected in ListBox1,
        /// and nm3d is the m3d row that f643 writes.
        /// </summary>
        int nre, peno, whsyb, nm3d;
        /// <summary>
        /// Point rows; f655 takes its two endpoints from rows 1 and 2.
        /// </summary>
        double[,] m3d;
        string ps1do, ps2do, ps3do, ps4do;
        double psx, psy, psz;
        /// <summary>
        /// Result of Ob_if: 1 when the condition holds, otherwise 0.
        /// </summary>
        double Ifthen;
        /// <summary>
        /// Bisection state of calcularc: ndarc and naarc are the placed slots that bound a gap, and
        /// nrarc is the slot being placed between them.
        /// </summary>
        double ndarc, naarc, nrarc;
        /// <summary>
        /// One flag per arc slot, set to 1 once C3d holds that slot's point; indices 1 to Nseg are
        /// used, so the array must be longer than Nseg.
        /// </summary>
        int[] fait1;

        /// <summary>
        /// Draws the nre result rows in two columns, labels at x 240 and their values prefixed by
        /// "= " at x 370, starting at y 50 and 15 pixels apart, so row 3 lands at y 80. The loops
        /// use the shared field i as their counter, so whatever i held before is overwritten.
        /// </summary>
        private void dessinelistere()
        {
            var fin = nre;
            for (i = 1; i <= fin; i++)
                graph.DrawString(listere[i, 1], new Font("Arial", 10.0f, FontStyle.Bold), Brushes.YellowGreen, 240.0f, (float)(50.0f + (i - 1) * 15.0f));
            var fin1 = nre;
            for (i = 1; i <= fin1; i++)
                graph.DrawString("= " + listere[i, 2], new Font("Arial", 10.0f, FontStyle.Bold), Brushes.Yellow, 370.0f, (float)(50.0f + (i - 1) * 15.0f));
        }

        /// <summary>
        /// Turns the offset (h, v) by the angle agob, given in radians, into (x1, y1). Every sign
        /// case below evaluates the same formula, x1 = h cos a + v sin a and y1 = v cos a - h sin
        /// a. For example, h = 1, v = 0 and agob = π/2 give x1 ≈ 0 and y1 = -1.
        /// </summary>
        private void Symb6()
        {
            if ((agob != 0.0))
            {
                if (((v == 0.0) & (h == 0.0)))
                {
                    x1 = 0.0;
                    y1 = 0.0;
                }

                if ((v == 0.0))
                {
                    x1 = h * Math.Cos(agob);
                    y1 = -h * Math.Sin(agob);
                }

                if ((h == 0.0))
                {
                    x1 = v * Math.Sin(agob);
                    y1 = v * Math.Cos(agob);
                }

                if (((h > 0.0) & (v > 0.0)))
                {
                    x1 = v * Math.Sin(agob) + h * Math.Cos(agob);
                    y1 = v * Math.Cos(agob) - h * Math.Sin(agob);
                }

                if (((h < 0.0) & (v > 0.0)))
                {
                    x1 = h * Math.Cos(agob) + v * Math.Sin(agob);
                    y1 = -h * Math.Sin(agob) + v * Math.Cos(agob);
                }

                if (((h > 0.0) & (v < 0.0)))
                {
                    x1 = h * Math.Cos(agob) + v * Math.Sin(agob);
                    y1 = -h * Math.Sin(agob) + v * Math.Cos(agob);
                }

                if (((h < 0.0) & (v < 0.0)))
                {
                    x1 = h * Math.Cos(agob) + v * Math.Sin(agob);
                    y1 = -h * Math.Sin(agob) + v * Math.Cos(agob);
                }
            }

            else
            {
                // A zero angle copies the offset unchanged.
                x1 = h;
                y1 = v;
            }
        }

        /// <summary>
        /// Stores the point (Sx, Sy, Sz) in row nm3d of m3d and also keeps it in psx, psy and psz;
        /// nm3d must be set and m3d allocated beforehand.
        /// </summary>
        private void f643()
        {
            m3d[nm3d, 1] = Sx;
            m3d[nm3d, 2] = Sy;
            m3d[nm3d, 3] = Sz;
            psx = Sx;
            psy = Sy;
            psz = Sz;
        }

        /// <summary>
        /// Draws the segment from m3d row 1 to row 2 with ligne and appends it to rapiL as a
        /// 12-column record: both endpoints, rb1 to rb3, EpLigne, TypeLigne and peno.
        /// </summary>
        private void f655()
        {
            Rx1 = m3d[1, 1];
            Ry1 = m3d[1, 2];
            Rz1 = m3d[1, 3];
            Rx2 = m3d[2, 1];
            Ry2 = m3d[2, 2];
            Rz2 = m3d[2, 3];
            // ligne runs before the record is written, so the record holds the field values as
            // they stand after ligne returns.
            ligne();
            // rapiL1 is raised by one before the writes, so records start at row 1 and, after the
            // increment, rapiL1 names the record just written.
            rapiL1 = (int)Math.Round(decimal.Add(rapiL1, 1));
            rapiL[rapiL1, 1] = Rx1;
            rapiL[rapiL1, 2] = Ry1;
            rapiL[rapiL1, 3] = Rz1;
            rapiL[rapiL1, 4] = Rx2;
            rapiL[rapiL1, 5] = Ry2;
            rapiL[rapiL1, 6] = Rz2;
            rapiL[rapiL1, 7] = rb1;
            rapiL[rapiL1, 8] = rb2;
            rapiL[rapiL1, 9] = rb3;
            rapiL[rapiL1, 10] = EpLigne;
            rapiL[rapiL1, 11] = TypeLigne;
            rapiL[rapiL1, 12] = peno;
        }

        /// <summary>
        /// Same as f655 but it takes the endpoints already set in Rx1..Rz2.
        /// </summary>
        private void f655bis()
        {
            ligne();
            rapiL1 = (int)Math.Round(decimal.Add(rapiL1, 1));
            rapiL[rapiL1, 1] = Rx1;
            rapiL[rapiL1, 2] = Ry1;
            rapiL[rapiL1, 3] = Rz1;
            rapiL[rapiL1, 4] = Rx2;
            rapiL[rapiL1, 5] = Ry2;
            rapiL[rapiL1, 6] = Rz2;
            rapiL[rapiL1, 7] = rb1;
            rapiL[rapiL1, 8] = rb2;
            rapiL[rapiL1, 9] = rb3;
            rapiL[rapiL1, 10] = EpLigne;
            rapiL[rapiL1, 11] = TypeLigne;
            rapiL[rapiL1, 12] = peno;
        }

        /// <summary>
        /// Reads the TableauDeStruct entry whose index is ps1 rounded and appends four named values
        /// built from ps2 rounded: with ps2 = 3 these are pht3, plg3, pam3 and pai3, holding
        /// hauteur, largeur, ame and aile. The entries are appended even when a name already
        /// exists. Lookups scan from row 1 and stop at the first match, so the earliest entry with
        /// a given name is the one that gets read.
        /// </summary>
        private void Ob_pr()
        {
            double hauteur = Module1.TableauDeStruct[(int)Math.Round(ps1)].hauteur;
            double largeur = Module1.TableauDeStruct[(int)Math.Round(ps1)].largeur;
            double ame = Module1.TableauDeStruct[(int)Math.Round(ps1)].ame;
            double aile = Module1.TableauDeStruct[(int)Math.Round(ps1)].aile;
            Lpa1 = (int)Math.Round(decimal.Add(Lpa1, 1));
            lpado[Lpa1, 1] = "pht" + (int)Math.Round(ps2);
            lpado[Lpa1, 2] = Conversions.ToString(hauteur);
            Lpa1 = (int)Math.Round(decimal.Add(Lpa1, 1));
            lpado[Lpa1, 1] = "plg" + (int)Math.Round(ps2);
            lpado[Lpa1, 2] = Conversions.ToString(largeur);
            Lpa1 = (int)Math.Round(decimal.Add(Lpa1, 1));
            lpado[Lpa1, 1] = "pam" + (int)Math.Round(ps2);
            lpado[Lpa1, 2] = Conversions.ToString(ame);
            Lpa1 = (int)Math.Round(decimal.Add(Lpa1, 1));
            lpado[Lpa1, 1] = "pai" + (int)Math.Round(ps2);
            lpado[Lpa1, 2] = Conversions.ToString(aile);
        }

        /// <summary>
        /// Evaluates the condition ps1do ps2do ps3do and sets Ifthen. An operand with no letter is
        /// read as a number; any other operand is looked up by name in lpado, and a leading '-'
        /// negates the value found. For example, with pht3 = 200, the step pht3 &gt; 150 sets
        /// Ifthen to 1.
        /// </summary>
        private void Ob_if()
        {
            double valeur1 = 0;
            double valeur2 = 0;
            int n;
            int longueur = Strings.Len(ps1do);
            bool lettre = false;
            for (n = 0; n <= longueur - 1; n++)
            {
                if (char.IsLetter(ps1do, n))
                {
                    lettre = true;
                    break;
                }
            }

            if (!lettre)
            {
                // Val parses the leading number and gives 0 for text that has none, so an empty
                // operand counts as 0.
                valeur1 = Conversion.Val(ps1do);
            }

            else
            {
                // An operand whose name is not found leaves its value at 0. At each row the exact
                // name is tried first, then, when the operand starts with '-', the name without
                // that sign.
                var fin = Lpa1;
                for (n = 1; n <= fin; n++)
                {
                    if (lpado[n, 1] == ps1do)
                    {
                        valeur1 = Conversion.Val(lpado[n, 2]);
                        break;
                    }
                    else if (ps1do[0] == '-')
                    {
                        // Drops the first character, so "-pht3" becomes "pht3"; ps1do cannot be
                        // empty here because a letter was found in it.
                        var nom = "";
                        for (int k = 1; k <= longueur - 1; k++)
                            nom = nom + Conversions.ToString(ps1do[k]);
                        if (lpado[n, 1] == nom)
                        {
                            valeur1 = (-1) * Conversion.Val(lpado[n, 2]);
                            break;
                        }
                    }
                }
            }

            longueur = Strings.Len(ps3do);
            lettre = false;
            for (n = 0; n <= longueur - 1; n++)
            {
                if (char.IsLetter(ps3do, n))
                {
                    lettre = true;
                    break;
                }
            }

            if (!lettre)
            {
                valeur2 = Conversion.Val(ps3do);
            }

            else
            {
                var fin = Lpa1;
                for (n = 1; n <= fin; n++)
                {
                    if (lpado[n, 1] == ps3do)
                    {
                        valeur2 = Conversion.Val(lpado[n, 2]);
                        break;
                    }
                    else if (ps3do[0] == '-')
                    {
                        var nom = "";
                        for (int k = 1; k <= longueur - 1; k++)
                            nom = nom + Conversions.ToString(ps3do[k]);
                        if (lpado[n, 1] == nom)
                        {
                            valeur2 = (-1) * Conversion.Val(lpado[n, 2]);
                            break;
                        }
                    }
                }
            }

            // Any operator other than the six below leaves Ifthen at 0, the same as a false
            // condition.
            Ifthen = 0;
            if (ps2do == "=")
            {
                if (valeur1 == valeur2) Ifthen = 1;
            }

            if (ps2do == "<>")
            {
                if (!(valeur1 == valeur2)) Ifthen = 1;
            }

            if (ps2do == "<")
            {
                if (valeur1 < valeur2) Ifthen = 1;
            }

            if (ps2do == "<=")
            {
                if (valeur1 <= valeur2) Ifthen = 1;
            }

            if (ps2do == ">")
            {
                if (valeur1 > valeur2) Ifthen = 1;
            }

            if (ps2do == ">=")
            {
                if (valeur1 >= valeur2) Ifthen = 1;
            }
        }

        /// <summary>
        /// Script assignment ps1do = result. The result replaces the value of an existing lpado
        /// entry of that name, or is appended as a new entry.
        /// </summary>
        private void Ob_ca()
        {
            string code = null;
            double resultat = 0;
            int n;
            // code takes the first two characters of ps2do; when ps2do has one character or none,
            // code stays null and the arithmetic branch runs.
            if ((Strings.Len(ps2do) > 1))
                code = Conversions.ToString(ps2do[0]) + Conversions.ToString(ps2do[1]);
            // Point measure: ps2do and ps3do name rows of Wh in the form whN, and ps4do picks what
            // to measure.
            if ((code == "wh"))
            {
                int longueur = Strings.Len(ps2do);
                code = "";
                for (n = 2; n <= (longueur - 1); n++)
                    code = code + Conversions.ToString(ps2do[n]);
                // The digits after "wh" give the row, so "wh12" reads Wh[12]; text with no number
                // gives row 0.
                int numero = (int)Math.Round(Conversion.Val(code));
                double ox = Wh[numero, 1];
                double oy = Wh[numero, 2];
                double oz = Wh[numero, 3];
                double px = 0, py = 0, pz = 0;
                // When ps3do does not start with wh, code still holds the digits of the first name
                // and cannot equal "wh", so the second point stays at (0, 0, 0).
                if ((Strings.Len(ps3do) > 1))
                    code = Conversions.ToString(ps3do[0]) + Conversions.ToString(ps3do[1]);
                if ((code == "wh"))
                {
                    longueur = Strings.Len(ps3do);
                    code = "";
                    for (n = 2; n <= (longueur - 1); n++)
                        code = code + Conversions.ToString(ps3do[n]);
                    numero = (int)Math.Round(Conversion.Val(code));
                    px = Wh[numero, 1];
                    py = Wh[numero, 2];
                    pz = Wh[numero, 3];
                }

                // For example, wh1 = (0, 0, 0) and wh2 = (3, 4, 0) give VL = 5, DX = 3, DY = 4 and
                // DZ = 0; an unknown measure stores 0.
                if ((ps4do == "VL"))
                    resultat = Math.Sqrt(Math.Pow(px - ox, 2) + Math.Pow(py - oy, 2) + Math.Pow(pz - oz, 2));
                if ((ps4do == "PX"))
                    resultat = ox;
                if ((ps4do == "PY"))
                    resultat = oy;
                if ((ps4do == "PZ"))
                    resultat = oz;
                if ((ps4do == "DX"))
                    resultat = Math.Abs(px - ox);
                if ((ps4do == "DY"))
                    resultat = Math.Abs(py - oy);
                if ((ps4do == "DZ"))
                    resultat = Math.Abs(pz - oz);
                // indiceLpado returns the row of an existing name or appends a new row, so
                // assigning to the same name twice overwrites its value.
                int indice = indiceLpado(ps1do);
                lpado[indice, 1] = ps1do;
                lpado[indice, 2] = Conversions.ToString(Conversion.Val(resultat));
            }
            else
            {
                // Arithmetic: ps2do and ps4do are operands resolved the same way as in Ob_if, and
                // ps3do is the operator.
                double valeur1 = 0;
                double valeur2 = 0;
                int longueur = Strings.Len(ps2do);
                bool lettre = false;
                for (n = 0; n <= longueur - 1; n++)
                {
                    if (char.IsLetter(ps2do, n))
                    {
                        lettre = true;
                        break;
                    }
                }

                if (!lettre)
                {
                    valeur1 = Conversion.Val(ps2do);
                }

                else
                {
                    var fin = Lpa1;
                    for (n = 1; n <= fin; n++)
                    {
                        if (lpado[n, 1] == ps2do)
                        {
                            valeur1 = Conversion.Val(lpado[n, 2]);
                            break;
                        }
                        else if (ps2do[0] == '-')
                        {
                            var nom = "";
                            for (int k = 1; k <= longueur - 1; k++)
                                nom = nom + Conversions.ToString(ps2do[k]);
                            if (lpado[n, 1] == nom)
                            {
                                valeur1 = (-1) * Conversion.Val(lpado[n, 2]);
                                break;
                            }
                        }
                    }
                }

                longueur = Strings.Len(ps4do);
                lettre = false;
                for (n = 0; n <= longueur - 1; n++)
                {
                    if (char.IsLetter(ps4do, n))
                    {
                        lettre = true;
                        break;
                    }
                }

                if (!lettre)
                {
                    valeur2 = Conversion.Val(ps4do);
                }

                else
                {
                    var fin = Lpa1;
                    for (n = 1; n <= fin; n++)
                    {
                        if (lpado[n, 1] == ps4do)
                        {
                            valeur2 = Conversion.Val(lpado[n, 2]);
                            break;
                        }
                        else if (ps4do[0] == '-')
                        {
                            var nom = "";
                            for (int k = 1; k <= longueur - 1; k++)
                                nom = nom + Conversions.ToString(ps4do[k]);
                            if (lpado[n, 1] == nom)
                            {
                                valeur2 = (-1) * Conversion.Val(lpado[n, 2]);
                                break;
                            }
                        }
                    }
                }

                // The binary operators use both operands, while SQR through INT use only valeur1
                // and ignore ps4do. Division by zero follows double rules and yields infinity or
                // NaN instead of throwing.
                if ((ps3do == "/"))
                    resultat = valeur1 / valeur2;
                if ((ps3do == "*"))
                    resultat = valeur1 * valeur2;
                if ((ps3do == "+"))
                    resultat = valeur1 + valeur2;
                if ((ps3do == "-"))
                    resultat = valeur1 - valeur2;
                if ((ps3do == "^"))
                    resultat = Math.Pow(valeur1, valeur2);
                if ((ps3do == "SQR"))
                    resultat = Math.Sqrt(valeur1);
                // TAN, SIN and COS take degrees, and ATN, ASN and ACS return degrees: 30 SIN gives
                // 0.5 and 1 ATN gives 45.
                if ((ps3do == "TAN"))
                    resultat = Math.Tan(valeur1 * Math.PI / 180);
                if ((ps3do == "SIN"))
                    resultat = Math.Sin(valeur1 * Math.PI / 180);
                if ((ps3do == "COS"))
                    resultat = Math.Cos(valeur1 * Math.PI / 180);
                if ((ps3do == "ATN"))
                    resultat = Math.Atan(valeur1) * 180 / Math.PI;
                if ((ps3do == "ASN"))
                    resultat = Math.Asin(valeur1) * 180 / Math.PI;
                if ((ps3do == "ACS"))
                    resultat = Math.Acos(valeur1) * 180 / Math.PI;
                if ((ps3do == "ABS"))
                    resultat = Math.Abs(valeur1);
                // Int rounds toward negative infinity, so -2.5 becomes -3.
                if ((ps3do == "INT"))
                    resultat = Conversion.Int(valeur1);
                // An operator not listed above stores 0.
                int indice = indiceLpado(ps1do);
                lpado[indice, 1] = ps1do;
                lpado[indice, 2] = Conversions.ToString(Conversion.Val(resultat));
            }
        }

        /// <summary>
        /// Returns the first lpado row whose name equals nom. If there is none, it raises Lpa1 and
        /// returns that new row, which the caller must fill. Usable rows end at 253, so a 254th
        /// name indexes past the end of the array and throws.
        /// </summary>
        private int indiceLpado(string nom)
        {
            for (int n = 1; n <= Lpa1; n++)
                if (lpado[n, 1] == nom)
                    return n;
            Lpa1 = (int)Math.Round(decimal.Add(Lpa1, 1));
            return Lpa1;
        }

        /// <summary>
        /// Fills C3d rows 2 to Nseg - 1 with points at distance Op from the centre (x1, y1, z1),
        /// where Op is the distance from the centre to row 1. Each new point is the midpoint of two
        /// already placed points, pushed out to that radius.
        /// </summary>
        private void calcularc()
        {
            // For example, Nseg = 17 gives Nseg1 = 8 and Nseg2 = 8 + Int(9 / 8) = 9, while Nseg =
            // 10 gives Nseg1 = 5 and, since 5 / 8 < 1, Nseg2 = 6.
            Nseg1 = Conversion.Int(Nseg / 2);
            Nseg2 = (Nseg - Nseg1) / 8;
            if ((Nseg2 < 1))
                Nseg2 = Nseg1 + 1;
            else
            {
                Nseg2 = Nseg1 + Conversion.Int(Nseg2);
            }

            // At the start only the two ends count as placed.
            var fin = (int)Math.Round(Nseg);
            for (i = 1; i <= fin; i++)
                fait1[i] = 0;
            fait1[1] = 1;
            fait1[(int)Math.Round(Nseg)] = 1;
            Op = Math.Sqrt(Math.Pow(C3d[1, 1] - x1, 2) + Math.Pow(C3d[1, 2] - y1, 2) + Math.Pow(C3d[1, 3] - z1, 2));
            // Trace with Nseg = 5: slot 3 is placed from slots 1 and 5, then slot 2 from 1 and 3;
            // the scan then finds slot 4 free, takes 3 and 5 as its bounds and places it.
            ndarc = 1;
            naarc = Nseg;
            bool reprise = true;
            while (reprise)
            {
                // The bisection index is rounded down, so with ndarc = 1 and naarc = 17 the first
                // point lands in slot 9.
                nrarc = Conversion.Int((ndarc + naarc) / 2);
                f258865();
                // Keeps the left bound fixed and halves toward it until the new slot sits next to
                // ndarc.
                while ((nrarc - ndarc > 1))
                {
                    naarc = nrarc;
                    nrarc = Conversion.Int((ndarc + naarc) / 2);
                    f258865();
                }

                // The scan starts at ndarc and looks for the first unplaced slot i. Its left
                // neighbour i - 1 is already placed, and the next placed slot j becomes the right
                // bound. Because j is at least i + 1, every new gap holds a free slot, and the
                // loop ends once no slot from ndarc to Nseg is unplaced. The scan uses the shared
                // fields i and j.
                reprise = false;
                var fin1 = (int)Math.Round(Nseg);
                for (i = (int)Math.Round(ndarc); i <= fin1; i++)
                {
                    if ((fait1[i] == 0))
                    {
                        ndarc = i - 1;
                        var fin2 = (int)Math.Round(Nseg);
                        for (j = i; j <= fin2; j++)
                        {
                            if ((fait1[j] == 1))
                            {
                                naarc = j;
                                reprise = true;
                                break;
                            }
                        }

                        if (reprise)
                            break;
                    }
                }
            }
        }

        /// <summary>
        /// Places slot nrarc by taking the midpoint of the points in slots ndarc and naarc and
        /// moving it along the ray from the centre (x1, y1, z1) to distance Op.
        /// </summary>
        private void f258865()
        {
            x2 = checked(C3d[(int)Math.Round(ndarc), 1] + C3d[(int)Math.Round(naarc), 1]) / 2;
            y2 = checked(C3d[(int)Math.Round(ndarc), 2] + C3d[(int)Math.Round(naarc), 2]) / 2;
            z2 = checked(C3d[(int)Math.Round(ndarc), 3] + C3d[(int)Math.Round(naarc), 3]) / 2;
            // Each coordinate equal to the centre's is shifted by 0.1. This keeps x2 - x1 away
            // from zero in the divisions below, and it also tilts the direction slightly. For
            // example, with centre (0, 0, 0), Op = 10 and ends (10, 0, 0) and (0, 10, 0), the
            // midpoint becomes (5, 5, 0.1) and the placed point about (7.07, 7.07, 0.14).
            if ((x2 == x1))
                x2 = x2 + 0.1;
            if ((y2 == y1))
                y2 = y2 + 0.1;
            if ((z2 == z1))
                z2 = z2 + 0.1;
            // Agx is the direction in the x-y plane and Agd the elevation; dividing x2 - x1 by cos
            // Agx gives the horizontal length with the sign of x2 - x1. Atan returns only angles
            // between -90° and 90°, so S1 flips the whole offset back when x2 < x1.
            Agx = Math.Atan((y2 - y1) / (x2 - x1));
            Agz = Math.Atan((z2 - z1) / (x2 - x1));
            Agd = Math.Atan((z2 - z1) / ((x2 - x1) / Math.Cos(Agx)));
            if ((x2 > x1))
                S1 = 1;
            else
            {
                S1 = -1;
            }

            C3d[(int)Math.Round(nrarc), 1] = x1 + Op * Math.Cos(Agd) * Math.Cos(Agx) * S1;
            C3d[(int)Math.Round(nrarc), 2] = y1 + Op * Math.Cos(Agd) * Math.Sin(Agx) * S1;
            C3d[(int)Math.Round(nrarc), 3] = z1 + Op * Math.Sin(Agd) * S1;
            fait1[(int)Math.Round(nrarc)] = 1;
        }

        /// <summary>
        /// Up and Down move ListBox1's selection by one while the user types in TextBox2. Moving
        /// past either end makes SetSelected throw; the error is recorded and then cleared, and the
        /// selection stays as it was.
        /// </summary>
        private void TextBox2_KeyUp(object sender, KeyEventArgs e)
        {
            if ((e.KeyCode == Keys.Up))
            {
                try
                {
                    ListBox1.SetSelected(ListBox1.SelectedIndex - 1, true);
                }
                catch (Exception exception1)
                {
                    ProjectData.SetProjectError(exception1);
                    ProjectData.ClearProjectError();
                }
            }

            if ((e.KeyCode == Keys.Down))
            {
                try
                {
                    ListBox1.SetSelected(ListBox1.SelectedIndex + 1, true);
                }
                catch (Exception exception2)
                {
                    ProjectData.SetProjectError(exception2);
                    ProjectData.ClearProjectError();
                }
            }
        }

        /// <summary>
        /// Loads the selected parameter into TextBox2 for editing. The ACTUALISE entry shows its
        /// own name; any other entry shows column 2 of listepara row whsyb + 1, so list index 0
        /// reads row 1. Focusing the box and selecting all its text lets the next keystrokes
        /// replace the text.
        /// </summary>
        private void ListBox1_SelectedIndexChanged(object sender, EventArgs e)
        {
            whsyb = ListBox1.SelectedIndex;
            if (Operators.ConditionalCompareObjectEqual(ListBox1.SelectedItem, "ACTUALISE", false))
                TextBox2.Text = "ACTUALISE";
            else
            {
                TextBox2.Text = listepara[whsyb + 1, 2];
            }

            TextBox2.Focus();
            TextBox2.SelectAll();
        }
    }
}
