/*
 * Shifts nodal offsets into late-bound grids and keeps the form's display-option controls
 * consistent. f904 rewrites the shared offset fields x1, y1, z1, x2, y2, z2 according to the case
 * code iV1 and the angle Ti, then always calls f948, which adds them into C30 and D30. Callers
 * must load those fields first and will find them changed afterwards. f1464 copies a block of C30
 * to or from the flat array Ce in a direction set by field y. The event handlers chain Enter-key
 * focus, enable controls from radio choices, set TypAffi through GB94 before regenere, and make
 * three check boxes exclusive.
 */
#region "Namespaces"

using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
#endregion

namespace DravaVia
{
    public partial class Form1 : Form
    {
		/// <summary>
		/// Applies the current offset fields for two nodes, iB2 (x1, y1, z1) and iB3 (x2, y2, z2),
		/// and never changes those fields itself, so f904 must set them first.
		/// </summary>
		private void f948 (object Ssi, object Ti, object D30, object C30, object iB2, object iB3, object iV2)
		{
					// A C30 component at [node, axis] (axes 1 to 3) gets its offset only when the
					// matching Ssi entry is 1000 or more; with a smaller entry that C30 value is
					// left as it was.
					if (Operators.ConditionalCompareObjectGreaterEqual(NewLateBinding.LateIndexGet(Ssi, new object[] {RuntimeHelpers.GetObjectValue(iB2), 1}, null), 1000, false))
						{
						NewLateBinding.LateIndexSet(C30, new object[] {RuntimeHelpers.GetObjectValue(iB2), 1, Operators.AddObject(NewLateBinding.LateIndexGet(C30, new object[] {RuntimeHelpers.GetObjectValue(iB2), 1}, null), x1)}, null);
						}
					if (Operators.ConditionalCompareObjectGreaterEqual(NewLateBinding.LateIndexGet(Ssi, new object[] {RuntimeHelpers.GetObjectValue(iB2), 2}, null), 1000, false))
						{
						NewLateBinding.LateIndexSet(C30, new object[] {RuntimeHelpers.GetObjectValue(iB2), 2, Operators.AddObject(NewLateBinding.LateIndexGet(C30, new object[] {RuntimeHelpers.GetObjectValue(iB2), 2}, null), y1)}, null);
						}
					if (Operators.ConditionalCompareObjectGreaterEqual(NewLateBinding.LateIndexGet(Ssi, new object[] {RuntimeHelpers.GetObjectValue(iB2), 3}, null), 1000, false))
						{
						NewLateBinding.LateIndexSet(C30, new object[] {RuntimeHelpers.GetObjectValue(iB2), 3, Operators.AddObject(NewLateBinding.LateIndexGet(C30, new object[] {RuntimeHelpers.GetObjectValue(iB2), 3}, null), z1)}, null);
						}

				if (Operators.ConditionalCompareObjectGreaterEqual(NewLateBinding.LateIndexGet(Ssi, new object[] {RuntimeHelpers.GetObjectValue(iB3), 1}, null), 1000, false))
						{
					NewLateBinding.LateIndexSet(C30, new object[] {RuntimeHelpers.GetObjectValue(iB3), 1, Operators.AddObject(NewLateBinding.LateIndexGet(C30, new object[] {RuntimeHelpers.GetObjectValue(iB3), 1}, null), x2)}, null);
						}
				// For the second node the Y and Z tests are ">= 1000" as for X, so only entries
				// of 1000 or more let the offset through.
				if (Operators.ConditionalCompareObjectGreaterEqual(NewLateBinding.LateIndexGet(Ssi, new object[] {RuntimeHelpers.GetObjectValue(iB3), 2}, null), 1000, false))
						{
					NewLateBinding.LateIndexSet(C30, new object[] {RuntimeHelpers.GetObjectValue(iB3), 2, Operators.AddObject(NewLateBinding.LateIndexGet(C30, new object[] {RuntimeHelpers.GetObjectValue(iB3), 2}, null), y2)}, null);
					}
				if (Operators.ConditionalCompareObjectGreaterEqual(NewLateBinding.LateIndexGet(Ssi, new object[] {RuntimeHelpers.GetObjectValue(iB3), 3}, null), 1000, false))
						{
					NewLateBinding.LateIndexSet(C30, new object[] {RuntimeHelpers.GetObjectValue(iB3), 3, Operators.AddObject(NewLateBinding.LateIndexGet(C30, new object[] {RuntimeHelpers.GetObjectValue(iB3), 3}, null), z2)}, null);
						}

						// Row iV2 of D30 always receives the offsets, whatever Ssi holds: columns
						// 1 to 3 take the first node's offsets turned through Ti and subtracted,
						// and columns 4 to 6 take the second node's offsets with the opposite sign
						// pattern. At Ti = 0, column 1 loses x1, column 2 gains y1, column 3 loses
						// z1, column 4 gains x2, column 5 loses y2 and column 6 gains z2.
						NewLateBinding.LateIndexSet(D30, new object[] {RuntimeHelpers.GetObjectValue(iV2), 1, Operators.SubtractObject(Operators.SubtractObject(NewLateBinding.LateIndexGet(D30, new object[] {RuntimeHelpers.GetObjectValue(iV2), 1}, null), Operators.MultiplyObject(x1, Math.Cos(Conversions.ToDouble(Ti)))), Operators.MultiplyObject(y1, Math.Sin(Conversions.ToDouble(Ti))))}, null);
						NewLateBinding.LateIndexSet(D30, new object[] {RuntimeHelpers.GetObjectValue(iV2), 2, Operators.AddObject(Operators.SubtractObject(NewLateBinding.LateIndexGet(D30, new object[] {RuntimeHelpers.GetObjectValue(iV2), 2}, null), Operators.MultiplyObject(x1, Math.Sin(Conversions.ToDouble(Ti)))), Operators.MultiplyObject(y1, Math.Cos(Conversions.ToDouble(Ti))))}, null);
						NewLateBinding.LateIndexSet(D30, new object[] {RuntimeHelpers.GetObjectValue(iV2), 3, Operators.SubtractObject(NewLateBinding.LateIndexGet(D30, new object[] {RuntimeHelpers.GetObjectValue(iV2), 3}, null), z1)}, null);
						NewLateBinding.LateIndexSet(D30, new object[] {RuntimeHelpers.GetObjectValue(iV2), 4, Operators.AddObject(Operators.AddObject(NewLateBinding.LateIndexGet(D30, new object[] {RuntimeHelpers.GetObjectValue(iV2), 4}, null), Operators.MultiplyObject(x2, Math.Cos(Conversions.ToDouble(Ti)))), Operators.MultiplyObject(y2, Math.Sin(Conversions.ToDouble(Ti))))}, null);
						NewLateBinding.LateIndexSet(D30, new object[] {RuntimeHelpers.GetObjectValue(iV2), 5, Operators.SubtractObject(Operators.AddObject(NewLateBinding.LateIndexGet(D30, new object[] {RuntimeHelpers.GetObjectValue(iV2), 5}, null), Operators.MultiplyObject(x2, Math.Sin(Conversions.ToDouble(Ti)))), Operators.MultiplyObject(y2, Math.Cos(Conversions.ToDouble(Ti))))}, null);
						NewLateBinding.LateIndexSet(D30, new object[] {RuntimeHelpers.GetObjectValue(iV2), 6, Operators.AddObject(NewLateBinding.LateIndexGet(D30, new object[] {RuntimeHelpers.GetObjectValue(iV2), 6}, null), z2)}, null);
		}

