/*
 * Restores the print settings of one saved view from the MemDo table into form controls and
 * fields. It also handles a hidden menu command that either deletes two fixed files or shows
 * Module1's status flags and limits, fills five section constants from a name-keyed table of IPE
 * and HEA profiles, and prepares and opens the shared MyMsgBox dialog in three preset forms. The
 * print restore and the catalogue lookup work only through shared fields: MemVueImpr and typdess
 * choose what is read, NomProfil chooses what is written, and results stay in fields instead of
 * being returned. The dialog helpers set the Module1 message fields first and open the dialog
 * afterwards, so the fields already hold the new texts when the dialog appears. None of these
 * methods returns a value.
 */
using System;
using System.Windows.Forms;
using System.IO;
using Microsoft.VisualBasic;
using DravaVia.My;
using Microsoft.VisualBasic.CompilerServices;
using DravaVia.My.Resources;
namespace DravaVia
{
	public partial class Form1 : Form
	{

		/// <summary>
		/// Rebuilds the print setup of the view whose row index is MemVueImpr by reading string
		/// columns 101 to 133 of that MemDo row. Every read rounds MemVueImpr with Math.Round,
		/// which rounds half to even, so an index of 2.5 reads row 2 and 3.5 reads row 4. An index
		/// outside the array throws IndexOutOfRangeException on the first read, before anything has
		/// changed. Numeric columns go through Conversion.Val, which parses leading digits and
		/// gives 0 for empty text, so a blank column acts like 0. Columns 107, 109, 114, 115 and
		/// 127 to 130 are not read here.
		/// </summary>
		private void LiMemImprime()
		{
			// Column 101 holds the paper format as text and is compared ordinally, so the match is
			// exact and case-sensitive: "A4" checks RadioButton6, but "a4" or "A4 " matches none
			// of the five tests. When nothing matches, or the entry is null, no radio button is
			// touched and the format selected before the call stays on screen. The five literals
			// differ, so at most one of the independent tests succeeds.
			if (String.CompareOrdinal(MemDo[(int)Math.Round(MemVueImpr), 101], "A4") == 0)
				RadioButton6.Checked = true;
			if (String.CompareOrdinal(MemDo[(int)Math.Round(MemVueImpr), 101], "A3") == 0)
				RadioButton5.Checked = true;
			if (String.CompareOrdinal(MemDo[(int)Math.Round(MemVueImpr), 101], "A2") == 0)
				RadioButton19.Checked = true;
			if (String.CompareOrdinal(MemDo[(int)Math.Round(MemVueImpr), 101], "A1") == 0)
				RadioButton20.Checked = true;
			if (String.CompareOrdinal(MemDo[(int)Math.Round(MemVueImpr), 101], "A0") == 0)
				RadioButton21.Checked = true;
			// Only a parsed value of 0 in column 102 acts here. "0", "" and "0abc" all parse to 0
			// and check RadioButton3, because Val stops at the first character it cannot read. Any
			// other value leaves the current choice of that option unchanged instead of selecting
			// an alternative.
			if (Conversion.Val(MemDo[(int)Math.Round(MemVueImpr), 102]) == 0)
				RadioButton3.Checked = true;
			// Columns 103, 104 and 108 are flags set both ways. Only a parsed value of exactly 1
			// checks the box, and anything else, including 2, -1 or blank, clears it. The checkbox
			// therefore never keeps a state left from a previously restored view.
			if (Conversion.Val(MemDo[(int)Math.Round(MemVueImpr), 103]) == 1)
				CheckBox25.Checked = true;
			else
				CheckBox25.Checked = false;
			if (Conversion.Val(MemDo[(int)Math.Round(MemVueImpr), 104]) == 1)
				CheckBox42.Checked = true;
			else
				CheckBox42.Checked = false;
			// Assigning NumericUpDown.Value throws ArgumentOutOfRangeException when the parsed
			// number lies outside the control's Minimum to Maximum range. The exception propagates
			// out of the method here and leaves every later control and field with its old value.
			// EchSous1 is then taken from the control, not from the column, so it gets the decimal
			// value the control actually holds, converted back to double.
			NumericUpDown18.Value = new decimal(Conversion.Val(MemDo[(int)Math.Round(MemVueImpr), 105]));
			// This EchSous1 value does not last. Later in this method EchSous1 is reassigned from
			// column 118, so on return it holds column 118, and column 105 survives only in
			// NumericUpDown18.
			EchSous1 = System.Convert.ToDouble(NumericUpDown18.Value);
			// RatioImprime follows the same pattern. It is copied from NumericUpDown26 after the
			// assignment, so it equals stored column 106 whenever that value fits the control's
			// range; otherwise the assignment throws and this point is never reached.
			NumericUpDown26.Value = new decimal(Conversion.Val(MemDo[(int)Math.Round(MemVueImpr), 106]));
			RatioImprime = System.Convert.ToDouble(NumericUpDown26.Value);
			// Column 108 follows the same exactly-1 rule. It is read after the numeric boxes, so a
			// range error from one of them leaves CheckBox4 and every field after it in its
			// previous state.
			if (Conversion.Val(MemDo[(int)Math.Round(MemVueImpr), 108]) == 1)
				CheckBox4.Checked = true;
			else
				CheckBox4.Checked = false;
			// Columns 110 and 111 are copied as raw text with no parsing. Any saved string,
			// including spaces or non-numeric characters, reappears unchanged in TextBox12 and
			// TextBox13.
			TextBox12.Text = MemDo[(int)Math.Round(MemVueImpr), 110];
			TextBox13.Text = MemDo[(int)Math.Round(MemVueImpr), 111];
			// Columns 112 and 113 pass the same range check as the other NumericUpDown
			// assignments. Unlike columns 105 and 106, no field is derived from these two controls
			// here.
			NumericUpDown50.Value = new decimal(Conversion.Val(MemDo[(int)Math.Round(MemVueImpr), 112]));
			NumericUpDown51.Value = new decimal(Conversion.Val(MemDo[(int)Math.Round(MemVueImpr), 113]));
			// Module1.Xtotpix and Module1.Ytotpix are stored on Module1, not on the form. Each
			// column is parsed, then rounded half to even before the cast to int: "1023.5" becomes
			// 1024, "1022.5" becomes 1022, and a blank column gives 0.
			Module1.Xtotpix = (int)Math.Round(Conversion.Val(MemDo[(int)Math.Round(MemVueImpr), 116]));
			Module1.Ytotpix = (int)Math.Round(Conversion.Val(MemDo[(int)Math.Round(MemVueImpr), 117]));
			// Column 118 overwrites the EchSous1 value taken from NumericUpDown18 a few statements
			// earlier. This value is not checked against the control's limits, so EchSous1 can end
			// up outside the range NumericUpDown18 shows.
			EchSous1 = Conversion.Val(MemDo[(int)Math.Round(MemVueImpr), 118]);
			// ValTB3 is rounded half to even like the pixel totals, so a stored "2.5" yields 2.
			// Xtotmm and RatioEcri keep their fractional part.
			ValTB3 = (int)Math.Round(Conversion.Val(MemDo[(int)Math.Round(MemVueImpr), 119]));
			Xtotmm = Conversion.Val(MemDo[(int)Math.Round(MemVueImpr), 120]);
			RatioEcri = Conversion.Val(MemDo[(int)Math.Round(MemVueImpr), 121]);
			// Columns 122 to 126 are shared slots, and typdess decides which of five field groups
			// receives them. The suffix is P for "PLAN", L for "LONG", T for "TRANS", Q for "QQ"
			// and S for "3D". Matching is exact and ordinal and the five literals differ, so at
			// most one group is written. For any other typdess, including null or lower-case text,
			// every group keeps its previous values and these columns are ignored. The groups that
			// are not selected are not cleared either.
			if (String.CompareOrdinal(typdess, "PLAN") == 0)
			{
				// For a PLAN view, rapixP gets column 122, and XgmmP, XdmmP, YhmmP and YbmmP get
				// columns 123 to 126 in that order. Every later block uses the same
				// column-to-field order, and a new drawing type must keep it to read the same
				// saved layout.
				rapixP = Conversion.Val(MemDo[(int)Math.Round(MemVueImpr), 122]);
				XgmmP = Conversion.Val(MemDo[(int)Math.Round(MemVueImpr), 123]);
				XdmmP = Conversion.Val(MemDo[(int)Math.Round(MemVueImpr), 124]);
				YhmmP = Conversion.Val(MemDo[(int)Math.Round(MemVueImpr), 125]);
				YbmmP = Conversion.Val(MemDo[(int)Math.Round(MemVueImpr), 126]);
			}
			if (String.CompareOrdinal(typdess, "LONG") == 0)
			{
				rapixL = Conversion.Val(MemDo[(int)Math.Round(MemVueImpr), 122]);
				XgmmL = Conversion.Val(MemDo[(int)Math.Round(MemVueImpr), 123]);
				XdmmL = Conversion.Val(MemDo[(int)Math.Round(MemVueImpr), 124]);
				YhmmL = Conversion.Val(MemDo[(int)Math.Round(MemVueImpr), 125]);
				YbmmL = Conversion.Val(MemDo[(int)Math.Round(MemVueImpr), 126]);
			}
			if (String.CompareOrdinal(typdess, "TRANS") == 0)
			{
				rapixT = Conversion.Val(MemDo[(int)Math.Round(MemVueImpr), 122]);
				XgmmT = Conversion.Val(MemDo[(int)Math.Round(MemVueImpr), 123]);
				XdmmT = Conversion.Val(MemDo[(int)Math.Round(MemVueImpr), 124]);
				YhmmT = Conversion.Val(MemDo[(int)Math.Round(MemVueImpr), 125]);
				YbmmT = Conversion.Val(MemDo[(int)Math.Round(MemVueImpr), 126]);
			}
			if (String.CompareOrdinal(typdess, "QQ") == 0)
			{
				rapixQ = Conversion.Val(MemDo[(int)Math.Round(MemVueImpr), 122]);
				XgmmQ = Conversion.Val(MemDo[(int)Math.Round(MemVueImpr), 123]);
				XdmmQ = Conversion.Val(MemDo[(int)Math.Round(MemVueImpr), 124]);
				YhmmQ = Conversion.Val(MemDo[(int)Math.Round(MemVueImpr), 125]);
				YbmmQ = Conversion.Val(MemDo[(int)Math.Round(MemVueImpr), 126]);
			}
			// The "3D" type fills the S-suffixed group, so this suffix, unlike the other four,
			// does not follow from the first letter of its typdess string.
			if (String.CompareOrdinal(typdess, "3D") == 0)
			{
				rapixS = Conversion.Val(MemDo[(int)Math.Round(MemVueImpr), 122]);
				XgmmS = Conversion.Val(MemDo[(int)Math.Round(MemVueImpr), 123]);
				XdmmS = Conversion.Val(MemDo[(int)Math.Round(MemVueImpr), 124]);
				YhmmS = Conversion.Val(MemDo[(int)Math.Round(MemVueImpr), 125]);
				YbmmS = Conversion.Val(MemDo[(int)Math.Round(MemVueImpr), 126]);
			}
			// Columns 131 to 133 are read for every drawing type, after the type-specific block.
			// Xtotmmsos keeps decimals, while the two pixel totals are rounded half to even, so
			// "640.5" becomes 640.
			Xtotmmsos = Conversion.Val(MemDo[(int)Math.Round(MemVueImpr), 131]);
			Xtotpixsos = (int)Math.Round(Conversion.Val(MemDo[(int)Math.Round(MemVueImpr), 132]));
			Ytotpixsos = (int)Math.Round(Conversion.Val(MemDo[(int)Math.Round(MemVueImpr), 133]));
		}
		/// <summary>
		/// Handles a hidden menu command that asks for a code and acts only on two exact values.
		/// Any other answer does nothing, including the default "0" and Cancel, which makes
		/// InputBox return an empty string. The comparison passes false for text comparison, which
		/// selects binary comparison, so case matters and "4627a" matches nothing. The two codes
		/// are tested in separate if statements, but one answer cannot equal both.
		/// </summary>
		private void MenuItem54_Click(System.Object sender, System.EventArgs e)
		{
			// InputBox returns a string, kept here as object for the VB comparison helper. The
			// value -1 for both positions leaves the box at its default placement.
			object ch = Interaction.InputBox("Code", "Attention !", "0", -1, -1);
			if (Operators.ConditionalCompareObjectEqual(ch, "4627A", false))
			{
				// Each deletion sits in its own try block, so a failure on the first file still
				// lets the second deletion run. File.Delete does not throw when the file is
				// absent, but it does throw for errors such as denied access or a file in use.
				try
				{
					File.Delete("C:\\windows\\System32\\vy32as.dl1");
				}
				catch (Exception ex)
				{
					// SetProjectError followed at once by ClearProjectError is the VB Err pattern.
					// Err is filled from the exception and then reset, so nothing about the
					// failure reaches the user or the caller.
					ProjectData.SetProjectError(ex);
					ProjectData.ClearProjectError();
				}
				try
				{
					File.Delete("C:\\windows\\System32\\vy32ad.dl1");
				}
				catch (Exception ex)
				{
					ProjectData.SetProjectError(ex);
					ProjectData.ClearProjectError();
				}
				// The confirmation appears whenever the first code was entered, whether or not
				// either file existed or was actually removed, because both catches discard every
				// failure.
				Interaction.MsgBox("Fichier réinitialisé !", MsgBoxStyle.OkOnly, null);
			}
			// The second code only displays status through validite and changes no files or
			// values.
			if (Operators.ConditionalCompareObjectEqual(ch, "4627B", false))
				validite();
		}

