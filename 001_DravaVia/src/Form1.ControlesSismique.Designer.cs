namespace DravaVia {
    public partial class Form1
    {
        internal virtual System.Windows.Forms.CheckBox CheckBox54 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _CheckBox54; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler handler = new System.EventHandler(CheckBox54_CheckedChanged);
                if (_CheckBox54 != null) {
                    _CheckBox54.CheckedChanged -= handler;
                }
                _CheckBox54 = value;
                if (_CheckBox54 != null) {
                    _CheckBox54.CheckedChanged += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.CheckBox CheckBox55 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _CheckBox55; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler handler = new System.EventHandler(CheckBox55_CheckedChanged);
                if (_CheckBox55 != null) {
                    _CheckBox55.CheckedChanged -= handler;
                }
                _CheckBox55 = value;
                if (_CheckBox55 != null) {
                    _CheckBox55.CheckedChanged += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.Button Button422 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button422; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler handler = new System.EventHandler(Button422_Click);
                if (_Button422 != null) {
                    _Button422.Click -= handler;
                }
                _Button422 = value;
                if (_Button422 != null) {
                    _Button422.Click += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.Button Button424 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button424; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler handler = new System.EventHandler(Button424_Click);
                if (_Button424 != null) {
                    _Button424.Click -= handler;
                }
                _Button424 = value;
                if (_Button424 != null) {
                    _Button424.Click += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.Panel Panel57 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Panel57; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Panel57 = value; }
        }
        internal virtual System.Windows.Forms.Button Button428 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button428; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler handler = new System.EventHandler(Button428_Click);
                if (_Button428 != null) {
                    _Button428.Click -= handler;
                }
                _Button428 = value;
                if (_Button428 != null) {
                    _Button428.Click += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.Button Button429 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button429; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler handler = new System.EventHandler(Button429_Click);
                if (_Button429 != null) {
                    _Button429.Click -= handler;
                }
                _Button429 = value;
                if (_Button429 != null) {
                    _Button429.Click += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.Label Label11 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label11; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Label11 = value; }
        }
        internal virtual System.Windows.Forms.Label Label264 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label264; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Label264 = value; }
        }
        internal virtual System.Windows.Forms.Label Label267 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label267; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Label267 = value; }
        }
        internal virtual System.Windows.Forms.GroupBox GroupBox111 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _GroupBox111; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _GroupBox111 = value; }
        }
        internal virtual System.Windows.Forms.GroupBox GroupBox112 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _GroupBox112; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _GroupBox112 = value; }
        }
        internal virtual System.Windows.Forms.Label Label268 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label268; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Label268 = value; }
        }
        internal virtual System.Windows.Forms.Button Button425 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button425; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler handler = new System.EventHandler(Button425_Click);
                if (_Button425 != null) {
                    _Button425.Click -= handler;
                }
                _Button425 = value;
                if (_Button425 != null) {
                    _Button425.Click += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.Button Button426 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button426; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler handler = new System.EventHandler(Button426_Click);
                if (_Button426 != null) {
                    _Button426.Click -= handler;
                }
                _Button426 = value;
                if (_Button426 != null) {
                    _Button426.Click += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.Button Button427 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button427; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler handler = new System.EventHandler(Button427_Click);
                if (_Button427 != null) {
                    _Button427.Click -= handler;
                }
                _Button427 = value;
                if (_Button427 != null) {
                    _Button427.Click += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.Button Button430 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button430; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler handler = new System.EventHandler(Button430_Click);
                if (_Button430 != null) {
                    _Button430.Click -= handler;
                }
                _Button430 = value;
                if (_Button430 != null) {
                    _Button430.Click += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.Button Button431 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button431; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler handler = new System.EventHandler(Button431_Click);
                if (_Button431 != null) {
                    _Button431.Click -= handler;
                }
                _Button431 = value;
                if (_Button431 != null) {
                    _Button431.Click += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.Button Button432 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button432; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler handler = new System.EventHandler(Button432_Click);
                if (_Button432 != null) {
                    _Button432.Click -= handler;
                }
                _Button432 = value;
                if (_Button432 != null) {
                    _Button432.Click += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.Label Label269 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label269; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Label269 = value; }
        }
        internal virtual System.Windows.Forms.Label Label270 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label270; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Label270 = value; }
        }
        internal virtual System.Windows.Forms.Label Label271 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label271; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Label271 = value; }
        }
        internal virtual System.Windows.Forms.Label Label272 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label272; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Label272 = value; }
        }
        internal virtual System.Windows.Forms.Label Label273 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label273; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Label273 = value; }
        }
        internal virtual System.Windows.Forms.GroupBox GroupBox113 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _GroupBox113; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _GroupBox113 = value; }
        }
        internal virtual System.Windows.Forms.Button Button433 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button433; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler handler = new System.EventHandler(Button433_Click);
                if (_Button433 != null) {
                    _Button433.Click -= handler;
                }
                _Button433 = value;
                if (_Button433 != null) {
                    _Button433.Click += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.Button Button434 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button434; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler handler = new System.EventHandler(Button434_Click);
                if (_Button434 != null) {
                    _Button434.Click -= handler;
                }
                _Button434 = value;
                if (_Button434 != null) {
                    _Button434.Click += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.Button Button435 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button435; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler handler = new System.EventHandler(Button435_Click);
                if (_Button435 != null) {
                    _Button435.Click -= handler;
                }
                _Button435 = value;
                if (_Button435 != null) {
                    _Button435.Click += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.Button Button436 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button436; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler handler = new System.EventHandler(Button436_Click);
                if (_Button436 != null) {
                    _Button436.Click -= handler;
                }
                _Button436 = value;
                if (_Button436 != null) {
                    _Button436.Click += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.Button Button437 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button437; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler handler = new System.EventHandler(Button437_Click);
                if (_Button437 != null) {
                    _Button437.Click -= handler;
                }
                _Button437 = value;
                if (_Button437 != null) {
                    _Button437.Click += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.Label Label274 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label274; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Label274 = value; }
        }
        internal virtual System.Windows.Forms.Button Button438 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button438; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler handler = new System.EventHandler(Button438_Click);
                if (_Button438 != null) {
                    _Button438.Click -= handler;
                }
                _Button438 = value;
                if (_Button438 != null) {
                    _Button438.Click += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.Label Label275 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label275; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Label275 = value; }
        }
        internal virtual System.Windows.Forms.Label Label276 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label276; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Label276 = value; }
        }
        internal virtual System.Windows.Forms.Button Button439 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button439; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler handler = new System.EventHandler(Button439_Click);
                if (_Button439 != null) {
                    _Button439.Click -= handler;
                }
                _Button439 = value;
                if (_Button439 != null) {
                    _Button439.Click += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.Label Label277 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label277; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Label277 = value; }
        }
        internal virtual System.Windows.Forms.GroupBox GroupBox114 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _GroupBox114; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _GroupBox114 = value; }
        }
        internal virtual System.Windows.Forms.Label Label278 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label278; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Label278 = value; }
        }
        internal virtual System.Windows.Forms.Label Label279 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label279; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Label279 = value; }
        }
        internal virtual System.Windows.Forms.Label Label280 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label280; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Label280 = value; }
        }
        internal virtual System.Windows.Forms.Button Button440 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button440; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler handler = new System.EventHandler(Button440_Click);
                if (_Button440 != null) {
                    _Button440.Click -= handler;
                }
                _Button440 = value;
                if (_Button440 != null) {
                    _Button440.Click += handler;
                }
            }
        }
        internal virtual System.Drawing.Printing.PrintDocument PrintDocument11 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _PrintDocument11; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.Drawing.Printing.PrintPageEventHandler handler = new System.Drawing.Printing.PrintPageEventHandler(PrintDocument11_PrintPage);
                if (_PrintDocument11 != null) {
                    _PrintDocument11.PrintPage -= handler;
                }
                _PrintDocument11 = value;
                if (_PrintDocument11 != null) {
                    _PrintDocument11.PrintPage += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.Button Button441 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button441; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler handler = new System.EventHandler(Button441_Click);
                if (_Button441 != null) {
                    _Button441.Click -= handler;
                }
                _Button441 = value;
                if (_Button441 != null) {
                    _Button441.Click += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.GroupBox GroupBox115 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _GroupBox115; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _GroupBox115 = value; }
        }
        internal virtual System.Windows.Forms.TextBox TextBox19 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _TextBox19; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.Windows.Forms.KeyPressEventHandler handler = new System.Windows.Forms.KeyPressEventHandler(TextBox19_KeyPress);
                if (_TextBox19 != null) {
                    _TextBox19.KeyPress -= handler;
                }
                _TextBox19 = value;
                if (_TextBox19 != null) {
                    _TextBox19.KeyPress += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.Label Label281 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label281; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Label281 = value; }
        }
        internal virtual System.Windows.Forms.TextBox TextBox20 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _TextBox20; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.Windows.Forms.KeyPressEventHandler handler = new System.Windows.Forms.KeyPressEventHandler(TextBox20_KeyPress);
                if (_TextBox20 != null) {
                    _TextBox20.KeyPress -= handler;
                }
                _TextBox20 = value;
                if (_TextBox20 != null) {
                    _TextBox20.KeyPress += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.Label Label282 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label282; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Label282 = value; }
        }
        internal virtual System.Windows.Forms.Button Button442 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button442; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler handler = new System.EventHandler(Button442_Click);
                if (_Button442 != null) {
                    _Button442.Click -= handler;
                }
                _Button442 = value;
                if (_Button442 != null) {
                    _Button442.Click += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.GroupBox GroupBox116 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _GroupBox116; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _GroupBox116 = value; }
        }
        internal virtual System.Windows.Forms.GroupBox GroupBox117 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _GroupBox117; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _GroupBox117 = value; }
        }
        internal virtual System.Windows.Forms.Button Button445 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button445; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler handler = new System.EventHandler(Button445_Click);
                if (_Button445 != null) {
                    _Button445.Click -= handler;
                }
                _Button445 = value;
                if (_Button445 != null) {
                    _Button445.Click += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.Button Button446 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button446; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler handler = new System.EventHandler(Button446_Click);
                if (_Button446 != null) {
                    _Button446.Click -= handler;
                }
                _Button446 = value;
                if (_Button446 != null) {
                    _Button446.Click += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.ComboBox ComboBox3 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _ComboBox3; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.Windows.Forms.KeyPressEventHandler handler = new System.Windows.Forms.KeyPressEventHandler(ComboBox3_KeyPress);
                if (_ComboBox3 != null) {
                    _ComboBox3.KeyPress -= handler;
                }
                _ComboBox3 = value;
                if (_ComboBox3 != null) {
                    _ComboBox3.KeyPress += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.Label Label283 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label283; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Label283 = value; }
        }
        internal virtual System.Windows.Forms.GroupBox GroupBox118 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _GroupBox118; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _GroupBox118 = value; }
        }
        internal virtual System.Windows.Forms.Button Button443 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button443; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler handler = new System.EventHandler(Button443_Click);
                if (_Button443 != null) {
                    _Button443.Click -= handler;
                }
                _Button443 = value;
                if (_Button443 != null) {
                    _Button443.Click += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.Panel Panel58 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Panel58; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Panel58 = value; }
        }
        internal virtual System.Windows.Forms.Label Label285 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label285; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Label285 = value; }
        }
        internal virtual System.Windows.Forms.Label Label286 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label286; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Label286 = value; }
        }
        internal virtual System.Windows.Forms.Label Label287 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label287; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Label287 = value; }
        }
        internal virtual System.Windows.Forms.Label Label288 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label288; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Label288 = value; }
        }
        internal virtual System.Windows.Forms.Label Label289 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label289; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Label289 = value; }
        }
        internal virtual System.Windows.Forms.Button Button444 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button444; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler handler = new System.EventHandler(Button444_Click);
                if (_Button444 != null) {
                    _Button444.Click -= handler;
                }
                _Button444 = value;
                if (_Button444 != null) {
                    _Button444.Click += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.GroupBox GroupBox119 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _GroupBox119; }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _GroupBox119 = value; }
        }
    }
}
