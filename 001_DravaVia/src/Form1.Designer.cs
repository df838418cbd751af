using Microsoft.VisualBasic;
using System;
using System.Diagnostics;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace DravaVia
{
    public partial class Form1 : Form
    {
        internal virtual RadioButton RadioButton23
        {
            [DebuggerNonUserCode]
            get
            {
                return _RadioButton23;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                EventHandler value2 = RadioButton23_CheckedChanged;
                if (_RadioButton23 != null)
                {
                    _RadioButton23.CheckedChanged -= value2;
                }

                _RadioButton23 = value;
                if (_RadioButton23 != null)
                {
                    _RadioButton23.CheckedChanged += value2;
                }
            }
        }


        internal virtual Label Label39
        {
            [DebuggerNonUserCode]
            get
            {
                return _Label39;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _Label39 = value;
            }
        }

        internal virtual Button Button130
        {
            [DebuggerNonUserCode]
            get
            {
                return _Button130;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                EventHandler value2 = Button130_Click;
                if (_Button130 != null)
                {
                    _Button130.Click -= value2;
                }

                _Button130 = value;
                if (_Button130 != null)
                {
                    _Button130.Click += value2;
                }
            }
        }

        internal virtual Button Button131
        {
            [DebuggerNonUserCode]
            get
            {
                return _Button131;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                EventHandler value2 = Button131_Click;
                if (_Button131 != null)
                {
                    _Button131.Click -= value2;
                }

                _Button131 = value;
                if (_Button131 != null)
                {
                    _Button131.Click += value2;
                }
            }
        }

        internal virtual Button Button132
        {
            [DebuggerNonUserCode]
            get
            {
                return _Button132;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                EventHandler value2 = Button132_Click;
                if (_Button132 != null)
                {
                    _Button132.Click -= value2;
                }

                _Button132 = value;
                if (_Button132 != null)
                {
                    _Button132.Click += value2;
                }
            }
        }



        internal virtual GroupBox GroupBox29
        {
            [DebuggerNonUserCode]
            get
            {
                return _GroupBox29;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _GroupBox29 = value;
            }
        }



        internal virtual Label Label40
        {
            [DebuggerNonUserCode]
            get
            {
                return _Label40;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _Label40 = value;
            }
        }

        internal virtual TextBox TextBox2
        {
            [DebuggerNonUserCode]
            get
            {
                return _TextBox2;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                KeyPressEventHandler value2 = TextBox2_KeyPress;
                KeyEventHandler value3 = TextBox2_KeyUp;
                if (_TextBox2 != null)
                {
                    _TextBox2.KeyPress -= value2;
                    _TextBox2.KeyUp -= value3;
                }

                _TextBox2 = value;
                if (_TextBox2 != null)
                {
                    _TextBox2.KeyPress += value2;
                    _TextBox2.KeyUp += value3;
                }
            }
        }

        internal virtual ListBox ListBox1
        {
            [DebuggerNonUserCode]
            get
            {
                return _ListBox1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                EventHandler value2 = ListBox1_SelectedIndexChanged;
                if (_ListBox1 != null)
                {
                    _ListBox1.SelectedIndexChanged -= value2;
                }

                _ListBox1 = value;
                if (_ListBox1 != null)
                {
                    _ListBox1.SelectedIndexChanged += value2;
                }
            }
        }


        internal virtual GroupBox GroupBox30
        {
            [DebuggerNonUserCode]
            get
            {
                return _GroupBox30;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _GroupBox30 = value;
            }
        }




        internal virtual Label Label41
        {
            [DebuggerNonUserCode]
            get
            {
                return _Label41;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _Label41 = value;
            }
        }

        internal virtual Label Label42
        {
            [DebuggerNonUserCode]
            get
            {
                return _Label42;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _Label42 = value;
            }
        }


        internal virtual Label Label43
        {
            [DebuggerNonUserCode]
            get
            {
                return _Label43;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _Label43 = value;
            }
        }


        internal virtual Label Label44
        {
            [DebuggerNonUserCode]
            get
            {
                return _Label44;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _Label44 = value;
            }
        }


        internal virtual GroupBox GroupBox31
        {
            [DebuggerNonUserCode]
            get
            {
                return _GroupBox31;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _GroupBox31 = value;
            }
        }

        internal virtual Label Label45
        {
            [DebuggerNonUserCode]
            get
            {
                return _Label45;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _Label45 = value;
            }
        }

        internal virtual CheckBox CheckBox14
        {
            [DebuggerNonUserCode]
            get
            {
                return _CheckBox14;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                EventHandler value2 = CheckBox14_CheckedChanged;
                if (_CheckBox14 != null)
                {
                    _CheckBox14.CheckedChanged -= value2;
                }

                _CheckBox14 = value;
                if (_CheckBox14 != null)
                {
                    _CheckBox14.CheckedChanged += value2;
                }
            }
        }

        internal virtual CheckBox CheckBox15
        {
            [DebuggerNonUserCode]
            get
            {
                return _CheckBox15;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                EventHandler value2 = CheckBox15_CheckedChanged;
                if (_CheckBox15 != null)
                {
                    _CheckBox15.CheckedChanged -= value2;
                }

                _CheckBox15 = value;
                if (_CheckBox15 != null)
                {
                    _CheckBox15.CheckedChanged += value2;
                }
            }
        }

        internal virtual Label Label46
        {
            [DebuggerNonUserCode]
            get
            {
                return _Label46;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _Label46 = value;
            }
        }

        internal virtual CheckBox CheckBox12
        {
            [DebuggerNonUserCode]
            get
            {
                return _CheckBox12;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                EventHandler value2 = CheckBox12_CheckedChanged;
                if (_CheckBox12 != null)
                {
                    _CheckBox12.CheckedChanged -= value2;
                }

                _CheckBox12 = value;
                if (_CheckBox12 != null)
                {
                    _CheckBox12.CheckedChanged += value2;
                }
            }
        }

        internal virtual CheckBox CheckBox13
        {
            [DebuggerNonUserCode]
            get
            {
                return _CheckBox13;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                EventHandler value2 = CheckBox13_CheckedChanged;
                if (_CheckBox13 != null)
                {
                    _CheckBox13.CheckedChanged -= value2;
                }

                _CheckBox13 = value;
                if (_CheckBox13 != null)
                {
                    _CheckBox13.CheckedChanged += value2;
                }
            }
        }

        internal virtual Label Label47
        {
            [DebuggerNonUserCode]
            get
            {
                return _Label47;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _Label47 = value;
            }
        }

        internal virtual CheckBox CheckBox6
        {
            [DebuggerNonUserCode]
            get
            {
                return _CheckBox6;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                EventHandler value2 = CheckBox6_CheckedChanged;
                if (_CheckBox6 != null)
                {
                    _CheckBox6.CheckedChanged -= value2;
                }

                _CheckBox6 = value;
                if (_CheckBox6 != null)
                {
                    _CheckBox6.CheckedChanged += value2;
                }
            }
        }

        internal virtual CheckBox CheckBox11
        {
            [DebuggerNonUserCode]
            get
            {
                return _CheckBox11;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                EventHandler value2 = CheckBox11_CheckedChanged;
                if (_CheckBox11 != null)
                {
                    _CheckBox11.CheckedChanged -= value2;
                }

                _CheckBox11 = value;
                if (_CheckBox11 != null)
                {
                    _CheckBox11.CheckedChanged += value2;
                }
            }
        }

        internal virtual GroupBox GroupBox32
        {
            [DebuggerNonUserCode]
            get
            {
                return _GroupBox32;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _GroupBox32 = value;
            }
        }

        internal virtual Label Label48
        {
            [DebuggerNonUserCode]
            get
            {
                return _Label48;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _Label48 = value;
            }
        }


        internal virtual GroupBox GroupBox33
        {
            [DebuggerNonUserCode]
            get
            {
                return _GroupBox33;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _GroupBox33 = value;
            }
        }



        internal virtual Button Button133
        {
            [DebuggerNonUserCode]
            get
            {
                return _Button133;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                EventHandler value2 = Button133_Click;
                if (_Button133 != null)
                {
                    _Button133.Click -= value2;
                }

                _Button133 = value;
                if (_Button133 != null)
                {
                    _Button133.Click += value2;
                }
            }
        }

        internal virtual Button Button134
        {
            [DebuggerNonUserCode]
            get
            {
                return _Button134;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                EventHandler value2 = Button134_Click;
                if (_Button134 != null)
                {
                    _Button134.Click -= value2;
                }

                _Button134 = value;
                if (_Button134 != null)
                {
                    _Button134.Click += value2;
                }
            }
        }

        internal virtual Button Button135
        {
            [DebuggerNonUserCode]
            get
            {
                return _Button135;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                EventHandler value2 = Button135_Click;
                if (_Button135 != null)
                {
                    _Button135.Click -= value2;
                }

                _Button135 = value;
                if (_Button135 != null)
                {
                    _Button135.Click += value2;
                }
            }
        }

        internal virtual Button Button137
        {
            [DebuggerNonUserCode]
            get
            {
                return _Button137;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                EventHandler value2 = Button137_Click;
                if (_Button137 != null)
                {
                    _Button137.Click -= value2;
                }

                _Button137 = value;
                if (_Button137 != null)
                {
                    _Button137.Click += value2;
                }
            }
        }

        internal virtual Button Button138
        {
            [DebuggerNonUserCode]
            get
            {
                return _Button138;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                EventHandler value2 = Button138_Click;
                if (_Button138 != null)
                {
                    _Button138.Click -= value2;
                }

                _Button138 = value;
                if (_Button138 != null)
                {
                    _Button138.Click += value2;
                }
            }
        }

        internal virtual Button Button139
        {
            [DebuggerNonUserCode]
            get
            {
                return _Button139;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                EventHandler value2 = Button139_Click;
                if (_Button139 != null)
                {
                    _Button139.Click -= value2;
                }

                _Button139 = value;
                if (_Button139 != null)
                {
                    _Button139.Click += value2;
                }
            }
        }


        internal virtual Button Button136
        {
            [DebuggerNonUserCode]
            get
            {
                return _Button136;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                EventHandler value2 = Button136_Click;
                if (_Button136 != null)
                {
                    _Button136.Click -= value2;
                }

                _Button136 = value;
                if (_Button136 != null)
                {
                    _Button136.Click += value2;
                }
            }
        }

        internal virtual GroupBox GroupBox34
        {
            [DebuggerNonUserCode]
            get
            {
                return _GroupBox34;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _GroupBox34 = value;
            }
        }

        internal virtual MenuItem MenuItem19
        {
            [DebuggerNonUserCode]
            get
            {
                return _MenuItem19;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _MenuItem19 = value;
            }
        }

        internal virtual MenuItem MenuItem21
        {
            [DebuggerNonUserCode]
            get
            {
                return _MenuItem21;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _MenuItem21 = value;
            }
        }

        internal virtual MenuItem MenuItem22
        {
            [DebuggerNonUserCode]
            get
            {
                return _MenuItem22;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                EventHandler value2 = MenuItem22_Click;
                if (_MenuItem22 != null)
                {
                    _MenuItem22.Click -= value2;
                }

                _MenuItem22 = value;
                if (_MenuItem22 != null)
                {
                    _MenuItem22.Click += value2;
                }
            }
        }

        internal virtual NumericUpDown NumericUpDown31
        {
            [DebuggerNonUserCode]
            get
            {
                return _NumericUpDown31;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _NumericUpDown31 = value;
            }
        }

        internal virtual TextBox TextBox3
        {
            [DebuggerNonUserCode]
            get
            {
                return _TextBox3;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                KeyPressEventHandler value2 = TextBox3_KeyPress;
                EventHandler value3 = TextBox3_MouseLeave;
                EventHandler value4 = TextBox3_MouseHover;
                if (_TextBox3 != null)
                {
                    _TextBox3.KeyPress -= value2;
                    _TextBox3.MouseLeave -= value3;
                    _TextBox3.MouseHover -= value4;
                }

                _TextBox3 = value;
                if (_TextBox3 != null)
                {
                    _TextBox3.KeyPress += value2;
                    _TextBox3.MouseLeave += value3;
                    _TextBox3.MouseHover += value4;
                }
            }
        }

        internal virtual MenuItem MenuItem25
        {
            [DebuggerNonUserCode]
            get
            {
                return _MenuItem25;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _MenuItem25 = value;
            }
        }

        internal virtual MenuItem MenuItem26
        {
            [DebuggerNonUserCode]
            get
            {
                return _MenuItem26;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                EventHandler value2 = MenuItem26_Click;
                if (_MenuItem26 != null)
                {
                    _MenuItem26.Click -= value2;
                }

                _MenuItem26 = value;
                if (_MenuItem26 != null)
                {
                    _MenuItem26.Click += value2;
                }
            }
        }

        internal virtual GroupBox GroupBox35
        {
            [DebuggerNonUserCode]
            get
            {
                return _GroupBox35;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _GroupBox35 = value;
            }
        }

        internal virtual Button Button140
        {
            [DebuggerNonUserCode]
            get
            {
                return _Button140;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                EventHandler value2 = Button140_Click;
                if (_Button140 != null)
                {
                    _Button140.Click -= value2;
                }

                _Button140 = value;
                if (_Button140 != null)
                {
                    _Button140.Click += value2;
                }
            }
        }

        internal virtual MenuItem MenuItem27
        {
            [DebuggerNonUserCode]
            get
            {
                return _MenuItem27;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                EventHandler value2 = MenuItem27_Click;
                if (_MenuItem27 != null)
                {
                    _MenuItem27.Click -= value2;
                }

                _MenuItem27 = value;
                if (_MenuItem27 != null)
                {
                    _MenuItem27.Click += value2;
                }
            }
        }

        internal virtual MenuItem MenuItem28
        {
            [DebuggerNonUserCode]
            get
            {
                return _MenuItem28;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                EventHandler value2 = MenuItem28_Click;
                if (_MenuItem28 != null)
                {
                    _MenuItem28.Click -= value2;
                }

                _MenuItem28 = value;
                if (_MenuItem28 != null)
                {
                    _MenuItem28.Click += value2;
                }
            }
        }

        internal virtual MenuItem MenuItem31
        {
            [DebuggerNonUserCode]
            get
            {
                return _MenuItem31;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                EventHandler value2 = MenuItem31_Click;
                if (_MenuItem31 != null)
                {
                    _MenuItem31.Click -= value2;
                }

                _MenuItem31 = value;
                if (_MenuItem31 != null)
                {
                    _MenuItem31.Click += value2;
                }
            }
        }

    }
}
