using System;
using System.Diagnostics;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
	public partial class Form1 : Form
	{
		/// <summary>
		/// Each wired property routes assignment through its setter so the Click handler follows
		/// whichever Button instance is stored. Assigning to the backing field directly skips that,
		/// and the handler is then never attached.
		/// </summary>
		internal virtual Button Button447
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Button447;
			}
			// Synchronized locks on this form instance for the whole setter, so two assignments
			// cannot interleave the detach and attach steps. The getter takes no lock.
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				// A new delegate is built on every set. Removal still works because delegates
				// compare equal when their target and method match, so this one unhooks the one
				// added by an earlier set.
				EventHandler handler = this.Button447_Click;
				// Detach from the old control before the field is overwritten. After that line the
				// old reference is gone, and the old button would keep invoking the handler and
				// keep this form reachable from it.
				if (_Button447 != null)
				{
					_Button447.Click -= handler;
				}
				// Null is allowed and means "no control". The checks on either side make a null
				// assignment simply detach.
				_Button447 = value;
				// Assigning the same instance twice is harmless. It is removed and then added
				// again, so the handler stays subscribed exactly once rather than twice.
				if (_Button447 != null)
				{
					_Button447.Click += handler;
				}
			}
		}
		/// <summary>
		/// Same detach-then-attach rule as Button447, bound to Button448_Click.
		/// </summary>
		internal virtual Button Button448
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Button448;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				EventHandler handler = this.Button448_Click;
				if (_Button448 != null)
				{
					_Button448.Click -= handler;
				}
				_Button448 = value;
				if (_Button448 != null)
				{
					_Button448.Click += handler;
				}
			}
		}
		internal virtual Button Button449
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Button449;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				EventHandler handler = this.Button449_Click;
				if (_Button449 != null)
				{
					_Button449.Click -= handler;
				}
				_Button449 = value;
				if (_Button449 != null)
				{
					_Button449.Click += handler;
				}
			}
		}
		internal virtual Button Button450
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Button450;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				EventHandler handler = this.Button450_Click;
				if (_Button450 != null)
				{
					_Button450.Click -= handler;
				}
				_Button450 = value;
				if (_Button450 != null)
				{
					_Button450.Click += handler;
				}
			}
		}
		internal virtual Button Button451
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Button451;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				EventHandler handler = this.Button451_Click;
				if (_Button451 != null)
				{
					_Button451.Click -= handler;
				}
				_Button451 = value;
				if (_Button451 != null)
				{
					_Button451.Click += handler;
				}
			}
		}
		/// <summary>
		/// Only KeyPress is hooked here. Changes made with the arrows or the mouse wheel raise
		/// ValueChanged, not KeyPress, so this handler does not see them.
		/// </summary>
		internal virtual NumericUpDown NumericUpDown105
		{
			[DebuggerNonUserCode()]
			get
			{
				return _NumericUpDown105;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				// KeyPressEventHandler, not EventHandler, because KeyPress passes
				// KeyPressEventArgs. The handler's signature must keep matching that delegate
				// type.
				KeyPressEventHandler handler = this.NumericUpDown105_KeyPress;
				if (_NumericUpDown105 != null)
				{
					_NumericUpDown105.KeyPress -= handler;
				}
				_NumericUpDown105 = value;
				if (_NumericUpDown105 != null)
				{
					_NumericUpDown105.KeyPress += handler;
				}
			}
		}
		/// <summary>
		/// Plain setter. A GroupBox only hosts other controls here and has no handler, so replacing
		/// it attaches nothing.
		/// </summary>
		internal virtual GroupBox GroupBox120
		{
			[DebuggerNonUserCode()]
			get
			{
				return _GroupBox120;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				_GroupBox120 = value;
			}
		}
		internal virtual NumericUpDown NumericUpDown106
		{
			[DebuggerNonUserCode()]
			get
			{
				return _NumericUpDown106;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				KeyPressEventHandler handler = this.NumericUpDown106_KeyPress;
				if (_NumericUpDown106 != null)
				{
					_NumericUpDown106.KeyPress -= handler;
				}
				_NumericUpDown106 = value;
				if (_NumericUpDown106 != null)
				{
					_NumericUpDown106.KeyPress += handler;
				}
			}
		}
		/// <summary>
		/// Unlike NumericUpDown105, 106, 108 and 109, this field has no KeyPress handler. If it
		/// needs the same key handling, its setter must get the detach/attach pair.
		/// </summary>
		internal virtual NumericUpDown NumericUpDown107
		{
			[DebuggerNonUserCode()]
			get
			{
				return _NumericUpDown107;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				// Bare assignment. Any handler added elsewhere to the previous instance is not
				// removed here.
				_NumericUpDown107 = value;
			}
		}
		internal virtual GroupBox GroupBox121
		{
			[DebuggerNonUserCode()]
			get
			{
				return _GroupBox121;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				_GroupBox121 = value;
			}
		}
		internal virtual NumericUpDown NumericUpDown108
		{
			[DebuggerNonUserCode()]
			get
			{
				return _NumericUpDown108;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				KeyPressEventHandler handler = this.NumericUpDown108_KeyPress;
				if (_NumericUpDown108 != null)
				{
					_NumericUpDown108.KeyPress -= handler;
				}
				_NumericUpDown108 = value;
				if (_NumericUpDown108 != null)
				{
					_NumericUpDown108.KeyPress += handler;
				}
			}
		}
		/// <summary>
		/// No Click handler is attached, so clicking this button runs nothing from this setter. To
		/// give it one, copy the pattern used by Button447.
		/// </summary>
		internal virtual Button Button455
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Button455;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				_Button455 = value;
			}
		}
		/// <summary>
		/// Labels are only read or written by other code. Swapping one moves no event wiring.
		/// </summary>
		internal virtual Label Label291
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Label291;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				_Label291 = value;
			}
		}
		internal virtual Label Label293
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Label293;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				_Label293 = value;
			}
		}
		internal virtual Label Label294
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Label294;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				_Label294 = value;
			}
		}
		internal virtual GroupBox GroupBox122
		{
			[DebuggerNonUserCode()]
			get
			{
				return _GroupBox122;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				_GroupBox122 = value;
			}
		}
		internal virtual NumericUpDown NumericUpDown109
		{
			[DebuggerNonUserCode()]
			get
			{
				return _NumericUpDown109;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				KeyPressEventHandler handler = this.NumericUpDown109_KeyPress;
				if (_NumericUpDown109 != null)
				{
					_NumericUpDown109.KeyPress -= handler;
				}
				_NumericUpDown109 = value;
				if (_NumericUpDown109 != null)
				{
					_NumericUpDown109.KeyPress += handler;
				}
			}
		}
		internal virtual Button Button452
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Button452;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				EventHandler handler = this.Button452_Click;
				if (_Button452 != null)
				{
					_Button452.Click -= handler;
				}
				_Button452 = value;
				if (_Button452 != null)
				{
					_Button452.Click += handler;
				}
			}
		}
		internal virtual Button Button453
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Button453;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				EventHandler handler = this.Button453_Click;
				if (_Button453 != null)
				{
					_Button453.Click -= handler;
				}
				_Button453 = value;
				if (_Button453 != null)
				{
					_Button453.Click += handler;
				}
			}
		}
		internal virtual Button Button454
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Button454;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				EventHandler handler = this.Button454_Click;
				if (_Button454 != null)
				{
					_Button454.Click -= handler;
				}
				_Button454 = value;
				if (_Button454 != null)
				{
					_Button454.Click += handler;
				}
			}
		}
		internal virtual Button Button458
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Button458;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				EventHandler handler = this.Button458_Click;
				if (_Button458 != null)
				{
					_Button458.Click -= handler;
				}
				_Button458 = value;
				if (_Button458 != null)
				{
					_Button458.Click += handler;
				}
			}
		}
		internal virtual Button Button459
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Button459;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				EventHandler handler = this.Button459_Click;
				if (_Button459 != null)
				{
					_Button459.Click -= handler;
				}
				_Button459 = value;
				if (_Button459 != null)
				{
					_Button459.Click += handler;
				}
			}
		}
		internal virtual Button Button460
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Button460;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				// Button460, 461 and 462 are stored without a handler, like Button455.
				_Button460 = value;
			}
		}
		internal virtual Button Button461
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Button461;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				_Button461 = value;
			}
		}
		internal virtual Button Button462
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Button462;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				_Button462 = value;
			}
		}
		internal virtual Button Button463
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Button463;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				EventHandler handler = this.Button463_Click;
				if (_Button463 != null)
				{
					_Button463.Click -= handler;
				}
				_Button463 = value;
				if (_Button463 != null)
				{
					_Button463.Click += handler;
				}
			}
		}
		internal virtual Button Button464
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Button464;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				EventHandler handler = this.Button464_Click;
				if (_Button464 != null)
				{
					_Button464.Click -= handler;
				}
				_Button464 = value;
				if (_Button464 != null)
				{
					_Button464.Click += handler;
				}
			}
		}
		internal virtual Button Button465
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Button465;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				EventHandler handler = this.Button465_Click;
				if (_Button465 != null)
				{
					_Button465.Click -= handler;
				}
				_Button465 = value;
				if (_Button465 != null)
				{
					_Button465.Click += handler;
				}
			}
		}
		internal virtual Button Button466
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Button466;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				EventHandler handler = this.Button466_Click;
				if (_Button466 != null)
				{
					_Button466.Click -= handler;
				}
				_Button466 = value;
				if (_Button466 != null)
				{
					_Button466.Click += handler;
				}
			}
		}
		internal virtual Button Button467
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Button467;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				EventHandler handler = this.Button467_Click;
				if (_Button467 != null)
				{
					_Button467.Click -= handler;
				}
				_Button467 = value;
				if (_Button467 != null)
				{
					_Button467.Click += handler;
				}
			}
		}
		internal virtual Label Label295
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Label295;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				_Label295 = value;
			}
		}
		internal virtual Label Label296
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Label296;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				_Label296 = value;
			}
		}
		internal virtual Label Label297
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Label297;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				_Label297 = value;
			}
		}
		internal virtual Label Label298
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Label298;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				_Label298 = value;
			}
		}
		internal virtual GroupBox GroupBox123
		{
			[DebuggerNonUserCode()]
			get
			{
				return _GroupBox123;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				_GroupBox123 = value;
			}
		}
		/// <summary>
		/// RadioButton134 and 135 carry no handler. Selecting one of them still raises
		/// CheckedChanged on 136 or 137 if that one was checked in the same container, because the
		/// button losing its check raises the event too.
		/// </summary>
		internal virtual RadioButton RadioButton134
		{
			[DebuggerNonUserCode()]
			get
			{
				return _RadioButton134;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				_RadioButton134 = value;
			}
		}
		internal virtual RadioButton RadioButton135
		{
			[DebuggerNonUserCode()]
			get
			{
				return _RadioButton135;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				_RadioButton135 = value;
			}
		}
		internal virtual RadioButton RadioButton136
		{
			[DebuggerNonUserCode()]
			get
			{
				return _RadioButton136;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				// CheckedChanged fires on both the check and the uncheck, and also when Checked is
				// set from code. The handler has to read Checked rather than assume the button was
				// just selected.
				EventHandler handler = this.RadioButton136_CheckedChanged;
				if (_RadioButton136 != null)
				{
					_RadioButton136.CheckedChanged -= handler;
				}
				_RadioButton136 = value;
				if (_RadioButton136 != null)
				{
					_RadioButton136.CheckedChanged += handler;
				}
			}
		}
		internal virtual RadioButton RadioButton137
		{
			[DebuggerNonUserCode()]
			get
			{
				return _RadioButton137;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				// Same rule as RadioButton136. When both sit in one group, switching between them
				// raises this handler and RadioButton136_CheckedChanged once each.
				EventHandler handler = this.RadioButton137_CheckedChanged;
				if (_RadioButton137 != null)
				{
					_RadioButton137.CheckedChanged -= handler;
				}
				_RadioButton137 = value;
				if (_RadioButton137 != null)
				{
					_RadioButton137.CheckedChanged += handler;
				}
			}
		}
		internal virtual Button Button469
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Button469;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				EventHandler handler = this.Button469_Click;
				if (_Button469 != null)
				{
					_Button469.Click -= handler;
				}
				_Button469 = value;
				if (_Button469 != null)
				{
					_Button469.Click += handler;
				}
			}
		}
		internal virtual Label Label284
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Label284;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				_Label284 = value;
			}
		}
		/// <summary>
		/// The panel is a plain container. Replacing it does not move the controls placed inside
		/// the old one.
		/// </summary>
		internal virtual Panel Panel59
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Panel59;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				_Panel59 = value;
			}
		}
		internal virtual Button Button470
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Button470;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				EventHandler handler = this.Button470_Click;
				if (_Button470 != null)
				{
					_Button470.Click -= handler;
				}
				_Button470 = value;
				if (_Button470 != null)
				{
					_Button470.Click += handler;
				}
			}
		}
		internal virtual Button Button474
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Button474;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				EventHandler handler = this.Button474_Click;
				if (_Button474 != null)
				{
					_Button474.Click -= handler;
				}
				_Button474 = value;
				if (_Button474 != null)
				{
					_Button474.Click += handler;
				}
			}
		}
		internal virtual Label Label299
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Label299;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				_Label299 = value;
			}
		}
		internal virtual Label Label300
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Label300;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				_Label300 = value;
			}
		}
		/// <summary>
		/// CheckedChanged also fires when Checked is assigned from code. Setting it inside the
		/// handler for CheckBox57 and the reverse would bounce events back and forth.
		/// </summary>
		internal virtual CheckBox CheckBox56
		{
			[DebuggerNonUserCode()]
			get
			{
				return _CheckBox56;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				// The detach/attach order matches the buttons: old instance first, then store,
				// then the new instance.
				EventHandler handler = this.CheckBox56_CheckedChanged;
				if (_CheckBox56 != null)
				{
					_CheckBox56.CheckedChanged -= handler;
				}
				_CheckBox56 = value;
				if (_CheckBox56 != null)
				{
					_CheckBox56.CheckedChanged += handler;
				}
			}
		}
		internal virtual CheckBox CheckBox57
		{
			[DebuggerNonUserCode()]
			get
			{
				return _CheckBox57;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				// Same wiring as CheckBox56, bound to CheckBox57_CheckedChanged.
				EventHandler handler = this.CheckBox57_CheckedChanged;
				if (_CheckBox57 != null)
				{
					_CheckBox57.CheckedChanged -= handler;
				}
				_CheckBox57 = value;
				if (_CheckBox57 != null)
				{
					_CheckBox57.CheckedChanged += handler;
				}
			}
		}
		internal virtual Label Label301
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Label301;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				_Label301 = value;
			}
		}
		internal virtual Label Label302
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Label302;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				_Label302 = value;
			}
		}
		internal virtual Label Label303
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Label303;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				_Label303 = value;
			}
		}
		internal virtual Button Button471
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Button471;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				EventHandler handler = this.Button471_Click;
				if (_Button471 != null)
				{
					_Button471.Click -= handler;
				}
				_Button471 = value;
				if (_Button471 != null)
				{
					_Button471.Click += handler;
				}
			}
		}
		internal virtual Label Label304
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Label304;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				_Label304 = value;
			}
		}
		internal virtual Button Button472
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Button472;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				EventHandler handler = this.Button472_Click;
				if (_Button472 != null)
				{
					_Button472.Click -= handler;
				}
				_Button472 = value;
				if (_Button472 != null)
				{
					_Button472.Click += handler;
				}
			}
		}
		internal virtual Button Button473
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Button473;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				EventHandler handler = this.Button473_Click;
				if (_Button473 != null)
				{
					_Button473.Click -= handler;
				}
				_Button473 = value;
				if (_Button473 != null)
				{
					_Button473.Click += handler;
				}
			}
		}
		internal virtual Button Button475
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Button475;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				EventHandler handler = this.Button475_Click;
				if (_Button475 != null)
				{
					_Button475.Click -= handler;
				}
				_Button475 = value;
				if (_Button475 != null)
				{
					_Button475.Click += handler;
				}
			}
		}
		internal virtual Button Button476
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Button476;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				EventHandler handler = this.Button476_Click;
				if (_Button476 != null)
				{
					_Button476.Click -= handler;
				}
				_Button476 = value;
				if (_Button476 != null)
				{
					_Button476.Click += handler;
				}
			}
		}
		internal virtual Button Button477
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Button477;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				EventHandler handler = this.Button477_Click;
				if (_Button477 != null)
				{
					_Button477.Click -= handler;
				}
				_Button477 = value;
				if (_Button477 != null)
				{
					_Button477.Click += handler;
				}
			}
		}
		internal virtual Button Button478
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Button478;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				EventHandler handler = this.Button478_Click;
				if (_Button478 != null)
				{
					_Button478.Click -= handler;
				}
				_Button478 = value;
				if (_Button478 != null)
				{
					_Button478.Click += handler;
				}
			}
		}
		internal virtual Button Button479
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Button479;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				EventHandler handler = this.Button479_Click;
				if (_Button479 != null)
				{
					_Button479.Click -= handler;
				}
				_Button479 = value;
				if (_Button479 != null)
				{
					_Button479.Click += handler;
				}
			}
		}
		internal virtual Label Label305
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Label305;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				_Label305 = value;
			}
		}
		internal virtual Button Button480
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Button480;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set
			{
				// The last wired button follows the same rule. Overriding this virtual property in
				// a derived form replaces the setter, and the handler is not attached unless the
				// override calls the base setter.
				EventHandler handler = this.Button480_Click;
				if (_Button480 != null)
				{
					_Button480.Click -= handler;
				}
				_Button480 = value;
				if (_Button480 != null)
				{
					_Button480.Click += handler;
				}
			}
		}
	}
}
