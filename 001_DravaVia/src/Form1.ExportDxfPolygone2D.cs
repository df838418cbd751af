/*
 * Writes one solid-filled HATCH entity as DXF text and opens bundled PDF files from menu items.
 * dxf14polyg2D writes each DXF pair as a group-code line followed by a value line. It calls a
 * method named Writeline on the writer it is given, bound at run time. It reads form state: the
 * handle counter bDXF, the colour coul, the vertex count npoly, the vertex table poly, and the
 * switches sensdxf and typdess. It also leaves the shared index ii changed. Each menu handler
 * checks that its PDF exists under Module1.dossinstal, then opens it through the Windows Shell or
 * shows a message box.
 */
using System;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.VisualBasic;
using System.IO;


namespace DravaVia
{
	public partial class Form1 : Form
	{
	/// <summary>
	/// The writer is resolved only at run time, so a null sr3 or an object with no Writeline method
	/// fails on the first call. The entity ends after the seed point, so the caller writes whatever
	/// follows.
	/// </summary>
	private void dxf14polyg2D(object sr3)
	{
		// The counter is raised before it is written as group 5, so each hatch gets the next
		// handle value. The checked addition throws OverflowException instead of wrapping at
		// int.MaxValue.
		bDXF = checked(bDXF + 1);
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			"  0"
		}, null, null, null, true);
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			"HATCH"
		}, null, null, null, true);
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			"  5"
		}, null, null, null, true);
		// A late-bound call cannot pass a field by reference directly, so the value goes in a
		// one-item array.
		object[] bDXFArgs = new object[1] {
			bDXF
		};
		// Setting this flag asks the late binder to copy a ByRef parameter's final value back into
		// bDXFArgs.
		bool[] bDXFCopy = new bool[1] {
			true
		};
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", bDXFArgs, null, null, bDXFCopy, true);
		if (bDXFCopy[0])
		{
			// bDXF is reassigned from the array and converted back to an integer, so it only
			// changes if Writeline changes its argument.
			bDXF = Conversions.ToInteger(RuntimeHelpers.GetObjectValue(bDXFArgs[0]));
		}
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			"330"
		}, null, null, null, true);
		// Group 330 names the owner by a fixed handle, so each hatch written here gets this same
		// owner value.
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			"1F"
		}, null, null, null, true);
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			"100"
		}, null, null, null, true);
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			"AcDbEntity"
		}, null, null, null, true);
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			"  8"
		}, null, null, null, true);
		// Group 8 is the layer, so each hatch is placed on layer 0.
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			"0"
		}, null, null, null, true);
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			"  6"
		}, null, null, null, true);
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			"Continuous"
		}, null, null, null, true);
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			" 62"
		}, null, null, null, true);
		// Group 62 is the colour index. coul is written after five spaces to pad it, so a coul of
		// 3 gives the line "     3".
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			"     " + Conversions.ToString(coul)
		}, null, null, null, true);
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			"100"
		}, null, null, null, true);
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			"AcDbHatch"
		}, null, null, null, true);
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			" 10"
		}, null, null, null, true);
		// Groups 10, 20 and 30 give the elevation point 0,0,0.
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			"0.0"
		}, null, null, null, true);
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			" 20"
		}, null, null, null, true);
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			"0.0"
		}, null, null, null, true);
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			" 30"
		}, null, null, null, true);
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			"0.0"
		}, null, null, null, true);
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			"210"
		}, null, null, null, true);
		// Groups 210, 220 and 230 give the extrusion direction 0,0,1, which makes the hatch lie in
		// the XY plane.
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			"0.0"
		}, null, null, null, true);
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			"220"
		}, null, null, null, true);
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			"0.0"
		}, null, null, null, true);
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			"230"
		}, null, null, null, true);
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			"1.0"
		}, null, null, null, true);
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			"  2"
		}, null, null, null, true);
		// Group 2 holds the pattern name SOLID, and group 70 set to 1 below turns on solid fill.
		// Group 71 set to 0 marks the hatch as not associative.
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			"SOLID"
		}, null, null, null, true);
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			" 70"
		}, null, null, null, true);
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			"     1"
		}, null, null, null, true);
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			" 71"
		}, null, null, null, true);
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			"     0"
		}, null, null, null, true);
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			" 91"
		}, null, null, null, true);
		// Group 91 declares exactly one boundary path, and the vertices written below form that
		// path.
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			"        1"
		}, null, null, null, true);
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			" 92"
		}, null, null, null, true);
		// In the DXF boundary flags, 3 combines external (1) and polyline (2). Groups 72 = 0 and
		// 73 = 1 then mean a closed polyline with no bulges.
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			"        3"
		}, null, null, null, true);
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			" 72"
		}, null, null, null, true);
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			"     0"
		}, null, null, null, true);
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			" 73"
		}, null, null, null, true);
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			"     1"
		}, null, null, null, true);
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			" 93"
		}, null, null, null, true);
		// Group 93 is the vertex count. It must match the number of 10/20 pairs the loop writes,
		// which holds when sensdxf is "normal" and typdess matches one of the four cases.
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			"        " + Conversions.ToString(npoly)
		}, null, null, null, true);
		// The comparison is exact and case-sensitive. For any other sensdxf the loop is skipped
		// and group 97 follows the count directly.
		if (Operators.CompareString(sensdxf, "normal", TextCompare: false) == 0)
		{
			// ii is a form field, so it is left at npoly + 1 after the loop. Rows of poly are read
			// from 1 through npoly, so an npoly of 0 or less writes no vertices. The bound is read
			// once into num2, so changing npoly during the loop has no effect.
			int num = (ii = 1);
			int num2 = npoly;
			while (num <= num2)
			{
				// typdess chooses which two columns of poly become x (group 10) and y (group 20).
				// PLAN uses columns 1 and 2; for example, poly[ii,1] = 12.5 and poly[ii,2] = 4
				// give " 10", 12.5, " 20", 4. Any unmatched typdess writes no lines for that
				// vertex.
				if (Operators.CompareString(typdess, "PLAN", TextCompare: false) == 0)
				{
					NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
						" 10"
					}, null, null, null, true);
					object[] args = new object[1] {
						poly[ii, 1]
					};
					// Copy-back works as for the handle: each coordinate is stored back into poly
					// after the call, converted to double.
					bool[] copyBack = new bool[1] {
						true
					};
					NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", args, null, null, copyBack, true);
					if (copyBack[0])
					{
						poly[ii, 1] = Conversions.ToDouble(RuntimeHelpers.GetObjectValue(args[0]));
					}
					NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
						" 20"
					}, null, null, null, true);
					args = new object[1] {
						poly[ii, 2]
					};
					copyBack = new bool[1] {
						true
					};
					NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", args, null, null, copyBack, true);
					if (copyBack[0])
					{
						poly[ii, 2] = Conversions.ToDouble(RuntimeHelpers.GetObjectValue(args[0]));
					}
				}
				// LONG pairs column 1 with column 3 and skips column 2.
				if (Operators.CompareString(typdess, "LONG", TextCompare: false) == 0)
				{
					NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
						" 10"
					}, null, null, null, true);
					object[] args = new object[1] {
						poly[ii, 1]
					};
					bool[] copyBack = new bool[1] {
						true
					};
					NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", args, null, null, copyBack, true);
					if (copyBack[0])
					{
						poly[ii, 1] = Conversions.ToDouble(RuntimeHelpers.GetObjectValue(args[0]));
					}
					NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
						" 20"
					}, null, null, null, true);
					args = new object[1] {
						poly[ii, 3]
					};
					copyBack = new bool[1] {
						true
					};
					NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", args, null, null, copyBack, true);
					if (copyBack[0])
					{
						poly[ii, 3] = Conversions.ToDouble(RuntimeHelpers.GetObjectValue(args[0]));
					}
				}
				// TRANS uses columns 2 and 3.
				if (Operators.CompareString(typdess, "TRANS", TextCompare: false) == 0)
				{
					NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
						" 10"
					}, null, null, null, true);
					object[] args = new object[1] {
						poly[ii, 2]
					};
					bool[] copyBack = new bool[1] {
						true
					};
					NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", args, null, null, copyBack, true);
					if (copyBack[0])
					{
						poly[ii, 2] = Conversions.ToDouble(RuntimeHelpers.GetObjectValue(args[0]));
					}
					NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
						" 20"
					}, null, null, null, true);
					args = new object[1] {
						poly[ii, 3]
					};
					copyBack = new bool[1] {
						true
					};
					NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", args, null, null, copyBack, true);
					if (copyBack[0])
					{
						poly[ii, 3] = Conversions.ToDouble(RuntimeHelpers.GetObjectValue(args[0]));
					}
				}
				// QQ writes the same columns as TRANS. The four tests compare distinct strings, so
				// at most one branch writes per vertex.
				if (Operators.CompareString(typdess, "QQ", TextCompare: false) == 0)
				{
					NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
						" 10"
					}, null, null, null, true);
					object[] args = new object[1] {
						poly[ii, 2]
					};
					bool[] copyBack = new bool[1] {
						true
					};
					NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", args, null, null, copyBack, true);
					if (copyBack[0])
					{
						poly[ii, 2] = Conversions.ToDouble(RuntimeHelpers.GetObjectValue(args[0]));
					}
					NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
						" 20"
					}, null, null, null, true);
					args = new object[1] {
						poly[ii, 3]
					};
					copyBack = new bool[1] {
						true
					};
					NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", args, null, null, copyBack, true);
					if (copyBack[0])
					{
						poly[ii, 3] = Conversions.ToDouble(RuntimeHelpers.GetObjectValue(args[0]));
					}
				}
				// ii and num start equal and advance together, so the row read always matches the
				// loop count.
				ii = checked(ii + 1);
				num++;
			}
		}
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			" 97"
		}, null, null, null, true);
		// Group 97 = 0 means the boundary links to no source objects.
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			"        0"
		}, null, null, null, true);
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			" 75"
		}, null, null, null, true);
		// Group 75 = 0 is the hatch style, and group 76 = 1 is the pattern type.
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			"     0"
		}, null, null, null, true);
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			" 76"
		}, null, null, null, true);
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			"     1"
		}, null, null, null, true);
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			" 98"
		}, null, null, null, true);
		// Group 98 declares one seed point, which is written next at 0,0.
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			"        1"
		}, null, null, null, true);
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			" 10"
		}, null, null, null, true);
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			"0.0"
		}, null, null, null, true);
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			" 20"
		}, null, null, null, true);
		NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[1] {
			"0.0"
		}, null, null, null, true);
	}
	/// <summary>
	/// Opens the FAQ PDF. The path is built by plain concatenation, with the separator supplied
	/// here, so dossinstal is expected without a trailing backslash.
	/// </summary>
	private void MenuItem91_Click(object sender, EventArgs e)
	{
		if (File.Exists(Module1.dossinstal + "\\Documents PDF\\FAQ Dorvivel.pdf"))
		{
			// The Shell object is created by ProgID and called late-bound, so no interop reference
			// is needed.
			object ctObj = RuntimeHelpers.GetObjectValue(Interaction.CreateObject("Shell.Application", ""));
			// The arguments are file, no parameters, no working directory, the verb "open" and
			// window style 1 (normal). The file therefore opens in whatever program the system has
			// registered for PDF files.
			NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(ctObj), null, "ShellExecute", new object[5] {
				Module1.dossinstal + "\\Documents PDF\\FAQ Dorvivel.pdf",
				"",
				"",
				"open",
				1
			}, null, null, null, true);
			// This only drops the local reference; the COM object itself is released later by the
			// runtime.
			ctObj = null;
		}
		else
		{
			// A missing file produces only this modal notice, and nothing is launched.
			Interaction.MsgBox("Absent !", MsgBoxStyle.OkOnly, "Dorvivel");
		}
	}

	/// <summary>
	/// Follows the same check-then-open pattern as the FAQ handler, for the profile catalogue PDF.
	/// </summary>
	private void MenuItem26_Click(object sender, EventArgs e)
	{
		if (File.Exists(Module1.dossinstal + "\\Documents PDF\\Catalogue profils.pdf"))
		{
			object ctObj = RuntimeHelpers.GetObjectValue(Interaction.CreateObject("Shell.Application", ""));
			NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(ctObj), null, "ShellExecute", new object[5] {
				Module1.dossinstal + "\\Documents PDF\\Catalogue profils.pdf",
				"",
				"",
				"open",
				1
			}, null, null, null, true);
			ctObj = null;
		}
		else
		{
			Interaction.MsgBox("Absent !", MsgBoxStyle.OkOnly, "Dorvivel");
		}
	}

	/// <summary>
	/// Follows the same pattern, opening the colour palette PDF or showing the same notice.
	/// </summary>
	private void MenuItem27_Click(object sender, EventArgs e)
	{
		if (File.Exists(Module1.dossinstal + "\\Documents PDF\\Palette couleurs.pdf"))
		{
			object ctObj = RuntimeHelpers.GetObjectValue(Interaction.CreateObject("Shell.Application", ""));
			NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(ctObj), null, "ShellExecute", new object[5] {
				Module1.dossinstal + "\\Documents PDF\\Palette couleurs.pdf",
				"",
				"",
				"open",
				1
			}, null, null, null, true);
			ctObj = null;
		}
		else
		{
			Interaction.MsgBox("Absent !", MsgBoxStyle.OkOnly, "Dorvivel");
		}
	}

	/// <summary>
	/// Follows the same pattern for the demo PDF.
	/// </summary>
	private void MenuItem28_Click(object sender, EventArgs e)
	{
		if (File.Exists(Module1.dossinstal + "\\Documents PDF\\Prisme demo.pdf"))
		{
			object ctObj = RuntimeHelpers.GetObjectValue(Interaction.CreateObject("Shell.Application", ""));
			NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(ctObj), null, "ShellExecute", new object[5] {
				Module1.dossinstal + "\\Documents PDF\\Prisme demo.pdf",
				"",
				"",
				"open",
				1
			}, null, null, null, true);
			ctObj = null;
		}
		else
		{
			Interaction.MsgBox("Absent !", MsgBoxStyle.OkOnly, "Dorvivel");
		}
	}

	/// <summary>
	/// Follows the same pattern for the layout objects PDF.
	/// </summary>
	private void MenuItem92_Click(object sender, EventArgs e)
	{
		if (File.Exists(Module1.dossinstal + "\\Documents PDF\\Objets calepinage.pdf"))
		{
			object ctObj = RuntimeHelpers.GetObjectValue(Interaction.CreateObject("Shell.Application", ""));
			NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(ctObj), null, "ShellExecute", new object[5] {
				Module1.dossinstal + "\\Documents PDF\\Objets calepinage.pdf",
				"",
				"",
				"open",
				1
			}, null, null, null, true);
			ctObj = null;
		}
		else
		{
			Interaction.MsgBox("Absent !", MsgBoxStyle.OkOnly, "Dorvivel");
		}
	}

	}
}
