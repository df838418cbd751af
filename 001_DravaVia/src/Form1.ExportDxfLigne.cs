/*
 * Writes drawing entities to an output object as DXF text, one group code line followed by one
 * value line, by calling that object's Writeline method through Visual Basic late binding.
 * dxf14ligne writes a LINE entity from the form's colour, linetype, scale and end-point fields.
 * dxf14polyg3Dbis writes a POLYLINE header set up as a 2 by 2 polygon mesh, fills its vertex slots
 * through gosub28054 and then closes the sequence with a SEQEND record. Both methods share the
 * running counter bDXF and raise it before each handle they write. The caller must set the fields
 * these methods read before calling them, and must pass an sr3 object that exposes Writeline.
 */
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
    public partial class Form1 : System.Windows.Forms.Form
    {











        /// <summary>
        /// Holds the handle number given to the most recent POLYLINE header. The SEQEND record
        /// written later by dxf14polyg3Dbis uses it as its owner reference, because bDXF has been
        /// raised again by the time that record is written.
        /// </summary>
        private int BbDXF;

        /// <summary>
        /// Writes one LINE entity to sr3. The group codes go in this order: 0 (type), 5 (handle),
        /// 330 (owner), 100 (AcDbEntity), 8 (layer), 6 (linetype), 62 (colour), 48 (linetype scale)
        /// and 100 (AcDbLine). The end points follow only in the sensdxf "normal" case. Every write
        /// is a late-bound Writeline call, so a misspelled member name or a null sr3 fails at run
        /// time, not at compile time.
        /// </summary>
        private void dxf14ligne(object sr3)
        {
            // Raises the counter before it is written, so each LINE gets the next number in the
            // shared sequence. Because the addition is checked, it throws OverflowException at
            // int.MaxValue instead of wrapping round.
            this.bDXF = checked(this.bDXF + 1);
            // The group code "  0" starts a new entity. Codes are written with leading spaces,
            // right-aligned to three characters.
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            "  0"
            }, null, null, null, true);
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            "LINE"
            }, null, null, null, true);
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            "  5"
            }, null, null, null, true);
            // The handle is written as the decimal value of bDXF. For example, bDXF 42 gives the
            // line "42".
            object[] args = new object[]
            {
            this.bDXF
            };
            // copyBack lets a late-bound call write a by-reference argument back into args. When
            // the flag comes back set, the field is reloaded from args[0], so the field stays
            // equal to whatever Writeline left there.
            bool[] copyBack = new bool[]
            {
            true
            };
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", args, null, null, copyBack, true);
            if (copyBack[0])
            {
                this.bDXF = (int)Conversions.ChangeType(RuntimeHelpers.GetObjectValue(args[0]), typeof(int));
            }
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            "330"
            }, null, null, null, true);
            // Every LINE names the same fixed owner handle, "1F".
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            "1F"
            }, null, null, null, true);
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            "100"
            }, null, null, null, true);
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            "AcDbEntity"
            }, null, null, null, true);
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            "  8"
            }, null, null, null, true);
            // LINE entities always go on layer "1".
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            "1"
            }, null, null, null, true);
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            "  6"
            }, null, null, null, true);
            // The linetype name comes straight from lignedo, with no check for null or empty text.
            args = new object[]
            {
            this.lignedo
            };
            copyBack = new bool[]
            {
            true
            };
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", args, null, null, copyBack, true);
            if (copyBack[0])
            {
                this.lignedo = (string)Conversions.ChangeType(RuntimeHelpers.GetObjectValue(args[0]), typeof(string));
            }
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            " 62"
            }, null, null, null, true);
            // The colour is written as five spaces plus the text of coul, not padded to a set
            // width. For example, coul 7 gives "     7" and coul 256 gives "     256".
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            "     " + Conversions.ToString(this.coul)
            }, null, null, null, true);
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            " 48"
            }, null, null, null, true);
            // The linetype scale is written as the pas string exactly as it stands, so the caller
            // decides its number format.
            args = new object[]
            {
            this.pas
            };
            copyBack = new bool[]
            {
            true
            };
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", args, null, null, copyBack, true);
            if (copyBack[0])
            {
                this.pas = (string)Conversions.ChangeType(RuntimeHelpers.GetObjectValue(args[0]), typeof(string));
            }
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            "100"
            }, null, null, null, true);
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            "AcDbLine"
            }, null, null, null, true);
            // This is a binary, case-sensitive comparison, so "Normal" or "NORMAL" does not match.
            // For any other sensdxf value the entity ends after the AcDbLine marker, and no
            // 10/20/30 or 11/21/31 coordinates are written.
            if (Operators.CompareString(this.sensdxf, "normal", false) == 0)
            {
                NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
                {
                " 10"
                }, null, null, null, true);
                // Codes 10, 20 and 30 carry the start point from x1, y1 and z1. The doubles are
                // passed as objects, so Writeline's own conversion sets their text form, including
                // the decimal separator.
                args = new object[]
                {
                this.x1
                };
                copyBack = new bool[]
                {
                true
                };
                NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", args, null, null, copyBack, true);
                if (copyBack[0])
                {
                    this.x1 = (double)Conversions.ChangeType(RuntimeHelpers.GetObjectValue(args[0]), typeof(double));
                }
                NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
                {
                " 20"
                }, null, null, null, true);
                args = new object[]
                {
                this.y1
                };
                copyBack = new bool[]
                {
                true
                };
                NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", args, null, null, copyBack, true);
                if (copyBack[0])
                {
                    this.y1 = (double)Conversions.ChangeType(RuntimeHelpers.GetObjectValue(args[0]), typeof(double));
                }
                NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
                {
                " 30"
                }, null, null, null, true);
                args = new object[]
                {
                this.z1
                };
                copyBack = new bool[]
                {
                true
                };
                NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", args, null, null, copyBack, true);
                if (copyBack[0])
                {
                    this.z1 = (double)Conversions.ChangeType(RuntimeHelpers.GetObjectValue(args[0]), typeof(double));
                }
                NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
                {
                " 11"
                }, null, null, null, true);
                // Codes 11, 21 and 31 carry the end point from x2, y2 and z2, in the same way as
                // the start point.
                args = new object[]
                {
                this.x2
                };
                copyBack = new bool[]
                {
                true
                };
                NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", args, null, null, copyBack, true);
                if (copyBack[0])
                {
                    this.x2 = (double)Conversions.ChangeType(RuntimeHelpers.GetObjectValue(args[0]), typeof(double));
                }
                NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
                {
                " 21"
                }, null, null, null, true);
                args = new object[]
                {
                this.y2
                };
                copyBack = new bool[]
                {
                true
                };
                NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", args, null, null, copyBack, true);
                if (copyBack[0])
                {
                    this.y2 = (double)Conversions.ChangeType(RuntimeHelpers.GetObjectValue(args[0]), typeof(double));
                }
                NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
                {
                " 31"
                }, null, null, null, true);
                args = new object[]
                {
                this.z2
                };
                copyBack = new bool[]
                {
                true
                };
                NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", args, null, null, copyBack, true);
                if (copyBack[0])
                {
                    this.z2 = (double)Conversions.ChangeType(RuntimeHelpers.GetObjectValue(args[0]), typeof(double));
                }
            }
        }

        /// <summary>
        /// Writes a POLYLINE header flagged as a polygon mesh, then vertices through gosub28054,
        /// then a SEQEND record. Each call raises bDXF twice: once for the header handle and once
        /// for the SEQEND handle.
        /// </summary>
        private void dxf14polyg3Dbis(object sr3)
        {
            this.bDXF = checked(this.bDXF + 1);
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            "  0"
            }, null, null, null, true);
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            "POLYLINE"
            }, null, null, null, true);
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            "  5"
            }, null, null, null, true);
            // Keeps the header handle here, because bDXF is raised again before SEQEND, and SEQEND
            // must point back to this number.
            this.BbDXF = this.bDXF;
            object[] args = new object[]
            {
            this.BbDXF
            };
            bool[] copyBack = new bool[]
            {
            true
            };
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", args, null, null, copyBack, true);
            if (copyBack[0])
            {
                this.BbDXF = (int)Conversions.ChangeType(RuntimeHelpers.GetObjectValue(args[0]), typeof(int));
            }
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            "330"
            }, null, null, null, true);
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            "1F"
            }, null, null, null, true);
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            "100"
            }, null, null, null, true);
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            "AcDbEntity"
            }, null, null, null, true);
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            "  8"
            }, null, null, null, true);
            // Polygon meshes go on layer "0", unlike LINE entities, which go on layer "1".
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            "0"
            }, null, null, null, true);
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            " 62"
            }, null, null, null, true);
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            "     " + Conversions.ToString(this.coul)
            }, null, null, null, true);
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            "100"
            }, null, null, null, true);
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            "AcDbPolygonMesh"
            }, null, null, null, true);
            // Group 66 with value 1 marks that vertex records follow the header. Those vertex
            // records must end with the SEQEND written below.
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            " 66"
            }, null, null, null, true);
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            "     1"
            }, null, null, null, true);
            // Codes 10, 20 and 30 give a fixed 0.0, 0.0, 0.0 point for the polyline header. The
            // vertex records carry the real positions.
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            " 10"
            }, null, null, null, true);
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            "0.0"
            }, null, null, null, true);
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            " 20"
            }, null, null, null, true);
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            "0.0"
            }, null, null, null, true);
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            " 30"
            }, null, null, null, true);
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            "0.0"
            }, null, null, null, true);
            // Group 70 with value 16 flags the polyline as a 3D polygon mesh. Codes 71 and 72 that
            // follow set its vertex counts.
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            " 70"
            }, null, null, null, true);
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            "    16"
            }, null, null, null, true);
            // Codes 71 and 72 are both 2, so the mesh is 2 by 2 and needs exactly four vertex
            // slots. The two branches below each fill four slots.
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            " 71"
            }, null, null, null, true);
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            "     2"
            }, null, null, null, true);
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            " 72"
            }, null, null, null, true);
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            "     2"
            }, null, null, null, true);
            
            if (this.npoly == 3)
            {
                // For a triangle, three vertices are written in order 1 to 3 against a header that
                // declares a 2 by 2 mesh, so vertex 3 is written again to fill the fourth slot.
                int limit = this.npoly;
                // The loop leaves ii at 4 when it ends, so ii is set back to 3 explicitly before
                // the extra call.
                this.ii = 1;
                while (this.ii <= limit)
                {
                    gosub28054(RuntimeHelpers.GetObjectValue(sr3));
                    this.ii = checked(this.ii + 1);
                }
                this.ii = 3;
                gosub28054(RuntimeHelpers.GetObjectValue(sr3));
            }
            // Before each of the four gosub28054 calls, ii is set, giving the order 1, 2, 4, 3. A
            // 2 by 2 mesh is stored row by row, so row one holds points 1 and 2 and row two holds
            // points 4 and 3. The cell corners 1-2-3-4 then follow the polygon's own order round
            // its edge. For any npoly other than 3 or 4, neither branch runs, and no vertices are
            // written between the header and SEQEND.
            if (this.npoly == 4)
            {
                this.ii = 1;
                gosub28054(RuntimeHelpers.GetObjectValue(sr3));
                this.ii = 2;
                gosub28054(RuntimeHelpers.GetObjectValue(sr3));
                this.ii = 4;

                gosub28054(RuntimeHelpers.GetObjectValue(sr3));
                this.ii = 3;
                gosub28054(RuntimeHelpers.GetObjectValue(sr3));
            }
            // SEQEND closes the vertex list that group 66 opened. It has to come after the last
            // vertex.
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            "  0"
            }, null, null, null, true);
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            "SEQEND"
            }, null, null, null, true);
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            "  5"
            }, null, null, null, true);
            // SEQEND gets its own handle from the shared counter, one after whatever bDXF holds at
            // this point.
            this.bDXF = checked(this.bDXF + 1);
            args = new object[]
            {
            this.bDXF
            };
            copyBack = new bool[]
            {
            true
            };
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", args, null, null, copyBack, true);
            if (copyBack[0])
            {
                this.bDXF = (int)Conversions.ChangeType(RuntimeHelpers.GetObjectValue(args[0]), typeof(int));
            }
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            "330"
            }, null, null, null, true);
            // Code 330 names the owning POLYLINE by the handle kept in BbDXF, which ties the
            // SEQEND to its header.
            args = new object[]
            {
            this.BbDXF
            };
            copyBack = new bool[]
            {
            true
            };
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", args, null, null, copyBack, true);
            if (copyBack[0])
            {
                this.BbDXF = (int)Conversions.ChangeType(RuntimeHelpers.GetObjectValue(args[0]), typeof(int));
            }
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            "100"
            }, null, null, null, true);
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            "AcDbEntity"
            }, null, null, null, true);
            // The method ends after the layer value. The next entity written to sr3 starts with
            // its own "  0" code line.
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            "  8"
            }, null, null, null, true);
            NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(sr3), null, "Writeline", new object[]
            {
            "0"
            }, null, null, null, true);
        }
    }
}
