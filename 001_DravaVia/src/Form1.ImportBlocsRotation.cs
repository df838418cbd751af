/*
 * Rotates or translates the block of elements just imported, which sits at the end of three
 * stores: the rows of the epu table, the 70-value slots of the flat Polyg array and the rows of
 * Pex. RotImporXYZ shifts each stored point so it is relative to the centre (ImpSRX, ImpSRY,
 * ImpSRZ), has RotImpSr1 turn it, then adds the centre back. DeplaImporXYZ instead adds (ImpX,
 * ImpY, ImpZ) to the same coordinates. RotImpSr1 passes each coordinate pair to ImpSymb6 through
 * the shared fields h, v, x1, y1 and agob, and reads the turned pair back from x1 and y1. Both
 * entry points read the import counts ImpEpu1, ImpPolyg1 and ImpPex1 and the current last indexes
 * epu1, Polyg1 and Pex1, so these must be set before either is called.
 */
using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;

namespace DravaVia
{
    public partial class Form1 : Form
    {

        /// <summary>
        /// Fonction RotImporXYZ
        /// Fait tourner autour du centre (ImpSRX, ImpSRY, ImpSRZ), selon les angles ImpRX, ImpRY et ImpRXY,
        /// les derniers éléments importés du tableau épure,
        ///                 ainsi que les derniers polygones importés
        ///                 ainsi que les dernières barres et plaques importées
        /// </summary>
        void RotImporXYZ()
        {

            // The angles are stored negated because ImpSymb6 turns a pair clockwise for a positive
            // angle, so the net turn follows ImpRX, ImpRY and ImpRXY counter-clockwise. Example:
            // ImpRXY = 90 gives Agsyh = -90, and a point at (1, 0) from the centre ends at (0, 1).
            Agvx = -ImpRX;
            Agvy = -ImpRY;
            Agsyh = -ImpRXY;




            // In a checked context any integer overflow in this block throws OverflowException
            // instead of wrapping; the floating-point coordinate math is not affected.
            checked
            {
                // Only the last ImpEpu1 rows, epu1 - ImpEpu1 + 1 through epu1, are touched; with
                // ImpEpu1 = 0 the start is past epu1 and the loop does nothing. Column 7 of a row
                // selects how many points it holds and in which columns.
                for (i = epu1 - ImpEpu1 + 1; i <= epu1; i++)
                {
                    // Type 0 holds a single point in columns 1 to 3; subtracting the centre first
                    // and adding it back afterwards makes the turn happen about the centre rather
                    // than about the origin.
                    if (epu[i, 7] == 0) /*if (epu[i, 7] == 0){*/
                    { 
                        ps1 = epu[i, 1] - ImpSRX;
                        ps2 = epu[i, 2] - ImpSRY;
                        ps3 = epu[i, 3] - ImpSRZ;
                        // RotImpSr1 works in place on ps1, ps2 and ps3, so the turned point is
                        // read back from those same fields.
                        RotImpSr1();
                        epu[i, 1] = this.ps1 + ImpSRX;
                        epu[i, 2] = this.ps2 + ImpSRY;
                        epu[i, 3] = this.ps3 + ImpSRZ;
                     } /*if (epu[i, 7] == 0){*/
                    // Types 1, 2 and 3 hold two end points, in columns 1 to 3 and 4 to 6; both are
                    // turned about the same centre, so the segment keeps its length.
                    if (epu[i, 7] == 1d | epu[i, 7] == 2d | epu[i, 7] == 3d)
                    {
                        ps1 = epu[i, 1] - ImpSRX;
                        ps2 = epu[i, 2] - ImpSRY;
                        ps3 = epu[i, 3] - ImpSRZ;
                        RotImpSr1();
                        epu[i, 1] = this.ps1 + ImpSRX;
                        epu[i, 2] = this.ps2 + ImpSRY;
                        epu[i, 3] = this.ps3 + ImpSRZ;
                        ps1 = epu[i, 4] - ImpSRX;
                        ps2 = epu[i, 5] - ImpSRY;
                        ps3 = epu[i, 6] - ImpSRZ;
                        RotImpSr1();
                        epu[i, 4] = this.ps1 + ImpSRX;
                        epu[i, 5] = this.ps2 + ImpSRY;
                        epu[i, 6] = this.ps3 + ImpSRZ;
                    } /*if (epu[i, 7] == 1d | 2d | 3d){*/
                    // Type 4 turns only its point in columns 1 to 3; the other columns of the row
                    // are left unchanged.
                    if (epu[i, 7] == 4)
                    { 
                        ps1 = epu[i, 1] - ImpSRX;
                        ps2 = epu[i, 2] - ImpSRY;
                        ps3 = epu[i, 3] - ImpSRZ;
                        RotImpSr1();
                        epu[i, 1] = this.ps1 + ImpSRX;
                        epu[i, 2] = this.ps2 + ImpSRY;
                        epu[i, 3] = this.ps3 + ImpSRZ;
                    } /*if (epu[i, 7] == 4){*/
                    // Type 5 holds three points, in columns 1 to 3, 4 to 6 and 10 to 12; columns 8
                    // and 9 are not touched, and column 7 is the type itself.
                    if (epu[i, 7] == 5)
                    {
                        ps1 = epu[i, 1] - ImpSRX;
                        ps2 = epu[i, 2] - ImpSRY;
                        ps3 = epu[i, 3] - ImpSRZ;
                        RotImpSr1();
                        epu[i, 1] = this.ps1 + ImpSRX;
                        epu[i, 2] = this.ps2 + ImpSRY;
                        epu[i,3] = this.ps3 + ImpSRZ;
                        ps1 = epu[i, 4] - ImpSRX;
                        ps2 = epu[i, 5] - ImpSRY;
                        ps3 = epu[i, 6] - ImpSRZ;
                        RotImpSr1();
                        epu[i, 4] = this.ps1 + ImpSRX;
                        epu[i, 5] = this.ps2 + ImpSRY;
                        epu[i, 6] = this.ps3 + ImpSRZ;
                        ps1 = epu[i, 10] - ImpSRX;
                        ps2 = epu[i, 11] - ImpSRY;
                        ps3 = epu[i, 12] - ImpSRZ;
                        RotImpSr1();
                        epu[i, 10] = this.ps1 + ImpSRX;
                        epu[i, 11] = this.ps2 + ImpSRY;
                        epu[i, 12] = this.ps3 + ImpSRZ;
                    } /*if (epu[i, 7] == 5){*/
                } /*for (i = epu1 - ImpEpu1 + 1; i <= epu1; i++)*/



                // Each polygon fills a 70-value slot of Polyg. The first ten values of a slot are
                // left alone, and the next 60 hold 20 points of three coordinates each. The +9
                // before the point loop, the +1 that opens each coordinate and the +1 after the
                // loop keep Nq on this layout.
                if(ImpPolyg1 != 0)
                {
                        // Polygon k's slot starts at 1 + (k - 1) * 70. Example: Polyg1 = 5 and
                        // ImpPolyg1 = 2 give Nq = 211 for polygon 4, whose coordinates lie at 221
                        // to 280; Nq then ends at 281, the start of polygon 5.
                        Nq = 1 + (Polyg1 - ImpPolyg1) * 70;
                        Ni1 = 0 + (Polyg1 - ImpPolyg1) + 1;
                        for (; Ni1 <= Polyg1; Ni1++)
                        {
                            Nq = Nq + 9;
                            for (i = 1; i <= 20; i++)
                            {
                                Nq = Nq + 1;
                                ps1 = Polyg[Nq] - ImpSRX;
                                Nq = Nq + 1;
                                ps2 = Polyg[Nq] - ImpSRY;
                                Nq = Nq + 1;
                                ps3 = Polyg[Nq] - ImpSRZ;
                                RotImpSr1();
                                // At this point Nq sits on the Z value, so the X and Y results go
                                // back two places and one place before it.
                                Polyg[Nq - 2] = this.ps1 + ImpSRX;
                                Polyg[Nq - 1] = this.ps2 + ImpSRY;
                                Polyg[Nq] = this.ps3 + ImpSRZ;
                            }
                            Nq = Nq + 1;
                        } /*for (; Ni1 <= Polyg1; Ni1++)*/
                } /*if(ImpPolyg1 != 0)*/




                // Pex rows are handled only when the import brought some, and both messages appear
                // before any of those rows is turned.
                if(ImpPex1 != 0)
                {
                    // A nonzero Agvx or Agvy, meaning a turn in the X–Z or Y–Z pair, raises a
                    // warning box; it only informs, and the rotation goes on after OK.
                    if(Agvx != 0d | Agvy != 0d){
                        Interaction.MsgBox("EVITER les rotations verticales X ou Y ... \n... même si ça a l'air de marcher !",(Microsoft.VisualBasic.MsgBoxStyle)Microsoft.VisualBasic.Constants.vbOKOnly," Importation de blocs d'éléments "/*title:*/);
                    } /*if(Agvx != 0d | Agvy != 0d){*/




                    // Once Messa1Bloc is 1, this second message is skipped on later rotations for
                    // as long as the flag stays 1.
                    if(Messa1Bloc != 1){
                        Interaction.MsgBox("Les BARRES ne sont exactes que VISUELLEMENT et QUANTITATIVEMENT pour les miroirs et rotations ... ",(Microsoft.VisualBasic.MsgBoxStyle)Microsoft.VisualBasic.Constants.vbOKOnly," Importation de blocs d'éléments "/*title:*/);
                        Messa1Bloc = 1;
                    } /*if(Messa1Bloc != 1){*/



                    // Columns 15 to 50 of each imported Pex row hold 12 points, read as triples
                    // starting at 15, 18, ..., 48.
                    for (i = Pex1 - ImpPex1 + 1; i <= Pex1; i++)
                    {
                        for (j = 15; j <= 48; j += 3)
                        {
                            ps1 = Pex[i, j] - ImpSRX;
                            ps2 = Pex[i, j + 1] - ImpSRY;
                            ps3 = Pex[i, j + 2] - ImpSRZ;
                            RotImpSr1();
                            Pex[i, j] = this.ps1 + ImpSRX;
                            Pex[i, j + 1] = this.ps2 + ImpSRY;
                            Pex[i, j + 2] = this.ps3 + ImpSRZ;
                        }
                        // A row whose column 3 equals 9 carries eight more points, in columns 55
                        // to 78, read as triples starting at 55, 58, ..., 76.
                        if (Pex[i, 3] == 9d) /*if (Pex[i, 3] == 9d) {*/
                        { 
                            for (j = 55; j <= 76; j += 3)
                            {
                                ps1 = Pex[i, j] - ImpSRX;
                                ps2 = Pex[i, j + 1] - ImpSRY;
                                ps3 = Pex[i, j + 2] - ImpSRZ;
                                RotImpSr1();
                                Pex[i, j] = this.ps1 + ImpSRX;
                                Pex[i, j + 1] = this.ps2 + ImpSRY;
                                Pex[i, j + 2] = this.ps3 + ImpSRZ;
                            }
                        } /*if (Pex[i, 3] == 9d) {*/
                    } /*for (i = Pex1 - ImpPex1 + 1; i <= Pex1; i++)*/




                } /*if(ImpPex1 != 0)*/
            } // checked

        } /*Fonction*/