		/// <summary>
		/// Chooses how to rewrite the offset fields from the code iV1 and the angle Ti (in
		/// radians), then passes everything to f948. The fields are overwritten in place.
		/// </summary>
		private void f904 (object Ti, object iV1, object Ssi, object D30, object C30, object iB2, object iB3, object iV2)
		{
			// Codes 4, 8 and 11 skip both rewriting branches below and reach only the Ti test at
			// the end.
			bool vue4811 = Conversions.ToBoolean(Operators.OrObject(Operators.OrObject(Operators.CompareObjectEqual(iV1, 4, false), Operators.CompareObjectEqual(iV1, 8, false)), Operators.CompareObjectEqual(iV1, 11, false)));

			// For codes 5, 9 and 12 each x offset moves into y and x becomes 0, so the y values
			// from before are lost; z flips sign only when Ti lies strictly between π/2 and 3π/2.
			if (!vue4811 && Conversions.ToBoolean(Operators.OrObject(Operators.OrObject(Operators.CompareObjectEqual(iV1, 5, false), Operators.CompareObjectEqual(iV1, 9, false)), Operators.CompareObjectEqual(iV1, 12, false))))
				{
				y1 = x1;
				y2 = x2;
				x1 = 0.0;
				x2 = 0.0;
				if (Conversions.ToBoolean(Operators.AndObject(Operators.CompareObjectGreater(Ti, Math.PI / 2, false), Operators.CompareObjectLess(Ti, 3 * Math.PI / 2, false))))
					{
					z1 = -z1;
					z2 = -z2;
					}
				f948( Ssi,  Ti,  D30,  C30,  iB2,  iB3,  iV2);
				}
			else if (!vue4811 && Conversions.ToBoolean(Operators.OrObject(Operators.OrObject(Operators.OrObject(Operators.OrObject(Operators.CompareObjectEqual(iV1, 6, false), Operators.CompareObjectEqual(iV1, 7, false)), Operators.CompareObjectEqual(iV1, 10, false)), Operators.CompareObjectEqual(iV1, 13, false)), Operators.CompareObjectEqual(iV1, 14, false))))
				{
				// For codes 6, 7, 10, 13 and 14 the x offset is split by Ti and the old y value is
				// dropped. Example: Ti = 0, x1 = 2 gives y1 = 2 and x1 = 0, so f948 adds 2 to D30
				// column 2.
				y1 = x1 * Math.Cos(Conversions.ToDouble(Ti));
				x1 = -(x1 * Math.Sin(Conversions.ToDouble(Ti)));
				y2 = x2 * Math.Cos(Conversions.ToDouble(Ti));
				x2 = -(x2 * Math.Sin(Conversions.ToDouble(Ti)));
				f948( Ssi,  Ti,  D30,  C30,  iB2,  iB3,  iV2);
				}
			else if (Operators.ConditionalCompareObjectGreaterEqual(Ti, Math.PI, false))
				{
				// Codes 4, 8 and 11, and any code not named above, keep their offsets unchanged
				// when Ti is π or more.
				f948( Ssi,  Ti,  D30,  C30,  iB2,  iB3,  iV2);
				}
				else
				{
				// Below π the z offsets are negated before use, so the same input applies opposite
				// z shifts on either side of Ti = π.
				z1 = -z1;
				z2 = -z2;
				f948( Ssi,  Ti,  D30,  C30,  iB2,  iB3,  iV2);
				}
}
	
