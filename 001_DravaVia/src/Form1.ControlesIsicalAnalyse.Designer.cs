namespace DravaVia {
    using System.Diagnostics;
    using System;
    using System.Windows.Forms;

    public partial class Form1 : System.Windows.Forms.Form
    {
        internal virtual System.Windows.Forms.Button Button361 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button361; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler eh = Button361_Click;
                if (_Button361 != null) {
                    _Button361.Click -= eh;
                }
                _Button361 = value;
                if (_Button361 != null) {
                    _Button361.Click += eh;
                }
            }
        }

        internal virtual System.Windows.Forms.Button Button362 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button362; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler eh = Button362_Click;
                if (_Button362 != null) {
                    _Button362.Click -= eh;
                }
                _Button362 = value;
                if (_Button362 != null) {
                    _Button362.Click += eh;
                }
            }
        }

        internal virtual System.Windows.Forms.Button Button363 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button363; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler eh = Button363_Click;
                if (_Button363 != null) {
                    _Button363.Click -= eh;
                }
                _Button363 = value;
                if (_Button363 != null) {
                    _Button363.Click += eh;
                }
            }
        }

        internal virtual System.Windows.Forms.Button Button364 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button364; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler eh = Button364_Click;
                if (_Button364 != null) {
                    _Button364.Click -= eh;
                }
                _Button364 = value;
                if (_Button364 != null) {
                    _Button364.Click += eh;
                }
            }
        }

        internal virtual System.Windows.Forms.Button Button365 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button365; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler eh = Button365_Click;
                if (_Button365 != null) {
                    _Button365.Click -= eh;
                }
                _Button365 = value;
                if (_Button365 != null) {
                    _Button365.Click += eh;
                }
            }
        }

        internal virtual System.Windows.Forms.Button Button366 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button366; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler eh = Button366_Click;
                if (_Button366 != null) {
                    _Button366.Click -= eh;
                }
                _Button366 = value;
                if (_Button366 != null) {
                    _Button366.Click += eh;
                }
            }
        }

        internal virtual System.Windows.Forms.CheckBox CheckBox49 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _CheckBox49; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler eh = CheckBox49_CheckedChanged;
                if (_CheckBox49 != null) {
                    _CheckBox49.CheckedChanged -= eh;
                }
                _CheckBox49 = value;
                if (_CheckBox49 != null) {
                    _CheckBox49.CheckedChanged += eh;
                }
            }
        }

        internal virtual System.Windows.Forms.Button Button367 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button367; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler eh = Button367_Click;
                if (_Button367 != null) {
                    _Button367.Click -= eh;
                }
                _Button367 = value;
                if (_Button367 != null) {
                    _Button367.Click += eh;
                }
            }
        }

        internal virtual System.Drawing.Printing.PrintDocument PrintDocument8 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _PrintDocument8; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.Drawing.Printing.PrintPageEventHandler eh = PrintDocument8_PrintPage;
                if (_PrintDocument8 != null) {
                    _PrintDocument8.PrintPage -= eh;
                }
                _PrintDocument8 = value;
                if (_PrintDocument8 != null) {
                    _PrintDocument8.PrintPage += eh;
                }
            }
        }

        internal virtual System.Windows.Forms.Button Button157 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button157; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler eh = Button157_Click;
                if (_Button157 != null) {
                    _Button157.Click -= eh;
                }
                _Button157 = value;
                if (_Button157 != null) {
                    _Button157.Click += eh;
                }
            }
        }

        internal virtual System.Windows.Forms.MenuItem MenuItem57 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _MenuItem57; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler eh = MenuItem57_Click;
                if (_MenuItem57 != null) {
                    _MenuItem57.Click -= eh;
                }
                _MenuItem57 = value;
                if (_MenuItem57 != null) {
                    _MenuItem57.Click += eh;
                }
            }
        }

        internal virtual System.Windows.Forms.Button Button368 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button368; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler eh = Button368_Click;
                if (_Button368 != null) {
                    _Button368.Click -= eh;
                }
                _Button368 = value;
                if (_Button368 != null) {
                    _Button368.Click += eh;
                }
            }
        }

        internal virtual System.Windows.Forms.Button Button369 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button369; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler eh = Button369_Click;
                if (_Button369 != null) {
                    _Button369.Click -= eh;
                }
                _Button369 = value;
                if (_Button369 != null) {
                    _Button369.Click += eh;
                }
            }
        }

        internal virtual System.Windows.Forms.Button Button370 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button370; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler eh = Button370_Click;
                if (_Button370 != null) {
                    _Button370.Click -= eh;
                }
                _Button370 = value;
                if (_Button370 != null) {
                    _Button370.Click += eh;
                }
            }
        }

        internal virtual System.Windows.Forms.Button Button371 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button371; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler eh = Button371_Click;
                if (_Button371 != null) {
                    _Button371.Click -= eh;
                }
                _Button371 = value;
                if (_Button371 != null) {
                    _Button371.Click += eh;
                }
            }
        }

        internal virtual System.Windows.Forms.Button Button372 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button372; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler eh = Button372_Click;
                if (_Button372 != null) {
                    _Button372.Click -= eh;
                }
                _Button372 = value;
                if (_Button372 != null) {
                    _Button372.Click += eh;
                }
            }
        }

        internal virtual System.Windows.Forms.Button Button373 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button373; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler eh = Button373_Click;
                if (_Button373 != null) {
                    _Button373.Click -= eh;
                }
                _Button373 = value;
                if (_Button373 != null) {
                    _Button373.Click += eh;
                }
            }
        }

        internal virtual System.Windows.Forms.Button Button374 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button374; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler eh = Button374_Click;
                if (_Button374 != null) {
                    _Button374.Click -= eh;
                }
                _Button374 = value;
                if (_Button374 != null) {
                    _Button374.Click += eh;
                }
            }
        }

        internal virtual System.Windows.Forms.GroupBox GroupBox105 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _GroupBox105; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _GroupBox105 = value; }
        }

        internal virtual System.Windows.Forms.NumericUpDown NumericUpDown99 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _NumericUpDown99; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.Windows.Forms.KeyPressEventHandler eh = NumericUpDown99_KeyPress;
                if (_NumericUpDown99 != null) {
                    _NumericUpDown99.KeyPress -= eh;
                }
                _NumericUpDown99 = value;
                if (_NumericUpDown99 != null) {
                    _NumericUpDown99.KeyPress += eh;
                }
            }
        }

        internal virtual System.Windows.Forms.RadioButton RadioButton126 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _RadioButton126; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _RadioButton126 = value; }
        }

        internal virtual System.Windows.Forms.RadioButton RadioButton127 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _RadioButton127; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _RadioButton127 = value; }
        }

        internal virtual System.Windows.Forms.CheckBox CheckBox52 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _CheckBox52; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _CheckBox52 = value; }
        }

        internal virtual System.Windows.Forms.GroupBox GroupBox106 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _GroupBox106; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _GroupBox106 = value; }
        }

        internal virtual System.Windows.Forms.RadioButton RadioButton128 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _RadioButton128; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _RadioButton128 = value; }
        }

        internal virtual System.Windows.Forms.RadioButton RadioButton129 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _RadioButton129; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _RadioButton129 = value; }
        }

        internal virtual System.Windows.Forms.Button Button375 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button375; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler eh = Button375_Click;
                if (_Button375 != null) {
                    _Button375.Click -= eh;
                }
                _Button375 = value;
                if (_Button375 != null) {
                    _Button375.Click += eh;
                }
            }
        }

        internal virtual System.Drawing.Printing.PrintDocument PrintDocument9 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _PrintDocument9; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.Drawing.Printing.PrintPageEventHandler eh = PrintDocument9_PrintPage;
                if (_PrintDocument9 != null) {
                    _PrintDocument9.PrintPage -= eh;
                }
                _PrintDocument9 = value;
                if (_PrintDocument9 != null) {
                    _PrintDocument9.PrintPage += eh;
                }
            }
        }

        internal virtual System.Windows.Forms.Button Button313 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button313; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler eh = Button313_Click;
                if (_Button313 != null) {
                    _Button313.Click -= eh;
                }
                _Button313 = value;
                if (_Button313 != null) {
                    _Button313.Click += eh;
                }
            }
        }

        internal virtual System.Windows.Forms.Panel Panel52 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Panel52; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Panel52 = value; }
        }

        internal virtual System.Windows.Forms.GroupBox GroupBox107 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _GroupBox107; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _GroupBox107 = value; }
        }

        internal virtual System.Windows.Forms.Button Button377 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button377; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler eh = Button377_Click;
                if (_Button377 != null) {
                    _Button377.Click -= eh;
                }
                _Button377 = value;
                if (_Button377 != null) {
                    _Button377.Click += eh;
                }
            }
        }

        internal virtual System.Windows.Forms.Button Button378 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button378; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler eh = Button378_Click;
                if (_Button378 != null) {
                    _Button378.Click -= eh;
                }
                _Button378 = value;
                if (_Button378 != null) {
                    _Button378.Click += eh;
                }
            }
        }

        internal virtual System.Windows.Forms.Label Label245 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label245; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Label245 = value; }
        }

        internal virtual System.Windows.Forms.Label Label246 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label246; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Label246 = value; }
        }

        internal virtual System.Windows.Forms.Button Button376 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button376; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler eh = Button376_Click;
                if (_Button376 != null) {
                    _Button376.Click -= eh;
                }
                _Button376 = value;
                if (_Button376 != null) {
                    _Button376.Click += eh;
                }
            }
        }

        internal virtual System.Windows.Forms.NumericUpDown NumericUpDown101 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _NumericUpDown101; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.Windows.Forms.KeyPressEventHandler eh = NumericUpDown101_KeyPress;
                if (_NumericUpDown101 != null) {
                    _NumericUpDown101.KeyPress -= eh;
                }
                _NumericUpDown101 = value;
                if (_NumericUpDown101 != null) {
                    _NumericUpDown101.KeyPress += eh;
                }
            }
        }

        internal virtual System.Windows.Forms.Label Label247 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label247; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Label247 = value; }
        }

        internal virtual System.Windows.Forms.Label Label248 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label248; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Label248 = value; }
        }

        internal virtual System.Windows.Forms.NumericUpDown NumericUpDown102 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _NumericUpDown102; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.Windows.Forms.KeyPressEventHandler eh = NumericUpDown102_KeyPress;
                if (_NumericUpDown102 != null) {
                    _NumericUpDown102.KeyPress -= eh;
                }
                _NumericUpDown102 = value;
                if (_NumericUpDown102 != null) {
                    _NumericUpDown102.KeyPress += eh;
                }
            }
        }

        internal virtual System.Windows.Forms.Label Label249 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label249; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Label249 = value; }
        }

        internal virtual System.Windows.Forms.NumericUpDown NumericUpDown103 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _NumericUpDown103; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.Windows.Forms.KeyPressEventHandler eh = NumericUpDown103_KeyPress;
                if (_NumericUpDown103 != null) {
                    _NumericUpDown103.KeyPress -= eh;
                }
                _NumericUpDown103 = value;
                if (_NumericUpDown103 != null) {
                    _NumericUpDown103.KeyPress += eh;
                }
            }
        }

        internal virtual System.Windows.Forms.Label Label250 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label250; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Label250 = value; }
        }

        internal virtual System.Windows.Forms.NumericUpDown NumericUpDown104 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _NumericUpDown104; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.Windows.Forms.KeyPressEventHandler eh = NumericUpDown104_KeyPress;
                if (_NumericUpDown104 != null) {
                    _NumericUpDown104.KeyPress -= eh;
                }
                _NumericUpDown104 = value;
                if (_NumericUpDown104 != null) {
                    _NumericUpDown104.KeyPress += eh;
                }
            }
        }

        internal virtual System.Windows.Forms.RadioButton RadioButton130 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _RadioButton130; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler eh = RadioButton130_CheckedChanged;
                if (_RadioButton130 != null) {
                    _RadioButton130.CheckedChanged -= eh;
                }
                _RadioButton130 = value;
                if (_RadioButton130 != null) {
                    _RadioButton130.CheckedChanged += eh;
                }
            }
        }

        internal virtual System.Windows.Forms.RadioButton RadioButton131 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _RadioButton131; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler eh = RadioButton131_CheckedChanged;
                if (_RadioButton131 != null) {
                    _RadioButton131.CheckedChanged -= eh;
                }
                _RadioButton131 = value;
                if (_RadioButton131 != null) {
                    _RadioButton131.CheckedChanged += eh;
                }
            }
        }

        internal virtual System.Windows.Forms.Button Button379 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button379; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler eh = Button379_Click;
                if (_Button379 != null) {
                    _Button379.Click -= eh;
                }
                _Button379 = value;
                if (_Button379 != null) {
                    _Button379.Click += eh;
                }
            }
        }

        internal virtual System.Windows.Forms.Button Button380 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button380; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler eh = Button380_Click;
                if (_Button380 != null) {
                    _Button380.Click -= eh;
                }
                _Button380 = value;
                if (_Button380 != null) {
                    _Button380.Click += eh;
                }
            }
        }

        internal virtual System.Windows.Forms.Panel Panel53 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Panel53; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Panel53 = value; }
        }

        internal virtual System.Windows.Forms.Button Button383 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button383; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler eh = Button383_Click;
                if (_Button383 != null) {
                    _Button383.Click -= eh;
                }
                _Button383 = value;
                if (_Button383 != null) {
                    _Button383.Click += eh;
                }
            }
        }

        internal virtual System.Windows.Forms.Button Button384 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button384; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler eh = Button384_Click;
                if (_Button384 != null) {
                    _Button384.Click -= eh;
                }
                _Button384 = value;
                if (_Button384 != null) {
                    _Button384.Click += eh;
                }
            }
        }

        internal virtual System.Windows.Forms.Label Label251 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label251; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Label251 = value; }
        }

        internal virtual System.Windows.Forms.Label Label252 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label252; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Label252 = value; }
        }

        internal virtual System.Windows.Forms.Button Button385 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button385; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler eh = Button385_Click;
                if (_Button385 != null) {
                    _Button385.Click -= eh;
                }
                _Button385 = value;
                if (_Button385 != null) {
                    _Button385.Click += eh;
                }
            }
        }

        internal virtual System.Windows.Forms.Label Label253 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label253; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Label253 = value; }
        }

        internal virtual System.Windows.Forms.Button Button386 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button386; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler eh = Button386_Click;
                if (_Button386 != null) {
                    _Button386.Click -= eh;
                }
                _Button386 = value;
                if (_Button386 != null) {
                    _Button386.Click += eh;
                }
            }
        }

        internal virtual System.Windows.Forms.Button Button387 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button387; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler eh = Button387_Click;
                if (_Button387 != null) {
                    _Button387.Click -= eh;
                }
                _Button387 = value;
                if (_Button387 != null) {
                    _Button387.Click += eh;
                }
            }
        }

        internal virtual System.Windows.Forms.Button Button388 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button388; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler eh = Button388_Click;
                if (_Button388 != null) {
                    _Button388.Click -= eh;
                }
                _Button388 = value;
                if (_Button388 != null) {
                    _Button388.Click += eh;
                }
            }
        }
    }
}
