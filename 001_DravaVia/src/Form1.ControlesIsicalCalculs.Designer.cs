using Microsoft.VisualBasic.CompilerServices;
namespace DravaVia
{
	public partial class Form1 : global::System.Windows.Forms.Form
	{
		internal virtual global::System.Windows.Forms.NumericUpDown NumericUpDown83
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _NumericUpDown83;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				global::System.Windows.Forms.KeyPressEventHandler value2 = NumericUpDown83_KeyPress;
				if (_NumericUpDown83 != null)
				{
					_NumericUpDown83.KeyPress -= value2;
				}
				_NumericUpDown83 = value;
				if (_NumericUpDown83 != null)
				{
					_NumericUpDown83.KeyPress += value2;
				}
			}
		}

		internal virtual global::System.Windows.Forms.Label Label195
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _Label195;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				_Label195 = value;
			}
		}

		internal virtual global::System.Windows.Forms.Label Label196
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _Label196;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				_Label196 = value;
			}
		}

		internal virtual global::System.Windows.Forms.Label Label197
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _Label197;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				_Label197 = value;
			}
		}

		internal virtual global::System.Windows.Forms.Label Label198
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _Label198;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				_Label198 = value;
			}
		}

		internal virtual global::System.Windows.Forms.Label Label199
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _Label199;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				_Label199 = value;
			}
		}

		internal virtual global::System.Windows.Forms.Label Label200
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _Label200;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				_Label200 = value;
			}
		}

		internal virtual global::System.Windows.Forms.NumericUpDown NumericUpDown84
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _NumericUpDown84;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				global::System.Windows.Forms.KeyPressEventHandler value2 = NumericUpDown84_KeyPress;
				if (_NumericUpDown84 != null)
				{
					_NumericUpDown84.KeyPress -= value2;
				}
				_NumericUpDown84 = value;
				if (_NumericUpDown84 != null)
				{
					_NumericUpDown84.KeyPress += value2;
				}
			}
		}

		internal virtual global::System.Windows.Forms.Label Label201
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _Label201;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				_Label201 = value;
			}
		}

		internal virtual global::System.Windows.Forms.NumericUpDown NumericUpDown85
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _NumericUpDown85;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				global::System.Windows.Forms.KeyPressEventHandler value2 = NumericUpDown85_KeyPress;
				if (_NumericUpDown85 != null)
				{
					_NumericUpDown85.KeyPress -= value2;
				}
				_NumericUpDown85 = value;
				if (_NumericUpDown85 != null)
				{
					_NumericUpDown85.KeyPress += value2;
				}
			}
		}

		internal virtual global::System.Windows.Forms.Label Label202
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _Label202;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				_Label202 = value;
			}
		}

		internal virtual global::System.Windows.Forms.Label Label203
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _Label203;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				_Label203 = value;
			}
		}

		internal virtual global::System.Windows.Forms.NumericUpDown NumericUpDown86
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _NumericUpDown86;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				global::System.Windows.Forms.KeyPressEventHandler value2 = NumericUpDown86_KeyPress;
				if (_NumericUpDown86 != null)
				{
					_NumericUpDown86.KeyPress -= value2;
				}
				_NumericUpDown86 = value;
				if (_NumericUpDown86 != null)
				{
					_NumericUpDown86.KeyPress += value2;
				}
			}
		}

		internal virtual global::System.Windows.Forms.NumericUpDown NumericUpDown87
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _NumericUpDown87;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				global::System.Windows.Forms.KeyPressEventHandler value2 = NumericUpDown87_KeyPress;
				if (_NumericUpDown87 != null)
				{
					_NumericUpDown87.KeyPress -= value2;
				}
				_NumericUpDown87 = value;
				if (_NumericUpDown87 != null)
				{
					_NumericUpDown87.KeyPress += value2;
				}
			}
		}

		internal virtual global::System.Windows.Forms.Label Label204
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _Label204;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				_Label204 = value;
			}
		}

		internal virtual global::System.Windows.Forms.NumericUpDown NumericUpDown88
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _NumericUpDown88;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				global::System.Windows.Forms.KeyPressEventHandler value2 = NumericUpDown88_KeyPress;
				if (_NumericUpDown88 != null)
				{
					_NumericUpDown88.KeyPress -= value2;
				}
				_NumericUpDown88 = value;
				if (_NumericUpDown88 != null)
				{
					_NumericUpDown88.KeyPress += value2;
				}
			}
		}

		internal virtual global::System.Windows.Forms.Label Label205
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _Label205;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				_Label205 = value;
			}
		}

		internal virtual global::System.Windows.Forms.Label Label206
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _Label206;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				_Label206 = value;
			}
		}

		internal virtual global::System.Windows.Forms.NumericUpDown NumericUpDown89
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _NumericUpDown89;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				global::System.Windows.Forms.KeyPressEventHandler value2 = NumericUpDown89_KeyPress;
				if (_NumericUpDown89 != null)
				{
					_NumericUpDown89.KeyPress -= value2;
				}
				_NumericUpDown89 = value;
				if (_NumericUpDown89 != null)
				{
					_NumericUpDown89.KeyPress += value2;
				}
			}
		}

		internal virtual global::System.Windows.Forms.NumericUpDown NumericUpDown90
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _NumericUpDown90;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				global::System.Windows.Forms.KeyPressEventHandler value2 = NumericUpDown90_KeyPress;
				if (_NumericUpDown90 != null)
				{
					_NumericUpDown90.KeyPress -= value2;
				}
				_NumericUpDown90 = value;
				if (_NumericUpDown90 != null)
				{
					_NumericUpDown90.KeyPress += value2;
				}
			}
		}

		internal virtual global::System.Windows.Forms.Label Label207
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _Label207;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				_Label207 = value;
			}
		}

		internal virtual global::System.Windows.Forms.NumericUpDown NumericUpDown91
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _NumericUpDown91;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				global::System.Windows.Forms.KeyPressEventHandler value2 = NumericUpDown91_KeyPress;
				if (_NumericUpDown91 != null)
				{
					_NumericUpDown91.KeyPress -= value2;
				}
				_NumericUpDown91 = value;
				if (_NumericUpDown91 != null)
				{
					_NumericUpDown91.KeyPress += value2;
				}
			}
		}

		internal virtual global::System.Windows.Forms.Label Label208
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _Label208;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				_Label208 = value;
			}
		}

		internal virtual global::System.Windows.Forms.PictureBox PictureBox87
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _PictureBox87;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				_PictureBox87 = value;
			}
		}

		internal virtual global::System.Windows.Forms.GroupBox GroupBox92
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _GroupBox92;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				_GroupBox92 = value;
			}
		}

		internal virtual global::System.Windows.Forms.RadioButton RadioButton106
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _RadioButton106;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				global::System.EventHandler value2 = RadioButton106_CheckedChanged;
				if (_RadioButton106 != null)
				{
					_RadioButton106.CheckedChanged -= value2;
				}
				_RadioButton106 = value;
				if (_RadioButton106 != null)
				{
					_RadioButton106.CheckedChanged += value2;
				}
			}
		}

		internal virtual global::System.Windows.Forms.RadioButton RadioButton107
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _RadioButton107;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				global::System.EventHandler value2 = RadioButton107_CheckedChanged;
				if (_RadioButton107 != null)
				{
					_RadioButton107.CheckedChanged -= value2;
				}
				_RadioButton107 = value;
				if (_RadioButton107 != null)
				{
					_RadioButton107.CheckedChanged += value2;
				}
			}
		}

		internal virtual global::System.Windows.Forms.GroupBox GroupBox93
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _GroupBox93;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				_GroupBox93 = value;
			}
		}

		internal virtual global::System.Windows.Forms.Label Label209
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _Label209;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				_Label209 = value;
			}
		}

		internal virtual global::System.Windows.Forms.Label Label210
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _Label210;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				_Label210 = value;
			}
		}

		internal virtual global::System.Windows.Forms.Label Label211
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _Label211;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				_Label211 = value;
			}
		}

		internal virtual global::System.Windows.Forms.Label Label212
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _Label212;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				_Label212 = value;
			}
		}

		internal virtual global::System.Windows.Forms.Label Label213
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _Label213;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				_Label213 = value;
			}
		}

		internal virtual global::System.Windows.Forms.Label Label214
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _Label214;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				_Label214 = value;
			}
		}

		internal virtual global::System.Windows.Forms.Label Label215
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _Label215;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				_Label215 = value;
			}
		}

		internal virtual global::System.Windows.Forms.Label Label216
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _Label216;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				_Label216 = value;
			}
		}

		internal virtual global::System.Windows.Forms.Label Label217
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _Label217;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				_Label217 = value;
			}
		}

		internal virtual global::System.Windows.Forms.Label Label218
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _Label218;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				_Label218 = value;
			}
		}

		internal virtual global::System.Windows.Forms.Label Label219
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _Label219;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				_Label219 = value;
			}
		}

		internal virtual global::System.Windows.Forms.Label Label220
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _Label220;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				_Label220 = value;
			}
		}

		internal virtual global::System.Windows.Forms.Label Label221
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _Label221;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				_Label221 = value;
			}
		}

		internal virtual global::System.Windows.Forms.Label Label222
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _Label222;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				_Label222 = value;
			}
		}

		internal virtual global::System.Windows.Forms.RadioButton RadioButton108
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _RadioButton108;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				_RadioButton108 = value;
			}
		}

		internal virtual global::System.Windows.Forms.Panel Panel42
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _Panel42;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				_Panel42 = value;
			}
		}

		internal virtual global::System.Windows.Forms.Label Label223
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _Label223;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				_Label223 = value;
			}
		}

		internal virtual global::System.Windows.Forms.NumericUpDown NumericUpDown92
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _NumericUpDown92;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				global::System.EventHandler value2 = NumericUpDown92_ValueChanged;
				global::System.Windows.Forms.KeyPressEventHandler value3 = NumericUpDown92_KeyPress;
				if (_NumericUpDown92 != null)
				{
					_NumericUpDown92.ValueChanged -= value2;
					_NumericUpDown92.KeyPress -= value3;
				}

				_NumericUpDown92 = value;
				if (_NumericUpDown92 != null)
				{
					_NumericUpDown92.ValueChanged += value2;
					_NumericUpDown92.KeyPress += value3;
				}
			}
		}

		internal virtual global::System.Windows.Forms.Label Label224
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _Label224;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				_Label224 = value;
			}
		}

		internal virtual global::System.Windows.Forms.Button Button298
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _Button298;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				global::System.EventHandler value2 = Button298_Click;
				if (_Button298 != null)
				{
					_Button298.Click -= value2;
				}

				_Button298 = value;
				if (_Button298 != null)
				{
					_Button298.Click += value2;
				}
			}
		}

		internal virtual global::System.Windows.Forms.Panel Panel43
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _Panel43;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				_Panel43 = value;
			}
		}

		internal virtual global::System.Windows.Forms.Button Button299
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _Button299;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				global::System.EventHandler value2 = Button299_Click;
				if (_Button299 != null)
				{
					_Button299.Click -= value2;
				}
				_Button299 = value;
				if (_Button299 != null)
				{
					_Button299.Click += value2;
				}
			}
		}

		internal virtual global::System.Windows.Forms.Label Label179
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _Label179;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				_Label179 = value;
			}
		}

		internal virtual global::System.Windows.Forms.NumericUpDown NumericUpDown93
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _NumericUpDown93;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				global::System.Windows.Forms.KeyPressEventHandler value2 = NumericUpDown93_KeyPress;
				if (_NumericUpDown93 != null)
				{
					_NumericUpDown93.KeyPress -= value2;
				}
				_NumericUpDown93 = value;
				if (_NumericUpDown93 != null)
				{
					_NumericUpDown93.KeyPress += value2;
				}
			}
		}

		internal virtual global::System.Windows.Forms.Label Label182
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _Label182;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				_Label182 = value;
			}
		}

		internal virtual global::System.Windows.Forms.Button Button297
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _Button297;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				global::System.EventHandler value2 = Button297_Click;
				if (_Button297 != null)
				{
					_Button297.Click -= value2;
				}
				_Button297 = value;
				if (_Button297 != null)
				{
					_Button297.Click += value2;
				}
			}
		}

		internal virtual global::System.Windows.Forms.Button Button300
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _Button300;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				global::System.EventHandler value2 = Button300_Click;
				if (_Button300 != null)
				{
					_Button300.Click -= value2;
				}
				_Button300 = value;
				if (_Button300 != null)
				{
					_Button300.Click += value2;
				}
			}
		}

		internal virtual global::System.Windows.Forms.GroupBox GroupBox94
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _GroupBox94;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				_GroupBox94 = value;
			}
		}

		internal virtual global::System.Windows.Forms.RadioButton RadioButton109
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _RadioButton109;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				global::System.EventHandler value2 = RadioButton109_CheckedChanged;
				if (_RadioButton109 != null)
				{
					_RadioButton109.CheckedChanged -= value2;
				}
				_RadioButton109 = value;
				if (_RadioButton109 != null)
				{
					_RadioButton109.CheckedChanged += value2;
				}
			}
		}

		internal virtual global::System.Windows.Forms.RadioButton RadioButton110
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _RadioButton110;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				global::System.EventHandler value2 = RadioButton110_CheckedChanged;
				if (_RadioButton110 != null)
				{
					_RadioButton110.CheckedChanged -= value2;
				}
				_RadioButton110 = value;
				if (_RadioButton110 != null)
				{
					_RadioButton110.CheckedChanged += value2;
				}
			}
		}

		internal virtual global::System.Windows.Forms.Button Button301
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _Button301;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				global::System.EventHandler value2 = Button301_Click;
				if (_Button301 != null)
				{
					_Button301.Click -= value2;
				}
				_Button301 = value;
				if (_Button301 != null)
				{
					_Button301.Click += value2;
				}
			}
		}

		internal virtual global::System.Windows.Forms.RadioButton RadioButton111
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _RadioButton111;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				global::System.EventHandler value2 = RadioButton111_CheckedChanged;
				if (_RadioButton111 != null)
				{
					_RadioButton111.CheckedChanged -= value2;
				}
				_RadioButton111 = value;
				if (_RadioButton111 != null)
				{
					_RadioButton111.CheckedChanged += value2;
				}
			}
		}

		internal virtual global::System.Windows.Forms.GroupBox GroupBox95
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _GroupBox95;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				_GroupBox95 = value;
			}
		}

		internal virtual global::System.Windows.Forms.Button Button303
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _Button303;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				global::System.EventHandler value2 = Button303_Click;
				if (_Button303 != null)
				{
					_Button303.Click -= value2;
				}
				_Button303 = value;
				if (_Button303 != null)
				{
					_Button303.Click += value2;
				}
			}
		}

		internal virtual global::System.Windows.Forms.Button Button304
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _Button304;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				global::System.EventHandler value2 = Button304_Click;
				if (_Button304 != null)
				{
					_Button304.Click -= value2;
				}
				_Button304 = value;
				if (_Button304 != null)
				{
					_Button304.Click += value2;
				}
			}
		}

		internal virtual global::System.Windows.Forms.Button Button302
		{
			[global::System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _Button302;
			}
			[global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				global::System.EventHandler value2 = Button302_Click;
				if (_Button302 != null)
				{
					_Button302.Click -= value2;
				}
				_Button302 = value;
				if (_Button302 != null)
				{
					_Button302.Click += value2;
				}
			}
		}
	}
}