		/// <summary>
		/// Copies grid C30 into the flat array Ce when y &gt; 0, or back from Ce into C30
		/// otherwise, row by row. It uses columns 1 to K1i+C1i, starting at Ce index
		/// N2i*(K1i+C1i)+1: Ce holds whole rows one after another and N2i is the number of rows
		/// before the block, so blocks that share rows share their cells.
		/// </summary>
		private void f1464(object N3i, object K1i, object C30, object N2i, object Ce)
				{
					// The number of rows copied is N3i rounded to an integer, or K1i − 3 when y is
					// 2 or more. Example: y = 2 and K1i = 6 gives 3 rows.
					x = Conversions.ToDouble(N3i);
				if (y >= 2.0)
					{
						x = Conversions.ToDouble(Operators.SubtractObject(K1i, 3));
					}

					// Example: N2i = 2, K1i = 4, C1i = 1 gives a start of 2*5+1 = 11, and the block's
					// first row, the third of Ce, takes Ce[11] onward.
					ii = Conversions.ToInteger(Operators.AddObject(Operators.MultiplyObject(N2i, Operators.AddObject(K1i, C1i)), 1));
	
					// i5, i6 and ii are form fields, so their values after this loop are visible
					// to other code on the form.
					for(i5 = 1;i5 <= (int)Math.Round(x);i5 ++)
				{
					for(i6 = 1;i6 <= Conversions.ToInteger(Operators.AddObject(K1i, C1i));i6++)
						{
						// Any y of zero or below writes from Ce back into C30, so the same start
						// index and row width must be used in both directions for a round trip to
						// restore the grid.
						if (y > 0.0)
							{
							NewLateBinding.LateIndexSet(Ce, new object[] {ii, RuntimeHelpers.GetObjectValue(NewLateBinding.LateIndexGet(C30, new object[] {i5, i6}, null))}, null);
							}
						
							else
							{
							NewLateBinding.LateIndexSet(C30, new object[] {i5, i6, RuntimeHelpers.GetObjectValue(NewLateBinding.LateIndexGet(Ce, new object[] {ii}, null))}, null);
							
							}
						ii = ii + 1;
						}
						
					}
		}
	
