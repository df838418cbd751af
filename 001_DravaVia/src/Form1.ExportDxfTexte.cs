/*
 * Writes one DXF TEXT entity, as alternating group-code and value lines, to the writer object
 * passed in. The header uses a fixed owner and layer, the form's colour field and the next handle
 * count. The insertion point is shifted by hand from x1/y1. The shift depends on an origin code
 * (LorgDXF) and an angle (LdirDXF, 0 or 90), and estimates the text width from LgCotedo's
 * character count times the height CsizeDXF. No alignment groups are written, so that shifted
 * point is where the text's start lands.
 */
using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
    public partial class Form1 : System.Windows.Forms.Form
    {

//angle de rotation
//hauteur du texte

        private void dxf14texte(Object sr3)
        {

            // The angle is rounded to one decimal and then converted to an integer, which rounds
            // to the nearest whole degree. Only the exact values 0 and 90 are tested below, so,
            // for example, 89.96 becomes 90 and takes the vertical branches.
            LdirDXF = Convert.ToInt32(System.Math.Round(new decimal(LdirDXF), 1));

            // The counter is bumped before it is written as the entity's group 5 handle, so each
            // call gets a new value. In checked context an overflow throws instead of wrapping.
            checked { bDXF++; }

            // Every WriteLine is resolved at run time on sr3, so any object with a matching
            // WriteLine works, and a missing one fails only when this line runs. Each group-code
            // line is followed by exactly one value line.
            NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { "  0" }, null, null, null, true);
            NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { "TEXT" }, null, null, null, true);
            NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { "  5" }, null, null, null, true);
            NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { bDXF }, null, null, new bool[] { true }, true);
            // The owner handle (330) and the layer (group 8, value "1") are constants here, so
            // every text goes to the same owner and layer.
            NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { "330" }, null, null, null, true);
            NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { "1F" }, null, null, null, true);
            NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { "100" }, null, null, null, true);
            NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { "AcDbEntity" }, null, null, null, true);
            NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { "  8" }, null, null, null, true);
            NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { "1" }, null, null, null, true);
            NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { "  6" }, null, null, null, true);
            // lignedo is a form field, so it still holds "CONTINU" after this method returns.
            lignedo = "CONTINU";
            NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { lignedo }, null, null, new bool[] { true }, true);
            NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { " 62" }, null, null, null, true);
            // The colour number from the shared coul field is written after five spaces of
            // padding.
            NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { "     " + Conversions.ToString(coul) }, null, null, null, true);
            NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { "100" }, null, null, null, true);
            NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { "AcDbText" }, null, null, null, true);

            // Each branch pairs an origin code with an angle. With a height of 2 and a
            // five-character text, the width estimate is 5 × 2 × 0.9 = 9.
            if (LorgDXF == 5 & LdirDXF == 0)//droite
            {
                NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { " 10" }, null, null, null, true);
                // The width estimate is halved to centre the text: 5 × 2 / 2 × 18 / 20 = 4.5 is
                // taken off x1. Any integer overflow in the product throws.
                NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { x1 - checked(Strings.Len(LgCotedo) * CsizeDXF) / 2.0 * 18.0 / 20.0 }, null, null, null, true);
                NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { " 20" }, null, null, null, true);
                // Lowering by half the height centres the text vertically on y1.
                NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { y1 - CsizeDXF / 2.0 }, null, null, null, true);
            }
            else if (LorgDXF == 1 & LdirDXF == 0)//droite
            {
                NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { " 10" }, null, null, null, true);
                NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { x1 }, null, null, new bool[] { true }, true);
                NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { " 20" }, null, null, null, true);
                // The text is dropped 1.6 heights below y1 and starts at x1.
                NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { y1 - CsizeDXF * 1.6 }, null, null, null, true);
            }
            else if (LorgDXF == 0 & LdirDXF == 0)//droite
            {
                NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { " 10" }, null, null, null, true);
                NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { x1 - checked(Strings.Len(LgCotedo) * CsizeDXF) / 2.0 * 18.0 / 20.0 }, null, null, null, true);
                NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { " 20" }, null, null, null, true);
                // Centred in x as above, but raised a tenth of the height so it sits just above
                // y1.
                NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { y1 + CsizeDXF / 10.0 }, null, null, null, true);
            }
            else if (LorgDXF == 0 & LdirDXF == 90)//haut
            {
                NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { " 10" }, null, null, null, true);
                // For vertical text the roles swap: x moves a tenth of the height, and y moves by
                // half the estimated width.
                NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { x1 - CsizeDXF / 10.0 }, null, null, null, true);
                NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { " 20" }, null, null, null, true);
                NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { y1 - checked(Strings.Len(LgCotedo) * CsizeDXF) / 2.0 * 18.0 / 20.0 }, null, null, null, true);
            }
            else if (LorgDXF == 9 & LdirDXF == 0)
            {
                NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { " 10" }, null, null, null, true);
                // The full estimated width is subtracted, so the text ends near x1. For example, 5
                // × 2 × 18 = 180, and 180 / 20 = 9.
                NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { x1 - checked(Strings.Len(LgCotedo) * CsizeDXF * 18) / 20.0 }, null, null, null, true);
                NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { " 20" }, null, null, null, true);
                NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { y1 }, null, null, new bool[] { true }, true);
            }
            else if (LorgDXF == 3 & LdirDXF == 0)
            {
                // The point is used unchanged for this code.
                NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { " 10" }, null, null, null, true);
                NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { x1 }, null, null, new bool[] { true }, true);
                NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { " 20" }, null, null, null, true);
                NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { y1 }, null, null, new bool[] { true }, true);
            }
            else if (LorgDXF == 9 & LdirDXF == 90)
            {
                NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { " 10" }, null, null, null, true);
                NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { x1 - CsizeDXF / 10.0 }, null, null, null, true);
                NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { " 20" }, null, null, null, true);
                // The half width times 2 is the full width, so vertical text ends near y1.
                NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { y1 - checked(Strings.Len(LgCotedo) * CsizeDXF) / 2.0 * 18.0 / 20.0 * 2.0 }, null, null, null, true);
            }
            else if (LorgDXF == 3 & LdirDXF == 90)
            {
                NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { " 10" }, null, null, null, true);
                // Only the small sideways shift applies, and the text starts at y1.
                NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { x1 - CsizeDXF / 10.0 }, null, null, null, true);
                NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { " 20" }, null, null, null, true);
                NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { y1 }, null, null, new bool[] { true }, true);
            }
            else
            {
                // Any other pairing, such as 45 degrees or an unlisted origin code, writes x1/y1
                // as given.
                NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { " 10" }, null, null, null, true);
                NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { x1 }, null, null, new bool[] { true }, true);
                NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { " 20" }, null, null, null, true);
                NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { y1 }, null, null, new bool[] { true }, true);
            }

            // Elevation comes from z1, and the text height (group 40) is the same CsizeDXF used
            // for the offsets.
            NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { " 30" }, null, null, null, true);
            NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { z1 }, null, null, new bool[] { true }, true);
            NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { " 40" }, null, null, null, true);
            NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { CsizeDXF }, null, null, new bool[] { true }, true);
            NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { "  1" }, null, null, null, true);
            // This is the same string whose length drove the width estimate.
            NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { LgCotedo }, null, null, new bool[] { true }, true);
            NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { "  50" }, null, null, null, true);
            // The rotation written is the rounded integer angle that chose the branch.
            NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { LdirDXF }, null, null, new bool[] { true }, true);
            NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { "100" }, null, null, null, true);
            NewLateBinding.LateCall(sr3, null, "WriteLine", new Object[] { "AcDbText" }, null, null, null, true);
        }

    }
}
