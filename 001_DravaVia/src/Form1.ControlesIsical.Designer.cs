using System;
using System.Diagnostics;
using System.Drawing.Printing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace DravaVia
{
	public partial class Form1 : Form
	{
		/// <summary>
		/// Every wrapped control below follows one rule. The setter detaches this form's handler
		/// from the control it replaces before it attaches the handler to the new one. Without the
		/// detach step, the old control would keep calling into the form after it is swapped out.
		/// Assigning the same control twice would also run the handler twice per event.
		/// </summary>
		internal virtual Button Button305
		{
			[DebuggerNonUserCode()]
            get
			{
				return _Button305;
			}
			// Synchronized on an instance member locks the form object itself. Two threads
			// assigning wrapped controls therefore cannot interleave the detach, store and attach
			// steps.
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				// A new delegate is built on each call. Removal still works because delegates
				// compare equal when they have the same target and method.
				EventHandler eventHandler = this.Button305_Click;
				// A null field here means the control was never assigned or was cleared. There is
				// nothing to detach, and skipping the step avoids a NullReferenceException.
				if (this._Button305 != null)
				{
					this._Button305.Click -= eventHandler;
				}
				// The field must be stored before the attach step, so that a later reassignment
				// detaches from this control and not from the previous one.
				this._Button305 = value;
				// Assigning null is allowed. It leaves the old control detached and nothing
				// attached, so its Click no longer reaches Button305_Click. Reassigning the same
				// instance removes and then re-adds the handler, which leaves exactly one
				// subscription.
				if (this._Button305 != null)
				{
					this._Button305.Click += eventHandler;
				}
			}
		}

		/// <summary>
		/// This setter only stores the reference. No event of this panel is routed to the form
		/// through this property, so replacing it changes nothing about event wiring.
		/// </summary>
		internal virtual Panel Panel44
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._Panel44;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				this._Panel44 = value;
			}
		}

		internal virtual Label Label225
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._Label225;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				this._Label225 = value;
			}
		}

		internal virtual Button Button308
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._Button308;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				EventHandler eventHandler = this.Button308_Click;
				if (this._Button308 != null)
				{
					this._Button308.Click -= eventHandler;
				}
				this._Button308 = value;
				if (this._Button308 != null)
				{
					this._Button308.Click += eventHandler;
				}
			}
		}

		internal virtual Button Button309
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._Button309;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				EventHandler eventHandler = this.Button309_Click;
				if (this._Button309 != null)
				{
					this._Button309.Click -= eventHandler;
				}
				this._Button309 = value;
				if (this._Button309 != null)
				{
					this._Button309.Click += eventHandler;
				}
			}
		}

		internal virtual Button Button310
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._Button310;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				EventHandler eventHandler = this.Button310_Click;
				if (this._Button310 != null)
				{
					this._Button310.Click -= eventHandler;
				}
				this._Button310 = value;
				if (this._Button310 != null)
				{
					this._Button310.Click += eventHandler;
				}
			}
		}

		internal virtual Button Button311
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._Button311;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				EventHandler eventHandler = this.Button311_Click;
				if (this._Button311 != null)
				{
					this._Button311.Click -= eventHandler;
				}
				this._Button311 = value;
				if (this._Button311 != null)
				{
					this._Button311.Click += eventHandler;
				}
			}
		}

		internal virtual Label Label226
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._Label226;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				this._Label226 = value;
			}
		}

		/// <summary>
		/// This input has no handler wired here. The form reads its value elsewhere and does not
		/// react to key presses on it.
		/// </summary>
		internal virtual NumericUpDown NumericUpDown94
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._NumericUpDown94;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				this._NumericUpDown94 = value;
			}
		}

		internal virtual TextBox TextBox17
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._TextBox17;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				// Unlike the buttons, this text box is wired on KeyPress. The handler therefore
				// sees each character before the box accepts it. The swap rules are the same:
				// detach from the old box, store, then attach to the new one.
				KeyPressEventHandler keyPressEventHandler = this.TextBox17_KeyPress;
				if (this._TextBox17 != null)
				{
					this._TextBox17.KeyPress -= keyPressEventHandler;
				}
				this._TextBox17 = value;
				if (this._TextBox17 != null)
				{
					this._TextBox17.KeyPress += keyPressEventHandler;
				}
			}
		}

		internal virtual Label Label227
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._Label227;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				this._Label227 = value;
			}
		}

		internal virtual Label Label228
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._Label228;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				this._Label228 = value;
			}
		}

		/// <summary>
		/// This text box stores its reference only. No KeyPress handler is attached, so no per-key
		/// handling runs for it.
		/// </summary>
		internal virtual TextBox TextBox18
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._TextBox18;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				this._TextBox18 = value;
			}
		}

		internal virtual Button Button306
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._Button306;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				EventHandler eventHandler = this.Button306_Click;
				if (this._Button306 != null)
				{
					this._Button306.Click -= eventHandler;
				}
				this._Button306 = value;
				if (this._Button306 != null)
				{
					this._Button306.Click += eventHandler;
				}
			}
		}

		internal virtual Label Label229
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._Label229;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				this._Label229 = value;
			}
		}

		internal virtual Button Button307
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._Button307;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				EventHandler eventHandler = this.Button307_Click;
				if (this._Button307 != null)
				{
					this._Button307.Click -= eventHandler;
				}
				this._Button307 = value;
				if (this._Button307 != null)
				{
					this._Button307.Click += eventHandler;
				}
			}
		}

		internal virtual Button Button312
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._Button312;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				EventHandler eventHandler = this.Button312_Click;
				if (this._Button312 != null)
				{
					this._Button312.Click -= eventHandler;
				}
				this._Button312 = value;
				if (this._Button312 != null)
				{
					this._Button312.Click += eventHandler;
				}
			}
		}

		internal virtual Button Button314
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._Button314;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				EventHandler eventHandler = this.Button314_Click;
				if (this._Button314 != null)
				{
					this._Button314.Click -= eventHandler;
				}
				this._Button314 = value;
				if (this._Button314 != null)
				{
					this._Button314.Click += eventHandler;
				}
			}
		}

		/// <summary>
		/// These two check boxes carry no CheckedChanged handler. Their state is only seen when
		/// some other code reads Checked.
		/// </summary>
		internal virtual CheckBox CheckBox47
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._CheckBox47;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				this._CheckBox47 = value;
			}
		}

		internal virtual CheckBox CheckBox48
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._CheckBox48;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				this._CheckBox48 = value;
			}
		}

		internal virtual Button Button315
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._Button315;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				EventHandler eventHandler = this.Button315_Click;
				if (this._Button315 != null)
				{
					this._Button315.Click -= eventHandler;
				}
				this._Button315 = value;
				if (this._Button315 != null)
				{
					this._Button315.Click += eventHandler;
				}
			}
		}

		internal virtual Label Label167
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._Label167;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				this._Label167 = value;
			}
		}

		internal virtual Button Button316
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._Button316;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				EventHandler eventHandler = this.Button316_Click;
				if (this._Button316 != null)
				{
					this._Button316.Click -= eventHandler;
				}
				this._Button316 = value;
				if (this._Button316 != null)
				{
					this._Button316.Click += eventHandler;
				}
			}
		}

		internal virtual Button Button317
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._Button317;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				EventHandler eventHandler = this.Button317_Click;
				if (this._Button317 != null)
				{
					this._Button317.Click -= eventHandler;
				}
				this._Button317 = value;
				if (this._Button317 != null)
				{
					this._Button317.Click += eventHandler;
				}
			}
		}

		internal virtual Button Button319
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._Button319;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				EventHandler eventHandler = this.Button319_Click;
				if (this._Button319 != null)
				{
					this._Button319.Click -= eventHandler;
				}
				this._Button319 = value;
				if (this._Button319 != null)
				{
					this._Button319.Click += eventHandler;
				}
			}
		}

		/// <summary>
		/// This rich text box stores its reference only and raises nothing to the form.
		/// </summary>
		internal virtual RichTextBox RichTextBox3
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._RichTextBox3;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				this._RichTextBox3 = value;
			}
		}

		internal virtual GroupBox GroupBox96
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._GroupBox96;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				this._GroupBox96 = value;
			}
		}

		internal virtual Label Label168
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._Label168;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				this._Label168 = value;
			}
		}

		internal virtual NumericUpDown NumericUpDown95
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._NumericUpDown95;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				// This numeric input is wired on KeyPress, not ValueChanged. Changing the value
				// with the arrows or the mouse wheel does not reach NumericUpDown95_KeyPress.
				KeyPressEventHandler keyPressEventHandler = this.NumericUpDown95_KeyPress;
				if (this._NumericUpDown95 != null)
				{
					this._NumericUpDown95.KeyPress -= keyPressEventHandler;
				}
				this._NumericUpDown95 = value;
				if (this._NumericUpDown95 != null)
				{
					this._NumericUpDown95.KeyPress += keyPressEventHandler;
				}
			}
		}

		internal virtual NumericUpDown NumericUpDown96
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._NumericUpDown96;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				// The same KeyPress-only wiring applies to this second numeric input. Value
				// changes that come from the spin buttons do not pass through
				// NumericUpDown96_KeyPress.
				KeyPressEventHandler keyPressEventHandler = this.NumericUpDown96_KeyPress;
				if (this._NumericUpDown96 != null)
				{
					this._NumericUpDown96.KeyPress -= keyPressEventHandler;
				}
				this._NumericUpDown96 = value;
				if (this._NumericUpDown96 != null)
				{
					this._NumericUpDown96.KeyPress += keyPressEventHandler;
				}
			}
		}

		internal virtual Label Label170
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._Label170;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				this._Label170 = value;
			}
		}

		internal virtual Button Button318
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._Button318;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				EventHandler eventHandler = this.Button318_Click;
				if (this._Button318 != null)
				{
					this._Button318.Click -= eventHandler;
				}
				this._Button318 = value;
				if (this._Button318 != null)
				{
					this._Button318.Click += eventHandler;
				}
			}
		}

		internal virtual Button Button320
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._Button320;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				EventHandler eventHandler = this.Button320_Click;
				if (this._Button320 != null)
				{
					this._Button320.Click -= eventHandler;
				}
				this._Button320 = value;
				if (this._Button320 != null)
				{
					this._Button320.Click += eventHandler;
				}
			}
		}

		internal virtual Label Label230
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._Label230;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				this._Label230 = value;
			}
		}

		internal virtual Button Button321
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._Button321;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				EventHandler eventHandler = this.Button321_Click;
				if (this._Button321 != null)
				{
					this._Button321.Click -= eventHandler;
				}
				this._Button321 = value;
				if (this._Button321 != null)
				{
					this._Button321.Click += eventHandler;
				}
			}
		}

		/// <summary>
		/// The PrintPage handler is attached to the document object, not to a control. If a
		/// different PrintDocument is assigned, later print jobs on the old document produce no
		/// pages from PrintDocument6_PrintPage.
		/// </summary>
		internal virtual PrintDocument PrintDocument6
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._PrintDocument6;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				// The order is detach, then store, then attach. Each document therefore has at
				// most one PrintDocument6_PrintPage subscription, so a page is not drawn twice per
				// PrintPage event.
				PrintPageEventHandler printPageEventHandler = this.PrintDocument6_PrintPage;
				if (this._PrintDocument6 != null)
				{
					this._PrintDocument6.PrintPage -= printPageEventHandler;
				}
				this._PrintDocument6 = value;
				if (this._PrintDocument6 != null)
				{
					this._PrintDocument6.PrintPage += printPageEventHandler;
				}
			}
		}

		internal virtual Button Button323
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._Button323;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				EventHandler eventHandler = this.Button323_Click;
				if (this._Button323 != null)
				{
					this._Button323.Click -= eventHandler;
				}
				this._Button323 = value;
				if (this._Button323 != null)
				{
					this._Button323.Click += eventHandler;
				}
			}
		}

		internal virtual Button Button324
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._Button324;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				EventHandler eventHandler = this.Button324_Click;
				if (this._Button324 != null)
				{
					this._Button324.Click -= eventHandler;
				}
				this._Button324 = value;
				if (this._Button324 != null)
				{
					this._Button324.Click += eventHandler;
				}
			}
		}

		internal virtual PrintDocument PrintDocument7
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._PrintDocument7;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				// The rules for PrintDocument6 apply here too. Only the document currently held in
				// this field draws through PrintDocument7_PrintPage.
				PrintPageEventHandler printPageEventHandler = this.PrintDocument7_PrintPage;
				if (this._PrintDocument7 != null)
				{
					this._PrintDocument7.PrintPage -= printPageEventHandler;
				}
				this._PrintDocument7 = value;
				if (this._PrintDocument7 != null)
				{
					this._PrintDocument7.PrintPage += printPageEventHandler;
				}
			}
		}

		internal virtual Panel Panel45
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._Panel45;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				this._Panel45 = value;
			}
		}

		internal virtual Label Label231
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._Label231;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				this._Label231 = value;
			}
		}

		internal virtual Label Label232
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._Label232;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				this._Label232 = value;
			}
		}

		internal virtual GroupBox GroupBox97
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._GroupBox97;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				this._GroupBox97 = value;
			}
		}

		internal virtual Button Button327
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._Button327;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				EventHandler eventHandler = this.Button327_Click;
				if (this._Button327 != null)
				{
					this._Button327.Click -= eventHandler;
				}
				this._Button327 = value;
				if (this._Button327 != null)
				{
					this._Button327.Click += eventHandler;
				}
			}
		}

		internal virtual Button Button325
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._Button325;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				EventHandler eventHandler = this.Button325_Click;
				if (this._Button325 != null)
				{
					this._Button325.Click -= eventHandler;
				}
				this._Button325 = value;
				if (this._Button325 != null)
				{
					this._Button325.Click += eventHandler;
				}
			}
		}

		internal virtual RadioButton RadioButton112
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._RadioButton112;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				// CheckedChanged fires both when the button becomes checked and when it becomes
				// unchecked. Within one group, a single click can raise it on two buttons: the one
				// losing the check and the one gaining it.
				EventHandler eventHandler = this.RadioButton112_CheckedChanged;
				if (this._RadioButton112 != null)
				{
					this._RadioButton112.CheckedChanged -= eventHandler;
				}
				this._RadioButton112 = value;
				if (this._RadioButton112 != null)
				{
					this._RadioButton112.CheckedChanged += eventHandler;
				}
			}
		}

		internal virtual RadioButton RadioButton113
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._RadioButton113;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				EventHandler eventHandler = this.RadioButton113_CheckedChanged;
				if (this._RadioButton113 != null)
				{
					this._RadioButton113.CheckedChanged -= eventHandler;
				}
				this._RadioButton113 = value;
				if (this._RadioButton113 != null)
				{
					this._RadioButton113.CheckedChanged += eventHandler;
				}
			}
		}

		/// <summary>
		/// This input stores its reference only. Its value is not pushed to the form when it
		/// changes.
		/// </summary>
		internal virtual NumericUpDown NumericUpDown97
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._NumericUpDown97;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				this._NumericUpDown97 = value;
			}
		}

		internal virtual GroupBox GroupBox98
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._GroupBox98;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				this._GroupBox98 = value;
			}
		}

		internal virtual NumericUpDown NumericUpDown98
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._NumericUpDown98;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				this._NumericUpDown98 = value;
			}
		}

		internal virtual RadioButton RadioButton114
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._RadioButton114;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				// This pair is wired like RadioButton112 and RadioButton113. Each button has its
				// own handler, and one selection change can call both handlers in turn.
				EventHandler eventHandler = this.RadioButton114_CheckedChanged;
				if (this._RadioButton114 != null)
				{
					this._RadioButton114.CheckedChanged -= eventHandler;
				}
				this._RadioButton114 = value;
				if (this._RadioButton114 != null)
				{
					this._RadioButton114.CheckedChanged += eventHandler;
				}
			}
		}

		internal virtual RadioButton RadioButton115
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._RadioButton115;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				EventHandler eventHandler = this.RadioButton115_CheckedChanged;
				if (this._RadioButton115 != null)
				{
					this._RadioButton115.CheckedChanged -= eventHandler;
				}
				this._RadioButton115 = value;
				if (this._RadioButton115 != null)
				{
					this._RadioButton115.CheckedChanged += eventHandler;
				}
			}
		}

		internal virtual Label Label233
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._Label233;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				this._Label233 = value;
			}
		}

		internal virtual Label Label234
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._Label234;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				this._Label234 = value;
			}
		}

		internal virtual GroupBox GroupBox99
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._GroupBox99;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				this._GroupBox99 = value;
			}
		}

		internal virtual RadioButton RadioButton116
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._RadioButton116;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				// All three buttons in this group have handlers. Moving the selection calls the
				// handler of the button that lost the check and the handler of the button that
				// gained it.
				EventHandler eventHandler = this.RadioButton116_CheckedChanged;
				if (this._RadioButton116 != null)
				{
					this._RadioButton116.CheckedChanged -= eventHandler;
				}
				this._RadioButton116 = value;
				if (this._RadioButton116 != null)
				{
					this._RadioButton116.CheckedChanged += eventHandler;
				}
			}
		}

		internal virtual RadioButton RadioButton117
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._RadioButton117;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				EventHandler eventHandler = this.RadioButton117_CheckedChanged;
				if (this._RadioButton117 != null)
				{
					this._RadioButton117.CheckedChanged -= eventHandler;
				}
				this._RadioButton117 = value;
				if (this._RadioButton117 != null)
				{
					this._RadioButton117.CheckedChanged += eventHandler;
				}
			}
		}

		internal virtual RadioButton RadioButton118
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._RadioButton118;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				EventHandler eventHandler = this.RadioButton118_CheckedChanged;
				if (this._RadioButton118 != null)
				{
					this._RadioButton118.CheckedChanged -= eventHandler;
				}
				this._RadioButton118 = value;
				if (this._RadioButton118 != null)
				{
					this._RadioButton118.CheckedChanged += eventHandler;
				}
			}
		}

		internal virtual GroupBox GroupBox100
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._GroupBox100;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				this._GroupBox100 = value;
			}
		}

		/// <summary>
		/// These two radio buttons have no CheckedChanged handler. Their choice takes effect only
		/// when other code reads Checked.
		/// </summary>
		internal virtual RadioButton RadioButton119
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._RadioButton119;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				this._RadioButton119 = value;
			}
		}

		internal virtual RadioButton RadioButton120
		{
			[DebuggerNonUserCode()]
            get
			{
				return this._RadioButton120;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
			{
				this._RadioButton120 = value;
			}
		}
	}

}