		/// <summary>
		/// Enter (character code 13) moves focus along the chain 101, 102, 104, 103 and then
		/// Button376. Select(0, 20) highlights up to 20 characters of the next field's text, so the
		/// next keystroke replaces the value.
		/// </summary>
		private void NumericUpDown101_KeyPress(object sender, KeyPressEventArgs e)
		{
		if(Strings.Asc(e.KeyChar) == 13)//Enter
		{
		NumericUpDown102.Focus();
		NumericUpDown102.Select(0, 20);
		}
		}
	
		private void NumericUpDown102_KeyPress(object sender, KeyPressEventArgs e)
		{
			if(Strings.Asc(e.KeyChar) == 13)
			{
			NumericUpDown104.Focus();
			NumericUpDown104.Select(0, 20);
			}
		}
		
		
		private void NumericUpDown104_KeyPress(object sender, KeyPressEventArgs e)
		{
			if(Strings.Asc(e.KeyChar) == 13)
			{
			NumericUpDown103.Focus();
			NumericUpDown103.Select(0, 20);
			}
		}
		
		
		private void NumericUpDown103_KeyPress(object sender, KeyPressEventArgs e)
		{
			if(Strings.Asc(e.KeyChar) == 13)
			{
			Button376.Focus();
			}
		}

		/// <summary>
		/// Both this handler and the next read both buttons rather than the sender, so the result
		/// is the same whichever of them raised the event.
		/// </summary>
		private void RadioButton137_CheckedChanged(object sender, System.EventArgs e)
		{
			if (RadioButton137.Checked)
			{
				GroupBox123.Enabled = true;
			}
			if (RadioButton136.Checked)
			{
				GroupBox123.Enabled = false;
			}
		}
	
		private void RadioButton136_CheckedChanged(object sender, EventArgs e)
		{
			if (RadioButton137.Checked)
			{
				GroupBox123.Enabled = true;
			}
			if (RadioButton136.Checked)
			{
				GroupBox123.Enabled = false;
			}
		}
		
		
		/// <summary>
		/// NumericUpDown97 is enabled only while RadioButton113 is checked; this handler and its
		/// twin share the same logic, as do the RadioButton115 and RadioButton114 pair below for
		/// NumericUpDown98.
		/// </summary>
		private void RadioButton112_CheckedChanged (object sender, System.EventArgs e)
		{
			
			if (RadioButton112.Checked)
				{
				NumericUpDown97.Enabled = false;
				}
			if (RadioButton113.Checked)
				{
				NumericUpDown97.Enabled = true;
				}
				
			
		}
		
		private void RadioButton113_CheckedChanged (object sender, System.EventArgs e)
		{
			if (RadioButton112.Checked)
				{
				NumericUpDown97.Enabled = false;
				}
			if (RadioButton113.Checked)
				{
				NumericUpDown97.Enabled = true;
				}
		}
		
		
		private void RadioButton115_CheckedChanged(object sender, System.EventArgs e)
		{
			if (RadioButton115.Checked)
				{
				NumericUpDown98.Enabled = false;
				}
			if (RadioButton114.Checked)
				{
				NumericUpDown98.Enabled = true;
				}
			
		}
		
		
		private void RadioButton114_CheckedChanged(object sender, System.EventArgs e)
		{
			if (RadioButton115.Checked)
				{
				NumericUpDown98.Enabled = false;
				}
			if (RadioButton114.Checked)
				{
				NumericUpDown98.Enabled = true;
				}
		}
		
		
		/// <summary>
		/// GroupBox97 and GroupBox98 are enabled only when RadioButton118 is the checked option;
		/// checking 116 or 117 disables both.
		/// </summary>
		private void RadioButton116_CheckedChanged(object sender, System.EventArgs e)
		{
		if (RadioButton116.Checked)
			 {
			GroupBox97.Enabled = false;
			GroupBox98.Enabled = false;
			}
		if (RadioButton117.Checked)
			 {
			GroupBox97.Enabled = false;
			GroupBox98.Enabled = false;			
			}
		if (RadioButton118.Checked)
			 {
			GroupBox97.Enabled = true;
			GroupBox98.Enabled = true;
			}
	
		}
		
