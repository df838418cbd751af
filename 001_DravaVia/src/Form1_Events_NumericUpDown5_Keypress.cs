/*
 * Handles the Enter key in the z box of an entry panel, turning the three NumericUpDown values
 * into an edit on the shared drawing arrays according to the mode string TypSaisie. A z of exactly
 * 1 or -1 acts as a confirm or cancel command. Any other value makes the mode choose between
 * translating the stored geometry (epu, Polyg, MatCo3, Peri, Pex) by the typed vector, appending a
 * point or segment to epu, or moving the single point at the cursor through deplaceMPT. Most
 * branches end with regenere(), and modes that finish in one step also clear TypSaisie and hide
 * Panel3. The three checkbox handlers only relabel the panel's fields and send focus back to the
 * first box.
 */
using DravaVia;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Windows.Forms;

namespace DravaVia
{
   public partial class Form1 : Form
   {
      /// <summary>
      /// Vertex counter for the Polyg scans in deplaceMPT; as a field it keeps whatever value the
      /// last scan left.
      /// </summary>
      private int Nj1;
      /// <summary>
      /// Scratch buffer indexed from 1 that holds one MatCo3 record while it is shifted, so it
      /// needs room for the longest record length plus one.
      /// </summary>
      private double[] Co3;
      /// <summary>
      /// Saved Pex1 count; a nonzero value replaces Pex1 when a DEPLACOPIE is confirmed, while zero
      /// leaves Pex1 unchanged.
      /// </summary>
      private int Pex1cop;