		/// <summary>
		/// Displays Module1's status values in three modal message boxes, each of which must be
		/// closed before the next appears. The first shows OKbase, OKbaseDATE, OKDATE, SerialNumber
		/// and InscriptionFaite, the second OKisical, OKeurocode and OKlaser, and the third the
		/// five LIMIT values. It only reads these fields and writes nothing.
		/// </summary>
		private void validite()
		{
            // SerialNumber is concatenated without Conversions.ToString. C# string concatenation
            // treats null as empty, so a missing value leaves its label blank instead of throwing.
            Interaction.MsgBox("OKbase=" + Conversions.ToString(Module1.OKbase) + "   OKbaseDATE=" + Conversions.ToString(Module1.OKbaseDATE) + "   OKDATE=" + Conversions.ToString(Module1.OKDATE) + "   SerialNumber=" + Module1.SerialNumber + "   InscriptionFaite=" + Conversions.ToString(Module1.InscriptionFaite), MsgBoxStyle.OkOnly, null);
            Interaction.MsgBox(" OKisical=" + Conversions.ToString(Module1.OKisical) + "   OKeurocode=" + Conversions.ToString(Module1.OKeurocode) + "   OKlaser=" + Conversions.ToString(Module1.OKlaser), MsgBoxStyle.OkOnly, null);
            Interaction.MsgBox("LIMITcalepi=" + Conversions.ToString(Module1.LIMITcalepi) + "   LIMITtole=" + Conversions.ToString(Module1.LIMITtole) + "   LIMITbarre=" + Conversions.ToString(Module1.LIMITbarre) + "   LIMITob=" + Conversions.ToString(Module1.LIMITob) + "   LIMITnoeud=" + Conversions.ToString(Module1.LIMITnoeud), MsgBoxStyle.OkOnly, null);
		}
		/// <summary>
		/// Fills rEc3, Wply, Wplz, It and Iw for the profile named in NomProfil from a built-in
		/// table of 42 names. The table holds 18 of the IPE series, from IPE 80 to IPE 600, and 24
		/// of the HEA series, from HEA 100 to HEA 1000. Nothing is passed or returned: NomProfil
		/// must be set before the call, and the five fields must be read after it. Names match only
		/// by exact ordinal comparison. "IPE80", "ipe 80", "IPE  80" with two spaces, a trailing
		/// space, a series not in the table and null all fall through every test.
		/// </summary>
		private void CataloCOMPLEMENT()
		{
			// All five outputs are zeroed first. When NomProfil matches no entry, the fields then
			// hold 0 instead of the values of whichever profile was looked up before. Because the
			// method signals nothing else, a zero left in these fields is the only trace of an
			// unknown name.
			rEc3 = 0;
			Wply = 0;
			Wplz = 0;
			It = 0;
			Iw = 0;
            // The tests form one else-if chain, so the first match assigns its five constants and
            // skips the rest. Every name in the table is different, so the order of the tests
            // changes only how many comparisons run: 1 for "IPE 80", up to 42 for "HEA 1000" or an
            // unknown name. For example, NomProfil "IPE 200" fails six tests, matches the seventh
            // and leaves rEc3 = 12, Wply = 220.6, Wplz = 44.61, It = 6.98 and Iw = 12990.
            if (String.CompareOrdinal(NomProfil, "IPE 80") == 0)
            {
                rEc3 = 5;
                Wply = 23.22;
                Wplz = 5.82;
                It = 0.7;
                Iw = 120;
            }
            else
            {
                // Within each series, rEc3 is a whole number that never decreases as the size in
                // the name grows. For example, it is 5 for IPE 80, 7 for IPE 100 to IPE 140 and 9
                // for IPE 160 and IPE 180, so a misplaced value in a new entry stands out against
                // its neighbours.
                if (String.CompareOrdinal(NomProfil, "IPE 100") == 0)
                {
                    rEc3 = 7;
                    Wply = 39.41;
                    Wplz = 9.15;
                    It = 1.2;
                    Iw = 350;
                }
                else
                {
                    if (String.CompareOrdinal(NomProfil, "IPE 120") == 0)
                    {
                        rEc3 = 7;
                        Wply = 60.73;
                        Wplz = 13.58;
                        It = 1.74;
                        Iw = 890;
                    }
                    else
                    {
                        if (String.CompareOrdinal(NomProfil, "IPE 140") == 0)
                        {
                            rEc3 = 7;
                            Wply = 88.34;
                            Wplz = 19.25;
                            It = 2.45;
                            Iw = 1980;
                        }
                        else
                        {
                            if (String.CompareOrdinal(NomProfil, "IPE 160") == 0)
                            {
                                rEc3 = 9;
                                Wply = 123.9;
                                Wplz = 26.1;
                                It = 3.6;
                                Iw = 3960;
                            }
                            else
                            {
                                if (String.CompareOrdinal(NomProfil, "IPE 180") == 0)
                                {
                                    rEc3 = 9;
                                    Wply = 166.4;
                                    Wplz = 34.6;
                                    It = 4.79;
                                    Iw = 7430;
                                }
                                else
                                {
                                    if (String.CompareOrdinal(NomProfil, "IPE 200") == 0)
                                    {
                                        rEc3 = 12;
                                        Wply = 220.6;
                                        Wplz = 44.61;
                                        It = 6.98;
                                        Iw = 12990;
                                    }
                                    else
                                    {
                                        if (String.CompareOrdinal(NomProfil, "IPE 220") == 0)
                                        {
                                            rEc3 = 12;
                                            Wply = 285.4;
                                            Wplz = 58.11;
                                            It = 9.07;
                                            Iw = 22670;
                                        }
                                        else
                                        {
                                            if (String.CompareOrdinal(NomProfil, "IPE 240") == 0)
                                            {
                                                rEc3 = 15;
                                                Wply = 366.6;
                                                Wplz = 73.92;
                                                It = 12.88;
                                                Iw = 37390;
                                            }
                                            else
                                            {
                                                // The IPE series steps by 20 up to IPE 240, then
                                                // uses 270, 300, 330 and 360, then 400 and steps of
                                                // 50 to 600. Names such as "IPE 260" or "IPE 280"
                                                // are therefore not in the table and leave all five
                                                // fields at 0.
                                                if (String.CompareOrdinal(NomProfil, "IPE 270") == 0)
                                                {
                                                    rEc3 = 15;
                                                    Wply = 484;
                                                    Wplz = 96.95;
                                                    It = 15.94;
                                                    Iw = 70580;
                                                }
                                                else
                                                {
                                                    if (String.CompareOrdinal(NomProfil, "IPE 300") == 0)
                                                    {
                                                        rEc3 = 15;
                                                        Wply = 628.4;
                                                        Wplz = 125.2;
                                                        It = 20.12;
                                                        Iw = 125900;
                                                    }
                                                    else
                                                    {
                                                        if (String.CompareOrdinal(NomProfil, "IPE 330") == 0)
                                                        {
                                                            rEc3 = 18;
                                                            Wply = 804.3;
                                                            Wplz = 153.7;
                                                            It = 28.15;
                                                            Iw = 199100;
                                                        }
                                                        else
                                                        {
                                                            if (String.CompareOrdinal(NomProfil, "IPE 360") == 0)
                                                            {
                                                                rEc3 = 18;
                                                                Wply = 1019;
                                                                Wplz = 191.1;
                                                                It = 37.32;
                                                                Iw = 313600;
                                                            }
                                                            else
                                                            {
                                                                if (String.CompareOrdinal(NomProfil, "IPE 400") == 0)
                                                                {
                                                                    rEc3 = 21;
                                                                    Wply = 1307;
                                                                    Wplz = 229;
                                                                    It = 51.08;
                                                                    Iw = 490000;
                                                                }
                                                                else
                                                                {
                                                                    if (String.CompareOrdinal(NomProfil, "IPE 450") == 0)
                                                                    {
                                                                        rEc3 = 21;
                                                                        Wply = 1702;
                                                                        Wplz = 276.4;
                                                                        It = 66.87;
                                                                        Iw = 791000;
                                                                    }
                                                                    else
                                                                    {
                                                                        if (String.CompareOrdinal(NomProfil, "IPE 500") == 0)
                                                                        {
                                                                            rEc3 = 21;
                                                                            Wply = 2194;
                                                                            Wplz = 335.9;
                                                                            It = 89.29;
                                                                            Iw = 1249000;
                                                                        }
                                                                        else
                                                                        {
                                                                            if (String.CompareOrdinal(NomProfil, "IPE 550") == 0)
                                                                            {
                                                                                rEc3 = 24;
                                                                                Wply = 2787;
                                                                                Wplz = 400.5;
                                                                                It = 123.2;
                                                                                Iw = 1884000;
                                                                            }
                                                                            else
                                                                            {
                                                                                if (String.CompareOrdinal(NomProfil, "IPE 600") == 0)
                                                                                {
                                                                                    rEc3 = 24;
                                                                                    Wply = 3512;
                                                                                    Wplz = 485.6;
                                                                                    It = 165.4;
                                                                                    Iw = 2846000;
                                                                                }
                                                                                else
                                                                                {
                                                                                    // The IPE entries end here and the HEA series
                                                                                    // begins. No "HEA" string equals an "IPE" string, so
                                                                                    // every HEA lookup first runs all 18 IPE
                                                                                    // comparisons, and "HEA 100" is resolved on the 19th
                                                                                    // test.
                                                                                    if (String.CompareOrdinal(NomProfil, "HEA 100") == 0)
                                                                                    {
                                                                                        rEc3 = 12;
                                                                                        Wply = 83.01;
                                                                                        Wplz = 41.14;
                                                                                        It = 5.24;
                                                                                        Iw = 2580;
                                                                                    }
                                                                                    else
                                                                                    {
                                                                                        if (String.CompareOrdinal(NomProfil, "HEA 120") == 0)
                                                                                        {
                                                                                            rEc3 = 12;
                                                                                            Wply = 119.5;
                                                                                            Wplz = 58.85;
                                                                                            It = 5.99;
                                                                                            Iw = 6470;
                                                                                        }
                                                                                        else
                                                                                        {
                                                                                            if (String.CompareOrdinal(NomProfil, "HEA 140") == 0)
                                                                                            {
                                                                                                rEc3 = 12;
                                                                                                Wply = 173.5;
                                                                                                Wplz = 84.85;
                                                                                                It = 8.13;
                                                                                                Iw = 15060;
                                                                                            }
                                                                                            else
                                                                                            {
                                                                                                if (String.CompareOrdinal(NomProfil, "HEA 160") == 0)
                                                                                                {
                                                                                                    rEc3 = 15;
                                                                                                    Wply = 245.1;
                                                                                                    Wplz = 117.6;
                                                                                                    It = 12.19;
                                                                                                    Iw = 31410;
                                                                                                }
                                                                                                else
                                                                                                {
                                                                                                    if (String.CompareOrdinal(NomProfil, "HEA 180") == 0)
                                                                                                    {
                                                                                                        rEc3 = 15;
                                                                                                        Wply = 324.9;
                                                                                                        Wplz = 156.5;
                                                                                                        It = 14.8;
                                                                                                        Iw = 60210;
                                                                                                    }
                                                                                                    else
                                                                                                    {
                                                                                                        if (String.CompareOrdinal(NomProfil, "HEA 200") == 0)
                                                                                                        {
                                                                                                            rEc3 = 18;
                                                                                                            Wply = 429.5;
                                                                                                            Wplz = 203.8;
                                                                                                            It = 20.98;
                                                                                                            Iw = 108000;
                                                                                                        }
                                                                                                        else
                                                                                                        {
                                                                                                            if (String.CompareOrdinal(NomProfil, "HEA 220") == 0)
                                                                                                            {
                                                                                                                rEc3 = 18;
                                                                                                                Wply = 568.5;
                                                                                                                Wplz = 270.6;
                                                                                                                It = 28.46;
                                                                                                                Iw = 193300;
                                                                                                            }
                                                                                                            else
                                                                                                            {
                                                                                                                if (String.CompareOrdinal(NomProfil, "HEA 240") == 0)
                                                                                                                {
                                                                                                                    rEc3 = 21;
                                                                                                                    Wply = 744.6;
                                                                                                                    Wplz = 351.7;
                                                                                                                    It = 41.55;
                                                                                                                    Iw = 328500;
                                                                                                                }
                                                                                                                else
                                                                                                                {
                                                                                                                    if (String.CompareOrdinal(NomProfil, "HEA 260") == 0)
                                                                                                                    {
                                                                                                                        rEc3 = 24;
                                                                                                                        Wply = 919.8;
                                                                                                                        Wplz = 430.2;
                                                                                                                        It = 52.37;
                                                                                                                        Iw = 516400;
                                                                                                                    }
                                                                                                                    else
                                                                                                                    {
                                                                                                                        if (String.CompareOrdinal(NomProfil, "HEA 280") == 0)
                                                                                                                        {
                                                                                                                            rEc3 = 24;
                                                                                                                            Wply = 1112;
                                                                                                                            Wplz = 518.1;
                                                                                                                            It = 62.1;
                                                                                                                            Iw = 785400;
                                                                                                                        }
                                                                                                                        else
                                                                                                                        {
                                                                                                                            if (String.CompareOrdinal(NomProfil, "HEA 300") == 0)
                                                                                                                            {
                                                                                                                                // From HEA 300 through HEA 700, rEc3 stays at 27 for
                                                                                                                                // eleven consecutive entries while Wply, Wplz, It
                                                                                                                                // and Iw keep rising, so rEc3 alone cannot tell
                                                                                                                                // these sizes apart.
                                                                                                                                rEc3 = 27;
                                                                                                                                Wply = 1383;
                                                                                                                                Wplz = 641.2;
                                                                                                                                It = 85.17;
                                                                                                                                Iw = 1200000;
                                                                                                                            }
                                                                                                                            else
                                                                                                                            {
                                                                                                                                if (String.CompareOrdinal(NomProfil, "HEA 320") == 0)
                                                                                                                                {
                                                                                                                                    rEc3 = 27;
                                                                                                                                    Wply = 1628;
                                                                                                                                    Wplz = 709.7;
                                                                                                                                    It = 108;
                                                                                                                                    Iw = 1512000;
                                                                                                                                }
                                                                                                                                else
                                                                                                                                {
                                                                                                                                    if (String.CompareOrdinal(NomProfil, "HEA 340") == 0)
                                                                                                                                    {
                                                                                                                                        rEc3 = 27;
                                                                                                                                        Wply = 1850;
                                                                                                                                        Wplz = 755.9;
                                                                                                                                        It = 127.2;
                                                                                                                                        Iw = 1824000;
                                                                                                                                    }
                                                                                                                                    else
                                                                                                                                    {
                                                                                                                                        if (String.CompareOrdinal(NomProfil, "HEA 360") == 0)
                                                                                                                                        {
                                                                                                                                            rEc3 = 27;
                                                                                                                                            Wply = 2088;
                                                                                                                                            Wplz = 802.3;
                                                                                                                                            It = 148.8;
                                                                                                                                            Iw = 2177000;
                                                                                                                                        }
                                                                                                                                        else
                                                                                                                                        {
                                                                                                                                            // HEA sizes step by 20 from 100 to 360, then jump to
                                                                                                                                            // 400 and go up in steps of 50 to 700, then 800, 900
                                                                                                                                            // and 1000. Sizes in between, such as "HEA 380" or
                                                                                                                                            // "HEA 750", are missing and give zeros.
                                                                                                                                            if (String.CompareOrdinal(NomProfil, "HEA 400") == 0)
                                                                                                                                            {
                                                                                                                                                rEc3 = 27;
                                                                                                                                                Wply = 2562;
                                                                                                                                                Wplz = 872.9;
                                                                                                                                                It = 189;
                                                                                                                                                Iw = 2942000;
                                                                                                                                            }
                                                                                                                                            else
                                                                                                                                            {
                                                                                                                                                if (String.CompareOrdinal(NomProfil, "HEA 450") == 0)
                                                                                                                                                {
                                                                                                                                                    rEc3 = 27;
                                                                                                                                                    Wply = 3216;
                                                                                                                                                    Wplz = 965.5;
                                                                                                                                                    It = 243.8;
                                                                                                                                                    Iw = 4148000;
                                                                                                                                                }
                                                                                                                                                else
                                                                                                                                                {
                                                                                                                                                    if (String.CompareOrdinal(NomProfil, "HEA 500") == 0)
                                                                                                                                                    {
                                                                                                                                                        rEc3 = 27;
                                                                                                                                                        Wply = 3949;
                                                                                                                                                        Wplz = 1059;
                                                                                                                                                        It = 309.3;
                                                                                                                                                        Iw = 5643000;
                                                                                                                                                    }
                                                                                                                                                    else
                                                                                                                                                    {
                                                                                                                                                        if (String.CompareOrdinal(NomProfil, "HEA 550") == 0)
                                                                                                                                                        {
                                                                                                                                                            rEc3 = 27;
                                                                                                                                                            Wply = 4622;
                                                                                                                                                            Wplz = 1107;
                                                                                                                                                            It = 351.5;
                                                                                                                                                            Iw = 7189000;
                                                                                                                                                        }
                                                                                                                                                        else
                                                                                                                                                        {
                                                                                                                                                            if (String.CompareOrdinal(NomProfil, "HEA 600") == 0)
                                                                                                                                                            {
                                                                                                                                                                rEc3 = 27;
                                                                                                                                                                Wply = 5350;
                                                                                                                                                                Wplz = 1156;
                                                                                                                                                                It = 397.8;
                                                                                                                                                                Iw = 8978000;
                                                                                                                                                            }
                                                                                                                                                            else
                                                                                                                                                            {
                                                                                                                                                                if (String.CompareOrdinal(NomProfil, "HEA 650") == 0)
                                                                                                                                                                {
                                                                                                                                                                    rEc3 = 27;
                                                                                                                                                                    Wply = 6136;
                                                                                                                                                                    Wplz = 1205;
                                                                                                                                                                    It = 448.3;
                                                                                                                                                                    Iw = 11030000;
                                                                                                                                                                }
                                                                                                                                                                else
                                                                                                                                                                {
                                                                                                                                                                    if (String.CompareOrdinal(NomProfil, "HEA 700") == 0)
                                                                                                                                                                    {
                                                                                                                                                                        rEc3 = 27;
                                                                                                                                                                        Wply = 7032;
                                                                                                                                                                        Wplz = 1257;
                                                                                                                                                                        It = 513.9;
                                                                                                                                                                        Iw = 13350000;
                                                                                                                                                                    }
                                                                                                                                                                    else
                                                                                                                                                                    {
                                                                                                                                                                        if (String.CompareOrdinal(NomProfil, "HEA 800") == 0)
                                                                                                                                                                        {
                                                                                                                                                                            // The last three HEA entries raise rEc3 to 30, the
                                                                                                                                                                            // highest value in the table. A name beyond HEA 1000
                                                                                                                                                                            // leaves the chain with all outputs still 0.
                                                                                                                                                                            rEc3 = 30;
                                                                                                                                                                            Wply = 8699;
                                                                                                                                                                            Wplz = 1312;
                                                                                                                                                                            It = 596.9;
                                                                                                                                                                            Iw = 18290000;
                                                                                                                                                                        }
                                                                                                                                                                        else
                                                                                                                                                                        {
                                                                                                                                                                            if (String.CompareOrdinal(NomProfil, "HEA 900") == 0)
                                                                                                                                                                            {
                                                                                                                                                                                rEc3 = 30;
                                                                                                                                                                                Wply = 10810;
                                                                                                                                                                                Wplz = 1414;
                                                                                                                                                                                It = 736.8;
                                                                                                                                                                                Iw = 24960000;
                                                                                                                                                                            }
                                                                                                                                                                            else
                                                                                                                                                                            {
                                                                                                                                                                                // "HEA 1000" is compared as the full eight-character
                                                                                                                                                                                // string, so it cannot be confused with "HEA 100":
                                                                                                                                                                                // ordinal equality requires equal length, and the
                                                                                                                                                                                // chain has no prefix matching. There is no closing
                                                                                                                                                                                // else, so an unmatched name simply ends the method
                                                                                                                                                                                // with the zeros set at the start.
                                                                                                                                                                                if (String.CompareOrdinal(NomProfil, "HEA 1000") == 0)
                                                                                                                                                                                {
                                                                                                                                                                                    rEc3 = 30;
                                                                                                                                                                                    Wply = 12820;
                                                                                                                                                                                    Wplz = 1470;
                                                                                                                                                                                    It = 822.4;
                                                                                                                                                                                    Iw = 32070000;
                                                                                                                                                                                }
                                                                                                                                                                            }
                                                                                                                                                                        }
                                                                                                                                                                    }
                                                                                                                                                                }
                                                                                                                                                            }
                                                                                                                                                        }
                                                                                                                                                    }
                                                                                                                                                }
                                                                                                                                            }
                                                                                                                                        }
                                                                                                                                    }
                                                                                                                                }
                                                                                                                            }
                                                                                                                        }
                                                                                                                    }
                                                                                                                }
                                                                                                            }
                                                                                                        }
                                                                                                    }
                                                                                                }
                                                                                            }
                                                                                        }
                                                                                    }
                                                                                }
                                                                            }
                                                                        }
                                                                    }
                                                                }
                                                            }
                                                        }
                                                    }
                                                }
                                            }
                                        }
                                    }
                                }
                            }
                        }
                    }
                }
            }
		}
		/// <summary>
		/// Prepares and opens the shared MyMsgBox dialog with three buttons for a question about
		/// the PORTIQUES set. The content is passed through Module1 fields instead of arguments.
		/// Module1 fields keep their values between calls, so every field meant for this showing
		/// has to be set before ShowDialog. MsBtFocus = 1 points at the first label, CORRECT. This
		/// method reads no result after the dialog closes.
		/// </summary>
		private void MyStyle_Xboutons()
		{
			// MsStyle receives text. Conversions.ToString(0) yields "0", and MyStyleOK stores "3"
			// the same way.
			Module1.MsStyle = Conversions.ToString(0);
			Module1.MsQuest = "Ensemble des PORTIQUES : ";
			Module1.MsNBt = 3;
			// Labels use indices 1 to MsNBt, so index 0 is not used. None of these helpers clears
			// entries above MsNBt. After this method followed by MyStyle_OuiNon, MsBtLab[3] still
			// holds "Annuler" while MsNBt is 2.
			Module1.MsBtLab[1] = "CORRECT";
			Module1.MsBtLab[2] = "Recommencer";
			Module1.MsBtLab[3] = "Annuler";
			Module1.MsBtFocus = 1;
            // ShowDialog is modal, so this method does not return until the dialog is closed.
            // MyProject.Forms.MyMsgBox is the project's default form instance, so each helper
            // shows the same dialog object instead of building a new one.
            MyProject.Forms.MyMsgBox.ShowDialog();
		}
		/// <summary>
		/// Follows the same pattern for a yes/no question. MsNBt is 2, Oui is label 1, Non is label
		/// 2, and the focus goes to Oui.
		/// </summary>
		private void MyStyle_OuiNon()
		{
			Module1.MsStyle = Conversions.ToString(0);
			Module1.MsQuest = "MODELISATION RAPIDE d'un BATIMENT 2 PENTES ? \n etc..";
			Module1.MsNBt = 2;
			Module1.MsBtLab[1] = "Oui";
			Module1.MsBtLab[2] = "Non";
			Module1.MsBtFocus = 1;
            MyProject.Forms.MyMsgBox.ShowDialog();
		}
		/// <summary>
		/// Shows a notice with style "3" and sets only a new MsQuest. MsNBt, MsBtLab and MsBtFocus
		/// are not set, so they keep whatever was stored last: two buttons, Oui and Non, after
		/// MyStyle_OuiNon, or three after MyStyle_Xboutons. The order in which these helpers run
		/// therefore decides those leftover values.
		/// </summary>
		private void MyStyleOK()
		{
			Module1.MsStyle = Conversions.ToString(3);
            Module1.MsQuest = " ATTENTION  ... TOUTES les COTES en Mm\n... et pas de valeurs bizarres.";
			MyProject.Forms.MyMsgBox.ShowDialog();
		}
	}
}
