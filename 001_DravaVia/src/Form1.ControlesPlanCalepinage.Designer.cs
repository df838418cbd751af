using System;
using System.Diagnostics;
using System.Windows.Forms;
using System.Drawing.Drawing2D;
using System.Runtime.CompilerServices;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
		public partial class Form1 : Form
	{
		
		/// <summary>
		/// The getter returns the stored field as is and has no side effects.
		/// </summary>
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual Label Label65 {
			get { return _Label65; }
			// Synchronized locks on this form for the whole setter, so the unhook, assign and hook
			// steps run as one unit against other synchronized setters.
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				// Labels carry no handlers, so assigning one only replaces the stored reference.
				_Label65 = value;
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual Label Label66 {
			get { return _Label66; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_Label66 = value;
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual NumericUpDown NumericUpDown38 {
			get { return _NumericUpDown38; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				// The handler must be removed from the old control before the field changes;
				// otherwise the replaced control keeps calling NumericUpDown38_KeyPress.
				KeyPressEventHandler KeyPress_event = NumericUpDown38_KeyPress;
				if (_NumericUpDown38 != null) {
					// Removing a delegate uses value equality on target and method, so this new
					// delegate instance still unhooks the one added earlier.
					_NumericUpDown38.KeyPress -= KeyPress_event;
				}
				_NumericUpDown38 = value;
				// A null value only unhooks the old control and leaves nothing attached, which is
				// how the control is released.
				if (_NumericUpDown38 != null) {
					_NumericUpDown38.KeyPress += KeyPress_event;
				}
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual NumericUpDown NumericUpDown39 {
			get { return _NumericUpDown39; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				// Same unhook-then-hook order as NumericUpDown38, so only the current control
				// raises NumericUpDown39_KeyPress.
				KeyPressEventHandler KeyPress_event = NumericUpDown39_KeyPress;
				if (_NumericUpDown39 != null) {
					_NumericUpDown39.KeyPress -= KeyPress_event;
				}
				_NumericUpDown39 = value;
				if (_NumericUpDown39 != null) {
					_NumericUpDown39.KeyPress += KeyPress_event;
				}
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual Button Button166 {
			get { return _Button166; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				// The delegate is built fresh each call, but it equals the one added before
				// because it binds the same method to the same form.
				EventHandler Click_event = Button166_Click;
				// Unhooking first keeps the old button from still raising Button166_Click after it
				// is replaced.
				if (_Button166 != null) {
					_Button166.Click -= Click_event;
				}
				_Button166 = value;
				// If the same button is assigned again, it is unhooked and then hooked once, so
				// the handler never runs twice per click.
				if (_Button166 != null) {
					_Button166.Click += Click_event;
				}
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual Button Button167 {
			get { return _Button167; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler Click_event = Button167_Click;
				if (_Button167 != null) {
					_Button167.Click -= Click_event;
				}
				_Button167 = value;
				if (_Button167 != null) {
					_Button167.Click += Click_event;
				}
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual Button Button168 {
			get { return _Button168; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				// Replacing Button168 moves its Click handler to the new button; assigning null
				// leaves no button wired to Button168_Click.
				EventHandler Click_event = Button168_Click;
				if (_Button168 != null) {
					_Button168.Click -= Click_event;
				}
				_Button168 = value;
				if (_Button168 != null) {
					_Button168.Click += Click_event;
				}
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual Button Button169 {
			get { return _Button169; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler Click_event = Button169_Click;
				if (_Button169 != null) {
					_Button169.Click -= Click_event;
				}
				_Button169 = value;
				if (_Button169 != null) {
					_Button169.Click += Click_event;
				}
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual Button Button170 {
			get { return _Button170; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler Click_event = Button170_Click;
				if (_Button170 != null) {
					_Button170.Click -= Click_event;
				}
				_Button170 = value;
				if (_Button170 != null) {
					_Button170.Click += Click_event;
				}
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual Button Button171 {
			get { return _Button171; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler Click_event = Button171_Click;
				if (_Button171 != null) {
					_Button171.Click -= Click_event;
				}
				_Button171 = value;
				if (_Button171 != null) {
					_Button171.Click += Click_event;
				}
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual Button Button172 {
			get { return _Button172; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler Click_event = Button172_Click;
				if (_Button172 != null) {
					_Button172.Click -= Click_event;
				}
				_Button172 = value;
				if (_Button172 != null) {
					_Button172.Click += Click_event;
				}
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual GroupBox GroupBox51 {
			get { return _GroupBox51; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				// GroupBox51 only groups controls and has no handler, so its setter is a plain
				// assignment.
				_GroupBox51 = value;
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual NumericUpDown NumericUpDown36 {
			get { return _NumericUpDown36; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				// The handler follows the control: after replacement only the new NumericUpDown36
				// raises NumericUpDown36_KeyPress.
				KeyPressEventHandler KeyPress_event = NumericUpDown36_KeyPress;
				if (_NumericUpDown36 != null) {
					_NumericUpDown36.KeyPress -= KeyPress_event;
				}
				_NumericUpDown36 = value;
				if (_NumericUpDown36 != null) {
					_NumericUpDown36.KeyPress += KeyPress_event;
				}
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual Button Button173 {
			get { return _Button173; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler Click_event = Button173_Click;
				if (_Button173 != null) {
					_Button173.Click -= Click_event;
				}
				_Button173 = value;
				if (_Button173 != null) {
					_Button173.Click += Click_event;
				}
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual Button Button174 {
			get { return _Button174; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler Click_event = Button174_Click;
				if (_Button174 != null) {
					_Button174.Click -= Click_event;
				}
				_Button174 = value;
				if (_Button174 != null) {
					_Button174.Click += Click_event;
				}
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual Panel Panel25 {
			get { return _Panel25; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				// Panel25 is only a container; replacing it does not move the controls it holds.
				_Panel25 = value;
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual Button Button175 {
			get { return _Button175; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler Click_event = Button175_Click;
				if (_Button175 != null) {
					_Button175.Click -= Click_event;
				}
				_Button175 = value;
				if (_Button175 != null) {
					_Button175.Click += Click_event;
				}
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual Label Label62 {
			get { return _Label62; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_Label62 = value;
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual Label Label67 {
			get { return _Label67; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_Label67 = value;
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual GroupBox GroupBox52 {
			get { return _GroupBox52; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_GroupBox52 = value;
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual Button Button176 {
			get { return _Button176; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler Click_event = Button176_Click;
				if (_Button176 != null) {
					_Button176.Click -= Click_event;
				}
				_Button176 = value;
				if (_Button176 != null) {
					_Button176.Click += Click_event;
				}
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual Button Button177 {
			get { return _Button177; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler Click_event = Button177_Click;
				if (_Button177 != null) {
					_Button177.Click -= Click_event;
				}
				_Button177 = value;
				if (_Button177 != null) {
					_Button177.Click += Click_event;
				}
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual GroupBox GroupBox53 {
			get { return _GroupBox53; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_GroupBox53 = value;
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual GroupBox GroupBox54 {
			get { return _GroupBox54; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_GroupBox54 = value;
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual Button Button178 {
			get { return _Button178; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler Click_event = Button178_Click;
				if (_Button178 != null) {
					_Button178.Click -= Click_event;
				}
				_Button178 = value;
				if (_Button178 != null) {
					_Button178.Click += Click_event;
				}
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual Button Button179 {
			get { return _Button179; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler Click_event = Button179_Click;
				if (_Button179 != null) {
					_Button179.Click -= Click_event;
				}
				_Button179 = value;
				if (_Button179 != null) {
					_Button179.Click += Click_event;
				}
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual Button Button180 {
			get { return _Button180; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler Click_event = Button180_Click;
				if (_Button180 != null) {
					_Button180.Click -= Click_event;
				}
				_Button180 = value;
				if (_Button180 != null) {
					_Button180.Click += Click_event;
				}
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual Button Button181 {
			get { return _Button181; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler Click_event = Button181_Click;
				if (_Button181 != null) {
					_Button181.Click -= Click_event;
				}
				_Button181 = value;
				if (_Button181 != null) {
					_Button181.Click += Click_event;
				}
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual Button Button182 {
			get { return _Button182; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler Click_event = Button182_Click;
				if (_Button182 != null) {
					_Button182.Click -= Click_event;
				}
				_Button182 = value;
				if (_Button182 != null) {
					_Button182.Click += Click_event;
				}
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual Button Button183 {
			get { return _Button183; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler Click_event = Button183_Click;
				if (_Button183 != null) {
					_Button183.Click -= Click_event;
				}
				_Button183 = value;
				if (_Button183 != null) {
					_Button183.Click += Click_event;
				}
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual Button Button184 {
			get { return _Button184; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler Click_event = Button184_Click;
				if (_Button184 != null) {
					_Button184.Click -= Click_event;
				}
				_Button184 = value;
				if (_Button184 != null) {
					_Button184.Click += Click_event;
				}
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual Panel Panel26 {
			get { return _Panel26; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_Panel26 = value;
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual GroupBox GroupBox55 {
			get { return _GroupBox55; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_GroupBox55 = value;
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual NumericUpDown NumericUpDown40 {
			get { return _NumericUpDown40; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				// NumericUpDown40 keeps the same unhook-then-hook order; dropping the unhook would
				// leave the old control still raising NumericUpDown40_KeyPress.
				KeyPressEventHandler KeyPress_event = NumericUpDown40_KeyPress;
				if (_NumericUpDown40 != null) {
					_NumericUpDown40.KeyPress -= KeyPress_event;
				}
				_NumericUpDown40 = value;
				if (_NumericUpDown40 != null) {
					_NumericUpDown40.KeyPress += KeyPress_event;
				}
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual Button Button185 {
			get { return _Button185; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler Click_event = Button185_Click;
				if (_Button185 != null) {
					_Button185.Click -= Click_event;
				}
				_Button185 = value;
				if (_Button185 != null) {
					_Button185.Click += Click_event;
				}
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual Button Button186 {
			get { return _Button186; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler Click_event = Button186_Click;
				if (_Button186 != null) {
					_Button186.Click -= Click_event;
				}
				_Button186 = value;
				if (_Button186 != null) {
					_Button186.Click += Click_event;
				}
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual Button Button187 {
			get { return _Button187; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler Click_event = Button187_Click;
				if (_Button187 != null) {
					_Button187.Click -= Click_event;
				}
				_Button187 = value;
				if (_Button187 != null) {
					_Button187.Click += Click_event;
				}
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual Button Button188 {
			get { return _Button188; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler Click_event = Button188_Click;
				if (_Button188 != null) {
					_Button188.Click -= Click_event;
				}
				_Button188 = value;
				if (_Button188 != null) {
					_Button188.Click += Click_event;
				}
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual NumericUpDown NumericUpDown41 {
			get { return _NumericUpDown41; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				// Unlike the other number fields, NumericUpDown41 has no KeyPress handler, so
				// assigning it never wires or unwires anything.
				_NumericUpDown41 = value;
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual Button Button189 {
			get { return _Button189; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler Click_event = Button189_Click;
				if (_Button189 != null) {
					_Button189.Click -= Click_event;
				}
				_Button189 = value;
				if (_Button189 != null) {
					_Button189.Click += Click_event;
				}
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual Button Button190 {
			get { return _Button190; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler Click_event = Button190_Click;
				if (_Button190 != null) {
					_Button190.Click -= Click_event;
				}
				_Button190 = value;
				if (_Button190 != null) {
					_Button190.Click += Click_event;
				}
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual Button Button191 {
			get { return _Button191; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler Click_event = Button191_Click;
				if (_Button191 != null) {
					_Button191.Click -= Click_event;
				}
				_Button191 = value;
				if (_Button191 != null) {
					_Button191.Click += Click_event;
				}
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual Panel Panel27 {
			get { return _Panel27; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_Panel27 = value;
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual GroupBox GroupBox56 {
			get { return _GroupBox56; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_GroupBox56 = value;
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual NumericUpDown NumericUpDown42 {
			get { return _NumericUpDown42; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				// NumericUpDown42 follows the same rule, so a null value detaches
				// NumericUpDown42_KeyPress from the old control and attaches it nowhere.
				KeyPressEventHandler KeyPress_event = NumericUpDown42_KeyPress;
				if (_NumericUpDown42 != null) {
					_NumericUpDown42.KeyPress -= KeyPress_event;
				}
				_NumericUpDown42 = value;
				if (_NumericUpDown42 != null) {
					_NumericUpDown42.KeyPress += KeyPress_event;
				}
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual Button Button192 {
			get { return _Button192; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler Click_event = Button192_Click;
				if (_Button192 != null) {
					_Button192.Click -= Click_event;
				}
				_Button192 = value;
				if (_Button192 != null) {
					_Button192.Click += Click_event;
				}
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual Button Button193 {
			get { return _Button193; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler Click_event = Button193_Click;
				if (_Button193 != null) {
					_Button193.Click -= Click_event;
				}
				_Button193 = value;
				if (_Button193 != null) {
					_Button193.Click += Click_event;
				}
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual GroupBox GroupBox57 {
			get { return _GroupBox57; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_GroupBox57 = value;
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual NumericUpDown NumericUpDown43 {
			get { return _NumericUpDown43; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				// NumericUpDown43 follows the same rule; each assignment leaves
				// NumericUpDown43_KeyPress on at most one control.
				KeyPressEventHandler KeyPress_event = NumericUpDown43_KeyPress;
				if (_NumericUpDown43 != null) {
					_NumericUpDown43.KeyPress -= KeyPress_event;
				}
				_NumericUpDown43 = value;
				if (_NumericUpDown43 != null) {
					_NumericUpDown43.KeyPress += KeyPress_event;
				}
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual Button Button194 {
			get { return _Button194; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler Click_event = Button194_Click;
				if (_Button194 != null) {
					_Button194.Click -= Click_event;
				}
				_Button194 = value;
				if (_Button194 != null) {
					_Button194.Click += Click_event;
				}
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual Button Button195 {
			get { return _Button195; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler Click_event = Button195_Click;
				if (_Button195 != null) {
					_Button195.Click -= Click_event;
				}
				_Button195 = value;
				if (_Button195 != null) {
					_Button195.Click += Click_event;
				}
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual Button Button196 {
			get { return _Button196; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler Click_event = Button196_Click;
				if (_Button196 != null) {
					_Button196.Click -= Click_event;
				}
				_Button196 = value;
				if (_Button196 != null) {
					_Button196.Click += Click_event;
				}
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual Button Button197 {
			get { return _Button197; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler Click_event = Button197_Click;
				if (_Button197 != null) {
					_Button197.Click -= Click_event;
				}
				_Button197 = value;
				if (_Button197 != null) {
					_Button197.Click += Click_event;
				}
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual Button Button198 {
			get { return _Button198; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler Click_event = Button198_Click;
				if (_Button198 != null) {
					_Button198.Click -= Click_event;
				}
				_Button198 = value;
				if (_Button198 != null) {
					_Button198.Click += Click_event;
				}
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual Button Button199 {
			get { return _Button199; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler Click_event = Button199_Click;
				if (_Button199 != null) {
					_Button199.Click -= Click_event;
				}
				_Button199 = value;
				if (_Button199 != null) {
					_Button199.Click += Click_event;
				}
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual Button Button200 {
			get { return _Button200; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				// Each button setter wires only its own numbered handler, so Button200 and
				// Button201 never share a Click handler here.
				EventHandler Click_event = Button200_Click;
				if (_Button200 != null) {
					_Button200.Click -= Click_event;
				}
				_Button200 = value;
				if (_Button200 != null) {
					_Button200.Click += Click_event;
				}
			}
		}
		[System.Diagnostics.DebuggerNonUserCode()]
			internal virtual Button Button201 {
			get { return _Button201; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler Click_event = Button201_Click;
				if (_Button201 != null) {
					_Button201.Click -= Click_event;
				}
				_Button201 = value;
				if (_Button201 != null) {
					_Button201.Click += Click_event;
				}
			}
		}
	}
}