      private void NumericUpDown5_KeyPress(object sender, KeyPressEventArgs e)
      {
         // Only Enter (character code 13) does anything; every other key falls through with no
         // effect.
         if (Strings.Asc(e.KeyChar) == 13)
         {
            // A z of exactly 1 confirms the pending operation, so 1 can never be entered as a z
            // coordinate from this box; this branch calls no regenere.
            if (NumericUpDown5.Value == 1M)
            {
               // Epucop and Pex1cop are restored only when nonzero, so zero is treated as nothing
               // saved.
               if (Operators.CompareString(TypSaisie, "DEPLACOPIE", false) == 0)
               {
                  if (Epucop != 0)
                  {
                     epu1 = Epucop;
                  }
                  if (Pex1cop != 0)
                  {
                     Pex1 = Pex1cop;
                  }
                  TypGlobe = 0;
               }
               TypSaisie = "";
               Panel3.Visible = false;
            }
            else
            {
               // A z of exactly -1 cancels. In DEPLACOPIE the counts go back to epu1sos and
               // Pex1sos; in any mode other than MPT the last epu row is dropped by lowering epu1,
               // and its values stay in the array past the count.
               if (NumericUpDown5.Value == -1M)
               {
                  if (Operators.CompareString(TypSaisie, "DEPLACOPIE", false) == 0)
                  {
                     epu1 = epu1sos;
                     Pex1 = Pex1sos;
                     TypGlobe = 0;
                  }
                  else if (Operators.CompareString(TypSaisie, "MPT", false) != 0)
                  {
                     epu1 = epu1 - 1;
                  }
                  regenere();
                  TypSaisie = "";
                  Panel3.Visible = false;
               }
               else if (Operators.CompareString(TypSaisie, "DEPLAGLOBE", false) == 0)
               {
                  TypSaisie = "";
                  Panel3.Visible = false;
                  modifglobale();
               }
               else if (Operators.CompareString(TypSaisie, "DEPLACOPIE", false) == 0)
               {
                  modifglobale();
                  PictureBox68.Visible = false;
               }
               else
               {
                  // num9 starts as the epu row count and is reused below as the loop bound for
                  // MatCo3 records and Pex rows.
                  int num9 = epu1;
                  int num10;
                  int num7;
                  int num13;
                  int num8;
                  int num15;
                  int num17;

                  // DEPLA translates the whole drawing by (x, y, z) across five stores in turn,
                  // then redraws once.
                  if (Operators.CompareString(TypSaisie, "DEPLA", false) == 0)
                  {
                     Plancot = 0;
                     rapidOB = 0;
                     x = Convert.ToDouble(NumericUpDown3.Value);
                     y = Convert.ToDouble(NumericUpDown4.Value);
                     z = Convert.ToDouble(NumericUpDown5.Value);
                     i = 1;
                     num10 = num9;
                     while (i <= num10)
                     {
                        // Column 7 is a type code that chooses which coordinate triples move.
                        // Types 0 and 4 move only the point in columns 1-3, types 1-3 also move
                        // the second point in 4-6, and type 5 also moves a third point in 10-12;
                        // any other code leaves the row in place.
                        if (epu[i, 7] == 0)
                        {
                           epu[i, 1] = epu[i, 1] + x;
                           epu[i, 2] = epu[i, 2] + y;
                           epu[i, 3] = epu[i, 3] + z;
                        }
                        if ((epu[i, 7] == 1) | (epu[i, 7] == 2) | (epu[i, 7] == 3))
                        {
                           epu[i, 1] = epu[i, 1] + x;
                           epu[i, 2] = epu[i, 2] + y;
                           epu[i, 3] = epu[i, 3] + z;
                           epu[i, 4] = epu[i, 4] + x;
                           epu[i, 5] = epu[i, 5] + y;
                           epu[i, 6] = epu[i, 6] + z;
                        }
                        if (epu[i, 7] == 4)
                        {
                           epu[i, 1] = epu[i, 1] + x;
                           epu[i, 2] = epu[i, 2] + y;
                           epu[i, 3] = epu[i, 3] + z;
                        }
                        if (epu[i, 7] == 5)
                        {
                           epu[i, 1] = epu[i, 1] + x;
                           epu[i, 2] = epu[i, 2] + y;
                           epu[i, 3] = epu[i, 3] + z;

                           epu[i, 4] = epu[i, 4] + x;
                           epu[i, 5] = epu[i, 5] + y;
                           epu[i, 6] = epu[i, 6] + z;

                           epu[i, 10] = epu[i, 10] + x;
                           epu[i, 11] = epu[i, 11] + y;
                           epu[i, 12] = epu[i, 12] + z;
                        }
                        i++;
                     }
                     // Each Polyg block is 9 header slots, then 20 vertices of x, y, z, then 1
                     // trailing slot, so the stride is 70. Starting from Nq = 1, the first block's
                     // vertices fill 11..70 and the second block starts at 71.
                     Nq = 1;
                     Ni1 = 1;
                     num7 = Polyg1;
                     while (Ni1 <= num7)
                     {
                        checked { Nq += 9; }
                        i = 1;
                        // All 20 vertex slots of a block are shifted, whether or not they hold
                        // data.
                        do
                        {
                           checked { Nq += 1; }
                           Polyg[Nq] = Polyg[Nq] + x;
                           checked { Nq += 1; }
                           Polyg[Nq] = Polyg[Nq] + y;
                           checked { Nq += 1; }
                           Polyg[Nq] = Polyg[Nq] + z;
                           checked { i++; }
                        }
                        while (i <= 20);
                        checked { Nq += 1; Ni1++; }
                     }
                     // MatCo3 is a packed list of Nplancot records. The value at q is the record
                     // length Nco3 and the next Nco3 values are its body, so a record at q=1 with
                     // length 40 fills 2..41 and the next length sits at 42. Each record is copied
                     // into Co3, shifted, then copied back in place.
                     q = 1;
                     i = 1;
                     num8 = Nplancot;
                     while (i <= num8)
                     {
                        Nco3 = (int)Math.Round(MatCo3[(int)Math.Round(q)]);
                        j = 1;
                        num9 = Nco3;
                        while (j <= num9)
                        {
                           Co3[j] = MatCo3[(int)Math.Round(checked(q + j))];
                           checked { j++; }
                        }
                        qq = 0;
                        num10 = checked(Nco3 - 3);
                        // qq walks the body one sub-record at a time, and the code at Co3[qq+1]
                        // sets which points from qq+3 move and how far to skip. Code 6 moves two
                        // points and codes below 4 move four points, each skipping 20 slots (19
                        // here plus the qq++ below). Codes 4 and 5 move one point, or two for 4,
                        // then skip 15 plus the count stored at qq+15. Any other code advances one
                        // slot.
                        while (qq <= num10)
                        {
                           if (Co3[(int)Math.Round(checked(qq + 1))] == 6)
                           {
                              Co3[(int)Math.Round(checked(qq + 3))] = Co3[(int)Math.Round(checked(qq + 3))] + x;
                              Co3[(int)Math.Round(checked(qq + 4))] = Co3[(int)Math.Round(checked(qq + 4))] + y;
                              Co3[(int)Math.Round(checked(qq + 5))] = Co3[(int)Math.Round(checked(qq + 5))] + z;

                              Co3[(int)Math.Round(checked(qq + 6))] = Co3[(int)Math.Round(checked(qq + 6))] + x;
                              Co3[(int)Math.Round(checked(qq + 7))] = Co3[(int)Math.Round(checked(qq + 7))] + y;
                              Co3[(int)Math.Round(checked(qq + 8))] = Co3[(int)Math.Round(checked(qq + 8))] + z;

                              qq = qq + 20 - 1;
                           }
                           else if (Co3[(int)Math.Round(checked(qq + 1))] < 4)
                           {
                              Co3[(int)Math.Round(checked(qq + 3))] = Co3[(int)Math.Round(checked(qq + 3))] + x;
                              Co3[(int)Math.Round(checked(qq + 4))] = Co3[(int)Math.Round(checked(qq + 4))] + y;
                              Co3[(int)Math.Round(checked(qq + 5))] = Co3[(int)Math.Round(checked(qq + 5))] + z;

                              Co3[(int)Math.Round(checked(qq + 6))] = Co3[(int)Math.Round(checked(qq + 6))] + x;
                              Co3[(int)Math.Round(checked(qq + 7))] = Co3[(int)Math.Round(checked(qq + 7))] + y;
                              Co3[(int)Math.Round(checked(qq + 8))] = Co3[(int)Math.Round(checked(qq + 8))] + z;

                              Co3[(int)Math.Round(checked(qq + 9))] = Co3[(int)Math.Round(checked(qq + 9))] + x;
                              Co3[(int)Math.Round(checked(qq + 10))] = Co3[(int)Math.Round(checked(qq + 10))] + y;
                              Co3[(int)Math.Round(checked(qq + 11))] = Co3[(int)Math.Round(checked(qq + 11))] + z;

                              Co3[(int)Math.Round(checked(qq + 12))] = Co3[(int)Math.Round(checked(qq + 12))] + x;
                              Co3[(int)Math.Round(checked(qq + 13))] = Co3[(int)Math.Round(checked(qq + 13))] + y;
                              Co3[(int)Math.Round(checked(qq + 14))] = Co3[(int)Math.Round(checked(qq + 14))] + z;

                              qq = qq + 20 - 1;
                           }
                           else if (Co3[(int)Math.Round(checked(qq + 1))] == 4 | Co3[(int)Math.Round(checked(qq + 1))] == 5)
                           {
                              Co3[(int)Math.Round(checked(qq + 3))] = Co3[(int)Math.Round(checked(qq + 3))] + x;
                              Co3[(int)Math.Round(checked(qq + 4))] = Co3[(int)Math.Round(checked(qq + 4))] + y;
                              Co3[(int)Math.Round(checked(qq + 5))] = Co3[(int)Math.Round(checked(qq + 5))] + z;
                              if (Co3[(int)Math.Round(checked(qq + 1))] == 4)
                              {
                                 Co3[(int)Math.Round(checked(qq + 6))] = Co3[(int)Math.Round(checked(qq + 6))] + x;
                                 Co3[(int)Math.Round(checked(qq + 7))] = Co3[(int)Math.Round(checked(qq + 7))] + y;
                                 Co3[(int)Math.Round(checked(qq + 8))] = Co3[(int)Math.Round(checked(qq + 8))] + z;
                              }
                              // Nq, the Polyg index from the pass above, is reused here as a
                              // count. Example: qq=0 with a count of 6 gives qq = 0+15+6-1 = 20,
                              // and after the increment qq is 21, so the next code is read at 22.
                              Nq = (int)Math.Round(Co3[(int)Math.Round(checked(qq + 15))]);
                              qq = qq + 15 + Nq - 1;
                           }

                           checked { qq++; }
                        }
                        j = 1;
                        num13 = Nco3;
                        while (j <= num13)
                        {
                           MatCo3[(int)Math.Round(checked(q + j))] = Co3[j];
                           checked { j++; }
                        }
                        q = q + Nco3 + 1;
                        checked { i++; }
                     }

                     // Peri stores numbers as strings. Column 20 holds the point count, and point
                     // j uses columns 21+3(j-1) to 23+3(j-1), so point 2 uses 24, 25 and 26. A
                     // value of -1 in a point's first column leaves that point in place.
                     i = 1;
                     num15 = Nperi;
                     while (i <= num15)
                     {
                        j = 1;
                        num17 = Conversions.ToInteger(Peri[i, 20]);
                        while (j <= num17)
                        {
                           if (Conversions.ToDouble(Peri[i, checked(20 + ((j * 3) - 3) + 1)]) != -1)
                           {
                              Peri[i, checked(20 + ((j * 3) - 3) + 1)] = Conversions.ToString(Conversions.ToDouble(Peri[i, checked(20 + ((j * 3) - 3) + 1)]) + x);
                              Peri[i, checked(20 + ((j * 3) - 3) + 2)] = Conversions.ToString(Conversions.ToDouble(Peri[i, checked(20 + ((j * 3) - 3) + 2)]) + y);
                              Peri[i, checked(20 + ((j * 3) - 3) + 3)] = Conversions.ToString(Conversions.ToDouble(Peri[i, checked(20 + ((j * 3) - 3) + 3)]) + z);
                           }

                           checked { j++; }
                        }
                        checked { i++; }
                     }
                     // Each Pex row holds 12 points interleaved as x, y, z from column 15 to 50 (x
                     // in 15, 18 … 48), moved by three stride-3 loops. Rows whose column 3 is 9
                     // also carry 8 more points in columns 55 to 78.
                     i = 1;
                     num9 = Pex1;
                     while (i <= num9)
                     {
                        j = 15;
                        do
                        {
                           Pex[i, j] = Pex[i, j] + x;
                           checked { j += 3; }
                        }
                        while (j <= 48);

                        j = 16;
                        do
                        {
                           Pex[i, j] = Pex[i, j] + y;
                           checked { j += 3; }
                        }
                        while (j <= 49);

                        j = 17;
                        do
                        {
                           Pex[i, j] = Pex[i, j] + z;
                           checked { j += 3; }
                        }
                        while (j <= 50);

                        if (Pex[i, 3] == 9)
                        {
                           j = 55;
                           do
                           {
                              Pex[i, j] = Pex[i, j] + x;
                              checked { j += 3; }
                           }
                           while (j <= 76);

                           j = 56;
                           do
                           {
                              Pex[i, j] = Pex[i, j] + y;
                              checked { j += 3; }
                           }
                           while (j <= 77);

                           j = 57;
                           do
                           {
                              Pex[i, j] = Pex[i, j] + z;
                              checked { j += 3; }
                           }
                           while (j <= 78);
                        }
                        checked { i++; }
                     }
                     regenere();
                     // The mode is cleared, so DEPLA applies its translation once and the next
                     // Enter does nothing until a mode is set again.
                     TypSaisie = "";
                     Panel3.Visible = false;
                  }
                  else
                  {
                     // QXYZ appends an absolute point after AnnuReta() runs. Columns 1-13 are
                     // zeroed first so that no values survive from a row dropped by a cancel. x, y
                     // and z are not changed, and the mode stays set, so each Enter adds another
                     // point.
                     if (Operators.CompareString(TypSaisie, "QXYZ", false) == 0)
                     {
                        Qx = Convert.ToDouble(NumericUpDown3.Value);
                        Qy = Convert.ToDouble(NumericUpDown4.Value);
                        Qz = Convert.ToDouble(NumericUpDown5.Value);
                        AnnuReta();
                        checked { epu1++; }
                        j = 1;
                        do
                        {
                           epu[epu1, j] = 0;
                           checked { j++; }
                        }
                        while (j <= 13);

                        epu[epu1, 1] = Qx;
                        epu[epu1, 2] = Qy;
                        epu[epu1, 3] = Qz;
                        epu[epu1, 7] = 0;
                        regenere();
                     }
                     // XYZ appends a point offset from the cursor (x, y, z) and then moves the
                     // cursor onto it, so entries chain: with the cursor at (10,0,0) and input
                     // (5,2,0), the row gets (15,2,0) and the next step starts from there.
                     if (Operators.CompareString(TypSaisie, "XYZ", false) == 0)
                     {
                        Qdx1 = Convert.ToDouble(NumericUpDown3.Value);
                        Qdy1 = Convert.ToDouble(NumericUpDown4.Value);
                        Qdz1 = Convert.ToDouble(NumericUpDown5.Value);
                        AnnuReta();
                        checked { epu1++; }
                        j = 1;
                        do
                        {
                           epu[epu1, j] = 0;
                           checked { j++; }
                        }
                        while (j <= 13);

                        epu[epu1, 1] = x + Qdx1;
                        epu[epu1, 2] = y + Qdy1;
                        epu[epu1, 3] = z + Qdz1;
                        epu[epu1, 7] = 0;
                        x = checked(x + Qdx1);
                        y = checked(y + Qdy1);
                        z = checked(z + Qdz1);
                        regenere();
                     }
                     // LXYZ appends a segment from the cursor to the cursor plus the typed offset
                     // and stores LigneEnCours in column 7, which is the type code that DEPLA and
                     // deplaceMPT read. PlumeEnCours and EpEnCours go in columns 8 and 9, and the
                     // cursor then moves to the segment's end.
                     if (Operators.CompareString(TypSaisie, "LXYZ", false) == 0)
                     {
                        Qlx1 = Convert.ToDouble(NumericUpDown3.Value);
                        Qly1 = Convert.ToDouble(NumericUpDown4.Value);
                        Qlz1 = Convert.ToDouble(NumericUpDown5.Value);
                        AnnuReta();
                        checked { epu1++; }
                        j = 1;
                        do
                        {
                           epu[epu1, j] = 0;
                           checked { j++; }
                        }
                        while (j <= 13);

                        epu[epu1, 1] = x;
                        epu[epu1, 2] = y;
                        epu[epu1, 3] = z;
                        epu[epu1, 4] = x + Qlx1;
                        epu[epu1, 5] = y + Qly1;
                        epu[epu1, 6] = z + Qlz1;
                        epu[epu1, 7] = LigneEnCours;
                        epu[epu1, 8] = PlumeEnCours;
                        epu[epu1, 9] = EpEnCours;
                        x = checked(x + Qlx1);
                        y = checked(y + Qly1);
                        z = checked(z + Qlz1);
                        regenere();
                     }
                     // MPT treats the input as a displacement for the point at the cursor. x, y
                     // and z keep their values, so the cursor does not follow the moved point.
                     if (Operators.CompareString(TypSaisie, "MPT", false) == 0)
                     {
                        Qdepx = Convert.ToDouble(NumericUpDown3.Value);
                        Qdepy = Convert.ToDouble(NumericUpDown4.Value);
                        Qdepz = Convert.ToDouble(NumericUpDown5.Value);
                        deplaceMPT();
                        regenere();
                        TypSaisie = "";
                        Panel3.Visible = false;
                     }
                     else
                     {
                        NumericUpDown3.Focus();
                        NumericUpDown3.Select(0, 10);
                     }
                  }
               }
            }
         }
      }
      /// <summary>
      /// Moves every epu endpoint that sits at the cursor (x, y, z), together with any Polyg
      /// vertices at the same place, to cursor plus (Qdepx, Qdepy, Qdepz). Coordinates are compared
      /// after rounding to one decimal, so 3.04 and 2.96 both match 3.0. Nq, Ni1 and Nj1 are shared
      /// fields and are overwritten.
      /// </summary>
      private void deplaceMPT()
      {
         var num2 = epu1;

         j = 1;
         while (j <= num2)
         {
            // Only rows whose type code is below 3 are considered; for type 0 only the start point
            // is checked.
            if (epu[j, 7] < 3)
            {
               if (Math.Round(epu[j, 1], 1) == Math.Round(x, 1) & Math.Round(epu[j, 2], 1) == Math.Round(y, 1) & Math.Round(epu[j, 3], 1) == Math.Round(z, 1))
               {
                  Nq = 1;
                  Ni1 = 1;
                  var num4 = Polyg1;
                  while (Ni1 <= num4)
                  {
                     checked { Nq += 9; }
                     Nj1 = 1;
                     do
                     {
                        // Vertices are compared with the row's start point before that point is
                        // overwritten below, so the Polyg pass has to run first or it would look
                        // for the moved position. Vertex n of a block sits at Nq+1..Nq+3 in the
                        // same 70-slot layout that DEPLA uses.
                        if (Math.Round(epu[j, 1], 1) == Math.Round(Polyg[Nq + 1], 1) & Math.Round(epu[j, 2], 1) == Math.Round(Polyg[Nq + 2], 1) & Math.Round(epu[j, 3], 1) == Math.Round(Polyg[Nq + 3], 1))
                        {
                           Polyg[checked(Nq + 1)] = x + Qdepx;
                           Polyg[checked(Nq + 2)] = y + Qdepy;
                           Polyg[checked(Nq + 3)] = z + Qdepz;
                        }
                        checked { Nq += 3; Nj1++; }
                     }
                     while (Nj1 <= 20);

                     checked { Nq += 1; Ni1++; }
                  }
                  epu[j, 1] = x + Qdepx;
                  epu[j, 2] = y + Qdepy;
                  epu[j, 3] = z + Qdepz;
               }
               if (epu[j, 7] != 0)
               {
                  // The end point in columns 4-6 is matched against the unmoved cursor, so a row
                  // whose start and end both sit at the cursor has both moved.
                  if (Math.Round(epu[j, 4], 1) == Math.Round(x, 1) & Math.Round(epu[j, 5], 1) == Math.Round(y, 1) & Math.Round(epu[j, 6], 1) == Math.Round(z, 1))
                  {
                     Nq = 1;
                     Ni1 = 1;
                     var num3 = Polyg1;
                     while (Ni1 <= num3)
                     {
                        checked { Nq += 9; }
                        Nj1 = 1;
                        do
                        {
                           if (Math.Round(epu[j, 4], 1) == Math.Round(Polyg[Nq + 1], 1) & Math.Round(epu[j, 5], 1) == Math.Round(Polyg[Nq + 2], 1) & Math.Round(epu[j, 6], 1) == Math.Round(Polyg[Nq + 3], 1))
                           {
                              Polyg[checked(Nq + 1)] = x + Qdepx;
                              Polyg[checked(Nq + 2)] = y + Qdepy;
                              Polyg[checked(Nq + 3)] = z + Qdepz;
                           }
                           checked { Nq += 3; Nj1++; }
                        }
                        while (Nj1 <= 20);

                        checked { Nq += 1; Ni1++; }
                     }
                     epu[j, 4] = x + Qdepx;
                     epu[j, 5] = y + Qdepy;
                     epu[j, 6] = z + Qdepz;
                  }
               }
            }
            checked { j++; }
         }
      }

