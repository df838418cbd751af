/*
 * Writes one solid-filled polygon as a DXF HATCH entity to the object passed in, one value per
 * call, by calling its Writeline method through late binding. The entity draws on shared form
 * state: bDXF is incremented first and becomes the entity handle, coul supplies the color, npoly
 * the vertex count and poly the corner coordinates, while sensdxf decides whether the corners are
 * written at all. Output alternates a group code line with its value line, so every pair must stay
 * together and in this order. The order is the common entity header, then the hatch subclass data,
 * then one closed polyline boundary, then the fill style and a seed point.
 */
#pragma warning disable RCS1090, RCS1192
using System;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
  public partial class Form1 : Form
  {

    /// <summary>
    /// Because sr3 is typed as object, its Writeline member is found only at run time, and the call
    /// fails there rather than at compile time if sr3 has none. The caller must set poly, npoly,
    /// coul and sensdxf before calling, since all of them are read from fields.
    /// </summary>
    private void dxf14polyg3D(object sr3)
    {
      // The counter is raised before it is written, so each call emits a value one above the last.
      // The checked block makes it throw OverflowException instead of wrapping at int.MaxValue.
      checked { ++this.bDXF; }
      // Group code 0 starts a new entity. Codes are right-aligned in a three-character field, as
      // in "  0" or " 62", and the value follows on the next line.
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) "  0"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) "HATCH"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      // Group 5 carries the entity handle taken from bDXF.
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) "  5"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      // The handle is passed in its own array with CopyBack set, so the late binder may hand a
      // changed value back through that array.
      object[] objArray = new object[1]
      {
        (object) this.bDXF
      };
      object[] Arguments = objArray;
      bool[] CopyBack = new bool[1]{ true };
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", Arguments, (string[]) null, (Type[]) null, CopyBack, true);
      // bDXF is reassigned, converted back to int, only when CopyBack[0] is still true after the
      // call. Each poly coordinate below repeats this pattern with a conversion back to double.
      if (CopyBack[0])
        this.bDXF = (int) Conversions.ChangeType(RuntimeHelpers.GetObjectValue(objArray[0]), typeof (int));
      // Group 330 names the owner handle, here a fixed value. The 100/AcDbEntity pair after it
      // opens the common entity subclass.
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) "330"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) "1F"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) "100"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) "AcDbEntity"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      // Layer 0 and linetype Continuous are fixed for every hatch written here. Only the color
      // varies between calls.
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) "  8"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) "0"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) "  6"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) "Continuous"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      // Group 62 holds the color number after five spaces of padding; for coul = 5 the value line
      // is "     5".
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) " 62"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) ("     " + Conversions.ToString(this.coul))
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) "100"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      // The AcDbHatch subclass starts with the elevation point 10/20/30 at the origin and the
      // extrusion direction 210/220/230 of (0, 0, 1). The fill therefore lies in a plane normal to
      // the z axis, and the corner x and y values are taken as given.
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) "AcDbHatch"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) " 10"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) "0.0"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) " 20"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) "0.0"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) " 30"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) "0.0"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) "210"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) "0.0"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) "220"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) "0.0"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) "230"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) "1.0"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      // The pattern name SOLID together with group 70 = 1 makes this a solid fill. Group 71 = 0
      // marks it as not associative.
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) "  2"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) "SOLID"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      // Values of the 16-bit codes (70 to 76) are padded to six characters, and those of the
      // 32-bit codes (91 to 93, 97, 98) to nine. For example, " 70" is followed by "     1" and "
      // 91" by "        1".
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) " 70"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) "     1"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) " 71"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) "     0"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      // One boundary path follows (91 = 1). Its type flag 92 = 3 combines external (1) and
      // polyline (2), so its vertices are plain 10/20 pairs with no separate edge records.
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) " 91"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) "        1"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) " 92"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) "        3"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      // 72 = 0 means the vertices carry no bulge values, so every side is straight. 73 = 1 closes
      // the polyline, so the last corner joins the first without being repeated.
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) " 72"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) "     0"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) " 73"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) "     1"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      // Group 93 gives the vertex count from npoly; npoly = 4 writes "        4". A reader expects
      // exactly that many 10/20 pairs to follow.
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) " 93"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) ("        " + Conversions.ToString(this.npoly))
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      // The corners are written only when sensdxf equals "normal" exactly. The comparison is
      // binary, so case matters and "Normal" does not match. The group 93 count above is written
      // in either case.
      if (Operators.CompareString(this.sensdxf, "normal", false) == 0)
      {
        NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
        {
          (object) " 10"
        }, (string[]) null, (Type[]) null, (bool[]) null, true);
        // Rows 1 to 3 of poly are the first three corners, and columns 1 and 2 are x and y; the
        // boundary of the fill takes no z. The array must reach index 3 in the first dimension,
        // or 4 for a four-cornered face. Index 0 is never read.
        objArray = new object[1]
        {
          (object) this.poly[1, 1]
        };
        Arguments = objArray;
        CopyBack = new bool[1]{ true };
        NewLateBinding.LateCall(sr3, (Type) null, "Writeline", Arguments, (string[]) null, (Type[]) null, CopyBack, true);
        if (CopyBack[0])
          this.poly[1, 1] = (double) Conversions.ChangeType(RuntimeHelpers.GetObjectValue(objArray[0]), typeof (double));
        NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
        {
          (object) " 20"
        }, (string[]) null, (Type[]) null, (bool[]) null, true);
        // x goes out under code 10 and y under code 20. Swapping the columns would mirror the
        // polygon across the line y = x.
        objArray = new object[1]{ (object) this.poly[1, 2] };
        object[] Arguments1 = objArray;
        CopyBack = new bool[1]{ true };
        NewLateBinding.LateCall(sr3, (Type) null, "Writeline", Arguments1, (string[]) null, (Type[]) null, CopyBack, true);
        if (CopyBack[0])
          this.poly[1, 2] = (double) Conversions.ChangeType(RuntimeHelpers.GetObjectValue(objArray[0]), typeof (double));
        // Each corner is one 10/20 pair, as a polyline boundary's vertices are, in drawing
        // order. Reordering them changes the outline of the fill.
        NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
        {
          (object) " 10"
        }, (string[]) null, (Type[]) null, (bool[]) null, true);
        objArray = new object[1]{ (object) this.poly[2, 1] };
        object[] Arguments3 = objArray;
        CopyBack = new bool[1]{ true };
        NewLateBinding.LateCall(sr3, (Type) null, "Writeline", Arguments3, (string[]) null, (Type[]) null, CopyBack, true);
        if (CopyBack[0])
          this.poly[2, 1] = (double) Conversions.ChangeType(RuntimeHelpers.GetObjectValue(objArray[0]), typeof (double));
        NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
        {
          (object) " 20"
        }, (string[]) null, (Type[]) null, (bool[]) null, true);
        objArray = new object[1]{ (object) this.poly[2, 2] };
        object[] Arguments4 = objArray;
        CopyBack = new bool[1]{ true };
        NewLateBinding.LateCall(sr3, (Type) null, "Writeline", Arguments4, (string[]) null, (Type[]) null, CopyBack, true);
        if (CopyBack[0])
          this.poly[2, 2] = (double) Conversions.ChangeType(RuntimeHelpers.GetObjectValue(objArray[0]), typeof (double));
        NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
        {
          (object) " 10"
        }, (string[]) null, (Type[]) null, (bool[]) null, true);
        objArray = new object[1]{ (object) this.poly[3, 1] };
        object[] Arguments6 = objArray;
        CopyBack = new bool[1]{ true };
        NewLateBinding.LateCall(sr3, (Type) null, "Writeline", Arguments6, (string[]) null, (Type[]) null, CopyBack, true);
        if (CopyBack[0])
          this.poly[3, 1] = (double) Conversions.ChangeType(RuntimeHelpers.GetObjectValue(objArray[0]), typeof (double));
        NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
        {
          (object) " 20"
        }, (string[]) null, (Type[]) null, (bool[]) null, true);
        objArray = new object[1]{ (object) this.poly[3, 2] };
        object[] Arguments7 = objArray;
        CopyBack = new bool[1]{ true };
        NewLateBinding.LateCall(sr3, (Type) null, "Writeline", Arguments7, (string[]) null, (Type[]) null, CopyBack, true);
        if (CopyBack[0])
          this.poly[3, 2] = (double) Conversions.ChangeType(RuntimeHelpers.GetObjectValue(objArray[0]), typeof (double));
        // A fourth corner is added only when npoly is exactly 4. For any other value, only the
        // three corners above are written.
        if (this.npoly == 4)
        {
          NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
          {
            (object) " 10"
          }, (string[]) null, (Type[]) null, (bool[]) null, true);
          objArray = new object[1]{ (object) this.poly[4, 1] };
          object[] Arguments9 = objArray;
          CopyBack = new bool[1]{ true };
          NewLateBinding.LateCall(sr3, (Type) null, "Writeline", Arguments9, (string[]) null, (Type[]) null, CopyBack, true);
          if (CopyBack[0])
            this.poly[4, 1] = (double) Conversions.ChangeType(RuntimeHelpers.GetObjectValue(objArray[0]), typeof (double));
          NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
          {
            (object) " 20"
          }, (string[]) null, (Type[]) null, (bool[]) null, true);
          objArray = new object[1]{ (object) this.poly[4, 2] };
          object[] Arguments10 = objArray;
          CopyBack = new bool[1]{ true };
          NewLateBinding.LateCall(sr3, (Type) null, "Writeline", Arguments10, (string[]) null, (Type[]) null, CopyBack, true);
          if (CopyBack[0])
            this.poly[4, 2] = (double) Conversions.ChangeType(RuntimeHelpers.GetObjectValue(objArray[0]), typeof (double));
        }
      }
      // No source objects are linked to the boundary. Style and pattern-type values follow, then
      // a single seed point at the origin.
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) " 97"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) "        0"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      // 75 = 0 selects the odd-parity hatch style, 76 = 1 a predefined pattern type, and 98 = 1
      // announces one seed point.
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) " 75"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) "     0"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) " 76"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) "     1"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) " 98"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) "        1"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      // The seed point sits at (0, 0) wherever the corners lie. Nothing follows it here, so the
      // entity ends where the next group 0 written to sr3 begins.
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) " 10"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) "0.0"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) " 20"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
      NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) "0.0"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
    }
  }
}