		private void RadioButton117_CheckedChanged(object sender, System.EventArgs e)
		{
		if (RadioButton116.Checked)
			 {
			GroupBox97.Enabled = false;
			GroupBox98.Enabled = false;
			}
		if (RadioButton117.Checked)
			 {
			GroupBox97.Enabled = false;
			GroupBox98.Enabled = false;
			// The message box appears only in this handler and only while 117 is checked, so it
			// shows once each time 117 is chosen, advising filtered calculations to keep the
			// listing short.
			Interaction.MsgBox("Il vaut peut-être mieux utiliser les calculs filtrés pour limiter la longueur du listing.", MsgBoxStyle.OkOnly, "Dorvivel");
			}
		if (RadioButton118.Checked)
			 {
			GroupBox97.Enabled = true;
			GroupBox98.Enabled = true;
			}
		}
		
		private void RadioButton118_CheckedChanged(object sender, System.EventArgs e)
		{
		if (RadioButton116.Checked)
			 {
			GroupBox97.Enabled = false;
			GroupBox98.Enabled = false;
			}
		if (RadioButton117.Checked)
			 {
			GroupBox97.Enabled = false;
			GroupBox98.Enabled = false;			
			}
		if (RadioButton118.Checked)
			 {
			GroupBox97.Enabled = true;
			GroupBox98.Enabled = true;
			}
		
		}

		
		/// <summary>
		/// Each of the six display-mode buttons updates the mode and button states through GB94
		/// before regenere, so regenere sees the new TypAffi. Changing a selection raises
		/// CheckedChanged on both the old and the new button, so the pair can run more than once
		/// for a single switch.
		/// </summary>
		private void RadioButton109_CheckedChanged(object sender, System.EventArgs e)
		{
		GB94();
		regenere();
		}

		private void RadioButton110_CheckedChanged(object sender, System.EventArgs e)
		{
		GB94();
		regenere();
		}

		private void RadioButton111_CheckedChanged(object sender, System.EventArgs e)
		{
		GB94();
		regenere();
		}

		private void RadioButton125_CheckedChanged(object sender, System.EventArgs e)
		{
		GB94();
		regenere();
		}
		
		private void RadioButton130_CheckedChanged(object sender, System.EventArgs e)
		{
		GB94();
		regenere();
		}
		
		private void RadioButton131_CheckedChanged(object sender, System.EventArgs e)
		{
		GB94();
		regenere();
		}
		
