using System;
using System.Diagnostics;
using System.Drawing.Imaging;
using System.Drawing.Printing;
using System.IO.Compression;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using DravaVia.My;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
	public partial class Form1 : Form
	{
		/// <summary>
		/// Each wired control sits behind a property whose setter moves the click handler from the
		/// old instance to the new one. Assigning a different button here leaves the old one inert
		/// and makes the new one call Button508_Click.
		/// </summary>
		internal virtual Button Button508
		{
			[DebuggerNonUserCode]
			get
			{
				return _Button508;
			}
			// The setter locks on the form instance, so two threads assigning the same control
			// cannot interleave the detach and attach steps and leave a handler on both instances.
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				// The delegate is built once per call and used for both removal and addition.
				// Removal matches by target and method, so a fresh delegate for the same method
				// still finds the earlier subscription.
				EventHandler value2 = Button508_Click;
				// Unsubscribing before the field is overwritten keeps the replaced control from
				// invoking the handler. Without it, that control would still fire Button508_Click
				// after it had been swapped out.
				if (_Button508 != null)
				{
					_Button508.Click -= value2;
				}
				// Null is accepted. Assigning null only detaches the handler and leaves nothing
				// subscribed.
				_Button508 = value;
				// The handler is attached only after the field holds the new control. A null
				// assignment skips this step, so no handler is registered.
				if (_Button508 != null)
				{
					_Button508.Click += value2;
				}
			}
		}

		/// <summary>
		/// A menu item is wired the same way: its Click goes to MenuItem94_Click while it is
		/// assigned here.
		/// </summary>
		internal virtual MenuItem MenuItem94
		{
			[DebuggerNonUserCode]
			get
			{
				return _MenuItem94;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				EventHandler value2 = MenuItem94_Click;
				if (_MenuItem94 != null)
				{
					_MenuItem94.Click -= value2;
				}
				_MenuItem94 = value;
				if (_MenuItem94 != null)
				{
					_MenuItem94.Click += value2;
				}
			}
		}

		internal virtual Button Button509
		{
			[DebuggerNonUserCode]
			get
			{
				return _Button509;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				EventHandler value2 = Button509_Click;
				if (_Button509 != null)
				{
					_Button509.Click -= value2;
				}
				_Button509 = value;
				if (_Button509 != null)
				{
					_Button509.Click += value2;
				}
			}
		}

		internal virtual Button Button510
		{
			[DebuggerNonUserCode]
			get
			{
				return _Button510;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				EventHandler value2 = Button510_Click;
				if (_Button510 != null)
				{
					_Button510.Click -= value2;
				}
				_Button510 = value;
				if (_Button510 != null)
				{
					_Button510.Click += value2;
				}
			}
		}

		internal virtual Button Button511
		{
			[DebuggerNonUserCode]
			get
			{
				return _Button511;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				EventHandler value2 = Button511_Click;
				if (_Button511 != null)
				{
					_Button511.Click -= value2;
				}
				_Button511 = value;
				if (_Button511 != null)
				{
					_Button511.Click += value2;
				}
			}
		}

		/// <summary>
		/// A layout-only control has no handler to move, so its setter just stores the reference.
		/// Adding an event handler later means adding the same detach and attach steps as the wired
		/// controls.
		/// </summary>
		internal virtual GroupBox GroupBox59
		{
			[DebuggerNonUserCode]
			get
			{
				return _GroupBox59;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				_GroupBox59 = value;
			}
		}

		internal virtual Button Button512
		{
			[DebuggerNonUserCode]
			get
			{
				return _Button512;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				EventHandler value2 = Button512_Click;
				if (_Button512 != null)
				{
					_Button512.Click -= value2;
				}
				_Button512 = value;
				if (_Button512 != null)
				{
					_Button512.Click += value2;
				}
			}
		}

		internal virtual Panel Panel14
		{
			[DebuggerNonUserCode]
			get
			{
				return _Panel14;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				_Panel14 = value;
			}
		}

		/// <summary>
		/// The number field reports key presses, not value changes, to NumericUpDown44_KeyPress. A
		/// value changed with the arrows or the mouse wheel does not reach this handler.
		/// </summary>
		internal virtual NumericUpDown NumericUpDown44
		{
			[DebuggerNonUserCode]
			get
			{
				return _NumericUpDown44;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				// KeyPress needs a KeyPressEventHandler rather than the plain EventHandler used
				// for clicks, because the handler receives the typed character.
				KeyPressEventHandler value2 = NumericUpDown44_KeyPress;
				if (_NumericUpDown44 != null)
				{
					_NumericUpDown44.KeyPress -= value2;
				}
				_NumericUpDown44 = value;
				if (_NumericUpDown44 != null)
				{
					_NumericUpDown44.KeyPress += value2;
				}
			}
		}

		internal virtual NumericUpDown NumericUpDown34
		{
			[DebuggerNonUserCode]
			get
			{
				return _NumericUpDown34;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				KeyPressEventHandler value2 = NumericUpDown34_KeyPress;
				if (_NumericUpDown34 != null)
				{
					_NumericUpDown34.KeyPress -= value2;
				}
				_NumericUpDown34 = value;
				if (_NumericUpDown34 != null)
				{
					_NumericUpDown34.KeyPress += value2;
				}
			}
		}

		internal virtual Label Label103
		{
			[DebuggerNonUserCode]
			get
			{
				return _Label103;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				_Label103 = value;
			}
		}

		internal virtual NumericUpDown NumericUpDown25
		{
			[DebuggerNonUserCode]
			get
			{
				return _NumericUpDown25;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				KeyPressEventHandler value2 = NumericUpDown25_KeyPress;
				if (_NumericUpDown25 != null)
				{
					_NumericUpDown25.KeyPress -= value2;
				}
				_NumericUpDown25 = value;
				if (_NumericUpDown25 != null)
				{
					_NumericUpDown25.KeyPress += value2;
				}
			}
		}

		internal virtual Label Label59
		{
			[DebuggerNonUserCode]
			get
			{
				return _Label59;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				_Label59 = value;
			}
		}

		internal virtual Button Button515
		{
			[DebuggerNonUserCode]
			get
			{
				return _Button515;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				EventHandler value2 = Button515_Click;
				if (_Button515 != null)
				{
					_Button515.Click -= value2;
				}
				_Button515 = value;
				if (_Button515 != null)
				{
					_Button515.Click += value2;
				}
			}
		}

		internal virtual Button Button514
		{
			[DebuggerNonUserCode]
			get
			{
				return _Button514;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				EventHandler value2 = Button514_Click;
				if (_Button514 != null)
				{
					_Button514.Click -= value2;
				}
				_Button514 = value;
				if (_Button514 != null)
				{
					_Button514.Click += value2;
				}
			}
		}

		internal virtual Button Button513
		{
			[DebuggerNonUserCode]
			get
			{
				return _Button513;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				EventHandler value2 = Button513_Click;
				if (_Button513 != null)
				{
					_Button513.Click -= value2;
				}
				_Button513 = value;
				if (_Button513 != null)
				{
					_Button513.Click += value2;
				}
			}
		}

		internal virtual Label Label335
		{
			[DebuggerNonUserCode]
			get
			{
				return _Label335;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				_Label335 = value;
			}
		}

		internal virtual Label Label111
		{
			[DebuggerNonUserCode]
			get
			{
				return _Label111;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				_Label111 = value;
			}
		}

		internal virtual Label Label337
		{
			[DebuggerNonUserCode]
			get
			{
				return _Label337;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				_Label337 = value;
			}
		}

		internal virtual RadioButton RadioButton165
		{
			[DebuggerNonUserCode]
			get
			{
				return _RadioButton165;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				_RadioButton165 = value;
			}
		}

		internal virtual RadioButton RadioButton164
		{
			[DebuggerNonUserCode]
			get
			{
				return _RadioButton164;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				_RadioButton164 = value;
			}
		}

		internal virtual GroupBox GroupBox131
		{
			[DebuggerNonUserCode]
			get
			{
				return _GroupBox131;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				_GroupBox131 = value;
			}
		}

		internal virtual GroupBox GroupBox133
		{
			[DebuggerNonUserCode]
			get
			{
				return _GroupBox133;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				_GroupBox133 = value;
			}
		}

		internal virtual Button Button516
		{
			[DebuggerNonUserCode]
			get
			{
				return _Button516;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				EventHandler value2 = Button516_Click;
				if (_Button516 != null)
				{
					_Button516.Click -= value2;
				}
				_Button516 = value;
				if (_Button516 != null)
				{
					_Button516.Click += value2;
				}
			}
		}

		/// <summary>
		/// The text box forwards each key press to TextBox21_KeyPress. Text pasted or set in code
		/// does not raise KeyPress, so it bypasses that handler.
		/// </summary>
		internal virtual TextBox TextBox21
		{
			[DebuggerNonUserCode]
			get
			{
				return _TextBox21;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				KeyPressEventHandler value2 = TextBox21_KeyPress;
				if (_TextBox21 != null)
				{
					_TextBox21.KeyPress -= value2;
				}
				_TextBox21 = value;
				if (_TextBox21 != null)
				{
					_TextBox21.KeyPress += value2;
				}
			}
		}

		/// <summary>
		/// This drop-down has two handlers. Both are detached from the old instance and both are
		/// attached to the new one, so neither can stay on a replaced list.
		/// </summary>
		internal virtual ComboBox ComboBox6
		{
			[DebuggerNonUserCode]
			get
			{
				return _ComboBox6;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				// The two delegates have different types: KeyPress takes KeyPressEventHandler and
				// SelectedIndexChanged takes EventHandler. They cannot share one variable.
				KeyPressEventHandler value2 = ComboBox6_KeyPress;
				EventHandler value3 = ComboBox6_SelectedIndexChanged;
				if (_ComboBox6 != null)
				{
					// Detaching both handlers before the field changes keeps the old list from
					// firing either handler after the swap. Dropping one of these lines would
					// leave that handler on the old instance.
					_ComboBox6.KeyPress -= value2;
					_ComboBox6.SelectedIndexChanged -= value3;
				}
				_ComboBox6 = value;
				if (_ComboBox6 != null)
				{
					// The attach order mirrors the detach order. A new handler for this list needs
					// a line in both blocks, or it will either be missing on the new list or
					// linger on the old one.
					_ComboBox6.KeyPress += value2;
					_ComboBox6.SelectedIndexChanged += value3;
				}
			}
		}

		internal virtual GroupBox GroupBox132
		{
			[DebuggerNonUserCode]
			get
			{
				return _GroupBox132;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				_GroupBox132 = value;
			}
		}

		internal virtual CheckBox CheckBox65
		{
			[DebuggerNonUserCode]
			get
			{
				return _CheckBox65;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				_CheckBox65 = value;
			}
		}

		internal virtual GroupBox GroupBox135
		{
			[DebuggerNonUserCode]
			get
			{
				return _GroupBox135;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				_GroupBox135 = value;
			}
		}

		internal virtual Label Label338
		{
			[DebuggerNonUserCode]
			get
			{
				return _Label338;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				_Label338 = value;
			}
		}

		internal virtual Label Label336
		{
			[DebuggerNonUserCode]
			get
			{
				return _Label336;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				_Label336 = value;
			}
		}

		internal virtual GroupBox GroupBox134
		{
			[DebuggerNonUserCode]
			get
			{
				return _GroupBox134;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				_GroupBox134 = value;
			}
		}

		internal virtual Button Button519
		{
			[DebuggerNonUserCode]
			get
			{
				return _Button519;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				EventHandler value2 = Button519_Click;
				if (_Button519 != null)
				{
					_Button519.Click -= value2;
				}
				_Button519 = value;
				if (_Button519 != null)
				{
					_Button519.Click += value2;
				}
			}
		}

		/// <summary>
		/// Only a change of selection reaches ComboBox7_SelectedIndexChanged. Typing in the list
		/// raises no handler here.
		/// </summary>
		internal virtual ComboBox ComboBox7
		{
			[DebuggerNonUserCode]
			get
			{
				return _ComboBox7;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				EventHandler value2 = ComboBox7_SelectedIndexChanged;
				if (_ComboBox7 != null)
				{
					_ComboBox7.SelectedIndexChanged -= value2;
				}
				_ComboBox7 = value;
				if (_ComboBox7 != null)
				{
					_ComboBox7.SelectedIndexChanged += value2;
				}
			}
		}

		internal virtual GroupBox GroupBox136
		{
			[DebuggerNonUserCode]
			get
			{
				return _GroupBox136;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				_GroupBox136 = value;
			}
		}

		/// <summary>
		/// The print document routes each page request to PrintDocument13_PrintPage. Printing or
		/// previewing with this document draws nothing unless the handler is attached, so a
		/// replacement document must be assigned through this property rather than the backing
		/// field.
		/// </summary>
		internal virtual PrintDocument PrintDocument13
		{
			[DebuggerNonUserCode]
			get
			{
				return _PrintDocument13;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				// PrintPage uses PrintPageEventHandler, whose arguments carry the graphics surface
				// and the flag for more pages.
				PrintPageEventHandler value2 = PrintDocument13_PrintPage;
				if (_PrintDocument13 != null)
				{
					// Removing the handler from the old document keeps a replaced document from
					// drawing through PrintDocument13_PrintPage if it is still printed elsewhere.
					_PrintDocument13.PrintPage -= value2;
				}
				_PrintDocument13 = value;
				if (_PrintDocument13 != null)
				{
					_PrintDocument13.PrintPage += value2;
				}
			}
		}

		internal virtual Button Button518
		{
			[DebuggerNonUserCode]
			get
			{
				return _Button518;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				EventHandler value2 = Button518_Click;
				if (_Button518 != null)
				{
					_Button518.Click -= value2;
				}
				_Button518 = value;
				if (_Button518 != null)
				{
					_Button518.Click += value2;
				}
			}
		}

		/// <summary>
		/// As with ComboBox7, only a change of selection on ComboBox8 reaches its handler.
		/// Assigning the same instance again detaches and reattaches it, which leaves exactly one
		/// subscription.
		/// </summary>
		internal virtual ComboBox ComboBox8
		{
			[DebuggerNonUserCode]
			get
			{
				return _ComboBox8;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				EventHandler value2 = ComboBox8_SelectedIndexChanged;
				if (_ComboBox8 != null)
				{
					_ComboBox8.SelectedIndexChanged -= value2;
				}
				_ComboBox8 = value;
				if (_ComboBox8 != null)
				{
					_ComboBox8.SelectedIndexChanged += value2;
				}
			}
		}

		internal virtual GroupBox GroupBox137
		{
			[DebuggerNonUserCode]
			get
			{
				return _GroupBox137;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				_GroupBox137 = value;
			}
		}

		internal virtual Button Button520
		{
			[DebuggerNonUserCode]
			get
			{
				return _Button520;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				EventHandler value2 = Button520_Click;
				if (_Button520 != null)
				{
					_Button520.Click -= value2;
				}
				_Button520 = value;
				if (_Button520 != null)
				{
					_Button520.Click += value2;
				}
			}
		}

		internal virtual Button Button525
		{
			[DebuggerNonUserCode]
			get
			{
				return _Button525;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				EventHandler value2 = Button525_Click;
				if (_Button525 != null)
				{
					_Button525.Click -= value2;
				}
				_Button525 = value;
				if (_Button525 != null)
				{
					_Button525.Click += value2;
				}
			}
		}

		internal virtual Button Button524
		{
			[DebuggerNonUserCode]
			get
			{
				return _Button524;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				EventHandler value2 = Button524_Click;
				if (_Button524 != null)
				{
					_Button524.Click -= value2;
				}
				_Button524 = value;
				if (_Button524 != null)
				{
					_Button524.Click += value2;
				}
			}
		}

		internal virtual Button Button523
		{
			[DebuggerNonUserCode]
			get
			{
				return _Button523;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				EventHandler value2 = Button523_Click;
				if (_Button523 != null)
				{
					_Button523.Click -= value2;
				}
				_Button523 = value;
				if (_Button523 != null)
				{
					_Button523.Click += value2;
				}
			}
		}

		internal virtual Button Button522
		{
			[DebuggerNonUserCode]
			get
			{
				return _Button522;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				EventHandler value2 = Button522_Click;
				if (_Button522 != null)
				{
					_Button522.Click -= value2;
				}
				_Button522 = value;
				if (_Button522 != null)
				{
					_Button522.Click += value2;
				}
			}
		}

		internal virtual Button Button521
		{
			[DebuggerNonUserCode]
			get
			{
				return _Button521;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				EventHandler value2 = Button521_Click;
				if (_Button521 != null)
				{
					_Button521.Click -= value2;
				}
				_Button521 = value;
				if (_Button521 != null)
				{
					_Button521.Click += value2;
				}
			}
		}

		internal virtual Button Button526
		{
			[DebuggerNonUserCode]
			get
			{
				return _Button526;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				EventHandler value2 = Button526_Click;
				if (_Button526 != null)
				{
					_Button526.Click -= value2;
				}
				_Button526 = value;
				if (_Button526 != null)
				{
					_Button526.Click += value2;
				}
			}
		}

		internal virtual Button Button517
		{
			[DebuggerNonUserCode]
			get
			{
				return _Button517;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				EventHandler value2 = Button517_Click;
				if (_Button517 != null)
				{
					_Button517.Click -= value2;
				}
				_Button517 = value;
				if (_Button517 != null)
				{
					_Button517.Click += value2;
				}
			}
		}

		internal virtual Button Button527
		{
			[DebuggerNonUserCode]
			get
			{
				return _Button527;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				EventHandler value2 = Button527_Click;
				if (_Button527 != null)
				{
					_Button527.Click -= value2;
				}
				_Button527 = value;
				if (_Button527 != null)
				{
					_Button527.Click += value2;
				}
			}
		}

		internal virtual Button Button528
		{
			[DebuggerNonUserCode]
			get
			{
				return _Button528;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				EventHandler value2 = Button528_Click;
				if (_Button528 != null)
				{
					_Button528.Click -= value2;
				}
				_Button528 = value;
				if (_Button528 != null)
				{
					_Button528.Click += value2;
				}
			}
		}

		internal virtual Button Button529
		{
			[DebuggerNonUserCode]
			get
			{
				return _Button529;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				EventHandler value2 = Button529_Click;
				if (_Button529 != null)
				{
					_Button529.Click -= value2;
				}
				_Button529 = value;
				if (_Button529 != null)
				{
					_Button529.Click += value2;
				}
			}
		}

		internal virtual Button Button530
		{
			[DebuggerNonUserCode]
			get
			{
				return _Button530;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				EventHandler value2 = Button530_Click;
				if (_Button530 != null)
				{
					_Button530.Click -= value2;
				}
				_Button530 = value;
				if (_Button530 != null)
				{
					_Button530.Click += value2;
				}
			}
		}

		internal virtual MenuItem MenuItem95
		{
			[DebuggerNonUserCode]
			get
			{
				return _MenuItem95;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				EventHandler value2 = MenuItem95_Click;
				if (_MenuItem95 != null)
				{
					_MenuItem95.Click -= value2;
				}
				_MenuItem95 = value;
				if (_MenuItem95 != null)
				{
					_MenuItem95.Click += value2;
				}
			}
		}

		internal virtual MenuItem MenuItem96
		{
			[DebuggerNonUserCode]
			get
			{
				return _MenuItem96;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				EventHandler value2 = MenuItem96_Click;
				if (_MenuItem96 != null)
				{
					_MenuItem96.Click -= value2;
				}
				_MenuItem96 = value;
				if (_MenuItem96 != null)
				{
					_MenuItem96.Click += value2;
				}
			}
		}

		/// <summary>
		/// This menu item gets no Click handler, so choosing it runs nothing from this form.
		/// </summary>
		internal virtual MenuItem MenuItem97
		{
			[DebuggerNonUserCode]
			get
			{
				return _MenuItem97;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				_MenuItem97 = value;
			}
		}

		/// <summary>
		/// Assigning the same menu item twice still leaves a single subscription, because the
		/// removal step runs before the add.
		/// </summary>
		internal virtual MenuItem MenuItem98
		{
			[DebuggerNonUserCode]
			get
			{
				return _MenuItem98;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				EventHandler value2 = MenuItem98_Click;
				if (_MenuItem98 != null)
				{
					_MenuItem98.Click -= value2;
				}
				_MenuItem98 = value;
				if (_MenuItem98 != null)
				{
					_MenuItem98.Click += value2;
				}
			}
		}

		internal virtual GroupBox GroupBox138
		{
			[DebuggerNonUserCode]
			get
			{
				return _GroupBox138;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				_GroupBox138 = value;
			}
		}

		internal virtual Label Label318
		{
			[DebuggerNonUserCode]
			get
			{
				return _Label318;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				_Label318 = value;
			}
		}

		internal virtual Label Label320
		{
			[DebuggerNonUserCode]
			get
			{
				return _Label320;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				_Label320 = value;
			}
		}

		/// <summary>
		/// Writing the backing field directly instead of this property would skip the handler move.
		/// The button would then never call Button531_Click, or a replaced button would keep
		/// calling it.
		/// </summary>
		internal virtual Button Button531
		{
			[DebuggerNonUserCode]
			get
			{
				return _Button531;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				EventHandler value2 = Button531_Click;
				if (_Button531 != null)
				{
					_Button531.Click -= value2;
				}
				_Button531 = value;
				if (_Button531 != null)
				{
					_Button531.Click += value2;
				}
			}
		}
	}
}