      /// <summary>
      /// Checking the box labels the X field as a symmetry axis, and unchecking it labels the field
      /// as an offset along +X from the origin block. Either way, focus and selection return to the
      /// first box.
      /// </summary>
      private void CheckBox53_CheckedChanged(object sender, EventArgs e)
      {
         if (CheckBox53.Checked)
            Label2.Text = "Axe X de symétrie";
         else
            Label2.Text = "à + X du bloc origine";

         NumericUpDown3.Focus();
         NumericUpDown3.Select(0, 10);
      }

      /// <summary>
      /// Same as CheckBox53, applied to the Y label.
      /// </summary>
      private void CheckBox54_CheckedChanged(object sender, EventArgs e)
      {
         if (CheckBox54.Checked)
            Label3.Text = "Axe Y de symétrie";
         else
            Label3.Text = "à + Y du bloc origine";

         NumericUpDown3.Focus();
         NumericUpDown3.Select(0, 10);
      }

      /// <summary>
      /// Same as CheckBox53, applied to the Z label.
      /// </summary>
      private void CheckBox55_CheckedChanged(object sender, EventArgs e)
      {
         if (CheckBox55.Checked)
            Label4.Text = "Axe Z de symétrie";
         else
            Label4.Text = "à + Z du bloc origine";

         NumericUpDown3.Focus();
         NumericUpDown3.Select(0, 10);
      }
   }

}