        /// <summary>
        /// Sous-Fonction RotImpSr1
        /// Applique les rotations Agvy, Agvx et Agsyh (en degrés) au point (ps1, ps2, ps3).
        /// </summary>
        void RotImpSr1()
        {

            // The three turns run in a fixed order: the Y–Z pair by Agvy, then X–Z by Agvx, then
            // X–Y by Agsyh. Each turn works on the output of the one before, and turns about
            // different axes do not commute, so reordering these blocks changes the result. A zero
            // angle skips its block.
            if(Agvy != 0){
                 h = ps2;
                 v = ps3;
                 // x1 and y1 are preset to the input, so if ImpSymb6 matches none of its sign
                 // cases, as with a NaN coordinate, the pair comes back unchanged.
                 x1 = ps2;
                 y1 = ps3;
                 // Degrees are converted to radians for Math.Sin and Math.Cos; for example, 90
                 // becomes pi / 2.
                 agob = Agvy * Math.PI / 180d;

                 ImpSymb6();

                 ps2 = x1;
                 ps3 = y1;
            } /*/If*/



            if (Agvx != 0)
            {
                // Here the pair is (ps1, ps3), so ps2 keeps the value left by the previous turn.
                h = ps1;
                v = ps3;
                x1 = ps1;
                y1 = ps3;
                agob = Agvx * Math.PI / 180d;

                ImpSymb6();

                ps1 = x1;
                ps3 = y1;
            } /*/If*/



            if (Agsyh != 0)
            {
                // Last, the pair is (ps1, ps2), and ps3 is kept.
                h = ps1;
                v = ps2;
                x1 = ps1;
                y1 = ps2;
                agob = Agsyh * Math.PI / 180d;

                ImpSymb6();

                ps1 = x1;
                ps2 = y1;
            } /*/If*/

        } /*sousfonction*/







