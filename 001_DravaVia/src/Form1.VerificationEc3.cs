/*
 * Checks one member, indexed by NoBa, against Eurocode 3 when TypCal is 2, and writes the results
 * into shared Form1 fields instead of returning them. B37cEC3 first reads the section's
 * dimensions, area, shear area and elastic and plastic moduli. These come either from the member's
 * own CR1 row or from the Module1.TableauDeStruct catalogue entry that the row points to, with the
 * formulas chosen by the first letters of the profile name. It then sets fyEc3 from the steel
 * code, finds the section class from width-to-thickness ratios, and turns x, y and z into
 * action-to-resistance ratios in CoVed, CoNed and CoMed. Ec3 ends as 1 when a check ran, or 0 with
 * the outputs zeroed; NoBa, x, y, z and i1 must be set beforehand.
 */
using System;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
    public partial class Form1 : Form
    {




 // Résultat de la vérification
 // Largeur totale
 // Hauteur totale
        private double hwEc3; // Hauteur de l'âme
        private double tfEc3; // Epaisseur de l'aile
        private double twEc3; // Epaisseur de l'âme
        private double rEc3; // Congé
 // Limite d'élasticité
        private double EPSILON;
        /// <summary>
        /// cEc3 and tEc3 hold the web's width and thickness during the web check, then are
        /// overwritten with the flange's.
        /// </summary>
        private double cEc3;
        private double dEc3;
        /// <summary>
        /// Web and flange classes, combined by taking the larger into ClasseEc3.
        /// </summary>
        private double ClasseAME;
        private double ClasseAILE;
        private double tEc3;
        private double ALPHA;
        private double dNEc3;
        /// <summary>
        /// Partial factors, set just before the resistances are computed.
        /// </summary>
        private double GM0;
        private double GM1;
        private double GM2;
        private double AEc3;
        private double AvEc3;
        private double VplRd;
        private double NplRd;
        private double McRd;
        private double Wel2;
        private double MnRd;
        private double MplRd;

        /// <summary>
        /// Reads all inputs from CR1, the catalogue and x, y, z, and reports only through fields,
        /// so callers read Ec3, ClasseEc3, CoVed, CoNed and CoMed afterwards.
        /// </summary>
        private void B37cEC3()
        {
            // Only calculation type 2 is checked; any other type takes the final else, which
            // zeroes the outputs.
            if (TypCal == 2)
            {
                // Column 7 picks the data source: 2 uses the member's own dimensions, 1 a
                // catalogue profile, and anything else zeroes the outputs and returns.
                if (CR1[checked((int)Math.Round(NoBa)), 7] == 2.0)
                {
                    // Member-defined section: column 16 is height, 17 width, 18 flange thickness,
                    // 19 web thickness. It is named PRS, so it is classed as a welded I section.
                    NomProfil = "PRS";
                    hEc3 = CR1[(int)Math.Round(NoBa), 16];
                    bEc3 = CR1[(int)Math.Round(NoBa), 17];
                    twEc3 = CR1[(int)Math.Round(NoBa), 19];
                    tfEc3 = CR1[(int)Math.Round(NoBa), 18];
                    // The root radius is taken as the flange thickness, so with h = 400 and tf =
                    // 10, dEc3 = 400 - 40 = 360 and hwEc3 = 380.
                    rEc3 = tfEc3;
                    dEc3 = hEc3 - (tfEc3 + rEc3) * 2.0;
                    hwEc3 = hEc3 - tfEc3 * 2.0;
                    AEc3 = bEc3 * tfEc3 * 2.0 + hwEc3 * twEc3;
                    // Wpl is set equal to the elastic modulus from column 4, so class 1 and 2
                    // bending gives no plastic gain here.
                    Wel = CR1[(int)Math.Round(NoBa), 4];
                    Wpl = Wel;
                    AvEc3 = hwEc3 * twEc3;
                }
                else if (CR1[(int)Math.Round(NoBa), 7] == 1.0)
                { // Type = PROFILE PAR CATALOGUE
                    // Column 5 holds the catalogue index, and the name's leading letters select
                    // the profile family used below.
                    NomProfil = Module1.TableauDeStruct[(int)Math.Round(CR1[(int)Math.Round(NoBa), 5])].nom;
                    if (Operators.CompareString(NomProfil[0].ToString(), "I", false) == 0 | Operators.CompareString(NomProfil[0].ToString(), "H", false) == 0)
                    {
                        hEc3 = Module1.TableauDeStruct[(int)Math.Round(CR1[(int)Math.Round(NoBa), 5])].hauteur;
                        bEc3 = Module1.TableauDeStruct[(int)Math.Round(CR1[(int)Math.Round(NoBa), 5])].largeur;
                        twEc3 = Module1.TableauDeStruct[(int)Math.Round(CR1[(int)Math.Round(NoBa), 5])].ame;
                        tfEc3 = Module1.TableauDeStruct[(int)Math.Round(CR1[(int)Math.Round(NoBa), 5])].aile;
                        AEc3 = Module1.TableauDeStruct[(int)Math.Round(CR1[(int)Math.Round(NoBa), 5])].section;
                        AEc3 *= 100.0;
                        // The root radius is estimated as 1.3 times the flange thickness, rounded
                        // to a whole number: tf = 10.7 gives 13.91, rounded to 14.
                        rEc3 = Math.Round(tfEc3 * 1.3, 0);
                        // A zero in column 13 uses IxV and a web-based shear area; a nonzero value
                        // uses YxV with the two flanges as the shear area.
                        if (CR1[(int)Math.Round(NoBa), 13] == 0.0)
                        {
                            Wel = Module1.TableauDeStruct[(int)Math.Round(CR1[(int)Math.Round(NoBa), 5])].IxV;
                            // The plastic modulus is estimated as a fixed ratio of the elastic
                            // one, here 1.13.
                            Wpl = Wel * 1.13;
                            // Shear area is A minus both flanges, plus the web and root strip over
                            // one flange thickness: A = 5000, b = 100, tf = 10, tw = 6, r = 13
                            // gives 5000 - 2000 + 320 = 3320.
                            AvEc3 = AEc3 - 2.0 * bEc3 * tfEc3 + (twEc3 + 2.0 * rEc3) * tfEc3;
                            // When column 6 of the row indexed by TB1[i1] is nonzero, the height
                            // grows by column 14, the added web depth adds to the area, and both
                            // moduli revert to column 4.
                            if (CR1[(int)Math.Round(TB1[i1]), 6] != 0.0)
                            {
                                hEc3 += CR1[(int)Math.Round(NoBa), 14];
                                AEc3 += CR1[(int)Math.Round(NoBa), 14] * twEc3;
                                Wel = CR1[(int)Math.Round(NoBa), 4];
                                Wpl = Wel;
                                AvEc3 = AEc3 - (2.0 * bEc3 * tfEc3) + (twEc3 + 2.0 * rEc3) * tfEc3;
                            }
                            // Depths are computed after any height increase so the web class uses
                            // the final height.
                            dEc3 = hEc3 - (tfEc3 + rEc3) * 2.0;
                            hwEc3 = hEc3 - tfEc3 * 2.0;
                        }
                        else
                        {
                            Wel = Module1.TableauDeStruct[(int)Math.Round(CR1[(int)Math.Round(NoBa), 5])].YxV;
                            Wpl = Wel * 1.53;
                            AvEc3 = bEc3 * tfEc3 * 2.0;
                            // For the other bending direction, dEc3 becomes a flange outstand and
                            // hwEc3 the flange width minus the web.
                            dEc3 = bEc3 / 2.0 - twEc3 / 2 - rEc3;
                            hwEc3 = bEc3 - twEc3;
                        }
                    }
                    else if (Operators.CompareString(NomProfil[0].ToString(), "T", false) == 0)
                    {
                        hEc3 = Module1.TableauDeStruct[(int)Math.Round(CR1[(int)Math.Round(NoBa), 5])].hauteur;
                        bEc3 = Module1.TableauDeStruct[(int)Math.Round(CR1[(int)Math.Round(NoBa), 5])].largeur;
                        twEc3 = Module1.TableauDeStruct[(int)Math.Round(CR1[(int)Math.Round(NoBa), 5])].ame;
                        // Tee-family profiles take the flange thickness and root radius both equal
                        // to the web thickness.
                        tfEc3 = twEc3;
                        AEc3 = Module1.TableauDeStruct[(int)Math.Round(CR1[(int)Math.Round(NoBa), 5])].section;
                        AEc3 *= 100.0;
                        rEc3 = twEc3;
                        Wel = Module1.TableauDeStruct[(int)Math.Round(CR1[(int)Math.Round(NoBa), 5])].IxV;
                        dEc3 = hEc3 - (tfEc3 + rEc3) * 2.0;
                        hwEc3 = hEc3 - tfEc3 * 2.0;
                        // The second letter picks the Wpl ratio and the shear-area formula.
                        if (Operators.CompareString(NomProfil[0].ToString() + NomProfil[1], "TC", false) == 0)
                        {
                            Wpl = Wel * 1.17;
                            // Shear area is the share h / (b + h) of the area: b = 100 and h = 200
                            // give two thirds of A.
                            AvEc3 = AEc3 * hEc3 / (bEc3 + hEc3);
                        }
                        if (Operators.CompareString(NomProfil[0].ToString() + NomProfil[1], "TR", false) == 0)
                        {
                            Wpl = Wel * 1.3;
                            // Shear area is 2A / π.
                            AvEc3 = 2.0 * AEc3 / Math.PI;
                        }
                        if (Operators.CompareString(NomProfil[0].ToString() + NomProfil[1], "TG", false) == 0)
                        {
                            // Column 13 again switches between IxV and YxV; the YxV branch swaps b
                            // for h in the shear area and the depths.
                            if (CR1[(int)Math.Round(NoBa), 13] == 0.0)
                            {
                                Wpl = Wel * 1.22;
                                AvEc3 = AEc3 * hEc3 / (bEc3 + hEc3);
                            }
                            else
                            {
                                Wel = Module1.TableauDeStruct[(int)Math.Round(CR1[(int)Math.Round(NoBa), 5])].YxV;
                                Wpl = Wel * 1.13;
                                AvEc3 = AEc3 * bEc3 / (bEc3 + hEc3);
                                dEc3 = bEc3 - (tfEc3 + rEc3) * 2.0;
                                hwEc3 = bEc3 - tfEc3 * 2.0;
                            }
                        }
                    }
                    else if (Operators.CompareString(NomProfil[0].ToString() + NomProfil[1], "UP", false) == 0)
                    {
                        hEc3 = Module1.TableauDeStruct[(int)Math.Round(CR1[(int)Math.Round(NoBa), 5])].hauteur;
                        bEc3 = Module1.TableauDeStruct[(int)Math.Round(CR1[(int)Math.Round(NoBa), 5])].largeur;
                        twEc3 = Module1.TableauDeStruct[(int)Math.Round(CR1[(int)Math.Round(NoBa), 5])].ame;
                        tfEc3 = Module1.TableauDeStruct[(int)Math.Round(CR1[(int)Math.Round(NoBa), 5])].aile;
                        AEc3 = Module1.TableauDeStruct[(int)Math.Round(CR1[(int)Math.Round(NoBa), 5])].section;
                        AEc3 *= 100.0;
                        // Channels use the same radius estimate, but only one root radius enters
                        // the shear-area term.
                        rEc3 = Math.Round(tfEc3 * 1.3, 0);
                        if (CR1[(int)Math.Round(NoBa), 13] == 0.0)
                        {
                            Wel = Module1.TableauDeStruct[(int)Math.Round(CR1[(int)Math.Round(NoBa), 5])].IxV;
                            Wpl = Wel * 1.15;
                            dEc3 = hEc3 - (tfEc3 + rEc3) * 2.0;
                            hwEc3 = hEc3 - tfEc3 * 2.0;
                            AvEc3 = AEc3 - 2.0 * bEc3 * tfEc3 + (twEc3 + rEc3) * tfEc3;
                        }
                        else
                        {
                            Wel = Module1.TableauDeStruct[(int)Math.Round(CR1[(int)Math.Round(NoBa), 5])].YxV;
                            Wpl = Wel * 1.8;
                            AvEc3 = bEc3 * tfEc3 * 2.0;
                            // In this direction the flange outstand runs from the web face to the
                            // tip, so half-widths are not used.
                            dEc3 = bEc3 - twEc3 - rEc3;
                            hwEc3 = bEc3 - twEc3;
                        }
                    }
                    else if (Operators.CompareString(NomProfil[0].ToString(), "L", false) == 0)
                    {
                        hEc3 = Module1.TableauDeStruct[(int)Math.Round(CR1[(int)Math.Round(NoBa), 5])].hauteur;
                        bEc3 = Module1.TableauDeStruct[(int)Math.Round(CR1[(int)Math.Round(NoBa), 5])].largeur;
                        twEc3 = Module1.TableauDeStruct[(int)Math.Round(CR1[(int)Math.Round(NoBa), 5])].ame;
                        tfEc3 = Module1.TableauDeStruct[(int)Math.Round(CR1[(int)Math.Round(NoBa), 5])].aile;
                        AEc3 = Module1.TableauDeStruct[(int)Math.Round(CR1[(int)Math.Round(NoBa), 5])].section;
                        // When column 8 is 2 or 3, the area is doubled before scaling.
                        if (CR1[(int)Math.Round(NoBa), 8] == 2.0 | CR1[(int)Math.Round(NoBa), 8] == 3.0)
                            AEc3 *= 2.0;
                        // Angles are checked only if tw ≥ (h + b) / 20; for h = b = 100, tw must
                        // be at least 10. Thinner angles are not verified.
                        if (twEc3 >= (hEc3 + bEc3) / 20.0)
                        {
                            AEc3 *= 100.0;
                            rEc3 = Math.Round(tfEc3 * 1.3, 0);
                            if (CR1[(int)Math.Round(NoBa), 13] == 0.0)
                            {
                                Wel = CR1[(int)Math.Round(NoBa), 4];
                                Wel2 = CR1[(int)Math.Round(NoBa), 11];
                            }
                            else
                            {
                                Wel = CR1[(int)Math.Round(NoBa), 4];
                                Wel2 = CR1[(int)Math.Round(NoBa), 11];
                            }
                            // Angles use the elastic modulus for bending and the whole area in
                            // shear.
                            Wpl = Wel;
                            AvEc3 = AEc3;
                        }
                        else
                        {
                            // Ec3 = 0 with all ratios and reduced forces at zero marks the member
                            // as not checked.
                            Ec3 = 0.0;
                            CoVed = 0.0;
                            Ved2 = 0.0;
                            CoNed = 0.0;
                            Ned2 = 0.0;
                            CoMed = 0.0;
                            ClasseEc3 = 0.0;
                            return;
                        }
                    }
                    else
                    {
                        // Profiles whose name starts with any other letter are not verified.
                        Ec3 = 0.0;
                        CoVed = 0.0;
                        Ved2 = 0.0;
                        CoNed = 0.0;
                        Ned2 = 0.0;
                        CoMed = 0.0;
                        ClasseEc3 = 0.0;
                        return;
                    }
                }
                else
                {
                    Ec3 = 0.0;
                    CoVed = 0.0;
                    Ved2 = 0.0;
                    CoNed = 0.0;
                    Ned2 = 0.0;
                    CoMed = 0.0;
                    ClasseEc3 = 0.0;
                    return;
                }

                // Eurocode 3
                Ec3 = 1.0;
                // Column 12 accepts either code for each grade (24 or 235, and so on); if none
                // matches, fyEc3 keeps its value from an earlier call.
                if (CR1[(int)Math.Round(NoBa), 12] == 24.0 | CR1[(int)Math.Round(NoBa), 12] == 235.0)
                    fyEc3 = 235.0;
                if (CR1[(int)Math.Round(NoBa), 12] == 28.0 | CR1[(int)Math.Round(NoBa), 12] == 275.0)
                    fyEc3 = 275.0;
                if (CR1[(int)Math.Round(NoBa), 12] == 36.0 | CR1[(int)Math.Round(NoBa), 12] == 355.0)
                    fyEc3 = 355.0;
                // The forces are scaled and rounded to two decimals. Ned2 and Ved2 start as copies
                // and are later zeroed when their effect on bending is negligible.
                Ned = Math.Round(x / 100.0, 2);
                Ned2 = Ned;
                Ved = Math.Round(y / 100.0, 2);
                Ved2 = Ved;
                Med = Math.Round(z / 10000.0, 2);
                // fy = 355 gives EPSILON = sqrt(0.662) ≈ 0.814; 235 gives exactly 1.
                EPSILON = Math.Sqrt(235.0 / fyEc3);
                // TR class comes from h / tw against 50, 70 and 90 ε²: at fy 235, h / tw = 60
                // gives class 2. Above 90 ε² it stays at the preset 3.
                if (Operators.CompareString(NomProfil[0].ToString() + NomProfil[1], "TR", false) == 0)
                {
                    ClasseEc3 = 3.0;
                    if (hEc3 / twEc3 <= 50.0 * Math.Pow(EPSILON, 2.0)) { ClasseEc3 = 1.0; }
                    else if (hEc3 / twEc3 <= 70.0 * Math.Pow(EPSILON, 2.0)) { ClasseEc3 = 2.0; }
                    else if (hEc3 / twEc3 <= 90.0 * Math.Pow(EPSILON, 2.0)) { ClasseEc3 = 3.0; }
                }
                else
                {
                    // I/H and UP profiles with column 13 equal to 1, and all angles, are fixed at
                    // class 3, so bending uses Wel.
                    if ((Operators.CompareString(NomProfil[0].ToString(), "I", false) == 0 | Operators.CompareString(NomProfil[0].ToString(), "H", false) == 0) == true
                        && CR1[(int)Math.Round(NoBa), 13] == 1.0)
                    {
                        ClasseEc3 = 3.0;
                    }
                    else if (Operators.CompareString(NomProfil[0].ToString() + NomProfil[1], "UP", false) == 0
                        && CR1[(int)Math.Round(NoBa), 13] == 1.0)
                    {
                        ClasseEc3 = 3.0;
                    }
                    else if (Operators.CompareString(NomProfil[0].ToString(), "L", false) == 0)
                    {
                        ClasseEc3 = 3.0;
                    }
                    else
                    {
                        // ClasseAME stays 0 when Ned and Med are both zero; the later Max then
                        // leaves the flange class alone.
                        ClasseAME = 0.0;
                        cEc3 = dEc3;
                        tEc3 = twEc3;
                        dNEc3 = Ned / (twEc3 * fyEc3);
                        // ALPHA is the compressed share of the web depth, rounded: c = 200, Ned =
                        // 100, tw = 10, fy = 235 gives dN ≈ 0.043 and ALPHA = 0.50, so the ALPHA ≤
                        // 0.5 limits apply.
                        ALPHA = Math.Round((cEc3 + dNEc3) / (2.0 * cEc3), 2);
                        if ((Ned != 0.0) & (Med != 0.0))
                        {
                            if (ALPHA > 0.5)
                            {
                                // With ALPHA = 0.6 and ε = 1, the class 1 limit is 396 / 6.8 ≈
                                // 58.2.
                                if (cEc3 / tEc3 <= 396.0 * EPSILON / (13.0 * ALPHA - 1.0))
                                {
                                    ClasseAME = 1.0;
                                }
                                else if (cEc3 / tEc3 <= 456.0 * EPSILON / (13.0 * ALPHA - 1.0))
                                {
                                    ClasseAME = 2.0;
                                }
                            }
                            else
                            {
                                // When ALPHA is 0.5 or less, the limits are 36ε/α and 41.5ε/α, so
                                // ALPHA = 0.5 gives 72 and 83, the same as pure bending.
                                if (cEc3 / tEc3 <= 36.0 * EPSILON / ALPHA) { ClasseAME = 1.0; }
                                else if (cEc3 / tEc3 <= 41.5 * EPSILON / ALPHA) { ClasseAME = 2.0; }
                            }
                            // A web beyond the class 2 limit is set to class 3; webs are never put
                            // in class 4 here.
                            if (ClasseAME == 0.0) { ClasseAME = 3.0; }
                        }
                        // Pure bending uses limits of 72ε and 83ε: at fy 355 the class 1 limit is
                        // about 58.6.
                        if ((Med != 0.0) & (Ned == 0.0))
                        {
                            if (cEc3 / tEc3 <= 72.0 * EPSILON) { ClasseAME = 1.0; }
                            else if (cEc3 / tEc3 <= 83.0 * EPSILON) { ClasseAME = 2.0; }
                            if (ClasseAME == 0.0) { ClasseAME = 3.0; }
                        }
                        // Pure axial force uses the tighter limits of 33ε and 38ε.
                        if ((Ned != 0.0) & (Med == 0.0))
                        {
                            if (cEc3 / tEc3 <= 33.0 * EPSILON) { ClasseAME = 1.0; }
                            else if (cEc3 / tEc3 <= 38.0 * EPSILON) { ClasseAME = 2.0; }
                            if (ClasseAME == 0.0) { ClasseAME = 3.0; }
                        }

                        ClasseAILE = 0.0;
                        // Flange outstand: b = 200, tw = 10, r = 15 gives c = 100 - 5 - 15 = 80,
                        // and with tf = 12, c/t ≈ 6.67 ≤ 9 at fy 235, so class 1.
                        cEc3 = bEc3 / 2.0 - twEc3 / 2.0 - rEc3;
                        tEc3 = tfEc3;
                        dNEc3 = Ned / (twEc3 * fyEc3);
                        ALPHA = Math.Round((cEc3 + dNEc3) / (2.0 * cEc3), 2);
                        if (cEc3 / tEc3 <= 9.0 * EPSILON) { ClasseAILE = 1.0; }
                        else if (cEc3 / tEc3 <= 10.0 * EPSILON) { ClasseAILE = 2.0; }
                        else if (cEc3 / tEc3 <= 14.0 * EPSILON) { ClasseAILE = 3.0; }
                        // Only the flange can give class 4, above 14ε.
                        if (ClasseAILE == 0.0) { ClasseAILE = 4.0; }
                        // The section takes the worse of the web and flange classes.
                        ClasseEc3 = Math.Max(ClasseAME, ClasseAILE);
                    }
                }

                GM0 = 1.0;
                GM1 = 1.0;
                GM2 = 1.25;
                // The ratios are reset so that a zero force leaves its ratio at 0.
                CoVed = 0.0;
                CoNed = 0.0;
                CoMed = 0.0;
                if (Ved != 0.0)
                {
                    // Plastic shear resistance: Av = 2000 and fy = 235 give 2000 × 135.68 / 1000 ≈
                    // 271.4, and Ved = 100 gives CoVed = 0.37.
                    VplRd = AvEc3 * (fyEc3 / Math.Sqrt(3.0)) / GM0 / 1000.0;
                    CoVed = Math.Round(Math.Abs(Ved) / VplRd, 2);
                    // Shear below half the resistance is dropped from the bending interaction by
                    // zeroing Ved2.
                    if (CoVed < 0.5) Ved2 = 0.0;
                }
                if (Ned != 0.0)
                {
                    NplRd = AEc3 * fyEc3 / GM0 / 1000.0;
                    CoNed = Math.Round(Math.Abs(Ned) / NplRd, 2);
                    // q is half the web's plastic axial resistance.
                    q = 0.5 * hwEc3 * twEc3 * fyEc3 / GM0 / 1000.0;
                    // Axial force is ignored in bending when its size is below both 0.25 Npl and
                    // half the web's plastic resistance.
                    if (Math.Abs(Ned) < 0.25 * NplRd & Math.Abs(Ned) < q)
                        Ned2 = 0.0;
                }
                // Bending uses one of four cases, depending on whether the reduced shear and axial
                // values survived.
                if (Med != 0.0)
                {
                    if (Ved2 == 0.0 & Ned2 == 0.0)
                    {
                        // Classes 1 and 2 use the plastic modulus, classes 3 and 4 the elastic
                        // one.
                        if (ClasseEc3 == 1.0 | ClasseEc3 == 2.0)
                        {
                            McRd = Wpl * fyEc3 / GM0 / 1000.0;
                        }
                        else
                        { // Classe 3 et 4
                            McRd = Wel * fyEc3 / GM0 / 1000.0;
                        }
                        CoMed = Math.Round(Math.Abs(Med) / McRd, 2);
                    }
                    else if (Ved2 != 0.0 & Ned2 == 0.0)
                    {
                        // Shear is significant but axial force is not: the bending ratio gets
                        // CoVed added linearly.
                        if (ClasseEc3 == 1.0 | ClasseEc3 == 2.0)
                        {
                            McRd = Wpl * fyEc3 / GM0 / 1000.0;
                        }
                        else
                        { // Classe 3 et 4
                            McRd = Wel * fyEc3 / GM0 / 1000.0;
                        }
                        CoMed = Math.Round(Math.Abs(Med) / McRd, 2);
                        CoMed += CoVed;
                    }
                    else if (Ned2 != 0.0 & Ved2 == 0.0)
                    {
                        // Axial force reduces the moment capacity by the factor 1 - (N/Npl)²:
                        // N/Npl = 0.5 leaves 0.75 of MplRd.
                        NplRd = AEc3 * fyEc3 / GM0 / 1000.0;
                        if (ClasseEc3 == 1.0 | ClasseEc3 == 2.0)
                        {
                            MplRd = Wpl * fyEc3 / GM0 / 1000.0;
                        }
                        else
                        { // Classe 3 et 4
                            MplRd = Wel * fyEc3 / GM0 / 1000.0;
                        }
                        MnRd = MplRd * (1.0 - Math.Pow(Ned / NplRd, 2.0));
                        CoMed = Math.Round(Math.Abs(Med) / MnRd, 2);
                    }
                    else if (Ved2 != 0.0 & Ned2 != 0.0)
                    {
                        // When both are significant, the three ratios are simply summed into
                        // CoMed.
                        if (ClasseEc3 == 1.0 | ClasseEc3 == 2.0)
                        {
                            McRd = Wpl * fyEc3 / GM0 / 1000.0;
                        }
                        else
                        { // Classe 3 et 4
                            McRd = Wel * fyEc3 / GM0 / 1000.0;
                        }
                        CoMed = Math.Round(Math.Abs(Med) / McRd, 2);
                        CoMed = CoMed + CoVed + CoNed;
                    }
                }
            }
            else
            {
                // Calculation types other than 2 zero the outputs so no earlier member's results
                // remain.
                Ec3 = 0.0;
                CoVed = 0.0;
                Ved2 = 0.0;
                CoNed = 0.0;
                Ned2 = 0.0;
                CoMed = 0.0;
                ClasseEc3 = 0.0;
            }
        }
    }
}
