namespace DravaVia {
    public partial class Form1 : System.Windows.Forms.Form {
        private System.Windows.Forms.Label _Label173;

        internal virtual System.Windows.Forms.Label Label173 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label173; }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized), global::System.Diagnostics.DebuggerNonUserCode()]
            set { _Label173 = value; }
        }

        private System.Windows.Forms.Label _Label174;

        internal virtual System.Windows.Forms.Label Label174 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label174; }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized), global::System.Diagnostics.DebuggerNonUserCode()]
            set { _Label174 = value; }
        }

        private System.Windows.Forms.Label _Label175;

        internal virtual System.Windows.Forms.Label Label175 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label175; }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized), global::System.Diagnostics.DebuggerNonUserCode()]
            set { _Label175 = value; }
        }

        private System.Windows.Forms.Label _Label176;

        internal virtual System.Windows.Forms.Label Label176 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label176; }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized), global::System.Diagnostics.DebuggerNonUserCode()]
            set { _Label176 = value; }
        }

        private System.Windows.Forms.Label _Label177;

        internal virtual System.Windows.Forms.Label Label177 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label177; }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized), global::System.Diagnostics.DebuggerNonUserCode()]
            set { _Label177 = value; }
        }

        private System.Windows.Forms.Label _Label178;

        internal virtual System.Windows.Forms.Label Label178 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label178; }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized), global::System.Diagnostics.DebuggerNonUserCode()]
            set { _Label178 = value; }
        }

        private System.Windows.Forms.Button _Button278;

        internal virtual System.Windows.Forms.Button Button278 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button278; }
            [global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                global::System.EventHandler value_1 = new global::System.EventHandler(Button278_Click);

                if ((this._Button278 != null)) {
                    this._Button278.Click -= value_1;
                }

                this._Button278 = value;

                if ((this._Button278 != null)) {
                    this._Button278.Click += value_1;
                }
            }
        }

        private System.Windows.Forms.Button _Button284;

        internal virtual System.Windows.Forms.Button Button284 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button284; }
            [global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                global::System.EventHandler value_1 = new global::System.EventHandler(Button284_Click);

                if ((this._Button284 != null)) {
                    this._Button284.Click -= value_1;
                }

                this._Button284 = value;

                if ((this._Button284 != null)) {
                    this._Button284.Click += value_1;
                }
            }
        }

        private System.Windows.Forms.Panel _Panel38;

        internal virtual System.Windows.Forms.Panel Panel38 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _Panel38; }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized), global::System.Diagnostics.DebuggerNonUserCode()]
            set { _Panel38 = value; }
        }

        private System.Windows.Forms.Label _Label181;

        internal virtual System.Windows.Forms.Label Label181 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label181; }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized), global::System.Diagnostics.DebuggerNonUserCode()]
            set { _Label181 = value; }
        }

        private System.Windows.Forms.Button _Button285;

        internal virtual System.Windows.Forms.Button Button285 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button285; }
            [global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                global::System.EventHandler value_1 = new global::System.EventHandler(Button285_Click);

                if ((this._Button285 != null)) {
                    this._Button285.Click -= value_1;
                }

                this._Button285 = value;

                if ((this._Button285 != null)) {
                    this._Button285.Click += value_1;
                }
            }
        }

        private System.Windows.Forms.Button _Button286;

        internal virtual System.Windows.Forms.Button Button286 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button286; }
            [global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                global::System.EventHandler value_1 = new global::System.EventHandler(Button286_Click);

                if ((this._Button286 != null)) {
                    this._Button286.Click -= value_1;
                }

                this._Button286 = value;

                if ((this._Button286 != null)) {
                    this._Button286.Click += value_1;
                }
            }
        }

        private System.Windows.Forms.Label _Label180;

        internal virtual System.Windows.Forms.Label Label180 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label180; }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized), global::System.Diagnostics.DebuggerNonUserCode()]
            set { _Label180 = value; }
        }

        private System.Windows.Forms.Label _Label183;

        internal virtual System.Windows.Forms.Label Label183 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label183; }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized), global::System.Diagnostics.DebuggerNonUserCode()]
            set { _Label183 = value; }
        }

        private System.Windows.Forms.Label _Label184;

        internal virtual System.Windows.Forms.Label Label184 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label184; }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized), global::System.Diagnostics.DebuggerNonUserCode()]
            set { _Label184 = value; }
        }

        private System.Windows.Forms.Label _Label185;

        internal virtual System.Windows.Forms.Label Label185 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label185; }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized), global::System.Diagnostics.DebuggerNonUserCode()]
            set { _Label185 = value; }
        }

        private System.Windows.Forms.Button _Button287;

        internal virtual System.Windows.Forms.Button Button287 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button287; }
            [global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                global::System.EventHandler value_1 = new global::System.EventHandler(Button287_Click);

                if ((this._Button287 != null)) {
                    this._Button287.Click -= value_1;
                }

                this._Button287 = value;

                if ((this._Button287 != null)) {
                    this._Button287.Click += value_1;
                }
            }
        }

        private System.Windows.Forms.CheckBox _CheckBox45;

        internal virtual System.Windows.Forms.CheckBox CheckBox45 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _CheckBox45; }
            [global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                global::System.EventHandler value_1 = new global::System.EventHandler(CheckBox45_CheckedChanged);

                if ((this._CheckBox45 != null)) {
                    this._CheckBox45.CheckedChanged -= value_1;
                }

                this._CheckBox45 = value;

                if ((this._CheckBox45 != null)) {
                    this._CheckBox45.CheckedChanged += value_1;
                }
            }
        }

        private System.Windows.Forms.CheckBox _CheckBox46;

        internal virtual System.Windows.Forms.CheckBox CheckBox46 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _CheckBox46; }
            [global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                global::System.EventHandler value_1 = new global::System.EventHandler(CheckBox46_CheckedChanged);

                if ((this._CheckBox46 != null)) {
                    this._CheckBox46.CheckedChanged -= value_1;
                }

                this._CheckBox46 = value;

                if ((this._CheckBox46 != null)) {
                    this._CheckBox46.CheckedChanged += value_1;
                }
            }
        }

        private System.Windows.Forms.PictureBox _PictureBox85;

        internal virtual System.Windows.Forms.PictureBox PictureBox85 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _PictureBox85; }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized), global::System.Diagnostics.DebuggerNonUserCode()]
            set { _PictureBox85 = value; }
        }

        private System.Windows.Forms.NumericUpDown _NumericUpDown75;

        internal virtual System.Windows.Forms.NumericUpDown NumericUpDown75 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _NumericUpDown75; }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized), global::System.Diagnostics.DebuggerNonUserCode()]
            set { _NumericUpDown75 = value; }
        }

        private System.Windows.Forms.Label _Label187;

        internal virtual System.Windows.Forms.Label Label187 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label187; }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized), global::System.Diagnostics.DebuggerNonUserCode()]
            set { _Label187 = value; }
        }

        private System.Windows.Forms.GroupBox _GroupBox88;

        internal virtual System.Windows.Forms.GroupBox GroupBox88 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _GroupBox88; }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized), global::System.Diagnostics.DebuggerNonUserCode()]
            set { _GroupBox88 = value; }
        }

        private System.Windows.Forms.NumericUpDown _NumericUpDown76;

        internal virtual System.Windows.Forms.NumericUpDown NumericUpDown76 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _NumericUpDown76; }
            [global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                global::System.EventHandler value_1 = new global::System.EventHandler(NumericUpDown76_ValueChanged);
                global::System.Windows.Forms.KeyPressEventHandler value_2 = new global::System.Windows.Forms.KeyPressEventHandler(NumericUpDown76_KeyPress);

                if ((this._NumericUpDown76 != null)) {
                    this._NumericUpDown76.ValueChanged -= value_1;
                    this._NumericUpDown76.KeyPress -= value_2;
                }

                this._NumericUpDown76 = value;

                if ((this._NumericUpDown76 != null)) {
                    this._NumericUpDown76.ValueChanged += value_1;
                    this._NumericUpDown76.KeyPress += value_2;
                }
            }
        }

        private System.Windows.Forms.Label _Label188;

        internal virtual System.Windows.Forms.Label Label188 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label188; }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized), global::System.Diagnostics.DebuggerNonUserCode()]
            set { _Label188 = value; }
        }

        private System.Windows.Forms.TextBox _TextBox16;

        internal virtual System.Windows.Forms.TextBox TextBox16 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _TextBox16; }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized), global::System.Diagnostics.DebuggerNonUserCode()]
            set { _TextBox16 = value; }
        }

        private System.Windows.Forms.CheckBox _CheckBox50;

        internal virtual System.Windows.Forms.CheckBox CheckBox50 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _CheckBox50; }
            [global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                global::System.EventHandler value_1 = new global::System.EventHandler(CheckBox50_CheckedChanged);

                if ((this._CheckBox50 != null)) {
                    this._CheckBox50.CheckedChanged -= value_1;
                }

                this._CheckBox50 = value;

                if ((this._CheckBox50 != null)) {
                    this._CheckBox50.CheckedChanged += value_1;
                }
            }
        }

        private System.Windows.Forms.CheckBox _CheckBox51;

        internal virtual System.Windows.Forms.CheckBox CheckBox51 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _CheckBox51; }
            [global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                global::System.EventHandler value_1 = new global::System.EventHandler(CheckBox51_CheckedChanged);

                if ((this._CheckBox51 != null)) {
                    this._CheckBox51.CheckedChanged -= value_1;
                }

                this._CheckBox51 = value;

                if ((this._CheckBox51 != null)) {
                    this._CheckBox51.CheckedChanged += value_1;
                }
            }
        }

        private System.Windows.Forms.GroupBox _GroupBox89;

        internal virtual System.Windows.Forms.GroupBox GroupBox89 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _GroupBox89; }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized), global::System.Diagnostics.DebuggerNonUserCode()]
            set { _GroupBox89 = value; }
        }

        private System.Windows.Forms.GroupBox _GroupBox90;

        internal virtual System.Windows.Forms.GroupBox GroupBox90 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _GroupBox90; }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized), global::System.Diagnostics.DebuggerNonUserCode()]
            set { _GroupBox90 = value; }
        }

        private System.Windows.Forms.GroupBox _GroupBox91;

        internal virtual System.Windows.Forms.GroupBox GroupBox91 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _GroupBox91; }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized), global::System.Diagnostics.DebuggerNonUserCode()]
            set { _GroupBox91 = value; }
        }

        private System.Windows.Forms.NumericUpDown _NumericUpDown77;

        internal virtual System.Windows.Forms.NumericUpDown NumericUpDown77 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _NumericUpDown77; }
            [global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                global::System.Windows.Forms.KeyPressEventHandler value_1 = new global::System.Windows.Forms.KeyPressEventHandler(NumericUpDown77_KeyPress);

                if ((this._NumericUpDown77 != null)) {
                    this._NumericUpDown77.KeyPress -= value_1;
                }

                this._NumericUpDown77 = value;

                if ((this._NumericUpDown77 != null)) {
                    this._NumericUpDown77.KeyPress += value_1;
                }
            }
        }

        private System.Windows.Forms.Label _Label189;

        internal virtual System.Windows.Forms.Label Label189 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label189; }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized), global::System.Diagnostics.DebuggerNonUserCode()]
            set { _Label189 = value; }
        }

        private System.Windows.Forms.RadioButton _RadioButton103;

        internal virtual System.Windows.Forms.RadioButton RadioButton103 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _RadioButton103; }
            [global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                global::System.EventHandler value_1 = new global::System.EventHandler(RadioButton103_CheckedChanged);

                if ((this._RadioButton103 != null)) {
                    this._RadioButton103.CheckedChanged -= value_1;
                }

                this._RadioButton103 = value;

                if ((this._RadioButton103 != null)) {
                    this._RadioButton103.CheckedChanged += value_1;
                }
            }
        }

        private System.Windows.Forms.RadioButton _RadioButton104;

        internal virtual System.Windows.Forms.RadioButton RadioButton104 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _RadioButton104; }
            [global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                global::System.EventHandler value_1 = new global::System.EventHandler(RadioButton104_CheckedChanged);

                if ((this._RadioButton104 != null)) {
                    this._RadioButton104.CheckedChanged -= value_1;
                }

                this._RadioButton104 = value;

                if ((this._RadioButton104 != null)) {
                    this._RadioButton104.CheckedChanged += value_1;
                }
            }
        }

        private System.Windows.Forms.RadioButton _RadioButton105;

        internal virtual System.Windows.Forms.RadioButton RadioButton105 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _RadioButton105; }
            [global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                global::System.EventHandler value_1 = new global::System.EventHandler(RadioButton105_CheckedChanged);

                if ((this._RadioButton105 != null)) {
                    this._RadioButton105.CheckedChanged -= value_1;
                }

                this._RadioButton105 = value;

                if ((this._RadioButton105 != null)) {
                    this._RadioButton105.CheckedChanged += value_1;
                }
            }
        }

        private System.Windows.Forms.Panel _Panel39;

        internal virtual System.Windows.Forms.Panel Panel39 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _Panel39; }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized), global::System.Diagnostics.DebuggerNonUserCode()]
            set { _Panel39 = value; }
        }

        private System.Windows.Forms.Label _Label186;

        internal virtual System.Windows.Forms.Label Label186 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label186; }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized), global::System.Diagnostics.DebuggerNonUserCode()]
            set { _Label186 = value; }
        }

        private System.Windows.Forms.PictureBox _PictureBox86;

        internal virtual System.Windows.Forms.PictureBox PictureBox86 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _PictureBox86; }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized), global::System.Diagnostics.DebuggerNonUserCode()]
            set { _PictureBox86 = value; }
        }

        private System.Windows.Forms.Button _Button289;

        internal virtual System.Windows.Forms.Button Button289 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button289; }
            [global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                global::System.EventHandler value_1 = new global::System.EventHandler(Button289_Click);

                if ((this._Button289 != null)) {
                    this._Button289.Click -= value_1;
                }

                this._Button289 = value;

                if ((this._Button289 != null)) {
                    this._Button289.Click += value_1;
                }
            }
        }

        private System.Windows.Forms.Panel _Panel40;

        internal virtual System.Windows.Forms.Panel Panel40 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _Panel40; }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized), global::System.Diagnostics.DebuggerNonUserCode()]
            set { _Panel40 = value; }
        }

        private System.Windows.Forms.Button _Button288;

        internal virtual System.Windows.Forms.Button Button288 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button288; }
            [global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                global::System.EventHandler value_1 = new global::System.EventHandler(Button288_Click);

                if ((this._Button288 != null)) {
                    this._Button288.Click -= value_1;
                }

                this._Button288 = value;

                if ((this._Button288 != null)) {
                    this._Button288.Click += value_1;
                }
            }
        }

        private System.Windows.Forms.Button _Button290;

        internal virtual System.Windows.Forms.Button Button290 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button290; }
            [global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                global::System.EventHandler value_1 = new global::System.EventHandler(Button290_Click);

                if ((this._Button290 != null)) {
                    this._Button290.Click -= value_1;
                }

                this._Button290 = value;

                if ((this._Button290 != null)) {
                    this._Button290.Click += value_1;
                }
            }
        }

        private System.Windows.Forms.Button _Button291;

        internal virtual System.Windows.Forms.Button Button291 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button291; }
            [global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                global::System.EventHandler value_1 = new global::System.EventHandler(Button291_Click);

                if ((this._Button291 != null)) {
                    this._Button291.Click -= value_1;
                }

                this._Button291 = value;

                if ((this._Button291 != null)) {
                    this._Button291.Click += value_1;
                }
            }
        }

        private System.Windows.Forms.Button _Button292;

        internal virtual System.Windows.Forms.Button Button292 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button292; }
            [global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                global::System.EventHandler value_1 = new global::System.EventHandler(Button292_Click);

                if ((this._Button292 != null)) {
                    this._Button292.Click -= value_1;
                }

                this._Button292 = value;

                if ((this._Button292 != null)) {
                    this._Button292.Click += value_1;
                }
            }
        }

        private System.Windows.Forms.Button _Button293;

        internal virtual System.Windows.Forms.Button Button293 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button293; }
            [global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                global::System.EventHandler value_1 = new global::System.EventHandler(Button293_Click);

                if ((this._Button293 != null)) {
                    this._Button293.Click -= value_1;
                }

                this._Button293 = value;

                if ((this._Button293 != null)) {
                    this._Button293.Click += value_1;
                }
            }
        }

        private System.Windows.Forms.Label _Label190;

        internal virtual System.Windows.Forms.Label Label190 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label190; }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized), global::System.Diagnostics.DebuggerNonUserCode()]
            set { _Label190 = value; }
        }

        private System.Windows.Forms.Button _Button294;

        internal virtual System.Windows.Forms.Button Button294 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button294; }
            [global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                global::System.EventHandler value_1 = new global::System.EventHandler(Button294_Click);

                if ((this._Button294 != null)) {
                    this._Button294.Click -= value_1;
                }

                this._Button294 = value;

                if ((this._Button294 != null)) {
                    this._Button294.Click += value_1;
                }
            }
        }

        private System.Windows.Forms.Panel _Panel41;

        internal virtual System.Windows.Forms.Panel Panel41 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _Panel41; }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized), global::System.Diagnostics.DebuggerNonUserCode()]
            set { _Panel41 = value; }
        }

        private System.Windows.Forms.Label _Label191;

        internal virtual System.Windows.Forms.Label Label191 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label191; }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized), global::System.Diagnostics.DebuggerNonUserCode()]
            set { _Label191 = value; }
        }

        private System.Windows.Forms.Button _Button295;

        internal virtual System.Windows.Forms.Button Button295 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button295; }
            [global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                global::System.EventHandler value_1 = new global::System.EventHandler(Button295_Click);

                if ((this._Button295 != null)) {
                    this._Button295.Click -= value_1;
                }

                this._Button295 = value;

                if ((this._Button295 != null)) {
                    this._Button295.Click += value_1;
                }
            }
        }

        private System.Windows.Forms.NumericUpDown _NumericUpDown74;

        internal virtual System.Windows.Forms.NumericUpDown NumericUpDown74 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _NumericUpDown74; }
            [global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                global::System.Windows.Forms.KeyPressEventHandler value_1 = new global::System.Windows.Forms.KeyPressEventHandler(NumericUpDown74_KeyPress);

                if ((this._NumericUpDown74 != null)) {
                    this._NumericUpDown74.KeyPress -= value_1;
                }

                this._NumericUpDown74 = value;

                if ((this._NumericUpDown74 != null)) {
                    this._NumericUpDown74.KeyPress += value_1;
                }
            }
        }

        private System.Windows.Forms.Label _Label192;

        internal virtual System.Windows.Forms.Label Label192 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label192; }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized), global::System.Diagnostics.DebuggerNonUserCode()]
            set { _Label192 = value; }
        }

        private System.Windows.Forms.Label _Label193;

        internal virtual System.Windows.Forms.Label Label193 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label193; }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized), global::System.Diagnostics.DebuggerNonUserCode()]
            set { _Label193 = value; }
        }

        private System.Windows.Forms.Button _Button296;

        internal virtual System.Windows.Forms.Button Button296 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _Button296; }
            [global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                global::System.EventHandler value_1 = new global::System.EventHandler(Button296_Click);

                if ((this._Button296 != null)) {
                    this._Button296.Click -= value_1;
                }

                this._Button296 = value;

                if ((this._Button296 != null)) {
                    this._Button296.Click += value_1;
                }
            }
        }

        private System.Windows.Forms.Label _Label194;

        internal virtual System.Windows.Forms.Label Label194 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _Label194; }
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized), global::System.Diagnostics.DebuggerNonUserCode()]
            set { _Label194 = value; }
        }

        private System.Windows.Forms.NumericUpDown _NumericUpDown78;

        internal virtual System.Windows.Forms.NumericUpDown NumericUpDown78 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _NumericUpDown78; }
            [global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                global::System.Windows.Forms.KeyPressEventHandler value_1 = new global::System.Windows.Forms.KeyPressEventHandler(NumericUpDown78_KeyPress);

                if ((this._NumericUpDown78 != null)) {
                    this._NumericUpDown78.KeyPress -= value_1;
                }

                this._NumericUpDown78 = value;

                if ((this._NumericUpDown78 != null)) {
                    this._NumericUpDown78.KeyPress += value_1;
                }
            }
        }

        private System.Windows.Forms.NumericUpDown _NumericUpDown79;

        internal virtual System.Windows.Forms.NumericUpDown NumericUpDown79 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _NumericUpDown79; }
            [global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                global::System.Windows.Forms.KeyPressEventHandler value_1 = new global::System.Windows.Forms.KeyPressEventHandler(NumericUpDown79_KeyPress);

                if ((this._NumericUpDown79 != null)) {
                    this._NumericUpDown79.KeyPress -= value_1;
                }

                this._NumericUpDown79 = value;

                if ((this._NumericUpDown79 != null)) {
                    this._NumericUpDown79.KeyPress += value_1;
                }
            }
        }

        private System.Windows.Forms.NumericUpDown _NumericUpDown80;

        internal virtual System.Windows.Forms.NumericUpDown NumericUpDown80 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _NumericUpDown80; }
            [global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                global::System.Windows.Forms.KeyPressEventHandler value_1 = new global::System.Windows.Forms.KeyPressEventHandler(NumericUpDown80_KeyPress);

                if ((this._NumericUpDown80 != null)) {
                    this._NumericUpDown80.KeyPress -= value_1;
                }

                this._NumericUpDown80 = value;

                if ((this._NumericUpDown80 != null)) {
                    this._NumericUpDown80.KeyPress += value_1;
                }
            }
        }

        private System.Windows.Forms.NumericUpDown _NumericUpDown81;

        internal virtual System.Windows.Forms.NumericUpDown NumericUpDown81 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _NumericUpDown81; }
            [global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                global::System.Windows.Forms.KeyPressEventHandler value_1 = new global::System.Windows.Forms.KeyPressEventHandler(NumericUpDown81_KeyPress);

                if ((this._NumericUpDown81 != null)) {
                    this._NumericUpDown81.KeyPress -= value_1;
                }

                this._NumericUpDown81 = value;

                if ((this._NumericUpDown81 != null)) {
                    this._NumericUpDown81.KeyPress += value_1;
                }
            }
        }

        private System.Windows.Forms.NumericUpDown _NumericUpDown82;

        internal virtual System.Windows.Forms.NumericUpDown NumericUpDown82 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get { return _NumericUpDown82; }
            [global::System.Diagnostics.DebuggerNonUserCode(), global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                global::System.Windows.Forms.KeyPressEventHandler value_1 = new global::System.Windows.Forms.KeyPressEventHandler(NumericUpDown82_KeyPress);

                if ((this._NumericUpDown82 != null)) {
                    this._NumericUpDown82.KeyPress -= value_1;
                }

                this._NumericUpDown82 = value;

                if ((this._NumericUpDown82 != null)) {
                    this._NumericUpDown82.KeyPress += value_1;
                }
            }
        }
    }
}
