/*
 * Writes one DXF VERTEX entity to the writer passed in, as lines that alternate a group code and
 * its value, through late-bound Writeline calls. It takes a new entity handle from the bDXF
 * counter, names BbDXF as the owner handle, and reads the point from row ii of poly, using columns
 * 1 to 3 as X, Y and Z. Each call adds one vertex, so bDXF goes up once per vertex, and ii must
 * hold a valid row before the call.
 */
using System;
using System.ComponentModel;
using Microsoft.VisualBasic.CompilerServices;
using System.Windows.Forms;
using System.Runtime.CompilerServices;

namespace DravaVia
{
	/// <summary>
	/// Description résumée de Form1.
	/// </summary>
	public partial class Form1 : Form
	{
        /// <summary>
        /// sr3 is typed object, so each write finds Writeline at run time. Any object with a
        /// one-argument Writeline can serve as sr3, and an object without one fails at the first
        /// call.
        /// </summary>
        private void gosub28054(object sr3)
        {

            //VERTEX
            NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1] { (object) "  0" }, (string[]) null, (Type[]) null, (bool[]) null, true);
            NewLateBinding.LateCall(sr3, (Type)null, "Writeline", new object[1] { (object) "VERTEX" }, (string[])null, (Type[])null, (bool[])null, true);
            // Code 5 carries the entity handle.
            NewLateBinding.LateCall(sr3, (Type)null, "Writeline", new object[1] { (object) "  5" }, (string[])null, (Type[])null, (bool[])null, true);
            // The counter goes up before it is written, so if bDXF is 10 this vertex gets 11. The
            // checked keyword makes an overflow past int.MaxValue throw instead of wrapping.
            this.bDXF = checked(this.bDXF + 1);
            object[] objArray1;
            bool[] copyBack1;
            object obj = NewLateBinding.LateCall(sr3, (Type) null, "Writeline", objArray1 = new object[1] { (object) this.bDXF }, (string[]) null, (Type[]) null, copyBack1 = new bool[1] { true }, true);
            // The copy-back flag lets the late binder hand back a by-reference value. When the
            // flag is set, the field is reloaded from the argument array through ToInteger.
            if (copyBack1[0])
                this.bDXF = (int)(Conversions.ToInteger(objArray1[0]));
            // Code 330 links the vertex to its owner, whose handle is read from BbDXF.
            NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) "330"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
            object[] objArray2;
            bool[] copyBack2;
            NewLateBinding.LateCall(sr3, (Type) null, "Writeline", objArray2 = new object[1] { (object) this.BbDXF }, (string[]) null, (Type[]) null, copyBack2 = new bool[1] { true }, true);
            if (copyBack2[0])
                this.BbDXF = (int)(Conversions.ToInteger(objArray2[0]));
            NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) "100"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
            NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) "AcDbEntity"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
            // Code 8 names the layer, which is fixed here to layer 0.
            NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) "  8"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
            NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) "0"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
            // The AcDbVertex and AcDbPolygonMeshVertex subclass markers must come before the
            // coordinates that belong to them.
            NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) "100"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
            NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) "AcDbVertex"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
            NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) "100"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
            NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) "AcDbPolygonMeshVertex"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
            // Codes 10, 20 and 30 take X, Y and Z from columns 1, 2 and 3 of row ii. Column 0 is
            // not read here.
            NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) " 10"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
            object[] objArray3;
            bool[] copyBack3;
            // The local poly holds the same array reference as the field, so a copy-back writes
            // into the field's array.
            double[,] poly = this.poly;
            NewLateBinding.LateCall(sr3, (Type) null, "Writeline", objArray3 = new object[1]
      {
        (object) poly[ii, 1]
      }, (string[]) null, (Type[]) null, copyBack3 = new bool[1] { true }, true);
            if (copyBack3[0])
                poly[ii, 1] = (double)(Conversions.ToDouble(objArray3[0]));
            NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) " 20"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
            object[] objArray4;
            bool[] copyBack4;
            double[,]  poly2 = this.poly;
            NewLateBinding.LateCall(sr3, (Type) null, "Writeline", objArray4 = new object[1]
      {
        (object) poly2[ii, 2]
      }, (string[]) null, (Type[]) null, copyBack4 = new bool[1] { true }, true);
            if (copyBack4[0])
                poly2[ii, 2] = (double)(Conversions.ToDouble(objArray4[0]));
            NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) " 30"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
            object[] objArray5;
            bool[] copyBack5;
            double[,]  poly3 = this.poly;
            NewLateBinding.LateCall(sr3, (Type) null, "Writeline", objArray5 = new object[1]
      {
        (object) poly3[ii, 3]
      }, (string[]) null, (Type[]) null, copyBack5 = new bool[1] { true }, true);
            if (copyBack5[0])
                poly3[ii, 3] = (double)(Conversions.ToDouble(objArray5[0]));
            // Code 70 holds the vertex flags. In the DXF format, 64 marks a 3D polygon mesh
            // vertex.
            NewLateBinding.LateCall(sr3, (Type) null, "Writeline", new object[1]
      {
        (object) " 70"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);
            NewLateBinding.LateCall(sr3, (Type)null, "Writeline", new object[1]
      {
        (object) "    64"
      }, (string[]) null, (Type[]) null, (bool[]) null, true);

        }
    }
}