        /// <summary>
        /// Sous-Fonction ImpSymb6
        /// h, v,x1, y1, agob
        /// </summary>
        void ImpSymb6()
        {
            // Computes x1 = h cos(agob) + v sin(agob) and y1 = -h sin(agob) + v cos(agob), a
            // clockwise turn of (h, v) for a positive agob. Every sign case below reduces to this
            // same formula.
            if (agob != 0d)   /*agob != 0d*/
            {
                unchecked
                {
                    // The cases are not chained with else: for h = 0 and v = 0, cases 11, 12 and
                    // 13 all match, and each writes (0, 0).
                    if (v == 0d & h == 0d)                        /* # 11 */
                    {
                        x1 = 0d;
                        y1 = 0d;
                    }
                    if (v == 0d)                                  /* # 12 */
                    {
                        // Example: h = 2, v = 0 and agob = pi / 2 give roughly (0, -2); cos(pi /
                        // 2) is not exactly zero in double precision, so results carry tiny
                        // residues.
                        x1 = h * Math.Cos(agob);
                        y1 = -h * Math.Sin(agob);
                    }
                    if (h == 0d)                                  /* # 13 */
                    {
                        x1 = v * Math.Sin(agob);
                        y1 = v * Math.Cos(agob);
                    }
                    if (h > 0d & v > 0d)                          /* # 14 */
                    {
                        x1 = v * Math.Sin(agob) + h * Math.Cos(agob);
                        y1 = v * Math.Cos(agob) - h * Math.Sin(agob);
                    }
                    if (h < 0d & v > 0d)                          /* # 15 */
                    {
                        x1 = h * Math.Cos(agob) + v * Math.Sin(agob);
                        y1 = -h * Math.Sin(agob) + v * Math.Cos(agob);
                    }
                    if (h > 0d & v < 0d)                          /* # 16 */
                    {
                        x1 = h * Math.Cos(agob) + v * Math.Sin(agob);
                        y1 = -h * Math.Sin(agob) + v * Math.Cos(agob);
                    }
                    if (h < 0d & v < 0d)                          /* # 17 */
                    {
                        x1 = h * Math.Cos(agob) + v * Math.Sin(agob);
                        y1 = -h * Math.Sin(agob) + v * Math.Cos(agob);
                    }
                } // unchecked
            }
            else   /*agob = 0d*/
            {
                // A zero angle copies the pair through unchanged.
                x1 = h;
                y1 = v;
            } /*/If*/
        } /*/Sub*/





