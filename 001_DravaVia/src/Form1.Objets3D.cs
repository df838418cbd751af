/*
 * Runs a small drawing script held in the token array sybdo, where each instruction is a
 * two-letter keyword followed by four parameter tokens. objets3d walks these records in order,
 * resolves named parameters, applies the mirror and rotation settings, and turns each record into
 * points, lines, polygons, arcs, circles or quadrilaterals. Points travel through shared form
 * fields: Sx, Sy and Sz hold the current point, and nm3d holds a slot number when f643 is called.
 * f655, f655bis, polygone and ligne then draw from the m3d, Pg3d and Rx1..Rz2 fields, and polygons
 * and marked points are also saved in rapiP and rapiL. Named parameters (lpado) and numbered
 * points (Wh) defined by earlier records are read by later ones, so record order matters.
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
        // Interprète la liste des tokens (sybdo) et trace les objets 3D correspondants.
        private void objets3d()
        {
            // Resets the state the walk builds on. psx, psy, psz and the op*OB offsets start at
            // zero on each call. The reference point repXOB..repZOB starts at the object origin
            // xOB, yOB, zOB until a po record moves it.
            psx = 0;
            psy = 0;
            psz = 0;
            opxOB = 0;
            opyOB = 0;
            opzOB = 0;
            repXOB = xOB;
            repYOB = yOB;
            repZOB = zOB;
            // Ifthen starts at 1 so records are processed from the first one. While it is 0, every
            // record except th is skipped, and in this method only a th record sets it back to 1.
            Ifthen = 1;

            // rs scales every coordinate read from the script. For example, with rs = 10, xOB =
            // 100 and a parameter of 2, an absolute point lands at x = 100 + 2 * 10 = 120.
            rs = grossissement3D;
            // The default pen index selects a row of rgbstand whose columns 1 to 3 are the red,
            // green and blue parts. They are rounded to int for Color.FromArgb, which takes int
            // components between 0 and 255 and throws outside that range.
            peno = pendefaut;
            rb1 = (int)Math.Round(rgbstand[peno, 1]);
            rb2 = (int)Math.Round(rgbstand[peno, 2]);
            rb3 = (int)Math.Round(rgbstand[peno, 3]);
            myPen = new Pen(Color.FromArgb(rb1, rb2, rb3), 1);
            // Line width and type go back to solid and 1 pixel. Lpa1 returns to zero so that
            // parameters from an earlier call are not found, since lookups only scan lpado slots 1
            // to Lpa1.
            EpLigne = 1;
            TypeLigne = 1;
            Lpa1 = 0;

            // The counters for the parameter list, the result list and the flag psec start at
            // zero. psec becomes 1 as soon as one flagged pa record is skipped from the list, and
            // later decides whether GroupBox29 is shown.
            npara = 0;
            nre = 0;
            psec = 0;
            Npa = 0;

            // Arrays are used from index 1 and slot 0 stays unused. lpado holds up to 500
            // parameter name/value pairs as raw strings, and Wh holds up to 300 numbered points.
            // Clearing them keeps names and points from a previous script out of this one, and an
            // unset Wh point reads as 0, 0, 0.
            for (i = 1; i <= 500; i++)
            {
                lpado[i, 1] = "";
                lpado[i, 2] = "";
            }
            for (i = 1; i <= 300; i++)
            {
                Wh[i, 1] = 0;
                Wh[i, 2] = 0;
                Wh[i, 3] = 0;
            }

            // listepara collects the parameters shown in ListBox1 (name, value text, flag).
            // listere collects the re results (name, formatted value, and a third column that is
            // always "0" here). Both hold 200 rows.
            for (i = 1; i <= 200; i++)
            {
                listepara[i, 1] = "";
                listepara[i, 2] = "";
                listepara[i, 3] = "";
            }
            for (i = 1; i <= 200; i++)
            {
                listere[i, 1] = "";
                listere[i, 2] = "";
                listere[i, 3] = "";
            }

            // Boucle sur les tokens
            int syb1local = syb1; // borne évaluée une seule fois
            // trlast marks a tr record whose first parameter is -1, which means the tr centre is
            // taken from the last point Sx, Sy, Sz instead of from the parameters. It is computed
            // while the record is converted and read when tr is handled.
            bool trlast = false;
            // Each instruction takes five tokens: the keyword at i1ob and four parameters at i1ob
            // + 1 to i1ob + 4. The body advances i1ob by 4 and the loop adds 1, so the next pass
            // lands on the next keyword. sybdo must therefore hold four tokens past every keyword,
            // even near syb1.
            for (i1ob = 1; i1ob <= syb1local; i1ob++)
            {
                psdo = sybdo[i1ob];
                // An empty token makes psdo[0] throw, and a null token fails as well. Either case
                // is caught and only that single token is skipped, so the walk moves one token on
                // rather than five.
                try
                {
                    psdocar0 = psdo[0].ToString();
                }
                catch (Exception)
                {
                    continue;
                }

                // Tokens that start with ! or a space are also skipped one at a time. This lets
                // comment and blank tokens sit between records without shifting the five-token
                // grouping.
                if (psdocar0 != "!" && psdocar0 != " " && psdocar0 != null)
                {
                    // deux premiers caractères du mot-clé
                    psdo = psdo[0].ToString() + psdo[1].ToString();

                    ps1do = sybdo[i1ob + 1];
                    ps2do = sybdo[i1ob + 2];
                    ps3do = sybdo[i1ob + 3];
                    ps4do = sybdo[i1ob + 4];
                    // This jump keeps the grouping intact: even a th record consumes its four
                    // parameter tokens, although it ignores them.
                    i1ob = i1ob + 4;

                    // th re-enables processing whatever the current Ifthen value is. Every other
                    // keyword is dropped while Ifthen is 0, including pa, so a parameter defined
                    // inside a skipped block is never added to lpado.
                    if (psdo == "th") Ifthen = 1;
                    else
                    {
                        if (Ifthen == 0) continue;

                        // re stores a result row: the name from ps1do and the value of the
                        // parameter named ps2do, formatted with the number of decimals given by
                        // ps3do. With ps3do = 2 and a value of "3.14159", the text is "3.14", and
                        // anything above 2 is capped at three decimals. A negative ps3do, a value
                        // between the listed ones, or a name missing from lpado leaves "0". This
                        // loop does not stop at a match, so with duplicate names the last
                        // definition wins.
                        if (psdo == "re")
                        {
                            nre = nre + 1;
                            listere[nre, 1] = ps1do;
                            listere[nre, 2] = "0";
                            listere[nre, 3] = "0";
                            for (i = 1; i <= Lpa1; i++)
                            {
                                if (lpado[i, 1] == ps2do)
                                {
                                    if (Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(ps3do) == 0)
                                        listere[nre, 2] = Strings.Format(Microsoft.VisualBasic.Conversion.Val(lpado[i, 2]), "#0");
                                    if (Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(ps3do) == 1)
                                        listere[nre, 2] = Strings.Format(Microsoft.VisualBasic.Conversion.Val(lpado[i, 2]), "#0.0");
                                    if (Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(ps3do) == 2)
                                        listere[nre, 2] = Strings.Format(Microsoft.VisualBasic.Conversion.Val(lpado[i, 2]), "#0.00");
                                    if (Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(ps3do) > 2)
                                        listere[nre, 2] = Strings.Format(Microsoft.VisualBasic.Conversion.Val(lpado[i, 2]), "#0.000");
                                }
                            }
                        }
                        else
                        {
                            // po uses its tokens as they are. ps1do names a stored point and is
                            // decoded below, so neither the skip list nor the numeric conversion
                            // applies to it.
                            if (psdo == "po") { /* pas de conversion des paramètres */ }
                            else
                            {
                                // mots-clés ignorés ici
                                if (psdo == "ba" || psdo == "b1" || psdo == "b2" || psdo == "b3" || psdo == "b4" || psdo == "b5") continue;
                                // Keywords in these lists are consumed and ignored by this method.
                                // Their five tokens are still passed over, so the grouping is
                                // preserved.
                                if (psdo == "pl" || psdo == "p1" || psdo == "p2" || psdo == "p3") continue;
                                if (psdo == "eq" || psdo == "e1" || psdo == "e2" || psdo == "e3") continue;
                                if (psdo == "co" || psdo == "bl") continue;

                                // ar and ce read named points and their own radius or segment
                                // count further down, so their parameters bypass the shared
                                // conversion.
                                bool aConvertir = !(psdo == "ar" || psdo == "ce");

                                // When the first parameter of mo, dr, pg or pn starts with wh, the
                                // point comes from the Wh table rather than from coordinates, so
                                // there is nothing to convert. A ps1do of one character is never
                                // taken as a wh reference.
                                if (aConvertir && (psdo == "mo" || psdo == "dr" || psdo == "pg" || psdo == "pn"))
                                {
                                    if (Strings.Len(ps1do) > 1)
                                    {
                                        carw = ps1do[0].ToString() + ps1do[1].ToString();
                                        if (carw == "wh") aConvertir = false;
                                    }
                                }

                                if (aConvertir)
                                {
                                    // A pa record whose fourth token is 1 is a flagged parameter.
                                    // While parasecond is 0, such a record only sets psec and is
                                    // kept out of listepara and the list box. Otherwise, and for
                                    // every unflagged pa, its name, value and flag are appended
                                    // for display. In both cases the name and value are still
                                    // added to lpado further down.
                                    if (psdo == "pa")
                                    {
                                        if (Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(ps4do) == 1 && parasecond == 0)
                                        {
                                            psec = 1;
                                        }
                                        else
                                        {
                                            npara = npara + 1;
                                            listepara[npara, 1] = ps1do;
                                            listepara[npara, 2] = ps2do;
                                            listepara[npara, 3] = ps4do;
                                        }
                                    }
                                    // These keywords use their raw tokens in their own handlers.
                                    // pg and pn records with a fourth value below 1 are also left
                                    // unconverted, since the 0 and negative codes handled below
                                    // take no coordinates from their own parameters.
                                    if (psdo == "pa" || psdo == "ca" || psdo == "wh" || psdo == "if") aConvertir = false;
                                    if (psdo == "pg" && Conversion.Val(ps4do) < 1) aConvertir = false;
                                    if (psdo == "pn" && Conversion.Val(ps4do) < 1) aConvertir = false;
                                }

                                if (aConvertir)
                                {
                                    // ps1
                                    q = Strings.Len(ps1do);
                                    // A parameter that contains any letter is treated as a
                                    // parameter name. Otherwise Conversion.Val reads it as a
                                    // number, so "2.5" gives 2.5 and "-1" gives -1. Val stops at
                                    // the first character it cannot read and returns 0 for an
                                    // empty string.
                                    bool lettre = false;
                                    if (ps1do != "-1")
                                    {
                                        for (i = 0; i <= q - 1; i++)
                                        {
                                            if (char.IsLetter(ps1do, i)) { lettre = true; break; }
                                        }
                                    }
                                    if (!lettre)
                                    {
                                        ps1 = Conversion.Val(ps1do);
                                    }
                                    else
                                    {
                                        // Names are looked up in lpado slots 1 to Lpa1 in
                                        // definition order, and the first match wins, so a name
                                        // defined twice keeps its first value. A leading minus
                                        // negates a named value: with a = 4, "-a" gives -4. When
                                        // no slot matches, ps1 keeps the value it had from an
                                        // earlier record.
                                        for (i = 1; i <= Lpa1; i++)
                                        {
                                            if (lpado[i, 1] == ps1do)
                                            {
                                                ps1 = Conversion.Val(lpado[i, 2]);
                                                break;
                                            }
                                            if (ps1do[0] == '-')
                                            {
                                                iiq = Strings.Len(ps1do);
                                                carw = "";
                                                for (ii = 1; ii <= iiq - 1; ii++) carw += ps1do[ii];
                                                if (lpado[i, 1] == carw)
                                                {
                                                    ps1 = -Conversion.Val(lpado[i, 2]);
                                                    break;
                                                }
                                            }
                                        }
                                    }

                                    // ps2
                                    q = Strings.Len(ps2do);
                                    // ps2 follows the same rules as ps1, and so does ps3 below.
                                    // Each is a number when no letter appears, otherwise the first
                                    // matching name in lpado, negated when written with a leading
                                    // minus, and unchanged when nothing matches.
                                    lettre = false;
                                    for (i = 0; i <= q - 1; i++)
                                    {
                                        if (char.IsLetter(ps2do, i)) { lettre = true; break; }
                                    }
                                    if (!lettre)
                                    {
                                        ps2 = Conversion.Val(ps2do);
                                    }
                                    else
                                    {
                                        for (i = 1; i <= Lpa1; i++)
                                        {
                                            if (lpado[i, 1] == ps2do)
                                            {
                                                ps2 = Conversion.Val(lpado[i, 2]);
                                                break;
                                            }
                                            if (ps2do[0] == '-')
                                            {
                                                iiq = Strings.Len(ps2do);
                                                carw = "";
                                                for (ii = 1; ii <= iiq - 1; ii++) carw += ps2do[ii];
                                                if (lpado[i, 1] == carw)
                                                {
                                                    ps2 = -Conversion.Val(lpado[i, 2]);
                                                    break;
                                                }
                                            }
                                        }
                                    }

                                    // ps3
                                    q = Strings.Len(ps3do);
                                    lettre = false;
                                    for (i = 0; i <= q - 1; i++)
                                    {
                                        if (char.IsLetter(ps3do, i)) { lettre = true; break; }
                                    }
                                    if (!lettre)
                                    {
                                        ps3 = Conversion.Val(ps3do);
                                    }
                                    else
                                    {
                                        for (i = 1; i <= Lpa1; i++)
                                        {
                                            if (lpado[i, 1] == ps3do)
                                            {
                                                ps3 = Conversion.Val(lpado[i, 2]);
                                                break;
                                            }
                                            if (ps3do[0] == '-')
                                            {
                                                iiq = Strings.Len(ps3do);
                                                carw = "";
                                                for (ii = 1; ii <= iiq - 1; ii++) carw += ps3do[ii];
                                                if (lpado[i, 1] == carw)
                                                {
                                                    ps3 = -Conversion.Val(lpado[i, 2]);
                                                    break;
                                                }
                                            }
                                        }
                                    }

                                    // ps4
                                    q = Strings.Len(ps4do);
                                    // ps4 is resolved the same way, except that a leading minus is
                                    // not recognised. "-a" only matches a parameter literally
                                    // named "-a", and when nothing matches ps4 keeps its previous
                                    // value.
                                    lettre = false;
                                    for (i = 0; i <= q - 1; i++)
                                    {
                                        if (char.IsLetter(ps4do, i)) { lettre = true; break; }
                                    }
                                    if (!lettre)
                                    {
                                        ps4 = Conversion.Val(ps4do);
                                    }
                                    else
                                    {
                                        for (i = 1; i <= Lpa1; i++)
                                        {
                                            if (lpado[i, 1] == ps4do)
                                            {
                                                ps4 = Conversion.Val(lpado[i, 2]);
                                                break;
                                            }
                                        }
                                    }

                                    // A tr record with first parameter -1 bypasses mirroring and
                                    // rotation, so the point it reuses from Sx, Sy, Sz is taken as
                                    // it is. A pr record also bypasses them, and its values go to
                                    // Ob_pr unchanged.
                                    trlast = psdo == "tr" && ps1 == -1;
                                    if (!(trlast || psdo == "pr"))
                                    {
                                        // symétries
                                        if (psdo == "im" || psdo == "id" || psdo == "mo" || psdo == "dr" || psdo == "tr" || psdo == "t1" || psdo == "t2")
                                        {
                                            // Mirroring multiplies each coordinate by SymX, SymY
                                            // and SymZ, so with SymX = -1 a point at x = 3 moves
                                            // to x = -3. Only the keywords listed above are
                                            // mirrored; pg and pn coordinates are rotated below
                                            // but not mirrored.
                                            ps1 *= SymX;
                                            ps2 *= SymY;
                                            ps3 *= SymZ;
                                        }

                                        // rotations
                                        if (Agvy != 0)
                                        {
                                            // Rotations go through Symb6 using shared fields. The
                                            // pair to turn goes into h, v and x1, y1, the angle in
                                            // radians goes into agob, and the turned pair is read
                                            // back from x1, y1. Angles are stored in degrees, so
                                            // 90 becomes 90 * π / 180 ≈ 1.5708. When Aghpre is 90
                                            // or -90 the x and y axes swap roles, so Agvy turns
                                            // the x-z pair instead of the y-z pair.
                                            if (Aghpre == 90 || Aghpre == -90)
                                            {
                                                h = ps1;
                                                v = ps3;
                                                x1 = ps1;
                                                y1 = ps3;
                                                agob = Agvy * Math.PI / 180;
                                                Symb6();
                                                ps1 = x1;
                                                ps3 = y1;
                                            }
                                            else
                                            {
                                                h = ps2;
                                                v = ps3;
                                                x1 = ps2;
                                                y1 = ps3;
                                                agob = Agvy * Math.PI / 180;
                                                Symb6();
                                                ps2 = x1;
                                                ps3 = y1;
                                            }
                                        }
                                        // Agvx makes the opposite choice to Agvy: it turns the y-z
                                        // pair when Aghpre is ±90 and the x-z pair otherwise.
                                        if (Agvx != 0)
                                        {
                                            if (Aghpre == 90 || Aghpre == -90)
                                            {
                                                h = ps2;
                                                v = ps3;
                                                x1 = ps2;
                                                y1 = ps3;
                                                agob = Agvx * Math.PI / 180;
                                                Symb6();
                                                ps2 = x1;
                                                ps3 = y1;
                                            }
                                            else
                                            {
                                                h = ps1;
                                                v = ps3;
                                                x1 = ps1;
                                                y1 = ps3;
                                                agob = Agvx * Math.PI / 180;
                                                Symb6();
                                                ps1 = x1;
                                                ps3 = y1;
                                            }
                                        }
                                        // The two horizontal turns come last, both in the x-y
                                        // plane: first Aghpre, then Agsyh. The vertical turns
                                        // therefore act on coordinates that have not yet been
                                        // turned horizontally, and reordering these blocks changes
                                        // the result.
                                        if (Aghpre != 0)
                                        {
                                            h = ps1;
                                            v = ps2;
                                            x1 = ps1;
                                            y1 = ps2;
                                            agob = Aghpre * Math.PI / 180;
                                            Symb6();
                                            ps1 = x1;
                                            ps2 = y1;
                                        }
                                        if (Agsyh != 0)
                                        {
                                            h = ps1;
                                            v = ps2;
                                            x1 = ps1;
                                            y1 = ps2;
                                            agob = Agsyh * Math.PI / 180;
                                            Symb6();
                                            ps1 = x1;
                                            ps2 = y1;
                                        }
                                    }
                                }
                            }

                            // po moves both the reference point repXOB..repZOB and the current
                            // point Sx, Sy, Sz to a stored Wh point. The number is read from the
                            // third character on, so "wh12" gives point 12, and the first two
                            // characters are not checked. A number between 1 and 300 that was
                            // never stored reads as 0, 0, 0.
                            if (psdo == "po")
                            {
                                // numéro du point nommé (caractères 3 et suivants)
                                iiq = Strings.Len(ps1do);
                                carw = "";
                                for (ii = 2; ii <= iiq - 1; ii++) carw += ps1do[ii];
                                wh1 = (int)Math.Round(Conversion.Val(carw));
                                Sx = Wh[wh1, 1];
                                Sy = Wh[wh1, 2];
                                Sz = Wh[wh1, 3];
                                repXOB = Sx;
                                repYOB = Sy;
                                repZOB = Sz;
                            }

                            // wh records the current point psx, psy, psz under the number given by
                            // ps1do. Later po, mo, dr, pg, pn, ar and ce records can then refer to
                            // it as whN. A later wh with the same number overwrites the stored
                            // point.
                            if (psdo == "wh")
                            {
                                ps1 = Conversion.Val(ps1do);
                                Wh[(int)Math.Round(ps1), 1] = psx;
                                Wh[(int)Math.Round(ps1), 2] = psy;
                                Wh[(int)Math.Round(ps1), 3] = psz;

                                // The marker is also appended to rapiL as a segment whose start
                                // and end are the same point. It carries the current colour in
                                // columns 7 to 9 and the codes 997, 0 and 2 in columns 10 to 12.
                                // rapiL1 is not reset in this method, so rows accumulate across
                                // calls.
                                rapiL1 = rapiL1 + 1;
                                rapiL[rapiL1, 1] = psx;
                                rapiL[rapiL1, 2] = psy;
                                rapiL[rapiL1, 3] = psz;
                                rapiL[rapiL1, 4] = psx;
                                rapiL[rapiL1, 5] = psy;
                                rapiL[rapiL1, 6] = psz;
                                rapiL[rapiL1, 7] = rb1;
                                rapiL[rapiL1, 8] = rb2;
                                rapiL[rapiL1, 9] = rb3;
                                rapiL[rapiL1, 10] = 997;
                                rapiL[rapiL1, 11] = 0;
                                rapiL[rapiL1, 12] = 2;
                                // ligne draws from Rx1..Rz2 with myPen, so both ends are set to
                                // the point and rapiLP2 is raised for the call. A green-yellow
                                // 2-pixel pen is swapped in, and the user pen is saved in myPenSOS
                                // and put back afterwards so later records keep their colour and
                                // dash style.
                                Rx1 = psx;
                                Ry1 = psy;
                                Rz1 = psz;
                                Rx2 = psx;
                                Ry2 = psy;
                                Rz2 = psz;
                                rapiLP2 = 1;
                                myPenSOS = myPen;
                                myPen = new Pen(Color.GreenYellow, 2);
                                myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid;
                                ligne();
                                myPen = myPenSOS;
                                rapiLP2 = 0;
                            }

                            // pa appends its name and raw value text to lpado. The value is parsed
                            // only when a later record refers to the name, so records before this
                            // one cannot see it.
                            if (psdo == "pa")
                            {
                                Lpa1 = Lpa1 + 1;
                                lpado[Lpa1, 1] = ps1do;
                                lpado[Lpa1, 2] = ps2do;
                            }

                            if (psdo == "pr")
                            {
                                Ob_pr();
                            }

                            // pe picks a colour row from rgbstand using the rounded fourth
                            // parameter; Math.Round rounds halves to even, so 2.5 gives 2. The new
                            // pen is solid and 1 pixel wide, so a dash pattern set by an earlier
                            // li record is lost.
                            if (psdo == "pe")
                            {
                                peno = (int)Math.Round(ps4);
                                rb1 = (int)Math.Round(rgbstand[peno, 1]);
                                rb2 = (int)Math.Round(rgbstand[peno, 2]);
                                rb3 = (int)Math.Round(rgbstand[peno, 3]);
                                myPen = new Pen(Color.FromArgb(rb1, rb2, rb3), 1);
                            }

                            // li sets the line type from the fourth parameter: 1 gives solid, and
                            // 4 or 8 gives the TraitMixte dash pattern. Any other value leaves
                            // both TypeLigne and the pen unchanged. li modifies the current pen,
                            // so a later pe undoes it.
                            if (psdo == "li")
                            {
                                if (ps4 == 1) { TypeLigne = 1; myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid; }
                                if (ps4 == 4 || ps4 == 8) { TypeLigne = 2; myPen.DashPattern = TraitMixte; }
                            }

                            if (psdo == "if") Ob_if();
                            if (psdo == "ca") Ob_ca();

                            // im places a point relative to psx, psy, psz: with psx = 0, ps1 = 3
                            // and rs = 10, Sx = 30. f643 is then called with nm3d = 1, just as mo
                            // does for an absolute point.
                            if (psdo == "im")
                            {
                                Sx = psx + ps1 * rs;
                                Sy = psy + ps2 * rs;
                                Sz = psz + ps3 * rs;
                                nm3d = 1;
                                f643();
                            }
                            // id does the same with nm3d = 2, and then f655 draws from the m3d
                            // buffer. Point 2, less the op*OB offsets, is copied into point 1, so
                            // the end of this segment becomes the start of the next id or dr.
                            if (psdo == "id")
                            {
                                Sx = psx + ps1 * rs;
                                Sy = psy + ps2 * rs;
                                Sz = psz + ps3 * rs;
                                nm3d = 2;
                                f643();
                                f655();
                                m3d[1, 1] = m3d[2, 1] - opxOB;
                                m3d[1, 2] = m3d[2, 2] - opyOB;
                                m3d[1, 3] = m3d[2, 3] - opzOB;
                            }

                            // pg builds a polygon according to its fourth parameter. A positive
                            // value adds the point as the next vertex, and 1 starts a new polygon.
                            // 0 returns the current point to the first vertex, -1 closes and draws
                            // the polygon, and -2 draws it with both edge flags forced to 1.
                            if (psdo == "pg")
                            {
                                if (Microsoft.VisualBasic.Conversion.Val(ps4do) > 0)
                                {
                                    carw = "";
                                    if (Strings.Len(ps1do) > 1) carw = ps1do[0].ToString() + ps1do[1].ToString();
                                    // The point is either a stored whN point or the absolute
                                    // position xOB + parameter * rs. Unlike im and id, it is not
                                    // measured from psx, psy, psz.
                                    if (carw == "wh")
                                    {
                                        iiq = Strings.Len(ps1do);
                                        carw = "";
                                        for (ii = 2; ii <= iiq - 1; ii++) carw += ps1do[ii];
                                        wh1 = (int)Math.Round(Conversion.Val(carw));
                                        Sx = Wh[wh1, 1];
                                        Sy = Wh[wh1, 2];
                                        Sz = Wh[wh1, 3];
                                    }
                                    else
                                    {
                                        Sx = xOB + ps1 * rs;
                                        Sy = yOB + ps2 * rs;
                                        Sz = zOB + ps3 * rs;
                                    }

                                    // A value of 1 resets nm3d to 0 before the increment, so the
                                    // first vertex lands in slot 1, and it keeps a copy of that
                                    // vertex in sxa1, sya1, sza1 for the 0 code. Any other
                                    // positive value adds the next slot, so the sequence 1, 2, 3
                                    // fills slots 1, 2, 3.
                                    if (Microsoft.VisualBasic.Conversion.Val(ps4do) == 1)
                                    {
                                        sxa = Sx;
                                        sya = Sy;
                                        sza = Sz;
                                        sxa1 = Sx;
                                        sya1 = Sy;
                                        sza1 = Sz;
                                        nm3d = 0;
                                    }
                                    nm3d = nm3d + 1;
                                    f643();
                                }
                                // m3dxyz = 0 records that the op*OB offsets have not yet been
                                // added to the vertices; the -2 code checks this flag before
                                // adding them.
                                if (Microsoft.VisualBasic.Conversion.Val(ps4do) == 0)
                                {
                                    m3dxyz = 0;
                                    Sx = sxa1;
                                    Sy = sya1;
                                    Sz = sza1;
                                }

                                // The op*OB offsets are added to every buffered vertex before
                                // drawing. m3dxyz = 1 marks this so that a following -2 record
                                // does not add them a second time.
                                if (Microsoft.VisualBasic.Conversion.Val(ps4do) == -1)
                                {
                                    for (j = 1; j <= nm3d; j++)
                                    {
                                        m3d[j, 1] = m3d[j, 1] + opxOB;
                                        m3d[j, 3] = m3d[j, 3] + opzOB;
                                        m3d[j, 2] = m3d[j, 2] + opyOB;
                                    }

                                    m3dxyz = 1;
                                    Pg3d1 = nm3d;
                                    coul = peno;
                                    // Pg3d holds 20 vertices, so only the first 20 buffered
                                    // vertices are copied, while Pg3d1 carries the full count
                                    // nm3d. The colour stored with the polygon is the current pen
                                    // index.
                                    for (i = 1; i <= 20; i++)
                                        for (j = 1; j <= 3; j++)
                                            Pg3d[i, j] = m3d[i, j];
                                    polygone();
                                    // Each polygon is saved as one rapiP row. Vertex i, coordinate
                                    // j goes to column (i - 1) * 3 + j, so vertex 3's z lands in
                                    // column 9 and the 20 vertices fill columns 1 to 60. The
                                    // vertex count follows in column 61, the colour index in 62
                                    // and the drawing code -1 in 63.
                                    rapiP1 = rapiP1 + 1;
                                    q = 0;
                                    for (i = 1; i <= 20; i++)
                                    {
                                        for (j = 1; j <= 3; j++)
                                        {
                                            q++;
                                            rapiP[rapiP1, (int)Math.Round(q)] = Pg3d[i, j];
                                        }
                                    }
                                    rapiP[rapiP1, 61] = Pg3d1;
                                    rapiP[rapiP1, 62] = coul;
                                    rapiP[rapiP1, 63] = -1;
                                }

                                if (Microsoft.VisualBasic.Conversion.Val(ps4do) == -2)
                                {
                                    // Offsets are added only when m3dxyz is 0, so a -2 that
                                    // follows a -1 on the same vertices reuses the already shifted
                                    // points instead of shifting them again.
                                    if (m3dxyz == 0)
                                    {
                                        for (j = 1; j <= nm3d; j++)
                                        {
                                            m3d[j, 1] = m3d[j, 1] + opxOB;
                                            m3d[j, 3] = m3d[j, 3] + opzOB;
                                            m3d[j, 2] = m3d[j, 2] + opyOB;
                                        }
                                    }
                                    Pg3d1 = nm3d;
                                    coul = peno;
                                    for (i = 1; i <= 20; i++)
                                        for (j = 1; j <= 3; j++)
                                            Pg3d[i, j] = m3d[i, j];
                                    // Edge1 and Edge2 are forced to 1 only for this polygone call
                                    // and restored right after, so the setting does not reach
                                    // later polygons. The row is then stored as in the -1 case,
                                    // but with code -2.
                                    Edge1sos = Edge1;
                                    Edge2sos = Edge2;
                                    Edge1 = 1;
                                    Edge2 = 1;
                                    polygone();
                                    Edge1 = Edge1sos;
                                    Edge2 = Edge2sos;
                                    rapiP1 = rapiP1 + 1;
                                    q = 0;
                                    for (i = 1; i <= 20; i++)
                                    {
                                        for (j = 1; j <= 3; j++)
                                        {
                                            q++;
                                            rapiP[rapiP1, (int)Math.Round(q)] = Pg3d[i, j];
                                        }
                                    }
                                    rapiP[rapiP1, 61] = Pg3d1;
                                    rapiP[rapiP1, 62] = coul;
                                    rapiP[rapiP1, 63] = -2;
                                }
                            }

                            // pn collects vertices exactly like pg, but a fourth value of 0 draws
                            // the open chain through f655bis. n vertices give n - 1 segments, each
                            // from slot j to slot j + 1, so three vertices draw two segments and
                            // one vertex draws nothing. No segment joins the last vertex back to
                            // the first, and nothing is stored in rapiP.
                            if (psdo == "pn")
                            {
                                if (Microsoft.VisualBasic.Conversion.Val(ps4do) > 0)
                                {
                                    carw = "";
                                    if (Strings.Len(ps1do) > 1) carw = ps1do[0].ToString() + ps1do[1].ToString();
                                    if (carw == "wh")
                                    {
                                        iiq = Strings.Len(ps1do);
                                        carw = "";
                                        for (ii = 2; ii <= iiq - 1; ii++) carw += ps1do[ii];
                                        wh1 = (int)Math.Round(Conversion.Val(carw));
                                        Sx = Wh[wh1, 1];
                                        Sy = Wh[wh1, 2];
                                        Sz = Wh[wh1, 3];
                                    }
                                    else
                                    {
                                        Sx = xOB + ps1 * rs;
                                        Sy = yOB + ps2 * rs;
                                        Sz = zOB + ps3 * rs;
                                    }
                                    if (Microsoft.VisualBasic.Conversion.Val(ps4do) == 1)
                                    {
                                        sxa = Sx;
                                        sya = Sy;
                                        sza = Sz;
                                        sxa1 = Sx;
                                        sya1 = Sy;
                                        sza1 = Sz;
                                        nm3d = 0;
                                    }
                                    nm3d = nm3d + 1;
                                    f643();
                                }
                                if (Microsoft.VisualBasic.Conversion.Val(ps4do) == 0)
                                {
                                    for (j = 1; j <= nm3d - 1; j++)
                                    {
                                        Rx1 = m3d[j, 1];
                                        Ry1 = m3d[j, 2];
                                        Rz1 = m3d[j, 3];
                                        Rx2 = m3d[j + 1, 1];
                                        Ry2 = m3d[j + 1, 2];
                                        Rz2 = m3d[j + 1, 3];
                                        f655bis();
                                    }
                                }
                            }

                            // arc par trois points nommés
                            if (psdo == "ar")
                            {
                                // ar reads three stored points, each numbered from the third
                                // character of its token. The first goes to x1, y1, z1, the second
                                // becomes arc point 1 in C3d, and the third becomes arc point
                                // Nseg, where Nseg is the fourth parameter. After calcularc, C3d
                                // rows 1 to Nseg are drawn as Nseg - 1 consecutive segments
                                // through f655, using m3d slots 1 and 2 each time; Nseg = 12 gives
                                // 11 segments.
                                iiq = Strings.Len(ps1do);
                                carw = "";
                                for (ii = 2; ii <= iiq - 1; ii++) carw += ps1do[ii];
                                wh1 = (int)Math.Round(Conversion.Val(carw));
                                x1 = Wh[wh1, 1];
                                y1 = Wh[wh1, 2];
                                z1 = Wh[wh1, 3];
                                iiq = Strings.Len(ps2do);
                                carw = "";
                                for (ii = 2; ii <= iiq - 1; ii++) carw += ps2do[ii];
                                wh1 = (int)Math.Round(Conversion.Val(carw));
                                C3d[1, 1] = Wh[wh1, 1];
                                C3d[1, 2] = Wh[wh1, 2];
                                C3d[1, 3] = Wh[wh1, 3];
                                Nseg = Conversion.Val(ps4do);
                                iiq = Strings.Len(ps3do);
                                carw = "";
                                for (ii = 2; ii <= iiq - 1; ii++) carw += ps3do[ii];
                                wh1 = (int)Math.Round(Conversion.Val(carw));
                                C3d[(int)Math.Round(Nseg), 1] = Wh[wh1, 1];
                                C3d[(int)Math.Round(Nseg), 2] = Wh[wh1, 2];
                                C3d[(int)Math.Round(Nseg), 3] = Wh[wh1, 3];
                                calcularc();
                                for (j = 1; j <= (int)Math.Round(Nseg - 1); j++)
                                {
                                    m3d[1, 1] = C3d[j, 1];
                                    m3d[2, 1] = C3d[j + 1, 1];
                                    m3d[1, 2] = C3d[j, 2];
                                    m3d[2, 2] = C3d[j + 1, 2];
                                    m3d[1, 3] = C3d[j, 3];
                                    m3d[2, 3] = C3d[j + 1, 3];
                                    f655();
                                }
                            }

                            // cercle : centre, point d'axe, rayon
                            if (psdo == "ce")
                            {
                                // ce reads the centre from the first stored point and a second
                                // point from the second token. Only the direction from the centre
                                // to that second point is used, through the angles computed below.
                                iiq = Strings.Len(ps1do);
                                carw = "";
                                for (ii = 2; ii <= iiq - 1; ii++) carw += ps1do[ii];
                                wh1 = (int)Math.Round(Conversion.Val(carw));
                                x1 = Wh[wh1, 1];
                                y1 = Wh[wh1, 2];
                                z1 = Wh[wh1, 3];
                                iiq = Strings.Len(ps2do);
                                carw = "";
                                for (ii = 2; ii <= iiq - 1; ii++) carw += ps2do[ii];
                                wh1 = (int)Math.Round(Conversion.Val(carw));
                                x2 = Wh[wh1, 1];
                                y2 = Wh[wh1, 2];
                                z2 = Wh[wh1, 3];
                                // Nseg, the fourth parameter, is the segment count for the whole
                                // circle; it is split across four quarter arcs further down.
                                Nseg = Conversion.Val(ps4do);
                                // rayon : valeur ou paramètre
                                q = Strings.Len(ps3do);
                                // The radius follows the same rules as the converted parameters: a
                                // number, or a named parameter from lpado with an optional leading
                                // minus. If nothing matches, ps3 keeps its earlier value.
                                bool lettre3 = false;
                                for (i = 0; i <= q - 1; i++)
                                {
                                    if (char.IsLetter(ps3do, i)) { lettre3 = true; break; }
                                }
                                if (!lettre3)
                                {
                                    ps3 = Conversion.Val(ps3do);
                                }
                                else
                                {
                                    for (i = 1; i <= Lpa1; i++)
                                    {
                                        if (lpado[i, 1] == ps3do)
                                        {
                                            ps3 = Conversion.Val(lpado[i, 2]);
                                            break;
                                        }
                                        if (ps3do[0] == '-')
                                        {
                                            iiq = Strings.Len(ps3do);
                                            carw = "";
                                            for (ii = 1; ii <= iiq - 1; ii++) carw += ps3do[ii];
                                            if (lpado[i, 1] == carw)
                                            {
                                                ps3 = -Conversion.Val(lpado[i, 2]);
                                                break;
                                            }
                                        }
                                    }
                                }

                                Rayon = ps3;
                                // The angles come from the slope of the line from the centre to
                                // the second point. When that point has the same x and y as the
                                // centre, both angles are 90, Agc1 and Agc2 become 0, and the
                                // circle lies flat in the x-y plane. With centre (0, 0, 0) and
                                // point (0, 10, 10), x is equal, so Agx = 90 and Agy = atan(10 /
                                // 10) = 45 degrees.
                                if (x2 == x1 && y2 == y1)
                                {
                                    Agx = 90;
                                    Agy = 90;
                                }
                                else
                                {
                                    if (x2 == x1)
                                    {
                                        Agx = 90;
                                        Agy = Math.Atan((z2 - z1) / (y2 - y1)) * 180 / Math.PI;
                                    }
                                    else
                                    {
                                        if (y2 == y1)
                                        {
                                            Agx = Math.Atan((z2 - z1) / (x2 - x1)) * 180 / Math.PI;
                                            Agy = 90;
                                        }
                                        else
                                        {
                                            Agx = Math.Atan((z2 - z1) / (x2 - x1)) * 180 / Math.PI;
                                            Agy = Math.Atan((z2 - z1) / (y2 - y1)) * 180 / Math.PI;
                                        }
                                    }
                                }

                                // Subtracting 90 degrees and converting to radians gives the tilt
                                // of each quarter's end point. With Agx = 90, Agc1 = 0 and the
                                // first point is (x1 + Rayon, y1, z1). With Agy = 45, Agc2 = -45°
                                // ≈ -0.785 rad, so the other is (x1, y1 + 0.707 * Rayon, z1 -
                                // 0.707 * Rayon).
                                Agc1 = (Agx - 90) * Math.PI / 180;
                                Agc2 = (Agy - 90) * Math.PI / 180;

                                // Each quarter gets a quarter of the segment count: Nseg = 24
                                // gives 6 points per quarter, drawn as 5 segments.
                                Nseg = Nseg / 4;

                                // In the flat case, the four quarter arcs run from +X to +Y, +Y to
                                // -X, -X to -Y and -Y back to +X around the centre. Each quarter
                                // sets C3d row 1 and row Nseg, calls calcularc, and then draws
                                // rows 1 to Nseg as consecutive segments. This first quarter runs
                                // from +X to +Y.
                                C3d[1, 1] = x1 + Rayon * Math.Cos(Agc1);
                                C3d[1, 2] = y1;
                                C3d[1, 3] = z1 + Rayon * Math.Sin(Agc1);
                                C3d[(int)Math.Round(Nseg), 1] = x1;
                                C3d[(int)Math.Round(Nseg), 2] = y1 + Rayon * Math.Cos(Agc2);
                                C3d[(int)Math.Round(Nseg), 3] = z1 + Rayon * Math.Sin(Agc2);
                                calcularc();
                                for (j = 1; j <= (int)Math.Round(Nseg - 1); j++)
                                {
                                    m3d[1, 1] = C3d[j, 1];
                                    m3d[2, 1] = C3d[j + 1, 1];
                                    m3d[1, 2] = C3d[j, 2];
                                    m3d[2, 2] = C3d[j + 1, 2];
                                    m3d[1, 3] = C3d[j, 3];
                                    m3d[2, 3] = C3d[j + 1, 3];
                                    f655();
                                }
                                // The second quarter starts at the +Y end point of the previous
                                // quarter and runs to the -X point, so the arcs join without a
                                // gap.
                                C3d[1, 1] = x1;
                                C3d[1, 2] = y1 + Rayon * Math.Cos(Agc2);
                                C3d[1, 3] = z1 + Rayon * Math.Sin(Agc2);
                                C3d[(int)Math.Round(Nseg), 1] = x1 - Rayon * Math.Cos(Agc1);
                                C3d[(int)Math.Round(Nseg), 2] = y1;
                                C3d[(int)Math.Round(Nseg), 3] = z1 - Rayon * Math.Sin(Agc1);
                                calcularc();
                                for (j = 1; j <= (int)Math.Round(Nseg - 1); j++)
                                {
                                    m3d[1, 1] = C3d[j, 1];
                                    m3d[2, 1] = C3d[j + 1, 1];
                                    m3d[1, 2] = C3d[j, 2];
                                    m3d[2, 2] = C3d[j + 1, 2];
                                    m3d[1, 3] = C3d[j, 3];
                                    m3d[2, 3] = C3d[j + 1, 3];
                                    f655();
                                }
                                // The third quarter runs from -X to -Y.
                                C3d[1, 1] = x1 - Rayon * Math.Cos(Agc1);
                                C3d[1, 2] = y1;
                                C3d[1, 3] = z1 - Rayon * Math.Sin(Agc1);
                                C3d[(int)Math.Round(Nseg), 1] = x1;
                                C3d[(int)Math.Round(Nseg), 2] = y1 - Rayon * Math.Cos(Agc2);
                                C3d[(int)Math.Round(Nseg), 3] = z1 - Rayon * Math.Sin(Agc2);
                                calcularc();
                                for (j = 1; j <= (int)Math.Round(Nseg - 1); j++)
                                {
                                    m3d[1, 1] = C3d[j, 1];
                                    m3d[2, 1] = C3d[j + 1, 1];
                                    m3d[1, 2] = C3d[j, 2];
                                    m3d[2, 2] = C3d[j + 1, 2];
                                    m3d[1, 3] = C3d[j, 3];
                                    m3d[2, 3] = C3d[j + 1, 3];
                                    f655();
                                }
                                // The fourth quarter runs from -Y back to the +X start, which
                                // closes the circle.
                                C3d[1, 1] = x1;
                                C3d[1, 2] = y1 - Rayon * Math.Cos(Agc2);
                                C3d[1, 3] = z1 - Rayon * Math.Sin(Agc2);
                                C3d[(int)Math.Round(Nseg), 1] = x1 + Rayon * Math.Cos(Agc1);
                                C3d[(int)Math.Round(Nseg), 2] = y1;
                                C3d[(int)Math.Round(Nseg), 3] = z1 + Rayon * Math.Sin(Agc1);
                                calcularc();
                                for (j = 1; j <= (int)Math.Round(Nseg - 1); j++)
                                {
                                    m3d[1, 1] = C3d[j, 1];
                                    m3d[2, 1] = C3d[j + 1, 1];
                                    m3d[1, 2] = C3d[j, 2];
                                    m3d[2, 2] = C3d[j + 1, 2];
                                    m3d[1, 3] = C3d[j, 3];
                                    m3d[2, 3] = C3d[j + 1, 3];
                                    f655();
                                }
                            }

                            // mo sets the start point of a line without drawing it: either a
                            // stored whN point or the absolute position xOB + parameter * rs,
                            // passed to f643 with nm3d = 1.
                            if (psdo == "mo")
                            {
                                carw = "";
                                if (Strings.Len(ps1do) > 1) carw = ps1do[0].ToString() + ps1do[1].ToString();
                                if (carw == "wh")
                                {
                                    iiq = Strings.Len(ps1do);
                                    carw = "";
                                    for (ii = 2; ii <= iiq - 1; ii++) carw += ps1do[ii];
                                    wh1 = (int)Math.Round(Conversion.Val(carw));
                                    Sx = Wh[wh1, 1];
                                    Sy = Wh[wh1, 2];
                                    Sz = Wh[wh1, 3];
                                }
                                else
                                {
                                    Sx = xOB + ps1 * rs;
                                    Sy = yOB + ps2 * rs;
                                    Sz = zOB + ps3 * rs;
                                }
                                nm3d = 1;
                                f643();
                            }

                            // dr uses the same point rules as mo, but with nm3d = 2, and draws
                            // with f655. Point 2, less the op*OB offsets, is then copied into
                            // point 1, so successive dr records draw a connected path.
                            if (psdo == "dr")
                            {
                                carw = "";
                                if (Strings.Len(ps1do) > 1) carw = ps1do[0].ToString() + ps1do[1].ToString();
                                if (carw == "wh")
                                {
                                    iiq = Strings.Len(ps1do);
                                    carw = "";
                                    for (ii = 2; ii <= iiq - 1; ii++) carw += ps1do[ii];
                                    wh1 = (int)Math.Round(Conversion.Val(carw));
                                    Sx = Wh[wh1, 1];
                                    Sy = Wh[wh1, 2];
                                    Sz = Wh[wh1, 3];
                                }
                                else
                                {
                                    Sx = xOB + ps1 * rs;
                                    Sy = yOB + ps2 * rs;
                                    Sz = zOB + ps3 * rs;
                                }
                                nm3d = 2;
                                f643();
                                f655();
                                m3d[1, 1] = m3d[2, 1] - opxOB;
                                m3d[1, 2] = m3d[2, 2] - opyOB;
                                m3d[1, 3] = m3d[2, 3] - opzOB;
                            }

                            // tr only sets the centre trxx, tryy, trzz used by t2. The centre is
                            // the last point Sx, Sy, Sz when the first parameter is -1, and
                            // otherwise the absolute position xOB + parameter * rs.
                            if (psdo == "tr")
                            {
                                if (trlast)
                                {
                                    trxx = Sx;
                                    tryy = Sy;
                                    trzz = Sz;
                                }
                                else
                                {
                                    trxx = xOB + ps1 * rs;
                                    tryy = yOB + ps2 * rs;
                                    trzz = zOB + ps3 * rs;
                                }
                            }
                            // t1 and t2 store two offset vectors scaled by rs and measured from
                            // the tr centre, not from xOB. t1 must come before t2, because t2
                            // draws with trx1, try1, trz1 as they stand.
                            if (psdo == "t1")
                            {
                                trx1 = ps1 * rs;
                                try1 = ps2 * rs;
                                trz1 = ps3 * rs;
                            }
                            if (psdo == "t2")
                            {
                                trx2 = ps1 * rs;
                                try2 = ps2 * rs;
                                trz2 = ps3 * rs;
                                // t2 draws a closed outline whose corners are centre + t1, centre
                                // + t2, centre - t1 and centre - t2, visited in that order and
                                // back to centre + t1. With centre (0, 0, 0), t1 = (10, 0, 0) and
                                // t2 = (0, 5, 0), the corners are (10, 0, 0), (0, 5, 0), (-10, 0,
                                // 0) and (0, -5, 0). Each edge is one f643 call with nm3d = 2 plus
                                // f655, after which point 2 moves into point 1.
                                Sx = trxx + trx1;
                                Sy = tryy + try1;
                                Sz = trzz + trz1;
                                sxa = Sx;
                                sya = Sy;
                                sza = Sz;
                                nm3d = 1;
                                f643();
                                Sx = trxx + trx2;
                                Sy = tryy + try2;
                                Sz = trzz + trz2;
                                nm3d = 2;
                                f643();
                                f655();
                                m3d[1, 1] = m3d[2, 1] - opxOB;
                                m3d[1, 2] = m3d[2, 2] - opyOB;
                                m3d[1, 3] = m3d[2, 3] - opzOB;
                                Sx = trxx - trx1;
                                Sy = tryy - try1;
                                Sz = trzz - trz1;
                                nm3d = 2;
                                f643();
                                f655();
                                m3d[1, 1] = m3d[2, 1] - opxOB;
                                m3d[1, 2] = m3d[2, 2] - opyOB;
                                m3d[1, 3] = m3d[2, 3] - opzOB;
                                Sx = trxx - trx2;
                                Sy = tryy - try2;
                                Sz = trzz - trz2;
                                nm3d = 2;
                                f643();
                                f655();
                                m3d[1, 1] = m3d[2, 1] - opxOB;
                                m3d[1, 2] = m3d[2, 2] - opyOB;
                                m3d[1, 3] = m3d[2, 3] - opzOB;
                                Sx = trxx + trx1;
                                Sy = tryy + try1;
                                Sz = trzz + trz1;
                                nm3d = 2;
                                f643();
                                f655();
                                m3d[1, 1] = m3d[2, 1] - opxOB;
                                m3d[1, 2] = m3d[2, 2] - opyOB;
                                m3d[1, 3] = m3d[2, 3] - opzOB;
                            }
                        }
                    }
                }
            }

            // Affichage des paramètres
            if (AffiLBox1 == 1)
            {
                // When AffiLBox1 is 1, the parameters met during this walk are rebuilt in
                // ListBox1, one row per listepara entry, aligned on the equals sign.
                ListBox1.Items.Clear();
                // lenmax is the length of the longest name, and each name is padded to lenmax + 1
                // characters because the loop adds lenmax - lenw + 1 spaces. With names "a" and
                // "long", lenmax is 4, giving the rows "a    = 5" and "long = 3".
                lenmax = 0;
                for (i1ob = 1; i1ob <= npara; i1ob++)
                {
                    if (Microsoft.VisualBasic.Strings.Len(listepara[i1ob, 1]) > lenmax) lenmax = Microsoft.VisualBasic.Strings.Len(listepara[i1ob, 1]);
                }
                for (i1ob = 1; i1ob <= npara; i1ob++)
                {
                    ligneOB = listepara[i1ob, 1];
                    lenw = Microsoft.VisualBasic.Strings.Len(ligneOB);
                    for (i = lenw; i <= lenmax; i++) ligneOB += " ";
                    ligneOB = ligneOB + "= " + listepara[i1ob, 2];
                    // A flag of 1 marks a parameter with a trailing asterisk and sets psec. The
                    // group box below is therefore shown whenever any flagged parameter is listed,
                    // even if the walk itself did not set psec.
                    if (Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(listepara[i1ob, 3]) == 1)
                    {
                        psec = 1;
                        ListBox1.Items.Add(ligneOB + " *");
                    }
                    else
                    {
                        ListBox1.Items.Add(ligneOB);
                    }
                }
                // A blank row and the ACTUALISE row always close the list. ntot = npara + 2 counts
                // all rows, so index ntot - 1 is the ACTUALISE row.
                ListBox1.Items.Add("");
                ListBox1.Items.Add("ACTUALISE");
                ntot = npara + 2;
                // GroupBox29 is enabled and visible only when psec is 1. That happens either when
                // a flagged pa was kept out of the list while parasecond was 0, or when a flagged
                // row was listed above.
                if (psec == 0)
                {
                    GroupBox29.Enabled = false;
                    GroupBox29.Visible = false;
                }
                else
                {
                    GroupBox29.Enabled = true;
                    GroupBox29.Visible = true;
                }
                // The ACTUALISE row is selected, its text is copied into TextBox2, and TextBox2
                // takes the focus. Any exception from this step is caught and ignored, which
                // leaves the list as built.
                try
                {
                    ListBox1.SelectedIndex = ntot - 1;
                    TextBox2.Text = Conversions.ToString(ListBox1.Items[ntot - 1]);
                    TextBox2.Focus();
                }
                catch (Exception)
                {
                }
            }
        }
    }
}
