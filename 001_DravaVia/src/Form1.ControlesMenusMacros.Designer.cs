using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Diagnostics;
using System.Runtime.CompilerServices;
using System.Windows.Forms;


namespace DravaVia
{
    public partial class Form1 : Form
    {
        internal virtual Button Button481
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Button481;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                EventHandler value2 = Button481_Click;
                if (_Button481 != null)
                {
                    _Button481.Click -= value2;
                }

                _Button481 = value;
                if (_Button481 != null)
                {
                    _Button481.Click += value2;
                }
            }
        }

        internal virtual CheckBox CheckBox58
        {
            [DebuggerNonUserCode()]
            get
            {
                return _CheckBox58;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _CheckBox58 = value;
            }
        }

        internal virtual Panel Panel60
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Panel60;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Panel60 = value;
            }
        }

        internal virtual Button Button483
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Button483;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                EventHandler value2 = Button483_Click;
                if (_Button483 != null)
                {
                    _Button483.Click -= value2;
                }

                _Button483 = value;
                if (_Button483 != null)
                {
                    _Button483.Click += value2;
                }
            }
        }

        internal virtual Label Label306
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label306;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label306 = value;
            }
        }

        internal virtual Label Label307
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label307;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label307 = value;
            }
        }

        internal virtual GroupBox GroupBox124
        {
            [DebuggerNonUserCode()]
            get
            {
                return _GroupBox124;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _GroupBox124 = value;
            }
        }

        internal virtual RadioButton RadioButton138
        {
            [DebuggerNonUserCode()]
            get
            {
                return _RadioButton138;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                EventHandler value2 = RadioButton138_CheckedChanged;
                if (_RadioButton138 != null)
                {
                    _RadioButton138.CheckedChanged -= value2;
                }

                _RadioButton138 = value;
                if (_RadioButton138 != null)
                {
                    _RadioButton138.CheckedChanged += value2;
                }
            }
        }

        internal virtual RadioButton RadioButton139
        {
            [DebuggerNonUserCode()]
            get
            {
                return _RadioButton139;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                EventHandler value2 = RadioButton139_CheckedChanged;
                if (_RadioButton139 != null)
                {
                    _RadioButton139.CheckedChanged -= value2;
                }

                _RadioButton139 = value;
                if (_RadioButton139 != null)
                {
                    _RadioButton139.CheckedChanged += value2;
                }
            }
        }

        internal virtual RadioButton RadioButton140
        {
            [DebuggerNonUserCode()]
            get
            {
                return _RadioButton140;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                EventHandler value2 = RadioButton140_CheckedChanged;
                if (_RadioButton140 != null)
                {
                    _RadioButton140.CheckedChanged -= value2;
                }

                _RadioButton140 = value;
                if (_RadioButton140 != null)
                {
                    _RadioButton140.CheckedChanged += value2;
                }
            }
        }

        internal virtual ComboBox ComboBox5
        {
            [DebuggerNonUserCode()]
            get
            {
                return _ComboBox5;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                EventHandler value2 = ComboBox5_SelectedIndexChanged;
                if (_ComboBox5 != null)
                {
                    _ComboBox5.SelectedIndexChanged -= value2;
                }

                _ComboBox5 = value;
                if (_ComboBox5 != null)
                {
                    _ComboBox5.SelectedIndexChanged += value2;
                }
            }
        }

        internal virtual Label Label308
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label308;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label308 = value;
            }
        }

        internal virtual GroupBox GroupBox125
        {
            [DebuggerNonUserCode()]
            get
            {
                return _GroupBox125;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _GroupBox125 = value;
            }
        }

        internal virtual NumericUpDown NumericUpDown110
        {
            [DebuggerNonUserCode()]
            get
            {
                return _NumericUpDown110;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _NumericUpDown110 = value;
            }
        }

        internal virtual Label Label309
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label309;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label309 = value;
            }
        }

        internal virtual Label Label310
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label310;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label310 = value;
            }
        }

        internal virtual NumericUpDown NumericUpDown111
        {
            [DebuggerNonUserCode()]
            get
            {
                return _NumericUpDown111;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _NumericUpDown111 = value;
            }
        }

        internal virtual Label Label311
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label311;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label311 = value;
            }
        }

        internal virtual NumericUpDown NumericUpDown112
        {
            [DebuggerNonUserCode()]
            get
            {
                return _NumericUpDown112;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _NumericUpDown112 = value;
            }
        }

        internal virtual Label Label312
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label312;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label312 = value;
            }
        }

        internal virtual NumericUpDown NumericUpDown113
        {
            [DebuggerNonUserCode()]
            get
            {
                return _NumericUpDown113;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _NumericUpDown113 = value;
            }
        }

        internal virtual NumericUpDown NumericUpDown114
        {
            [DebuggerNonUserCode()]
            get
            {
                return _NumericUpDown114;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _NumericUpDown114 = value;
            }
        }

        internal virtual Label Label313
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label313;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label313 = value;
            }
        }

        internal virtual GroupBox GroupBox126
        {
            [DebuggerNonUserCode()]
            get
            {
                return _GroupBox126;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _GroupBox126 = value;
            }
        }

        internal virtual Label Label314
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label314;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label314 = value;
            }
        }

        internal virtual ComboBox ComboBox4
        {
            [DebuggerNonUserCode()]
            get
            {
                return _ComboBox4;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _ComboBox4 = value;
            }
        }

        internal virtual NumericUpDown NumericUpDown115
        {
            [DebuggerNonUserCode()]
            get
            {
                return _NumericUpDown115;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _NumericUpDown115 = value;
            }
        }

        internal virtual Label Label315
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label315;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label315 = value;
            }
        }

        internal virtual Label Label316
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label316;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label316 = value;
            }
        }

        internal virtual Button Button482
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Button482;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                EventHandler value2 = Button482_Click;
                if (_Button482 != null)
                {
                    _Button482.Click -= value2;
                }

                _Button482 = value;
                if (_Button482 != null)
                {
                    _Button482.Click += value2;
                }
            }
        }

        internal virtual Button Button484
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Button484;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                EventHandler value2 = Button484_Click;
                if (_Button484 != null)
                {
                    _Button484.Click -= value2;
                }

                _Button484 = value;
                if (_Button484 != null)
                {
                    _Button484.Click += value2;
                }
            }
        }

        internal virtual Button Button485
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Button485;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                EventHandler value2 = Button485_Click;
                if (_Button485 != null)
                {
                    _Button485.Click -= value2;
                }

                _Button485 = value;
                if (_Button485 != null)
                {
                    _Button485.Click += value2;
                }
            }
        }

        internal virtual MenuItem MenuItem59
        {
            [DebuggerNonUserCode()]
            get
            {
                return _MenuItem59;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _MenuItem59 = value;
            }
        }

        internal virtual MenuItem MenuItem60
        {
            [DebuggerNonUserCode()]
            get
            {
                return _MenuItem60;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _MenuItem60 = value;
            }
        }

        internal virtual MenuItem MenuItem61
        {
            [DebuggerNonUserCode()]
            get
            {
                return _MenuItem61;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                EventHandler value2 = MenuItem61_Click;
                if (_MenuItem61 != null)
                {
                    _MenuItem61.Click -= value2;
                }

                _MenuItem61 = value;
                if (_MenuItem61 != null)
                {
                    _MenuItem61.Click += value2;
                }
            }
        }

        internal virtual MenuItem MenuItem62
        {
            [DebuggerNonUserCode()]
            get
            {
                return _MenuItem62;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                EventHandler value2 = MenuItem62_Click;
                if (_MenuItem62 != null)
                {
                    _MenuItem62.Click -= value2;
                }

                _MenuItem62 = value;
                if (_MenuItem62 != null)
                {
                    _MenuItem62.Click += value2;
                }
            }
        }

        internal virtual MenuItem MenuItem63
        {
            [DebuggerNonUserCode()]
            get
            {
                return _MenuItem63;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                EventHandler value2 = MenuItem63_Click;
                if (_MenuItem63 != null)
                {
                    _MenuItem63.Click -= value2;
                }

                _MenuItem63 = value;
                if (_MenuItem63 != null)
                {
                    _MenuItem63.Click += value2;
                }
            }
        }

        internal virtual MenuItem MenuItem64
        {
            [DebuggerNonUserCode()]
            get
            {
                return _MenuItem64;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _MenuItem64 = value;
            }
        }

        internal virtual MenuItem MenuItem65
        {
            [DebuggerNonUserCode()]
            get
            {
                return _MenuItem65;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                EventHandler value2 = MenuItem65_Click;
                if (_MenuItem65 != null)
                {
                    _MenuItem65.Click -= value2;
                }

                _MenuItem65 = value;
                if (_MenuItem65 != null)
                {
                    _MenuItem65.Click += value2;
                }
            }
        }

        internal virtual MenuItem MenuItem66
        {
            [DebuggerNonUserCode()]
            get
            {
                return _MenuItem66;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                EventHandler value2 = MenuItem66_Click;
                if (_MenuItem66 != null)
                {
                    _MenuItem66.Click -= value2;
                }

                _MenuItem66 = value;
                if (_MenuItem66 != null)
                {
                    _MenuItem66.Click += value2;
                }
            }
        }

        internal virtual MenuItem MenuItem67
        {
            [DebuggerNonUserCode()]
            get
            {
                return _MenuItem67;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                EventHandler value2 = MenuItem67_Click;
                if (_MenuItem67 != null)
                {
                    _MenuItem67.Click -= value2;
                }

                _MenuItem67 = value;
                if (_MenuItem67 != null)
                {
                    _MenuItem67.Click += value2;
                }
            }
        }

        internal virtual MenuItem MenuItem68
        {
            [DebuggerNonUserCode()]
            get
            {
                return _MenuItem68;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                EventHandler value2 = MenuItem68_Click;
                if (_MenuItem68 != null)
                {
                    _MenuItem68.Click -= value2;
                }

                _MenuItem68 = value;
                if (_MenuItem68 != null)
                {
                    _MenuItem68.Click += value2;
                }
            }
        }

        internal virtual MenuItem MenuItem69
        {
            [DebuggerNonUserCode()]
            get
            {
                return _MenuItem69;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _MenuItem69 = value;
            }
        }

        internal virtual MenuItem MenuItem70
        {
            [DebuggerNonUserCode()]
            get
            {
                return _MenuItem70;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _MenuItem70 = value;
            }
        }

        internal virtual MenuItem MenuItem71
        {
            [DebuggerNonUserCode()]
            get
            {
                return _MenuItem71;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                EventHandler value2 = MenuItem71_Click;
                if (_MenuItem71 != null)
                {
                    _MenuItem71.Click -= value2;
                }

                _MenuItem71 = value;
                if (_MenuItem71 != null)
                {
                    _MenuItem71.Click += value2;
                }
            }
        }

        internal virtual MenuItem MenuItem72
        {
            [DebuggerNonUserCode()]
            get
            {
                return _MenuItem72;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                EventHandler value2 = MenuItem72_Click;
                if (_MenuItem72 != null)
                {
                    _MenuItem72.Click -= value2;
                }

                _MenuItem72 = value;
                if (_MenuItem72 != null)
                {
                    _MenuItem72.Click += value2;
                }
            }
        }

        internal virtual MenuItem MenuItem73
        {
            [DebuggerNonUserCode()]
            get
            {
                return _MenuItem73;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                EventHandler value2 = MenuItem73_Click;
                if (_MenuItem73 != null)
                {
                    _MenuItem73.Click -= value2;
                }

                _MenuItem73 = value;
                if (_MenuItem73 != null)
                {
                    _MenuItem73.Click += value2;
                }
            }
        }

        internal virtual MenuItem MenuItem74
        {
            [DebuggerNonUserCode()]
            get
            {
                return _MenuItem74;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                EventHandler value2 = MenuItem74_Click;
                if (_MenuItem74 != null)
                {
                    _MenuItem74.Click -= value2;
                }

                _MenuItem74 = value;
                if (_MenuItem74 != null)
                {
                    _MenuItem74.Click += value2;
                }
            }
        }

        internal virtual MenuItem MenuItem75
        {
            [DebuggerNonUserCode()]
            get
            {
                return _MenuItem75;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                EventHandler value2 = MenuItem75_Click;
                if (_MenuItem75 != null)
                {
                    _MenuItem75.Click -= value2;
                }

                _MenuItem75 = value;
                if (_MenuItem75 != null)
                {
                    _MenuItem75.Click += value2;
                }
            }
        }

        internal virtual MenuItem MenuItem76
        {
            [DebuggerNonUserCode()]
            get
            {
                return _MenuItem76;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                EventHandler value2 = MenuItem76_Click;
                if (_MenuItem76 != null)
                {
                    _MenuItem76.Click -= value2;
                }

                _MenuItem76 = value;
                if (_MenuItem76 != null)
                {
                    _MenuItem76.Click += value2;
                }
            }
        }

        internal virtual Button Button486
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Button486;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                EventHandler value2 = Button486_Click;
                if (_Button486 != null)
                {
                    _Button486.Click -= value2;
                }

                _Button486 = value;
                if (_Button486 != null)
                {
                    _Button486.Click += value2;
                }
            }
        }

        internal virtual MenuItem MenuItem77
        {
            [DebuggerNonUserCode()]
            get
            {
                return _MenuItem77;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _MenuItem77 = value;
            }
        }

        internal virtual MenuItem MenuItem78
        {
            [DebuggerNonUserCode()]
            get
            {
                return _MenuItem78;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                EventHandler value2 = MenuItem78_Click;
                if (_MenuItem78 != null)
                {
                    _MenuItem78.Click -= value2;
                }

                _MenuItem78 = value;
                if (_MenuItem78 != null)
                {
                    _MenuItem78.Click += value2;
                }
            }
        }

        internal virtual PictureBox PictureBox90
        {
            [DebuggerNonUserCode()]
            get
            {
                return _PictureBox90;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _PictureBox90 = value;
            }
        }

        internal virtual PictureBox PictureBox89
        {
            [DebuggerNonUserCode()]
            get
            {
                return _PictureBox89;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _PictureBox89 = value;
            }
        }

        internal virtual RadioButton RadioButton141
        {
            [DebuggerNonUserCode()]
            get
            {
                return _RadioButton141;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _RadioButton141 = value;
            }
        }

        internal virtual CheckBox CheckBox59
        {
            [DebuggerNonUserCode()]
            get
            {
                return _CheckBox59;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _CheckBox59 = value;
            }
        }

        internal virtual CheckBox CheckBox60
        {
            [DebuggerNonUserCode()]
            get
            {
                return _CheckBox60;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _CheckBox60 = value;
            }
        }

        internal virtual PictureBox PictureBox91
        {
            [DebuggerNonUserCode()]
            get
            {
                return _PictureBox91;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _PictureBox91 = value;
            }
        }

        internal virtual PictureBox PictureBox92
        {
            [DebuggerNonUserCode()]
            get
            {
                return _PictureBox92;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _PictureBox92 = value;
            }
        }

        internal virtual MenuItem MenuItem80
        {
            [DebuggerNonUserCode()]
            get
            {
                return _MenuItem80;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                EventHandler value2 = MenuItem80_Click;
                if (_MenuItem80 != null)
                {
                    _MenuItem80.Click -= value2;
                }

                _MenuItem80 = value;
                if (_MenuItem80 != null)
                {
                    _MenuItem80.Click += value2;
                }
            }
        }

        internal virtual MenuItem MenuItem79
        {
            [DebuggerNonUserCode()]
            get
            {
                return _MenuItem79;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                EventHandler value2 = MenuItem79_Click;
                if (_MenuItem79 != null)
                {
                    _MenuItem79.Click -= value2;
                }

                _MenuItem79 = value;
                if (_MenuItem79 != null)
                {
                    _MenuItem79.Click += value2;
                }
            }
        }

        internal virtual MenuItem MenuItem81
        {
            [DebuggerNonUserCode()]
            get
            {
                return _MenuItem81;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                EventHandler value2 = MenuItem81_Click;
                if (_MenuItem81 != null)
                {
                    _MenuItem81.Click -= value2;
                }

                _MenuItem81 = value;
                if (_MenuItem81 != null)
                {
                    _MenuItem81.Click += value2;
                }
            }
        }

        internal virtual MenuItem MenuItem82
        {
            [DebuggerNonUserCode()]
            get
            {
                return _MenuItem82;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _MenuItem82 = value;
            }
        }
    }
}