        /// <summary>
        /// Fonction DeplaImporXYZ
        /// Déplace de (ImpX, ImpY, ImpZ) les derniers éléments importés du tableau épure,
        ///                 ainsi que les derniers polygones importés
        ///                 ainsi que les dernières barres et plaques importées
        /// </summary>
        void DeplaImporXYZ()
        {

            // Walks the same imported ranges and column layouts as RotImporXYZ but adds the offset
            // to each coordinate; no centre is needed because a translation moves every point
            // alike.
            checked
            {
                // As with the rotation, ImpEpu1 = 0 makes this range empty.
                for (i = epu1 - ImpEpu1 + 1; i <= epu1; i++)
                {
                    if (epu[i, 7] == 0) /*if (epu[i, 7] == 0){*/
                    { /* epu[,7]=0d Pt(x,y,z)=1*/

                        epu[i, 1] = epu[i, 1] + ImpX;
                        epu[i, 2] = epu[i, 2] + ImpY;
                        epu[i, 3] = epu[i, 3] + ImpZ;

                    } /*if (epu[i, 7] == 0){*/
                    if (epu[i, 7] == 1d | epu[i, 7] == 2d | epu[i, 7] == 3d)
                    { /* epu[,7]=1d,2d,3d: Segment=2 Noeuds Pt(x,y,z)=2*/

                        epu[i, 1] = epu[i, 1] + ImpX;
                        epu[i, 2] = epu[i, 2] + ImpY;
                        epu[i, 3] = epu[i, 3] + ImpZ;
                        epu[i, 4] = epu[i, 4] + ImpX;
                        epu[i, 5] = epu[i, 5] + ImpY;
                        epu[i, 6] = epu[i, 6] + ImpZ;

                    } /*if (epu[i, 7] == 1d | 2d | 3d){*/
                    if (epu[i, 7] == 4)
                    { /* epu[,7]=4d Cercle Pt(x,y,z)=1*/

                        epu[i, 1] = epu[i, 1] + ImpX;
                        epu[i, 2] = epu[i, 2] + ImpY;
                        epu[i,3] = epu[i, 3] + ImpZ;

                    } /*if (epu[i, 7] == 4){*/
                    // Type 5 moves its three points, in columns 1 to 3, 4 to 6 and 10 to 12, and
                    // leaves columns 8 and 9 alone.
                    if (epu[i, 7] == 5)
                    { /* epu[,7]=5d: Pt(x,y,z)=3*/

                        epu[i, 1] = epu[i, 1] + ImpX;
                        epu[i, 2] = epu[i, 2] + ImpY;
                        epu[i, 3] = epu[i, 3] + ImpZ;
                        epu[i, 4] = epu[i, 4] + ImpX;
                        epu[i, 5] = epu[i, 5] + ImpY;
                        epu[i, 6] = epu[i, 6] + ImpZ;
                        epu[i, 10] = epu[i, 10] + ImpX;
                        epu[i, 11] = epu[i, 11] + ImpY;
                        epu[i, 12] = epu[i, 12] + ImpZ;

                    } /*if (epu[i, 7] == 5){*/

                }/*for (i = epu1 - ImpEpu1 + 1; i <= epu1; i++)*/




                if(ImpPolyg1 != 0)
                { /*if(ImpPolyg1 != 0){*/

                    // Uses the same slot arithmetic as the rotation: each pass skips the slot's
                    // first ten values, moves its 60 coordinates and lands on the next slot.
                    Nq = 1 + (Polyg1 - ImpPolyg1) * 70;
                    Ni1 = 0 + (Polyg1 - ImpPolyg1) + 1;
                        for (; Ni1 <= Polyg1; Ni1++)
                        {/*for (; Ni1 <= Polyg1; Ni1++)*/

                            Nq = Nq + 9;

                            for (i = 1; i <= 20; i++)
                            {/*for (i = 1; i <= 20; i++)*/

                                Nq = Nq + 1;
                                // Each of the three steps advances Nq by one, so X, Y and Z
                                // offsets are added in turn through the slot.
                                Polyg[Nq] = Polyg[Nq] + ImpX;

                                Nq = Nq + 1;
                                Polyg[Nq] = Polyg[Nq] + ImpY;

                                Nq = Nq + 1;
                                Polyg[Nq] = Polyg[Nq] + ImpZ;

                            }/*for (i = 1; i <= 20; i++)*/

                            Nq = Nq + 1;

                        } /*for (; Ni1 <= Polyg1; Ni1++)*/
                } /*if(ImpPolyg1 != 0)*/


                if(ImpPex1 != 0)
                { /*if(ImpPex1 != 0){*/

                    for (i = Pex1 - ImpPex1 + 1; i <= Pex1; i++)
                    {/*for (i = Pex1 - ImpPex1 + 1; i <= Pex1; i++)*/
                        // The triples in columns 15 to 50 are moved one axis at a time: X in 15,
                        // 18, ..., 48, then Y in 16 to 49, then Z in 17 to 50. These are the same
                        // twelve points the rotation turns.
                        for (j = 15; j <= 48; j += 3)
                        {
                            Pex[i, j] = Pex[i, j] + ImpX;
                        }
                        for (j = 16; j <= 49; j += 3)
                        {
                            Pex[i, j] = Pex[i, j] + ImpY;
                        }
                        for (j = 17; j <= 50; j += 3)
                        {
                            Pex[i, j] = Pex[i, j] + ImpZ;
                        }

                        // Rows of type 9 also move columns 55 to 78 in the same per-axis way,
                        // which covers eight more points.
                        if (Pex[i, 3] == 9d) /*if (Pex[i, 3] == 9d) {*/
                        { 
                            for (j = 55; j <= 76; j += 3)
                            {
                                Pex[i, j] = Pex[i, j] + ImpX;
                            } /*for (j = 55; j <= 76; j += 3)*/
                            for (j = 56; j <= 77; j += 3)
                            {
                                Pex[i, j] = Pex[i, j] + ImpY;
                            } /*for (j = 56; j <= 77; j += 3)*/
                            for (j = 57; j <= 78; j += 3)
                            {
                                Pex[i, j] = Pex[i, j] + ImpZ;
                            } /*for (j = 57; j <= 78; j += 3)*/
                        } /*if (Pex[i, 3] == 9d) {*/

                    }/*for (i = Pex1 - ImpPex1 + 1; i <= Pex1; i++)*/

                } /*if(ImpPex1 != 0)*/

            } // checked

        } double ps1, ps2, ps3, agob, v;
        /// <summary>
        /// These hold the negated import angles in degrees, written by RotImporXYZ. RotImpSr1 reads
        /// them to pick which of its turns run, and they keep their values after the call.
        /// </summary>
        double Agvx, Agvy, Agsyh;
    }
}