		/// <summary>
		/// Maps the checked mode button to TypAffi: 109 gives 1, 110 gives 2, 111 gives 0, 125
		/// gives 3, 130 gives 4 and 131 gives 5. Each branch sets all six action buttons, enabling
		/// only those that belong to its mode. If none of the six is checked, TypAffi and the
		/// buttons keep their previous values.
		/// </summary>
		private void GB94()
		{
			if (RadioButton109.Checked)
			{
				TypAffi = 1;
				Button351.Enabled = false;
				Button368.Enabled = false;
				Button480.Enabled = false;
				Button369.Enabled = false;
				Button379.Enabled = false;
				Button380.Enabled = false;
			}


			if (RadioButton110.Checked)
			{
				TypAffi = 2;
				Button351.Enabled = false;
				Button368.Enabled = true;
				Button480.Enabled = true;
				Button369.Enabled = true;
				Button379.Enabled = false;
				Button380.Enabled = false;
			}


			if (RadioButton111.Checked)
			{
				TypAffi = 0;
				Button351.Enabled = false;
				Button368.Enabled = false;
				Button480.Enabled = false;
				Button369.Enabled = false;
				Button379.Enabled = false;
				Button380.Enabled = false;
			}

			if (RadioButton125.Checked)//Profil Vertical
			{
				TypAffi = 3;
				// The stored view values in Ana[Ftab, 50, 1..5] are loaded only when Ftab is
				// nonzero and slot 1 is nonzero; otherwise rapixP, XgmmP, XdmmP, YhmmP and YbmmP
				// keep their current values.
				if (!(Ftab == 0))
				{
					if (!(Ana[Ftab, 50, 1] == 0.0))
					{
						rapixP = Ana[Ftab, 50, 1];
						XgmmP = Ana[Ftab, 50, 2];
						XdmmP = Ana[Ftab, 50, 3];
						YhmmP = Ana[Ftab, 50, 4];
						YbmmP = Ana[Ftab, 50, 5];
					}
				}
				Button351.Enabled = true;
				Button368.Enabled = false;
				Button480.Enabled = false;
				Button369.Enabled = false;
				Button379.Enabled = false;
				Button380.Enabled = false;
			}


			// Entering mode 4 resets DiagMom to 0, and mode 5 below resets DiagDef and Pasapas to
			// 0 and sets Depanime to 10, each time its button is found checked.
			if (RadioButton130.Checked)
			{
				TypAffi = 4;
				DiagMom = 0;
				Button351.Enabled = false;
				Button368.Enabled = false;
				Button480.Enabled = false;
				Button369.Enabled = false;
				Button379.Enabled = true;
				Button380.Enabled = false;
			}

			if (RadioButton131.Checked)
			{
				TypAffi = 5;
				DiagDef = 0;
			
				Pasapas	= 0;
				Depanime = 10;
				Button351.Enabled = false;
				Button368.Enabled = false;
				Button480.Enabled = false;
				Button369.Enabled = false;
				Button379.Enabled = false;
				Button380.Enabled = true;
				
			}
		}

		
		/// <summary>
		/// CheckBox45, CheckBox50 and CheckBox51 act as one exclusive choice: checking one places
		/// its own group box at (8, 112), hides the other panels and GroupBox93, and clears the
		/// other boxes, including CheckBox46. Unchecking a box does nothing, so its panel stays
		/// visible.
		/// </summary>
		private void CheckBox45_CheckedChanged(object sender, System.EventArgs e)
		{
		if(CheckBox45.Checked)
				{
				GroupBox88.Location = new System.Drawing.Point(8, 112);
				GroupBox88.Visible = true;
				GroupBox89.Visible = false;
				GroupBox91.Visible = false;
				GroupBox90.Visible = false;
				// Clearing the other boxes raises their CheckedChanged events, but those handlers
				// act only when checked, so this does not loop back.
				CheckBox50.Checked = false;
				CheckBox51.Checked = false;
				CheckBox46.Checked = false;
				GroupBox93.Visible = false;
				Button286.Enabled = false;
				Button413.Enabled = false;
				// Setting Value throws if the number is outside the control's Minimum to Maximum
				// range, so NumericUpDown75 must allow 2100000 and NumericUpDown77 must allow 24.
				NumericUpDown75.Value = 2100000;
				NumericUpDown77.Value = 24;
				NumericUpDown77.Focus();
				NumericUpDown77.Select(0, 20);
				}
		}

		
		private void CheckBox50_CheckedChanged(object sender, System.EventArgs e)
		{
		if(CheckBox50.Checked)
				{
				GroupBox88.Visible = false;
				GroupBox89.Location = new System.Drawing.Point(8, 112);
				GroupBox89.Visible = true;
				GroupBox91.Visible = false;
				GroupBox90.Visible = false;
				CheckBox45.Checked = false;
				CheckBox51.Checked = false;
				CheckBox46.Checked = false;
				GroupBox93.Visible = false;
				Button286.Enabled = false;
				Button413.Enabled = false;
				NumericUpDown75.Value = 2100000;
				NumericUpDown77.Value = 24;
				NumericUpDown77.Focus();
				NumericUpDown77.Select(0, 20);
				}
		}
		
		private void CheckBox51_CheckedChanged(object sender, System.EventArgs e)
		{
		if(CheckBox51.Checked)
				{
				GroupBox88.Visible = false;
				GroupBox89.Visible = false;
				GroupBox91.Location = new System.Drawing.Point(8, 112);
				GroupBox91.Visible = true;
				GroupBox90.Visible = false;
				CheckBox45.Checked = false;
				CheckBox50.Checked = false;
				CheckBox46.Checked = false;
				GroupBox93.Visible = false;
				Button286.Enabled = false;
				Button413.Enabled = false;
				NumericUpDown75.Value = 2100000;
				NumericUpDown77.Value = 24;
				NumericUpDown77.Focus();
				NumericUpDown77.Select(0, 20);
				}
		}
		
	}

}
