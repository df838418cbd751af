using System;
using System.Runtime.CompilerServices;

namespace DravaVia
{
    public partial class Form1 : System.Windows.Forms.Form
    {
        virtual internal System.Windows.Forms.Button Button265
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Button265;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode]
            set
            {
                var eventHandler = new EventHandler(Button265_Click);
                if (_Button265 != null)
                {
                    _Button265.Click -= eventHandler;
                }

                _Button265 = value;
                if (_Button265 != null)
                {
                    _Button265.Click += eventHandler;
                }
            }
        }
        virtual internal System.Windows.Forms.GroupBox GroupBox81 { [System.Diagnostics.DebuggerNonUserCode] get => _GroupBox81; [MethodImpl(MethodImplOptions.Synchronized)][System.Diagnostics.DebuggerNonUserCode] set => _GroupBox81 = value; }
        virtual internal System.Windows.Forms.Button Button267
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Button267;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode]
            set
            {
                var eventHandler = new EventHandler(Button267_Click);
                if (_Button267 != null)
                {
                    _Button267.Click -= eventHandler;
                }

                _Button267 = value;
                if (_Button267 != null)
                {
                    _Button267.Click += eventHandler;
                }
            }
        }
        virtual internal System.Windows.Forms.Button Button268
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Button268;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode]
            set
            {
                var eventHandler = new EventHandler(Button268_Click);
                if (_Button268 != null)
                {
                    _Button268.Click -= eventHandler;
                }

                _Button268 = value;
                if (_Button268 != null)
                {
                    _Button268.Click += eventHandler;
                }
            }
        }
        virtual internal System.Windows.Forms.Button Button266
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Button266;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode]
            set
            {
                var eventHandler = new EventHandler(Button266_Click);
                if (_Button266 != null)
                {
                    _Button266.Click -= eventHandler;
                }

                _Button266 = value;
                if (_Button266 != null)
                {
                    _Button266.Click += eventHandler;
                }
            }
        }
        virtual internal System.Windows.Forms.PictureBox PictureBox81
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _PictureBox81;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode]
            set
            {
                var eventHandler = new EventHandler(PictureBox81_MouseHover);
                if (_PictureBox81 != null)
                {
                    _PictureBox81.MouseHover -= eventHandler;
                }

                _PictureBox81 = value;
                if (_PictureBox81 != null)
                {
                    _PictureBox81.MouseHover += eventHandler;
                }
            }
        }
        virtual internal System.Windows.Forms.PictureBox PictureBox82
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _PictureBox82;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode]
            set
            {
                var eventHandler = new EventHandler(PictureBox82_MouseHover);
                if (_PictureBox82 != null)
                {
                    _PictureBox82.MouseHover -= eventHandler;
                }

                _PictureBox82 = value;
                if (_PictureBox82 != null)
                {
                    _PictureBox82.MouseHover += eventHandler;
                }
            }
        }
        virtual internal System.Windows.Forms.RadioButton RadioButton74 { [System.Diagnostics.DebuggerNonUserCode] get => _RadioButton74; [MethodImpl(MethodImplOptions.Synchronized)][System.Diagnostics.DebuggerNonUserCode] set => _RadioButton74 = value; }
        virtual internal System.Windows.Forms.RadioButton RadioButton75 { [System.Diagnostics.DebuggerNonUserCode] get => _RadioButton75; [MethodImpl(MethodImplOptions.Synchronized)][System.Diagnostics.DebuggerNonUserCode] set => _RadioButton75 = value; }
        virtual internal System.Windows.Forms.PictureBox PictureBox83
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _PictureBox83;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode]
            set
            {
                var eventHandler = new EventHandler(PictureBox83_MouseHover);
                if (_PictureBox83 != null)
                {
                    _PictureBox83.MouseHover -= eventHandler;
                }

                _PictureBox83 = value;
                if (_PictureBox83 != null)
                {
                    _PictureBox83.MouseHover += eventHandler;
                }
            }
        }
        virtual internal System.Windows.Forms.RadioButton RadioButton76 { [System.Diagnostics.DebuggerNonUserCode] get => _RadioButton76; [MethodImpl(MethodImplOptions.Synchronized)][System.Diagnostics.DebuggerNonUserCode] set => _RadioButton76 = value; }
        virtual internal System.Windows.Forms.PictureBox PictureBox84
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _PictureBox84;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode]
            set
            {
                var eventHandler = new EventHandler(PictureBox84_MouseHover);
                if (_PictureBox84 != null)
                {
                    _PictureBox84.MouseHover -= eventHandler;
                }

                _PictureBox84 = value;
                if (_PictureBox84 != null)
                {
                    _PictureBox84.MouseHover += eventHandler;
                }
            }
        }
        virtual internal System.Windows.Forms.RadioButton RadioButton77 { [System.Diagnostics.DebuggerNonUserCode] get => _RadioButton77; [MethodImpl(MethodImplOptions.Synchronized)][System.Diagnostics.DebuggerNonUserCode] set => _RadioButton77 = value; }
        virtual internal System.Windows.Forms.Label Label162 { [System.Diagnostics.DebuggerNonUserCode] get => _Label162; [MethodImpl(MethodImplOptions.Synchronized)][System.Diagnostics.DebuggerNonUserCode] set => _Label162 = value; }
        virtual internal System.Windows.Forms.Button Button269
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Button269;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode]
            set
            {
                var eventHandler = new EventHandler(Button269_Click);
                if (_Button269 != null)
                {
                    _Button269.Click -= eventHandler;
                }

                _Button269 = value;
                if (_Button269 != null)
                {
                    _Button269.Click += eventHandler;
                }
            }
        }
        virtual internal System.Windows.Forms.GroupBox GroupBox82 { [System.Diagnostics.DebuggerNonUserCode] get => _GroupBox82; [MethodImpl(MethodImplOptions.Synchronized)][System.Diagnostics.DebuggerNonUserCode] set => _GroupBox82 = value; }
        virtual internal System.Windows.Forms.Button Button270
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Button270;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode]
            set
            {
                var eventHandler = new EventHandler(Button270_Click);
                if (_Button270 != null)
                {
                    _Button270.Click -= eventHandler;
                }

                _Button270 = value;
                if (_Button270 != null)
                {
                    _Button270.Click += eventHandler;
                }
            }
        }
        virtual internal System.Windows.Forms.Button Button271
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Button271;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode]
            set
            {
                var eventHandler = new EventHandler(Button271_Click);
                if (_Button271 != null)
                {
                    _Button271.Click -= eventHandler;
                }

                _Button271 = value;
                if (_Button271 != null)
                {
                    _Button271.Click += eventHandler;
                }
            }
        }
        virtual internal System.Windows.Forms.Button Button272
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Button272;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode]
            set
            {
                var eventHandler = new EventHandler(Button272_Click);
                if (_Button272 != null)
                {
                    _Button272.Click -= eventHandler;
                }

                _Button272 = value;
                if (_Button272 != null)
                {
                    _Button272.Click += eventHandler;
                }
            }
        }
        virtual internal System.Windows.Forms.Button Button273
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Button273;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode]
            set
            {
                var eventHandler = new EventHandler(Button273_Click);
                if (_Button273 != null)
                {
                    _Button273.Click -= eventHandler;
                }

                _Button273 = value;
                if (_Button273 != null)
                {
                    _Button273.Click += eventHandler;
                }
            }
        }
        virtual internal System.Windows.Forms.GroupBox GroupBox83 { [System.Diagnostics.DebuggerNonUserCode] get => _GroupBox83; [MethodImpl(MethodImplOptions.Synchronized)][System.Diagnostics.DebuggerNonUserCode] set => _GroupBox83 = value; }
        virtual internal System.Windows.Forms.RadioButton RadioButton78
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _RadioButton78;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode]
            set
            {
                var eventHandler = new EventHandler(RadioButton78_CheckedChanged);
                if (_RadioButton78 != null)
                {
                    _RadioButton78.CheckedChanged -= eventHandler;
                }

                _RadioButton78 = value;
                if (_RadioButton78 != null)
                {
                    _RadioButton78.CheckedChanged += eventHandler;
                }
            }
        }
        virtual internal System.Windows.Forms.RadioButton RadioButton79
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _RadioButton79;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode]
            set
            {
                var eventHandler = new EventHandler(RadioButton79_CheckedChanged);
                if (_RadioButton79 != null)
                {
                    _RadioButton79.CheckedChanged -= eventHandler;
                }

                _RadioButton79 = value;
                if (_RadioButton79 != null)
                {
                    _RadioButton79.CheckedChanged += eventHandler;
                }
            }
        }
        virtual internal System.Windows.Forms.RadioButton RadioButton91
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _RadioButton91;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode]
            set
            {
                var eventHandler = new EventHandler(RadioButton91_CheckedChanged);
                if (_RadioButton91 != null)
                {
                    _RadioButton91.CheckedChanged -= eventHandler;
                }

                _RadioButton91 = value;
                if (_RadioButton91 != null)
                {
                    _RadioButton91.CheckedChanged += eventHandler;
                }
            }
        }
        virtual internal System.Windows.Forms.RadioButton RadioButton92
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _RadioButton92;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode]
            set
            {
                var eventHandler = new EventHandler(RadioButton92_CheckedChanged);
                if (_RadioButton92 != null)
                {
                    _RadioButton92.CheckedChanged -= eventHandler;
                }

                _RadioButton92 = value;
                if (_RadioButton92 != null)
                {
                    _RadioButton92.CheckedChanged += eventHandler;
                }
            }
        }
        virtual internal System.Windows.Forms.RadioButton RadioButton93
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _RadioButton93;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode]
            set
            {
                var eventHandler = new EventHandler(RadioButton93_CheckedChanged);
                if (_RadioButton93 != null)
                {
                    _RadioButton93.CheckedChanged -= eventHandler;
                }

                _RadioButton93 = value;
                if (_RadioButton93 != null)
                {
                    _RadioButton93.CheckedChanged += eventHandler;
                }
            }
        }
        virtual internal System.Windows.Forms.GroupBox GroupBox84 { [System.Diagnostics.DebuggerNonUserCode] get => _GroupBox84; [MethodImpl(MethodImplOptions.Synchronized)][System.Diagnostics.DebuggerNonUserCode] set => _GroupBox84 = value; }
        virtual internal System.Windows.Forms.TextBox TextBox15
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _TextBox15;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode]
            set
            {
                var eventHandler = new System.Windows.Forms.KeyPressEventHandler(TestBox15_KeyPress);
                if (_TextBox15 != null)
                {
                    _TextBox15.KeyPress -= eventHandler;
                }

                _TextBox15 = value;
                if (_TextBox15 != null)
                {
                    _TextBox15.KeyPress += eventHandler;
                }
            }
        }
        virtual internal System.Windows.Forms.CheckBox CheckBox43 { [System.Diagnostics.DebuggerNonUserCode] get => _CheckBox43; [MethodImpl(MethodImplOptions.Synchronized)][System.Diagnostics.DebuggerNonUserCode] set => _CheckBox43 = value; }
        virtual internal System.Windows.Forms.Label Label163 { [System.Diagnostics.DebuggerNonUserCode] get => _Label163; [MethodImpl(MethodImplOptions.Synchronized)][System.Diagnostics.DebuggerNonUserCode] set => _Label163 = value; }
        virtual internal System.Windows.Forms.GroupBox GroupBox86 { [System.Diagnostics.DebuggerNonUserCode] get => _GroupBox86; [MethodImpl(MethodImplOptions.Synchronized)][System.Diagnostics.DebuggerNonUserCode] set => _GroupBox86 = value; }
        virtual internal System.Windows.Forms.Label Label164 { [System.Diagnostics.DebuggerNonUserCode] get => _Label164; [MethodImpl(MethodImplOptions.Synchronized)][System.Diagnostics.DebuggerNonUserCode] set => _Label164 = value; }
        virtual internal System.Windows.Forms.NumericUpDown NumericUpDown73 { [System.Diagnostics.DebuggerNonUserCode] get => _NumericUpDown73; [MethodImpl(MethodImplOptions.Synchronized)][System.Diagnostics.DebuggerNonUserCode] set => _NumericUpDown73 = value; }
        virtual internal System.Windows.Forms.GroupBox GroupBox85 { [System.Diagnostics.DebuggerNonUserCode] get => _GroupBox85; [MethodImpl(MethodImplOptions.Synchronized)][System.Diagnostics.DebuggerNonUserCode] set => _GroupBox85 = value; }
        virtual internal System.Windows.Forms.RadioButton RadioButton94 { [System.Diagnostics.DebuggerNonUserCode] get => _RadioButton94; [MethodImpl(MethodImplOptions.Synchronized)][System.Diagnostics.DebuggerNonUserCode] set => _RadioButton94 = value; }
        virtual internal System.Windows.Forms.RadioButton RadioButton95 { [System.Diagnostics.DebuggerNonUserCode] get => _RadioButton95; [MethodImpl(MethodImplOptions.Synchronized)][System.Diagnostics.DebuggerNonUserCode] set => _RadioButton95 = value; }
        virtual internal System.Windows.Forms.RadioButton RadioButton96 { [System.Diagnostics.DebuggerNonUserCode] get => _RadioButton96; [MethodImpl(MethodImplOptions.Synchronized)][System.Diagnostics.DebuggerNonUserCode] set => _RadioButton96 = value; }
        virtual internal System.Windows.Forms.RadioButton RadioButton97 { [System.Diagnostics.DebuggerNonUserCode] get => _RadioButton97; [MethodImpl(MethodImplOptions.Synchronized)][System.Diagnostics.DebuggerNonUserCode] set => _RadioButton97 = value; }
        virtual internal System.Windows.Forms.RadioButton RadioButton98 { [System.Diagnostics.DebuggerNonUserCode] get => _RadioButton98; [MethodImpl(MethodImplOptions.Synchronized)][System.Diagnostics.DebuggerNonUserCode] set => _RadioButton98 = value; }
        virtual internal System.Windows.Forms.RadioButton RadioButton99 { [System.Diagnostics.DebuggerNonUserCode] get => _RadioButton99; [MethodImpl(MethodImplOptions.Synchronized)][System.Diagnostics.DebuggerNonUserCode] set => _RadioButton99 = value; }
        virtual internal System.Windows.Forms.RadioButton RadioButton100 { [System.Diagnostics.DebuggerNonUserCode] get => _RadioButton100; [MethodImpl(MethodImplOptions.Synchronized)][System.Diagnostics.DebuggerNonUserCode] set => _RadioButton100 = value; }
        virtual internal System.Windows.Forms.RadioButton RadioButton101 { [System.Diagnostics.DebuggerNonUserCode] get => _RadioButton101; [MethodImpl(MethodImplOptions.Synchronized)][System.Diagnostics.DebuggerNonUserCode] set => _RadioButton101 = value; }
        virtual internal System.Windows.Forms.RadioButton RadioButton102 { [System.Diagnostics.DebuggerNonUserCode] get => _RadioButton102; [MethodImpl(MethodImplOptions.Synchronized)][System.Diagnostics.DebuggerNonUserCode] set => _RadioButton102 = value; }
        virtual internal System.Windows.Forms.Button Button75
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Button75;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode]
            set
            {
                var eventHandler = new EventHandler(Button75_Click);
                if (_Button75 != null)
                {
                    _Button75.Click -= eventHandler;
                }

                _Button75 = value;
                if (_Button75 != null)
                {
                    _Button75.Click += eventHandler;
                }
            }
        }
        virtual internal System.Windows.Forms.Button Button274
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Button274;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode]
            set
            {
                var eventHandler = new EventHandler(Button274_Click);
                if (_Button274 != null)
                {
                    _Button274.Click -= eventHandler;
                }

                _Button274 = value;
                if (_Button274 != null)
                {
                    _Button274.Click += eventHandler;
                }
            }
        }
        virtual internal System.Drawing.Printing.PrintDocument PrintDocument4
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _PrintDocument4;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode]
            set
            {
                var eventHandler = new System.Drawing.Printing.PrintPageEventHandler(PrintDocument4_PrintPage);
                if (_PrintDocument4 != null)
                {
                    _PrintDocument4.PrintPage -= eventHandler;
                }

                _PrintDocument4 = value;
                if (_PrintDocument4 != null)
                {
                    _PrintDocument4.PrintPage += eventHandler;
                }
            }
        }
        virtual internal System.Windows.Forms.Button Button275
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Button275;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode]
            set
            {
                var eventHandler = new EventHandler(Button275_Click);
                if (_Button275 != null)
                {
                    _Button275.Click -= eventHandler;
                }

                _Button275 = value;
                if (_Button275 != null)
                {
                    _Button275.Click += eventHandler;
                }
            }
        }
        virtual internal System.Windows.Forms.Button Button276
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Button276;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode]
            set
            {
                var eventHandler = new EventHandler(Button276_Click);
                if (_Button276 != null)
                {
                    _Button276.Click -= eventHandler;
                }

                _Button276 = value;
                if (_Button276 != null)
                {
                    _Button276.Click += eventHandler;
                }
            }
        }
        virtual internal System.Drawing.Printing.PrintDocument PrintDocument5
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _PrintDocument5;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode]
            set
            {
                var eventHandler = new System.Drawing.Printing.PrintPageEventHandler(PrintDocument5_PrintPage);
                if (_PrintDocument5 != null)
                {
                    _PrintDocument5.PrintPage -= eventHandler;
                }

                _PrintDocument5 = value;
                if (_PrintDocument5 != null)
                {
                    _PrintDocument5.PrintPage += eventHandler;
                }
            }
        }
        virtual internal System.Windows.Forms.CheckBox CheckBox44 { [System.Diagnostics.DebuggerNonUserCode] get => _CheckBox44; [MethodImpl(MethodImplOptions.Synchronized)][System.Diagnostics.DebuggerNonUserCode] set => _CheckBox44 = value; }
        virtual internal System.Windows.Forms.GroupBox GroupBox87 { [System.Diagnostics.DebuggerNonUserCode] get => _GroupBox87; [MethodImpl(MethodImplOptions.Synchronized)][System.Diagnostics.DebuggerNonUserCode] set => _GroupBox87 = value; }
        virtual internal System.Windows.Forms.Button Button277
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Button277;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode]
            set
            {
                var eventHandler = new EventHandler(Button277_Click);
                if (_Button277 != null)
                {
                    _Button277.Click -= eventHandler;
                }

                _Button277 = value;
                if (_Button277 != null)
                {
                    _Button277.Click += eventHandler;
                }
            }
        }
        virtual internal System.Windows.Forms.Panel Panel37 { [System.Diagnostics.DebuggerNonUserCode] get => _Panel37; [MethodImpl(MethodImplOptions.Synchronized)][System.Diagnostics.DebuggerNonUserCode] set => _Panel37 = value; }
        virtual internal System.Windows.Forms.Label Label165 { [System.Diagnostics.DebuggerNonUserCode] get => _Label165; [MethodImpl(MethodImplOptions.Synchronized)][System.Diagnostics.DebuggerNonUserCode] set => _Label165 = value; }
        virtual internal System.Windows.Forms.Button Button279
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Button279;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode]
            set
            {
                var eventHandler = new EventHandler(Button279_Click);
                if (_Button279 != null)
                {
                    _Button279.Click -= eventHandler;
                }

                _Button279 = value;
                if (_Button279 != null)
                {
                    _Button279.Click += eventHandler;
                }
            }
        }
        virtual internal System.Windows.Forms.Button Button280
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Button280;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode]
            set
            {
                var eventHandler = new EventHandler(Button280_Click);
                if (_Button280 != null)
                {
                    _Button280.Click -= eventHandler;
                }

                _Button280 = value;
                if (_Button280 != null)
                {
                    _Button280.Click += eventHandler;
                }
            }
        }
        virtual internal System.Windows.Forms.Button Button281
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Button281;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode]
            set
            {
                var eventHandler = new EventHandler(Button281_Click);
                if (_Button281 != null)
                {
                    _Button281.Click -= eventHandler;
                }

                _Button281 = value;
                if (_Button281 != null)
                {
                    _Button281.Click += eventHandler;
                }
            }
        }
        virtual internal System.Windows.Forms.Button Button282
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Button282;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode]
            set
            {
                var eventHandler = new EventHandler(Button282_Click);
                if (_Button282 != null)
                {
                    _Button282.Click -= eventHandler;
                }

                _Button282 = value;
                if (_Button282 != null)
                {
                    _Button282.Click += eventHandler;
                }
            }
        }
        virtual internal System.Windows.Forms.Button Button283
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Button283;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode]
            set
            {
                var eventHandler = new EventHandler(Button283_Click);
                if (_Button283 != null)
                {
                    _Button283.Click -= eventHandler;
                }

                _Button283 = value;
                if (_Button283 != null)
                {
                    _Button283.Click += eventHandler;
                }
            }
        }
        virtual internal System.Windows.Forms.Label Label166 { [System.Diagnostics.DebuggerNonUserCode] get => _Label166; [MethodImpl(MethodImplOptions.Synchronized)][System.Diagnostics.DebuggerNonUserCode] set => _Label166 = value; }
        virtual internal System.Windows.Forms.Label Label169 { [System.Diagnostics.DebuggerNonUserCode] get => _Label169; [MethodImpl(MethodImplOptions.Synchronized)][System.Diagnostics.DebuggerNonUserCode] set => _Label169 = value; }
        virtual internal System.Windows.Forms.Label Label171 { [System.Diagnostics.DebuggerNonUserCode] get => _Label171; [MethodImpl(MethodImplOptions.Synchronized)][System.Diagnostics.DebuggerNonUserCode] set => _Label171 = value; }
        virtual internal System.Windows.Forms.Label Label172 { [System.Diagnostics.DebuggerNonUserCode] get => _Label172; [MethodImpl(MethodImplOptions.Synchronized)][System.Diagnostics.DebuggerNonUserCode] set => _Label172 = value; }
    }
}
