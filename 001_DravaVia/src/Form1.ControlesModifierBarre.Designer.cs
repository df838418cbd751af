using Microsoft.VisualBasic;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
namespace DravaVia
{
	public partial class Form1 : Form
	{
		internal virtual Button Button141
		{
			get { return _Button141; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_Button141 != null) _Button141.Click -= Button141_Click;
				_Button141 = value;
				if (_Button141 != null) _Button141.Click += Button141_Click;
			}
		}
		internal virtual GroupBox GroupBox36 { get; set; }
		internal virtual Button Button142
		{
			get { return _Button142; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_Button142 != null) _Button142.Click -= Button142_Click;
				_Button142 = value;
				if (_Button142 != null) _Button142.Click += Button142_Click;
			}
		}
		internal virtual Label Label51 { get; set; }
		internal virtual Button Button143
		{
			get { return _Button143; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_Button143 != null) _Button143.Click -= Button143_Click;
				_Button143 = value;
				if (_Button143 != null) _Button143.Click += Button143_Click;
			}
		}
		internal virtual Button Button144
		{
			get { return _Button144; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_Button144 != null) _Button144.Click -= Button144_Click;
				_Button144 = value;
				if (_Button144 != null) _Button144.Click += Button144_Click;
			}
		}
		internal virtual Button Button145
		{
			get { return _Button145; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_Button145 != null) _Button145.Click -= Button145_Click;
				_Button145 = value;
				if (_Button145 != null) _Button145.Click += Button145_Click;
			}
		}
		internal virtual Button Button146
		{
			get { return _Button146; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_Button146 != null) _Button146.Click -= Button146_Click;
				_Button146 = value;
				if (_Button146 != null) _Button146.Click += Button146_Click;
			}
		}
		internal virtual Button Button147
		{
			get { return _Button147; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_Button147 != null) _Button147.Click -= Button147_Click;
				_Button147 = value;
				if (_Button147 != null) _Button147.Click += Button147_Click;
			}
		}
		internal virtual CheckBox CheckBox1
		{
			get { return _CheckBox1; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_CheckBox1 != null) _CheckBox1.CheckedChanged -= CheckBox1_CheckedChanged;
				_CheckBox1 = value;
				if (_CheckBox1 != null) _CheckBox1.CheckedChanged += CheckBox1_CheckedChanged;
			}
		}
		internal virtual CheckBox CheckBox2
		{
			get { return _CheckBox2; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_CheckBox2 != null) _CheckBox2.CheckedChanged -= CheckBox2_CheckedChanged;
				_CheckBox2 = value;
				if (_CheckBox2 != null) _CheckBox2.CheckedChanged += CheckBox2_CheckedChanged;
			}
		}
		internal virtual NumericUpDown NumericUpDown2
		{
			get { return _NumericUpDown2; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_NumericUpDown2 != null)
				{
					_NumericUpDown2.ValueChanged -= NumericUpDown2_ValueChanged;
					_NumericUpDown2.KeyPress -= NumericUpDown2_KeyPress;
				}
				_NumericUpDown2 = value;
				if (_NumericUpDown2 != null)
				{
					_NumericUpDown2.ValueChanged += NumericUpDown2_ValueChanged;
					_NumericUpDown2.KeyPress += NumericUpDown2_KeyPress;
				}
			}
		}
		internal virtual Label Label52 { get; set; }
		internal virtual NumericUpDown NumericUpDown47
		{
			get { return _NumericUpDown47; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_NumericUpDown47 != null) _NumericUpDown47.KeyPress -= NumericUpDown47_KeyPress;
				_NumericUpDown47 = value;
				if (_NumericUpDown47 != null) _NumericUpDown47.KeyPress += NumericUpDown47_KeyPress;
			}
		}
		internal virtual Label Label76 { get; set; }
		internal virtual Label Label77 { get; set; }
		internal virtual NumericUpDown NumericUpDown48
		{
			get { return _NumericUpDown48; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_NumericUpDown48 != null) _NumericUpDown48.KeyPress -= NumericUpDown48_KeyPress;
				_NumericUpDown48 = value;
				if (_NumericUpDown48 != null) _NumericUpDown48.KeyPress += NumericUpDown48_KeyPress;
			}
		}
		internal virtual NumericUpDown NumericUpDown32
		{
			get { return _NumericUpDown32; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_NumericUpDown32 != null) _NumericUpDown32.KeyPress -= NumericUpDown32_KeyPress;
				_NumericUpDown32 = value;
				if (_NumericUpDown32 != null) _NumericUpDown32.KeyPress += NumericUpDown32_KeyPress;
			}
		}
		internal virtual Label Label53 { get; set; }
		internal virtual Button Button148
		{
			get { return _Button148; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_Button148 != null) _Button148.Click -= Button148_Click;
				_Button148 = value;
				if (_Button148 != null) _Button148.Click += Button148_Click;
			}
		}
		internal virtual Button Button149
		{
			get { return _Button149; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_Button149 != null) _Button149.Click -= Button149_Click;
				_Button149 = value;
				if (_Button149 != null) _Button149.Click += Button149_Click;
			}
		}
		internal virtual NumericUpDown NumericUpDown33
		{
			get { return _NumericUpDown33; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_NumericUpDown33 != null) _NumericUpDown33.KeyPress -= NumericUpDown33_KeyPress;
				_NumericUpDown33 = value;
				if (_NumericUpDown33 != null) _NumericUpDown33.KeyPress += NumericUpDown33_KeyPress;
			}
		}
		internal virtual GroupBox GroupBox39 { get; set; }
		internal virtual Label Label55 { get; set; }
		internal virtual GroupBox GroupBox40 { get; set; }
		internal virtual Button Button150
		{
			get { return _Button150; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_Button150 != null) _Button150.Click -= Button150_Click;
				_Button150 = value;
				if (_Button150 != null) _Button150.Click += Button150_Click;
			}
		}
		internal virtual Button Button151
		{
			get { return _Button151; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_Button151 != null) _Button151.Click -= Button151_Click;
				_Button151 = value;
				if (_Button151 != null) _Button151.Click += Button151_Click;
			}
		}
		internal virtual RadioButton RadioButton31 { get; set; }
		internal virtual RadioButton RadioButton32 { get; set; }
		internal virtual RadioButton RadioButton33 { get; set; }
		internal virtual RadioButton RadioButton34 { get; set; }
		internal virtual RadioButton RadioButton35 { get; set; }
		internal virtual RadioButton RadioButton36 { get; set; }
		internal virtual PictureBox PictureBox19 { get; set; }
		internal virtual PictureBox PictureBox39 { get; set; }
		internal virtual PictureBox PictureBox40 { get; set; }
		internal virtual PictureBox PictureBox41 { get; set; }
		internal virtual PictureBox PictureBox42 { get; set; }
		internal virtual PictureBox PictureBox43 { get; set; }
		internal virtual PictureBox PictureBox44 { get; set; }
		internal virtual PictureBox PictureBox45 { get; set; }
		internal virtual PictureBox PictureBox46 { get; set; }
		internal virtual PictureBox PictureBox47 { get; set; }
		internal virtual PictureBox PictureBox48 { get; set; }
		internal virtual PictureBox PictureBox49 { get; set; }
		internal virtual GroupBox GroupBox43 { get; set; }
		internal virtual RadioButton RadioButton41
		{
			get { return _RadioButton41; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_RadioButton41 != null) _RadioButton41.CheckedChanged -= RadioButton41_CheckedChanged;
				_RadioButton41 = value;
				if (_RadioButton41 != null) _RadioButton41.CheckedChanged += RadioButton41_CheckedChanged;
			}
		}
		internal virtual RadioButton RadioButton42
		{
			get { return _RadioButton42; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_RadioButton42 != null) _RadioButton42.CheckedChanged -= RadioButton42_CheckedChanged;
				_RadioButton42 = value;
				if (_RadioButton42 != null) _RadioButton42.CheckedChanged += RadioButton42_CheckedChanged;
			}
		}
		internal virtual MenuItem MenuItem32 { get; set; }
		internal virtual MenuItem MenuItem18 { get; set; }
		internal virtual MenuItem MenuItem20 { get; set; }
		internal virtual Label Label56 { get; set; }
		internal virtual Button Button152
		{
			get { return _Button152; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_Button152 != null) _Button152.Click -= Button152_Click;
				_Button152 = value;
				if (_Button152 != null) _Button152.Click += Button152_Click;
			}
		}
		internal virtual Label Label57 { get; set; }
		internal virtual Button Button153
		{
			get { return _Button153; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_Button153 != null) _Button153.Click -= Button153_Click;
				_Button153 = value;
				if (_Button153 != null) _Button153.Click += Button153_Click;
			}
		}
		internal virtual GroupBox GroupBox44 { get; set; }
		internal virtual RadioButton RadioButton43
		{
			get { return _RadioButton43; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_RadioButton43 != null) _RadioButton43.CheckedChanged -= RadioButton43_CheckedChanged;
				_RadioButton43 = value;
				if (_RadioButton43 != null) _RadioButton43.CheckedChanged += RadioButton43_CheckedChanged;
			}
		}
		internal virtual RadioButton RadioButton44
		{
			get { return _RadioButton44; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_RadioButton44 != null) _RadioButton44.CheckedChanged -= RadioButton44_CheckedChanged;
				_RadioButton44 = value;
				if (_RadioButton44 != null) _RadioButton44.CheckedChanged += RadioButton44_CheckedChanged;
			}
		}
	}
}
