using System;
using System.Windows.Forms;
using System.Diagnostics;
using System.Drawing.Printing;
using System.Runtime.CompilerServices;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
	public partial class Form1 : Form
	{
        /// <summary>
        /// Controls with a handler are reached through this property rather than the field. Only
        /// assignment through the setter keeps the Click subscription in step with the stored
        /// control.
        /// </summary>
        internal virtual Button Button202
        {
            [DebuggerNonUserCode()]
            get { return _Button202; }
            // Synchronized locks this form instance for the whole setter, so the detach, store and
            // attach steps run as one unit per form. The getter takes no lock.
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                // Each assignment builds a new delegate, but delegates compare equal when they
                // share the same target and method. That lets the removal further down unhook a
                // subscription made by an earlier assignment.
                EventHandler handler = new EventHandler(Button202_Click);
                if (_Button202 != null)
                {
                    // Detach from the outgoing button before replacing it. Without this, the old
                    // button would keep calling Button202_Click on this form after being swapped
                    // out, and reassigning the same button would run the handler twice per click.
                    _Button202.Click -= handler;
                }
                // The field changes only between the detach and the attach. Moving this line
                // before the removal would unhook from the new control instead of the old one.
                _Button202 = value;
                if (_Button202 != null)
                {
                    // Assigning null leaves the field empty with no handler attached. The null
                    // checks on both sides make clearing and first-time assignment safe.
                    _Button202.Click += handler;
                }
            }
        }

        internal virtual Button Button203
        {
            [DebuggerNonUserCode()]
            get { return _Button203; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                // Same detach, store, attach order as Button202, here bound to Button203_Click.
                EventHandler handler = new EventHandler(Button203_Click);
                if (_Button203 != null)
                {
                    _Button203.Click -= handler;
                }
                _Button203 = value;
                if (_Button203 != null)
                {
                    _Button203.Click += handler;
                }
            }
        }

        /// <summary>
        /// Panels and labels have no event wiring, so their setters only store the value. The lock
        /// is kept for uniformity with the wired properties.
        /// </summary>
        internal virtual Panel Panel28 { [DebuggerNonUserCode()] get { return _Panel28; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Panel28 = value; } }

        internal virtual Panel Panel29 { [DebuggerNonUserCode()] get { return _Panel29; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Panel29 = value; } }

        internal virtual Label Label68 { [DebuggerNonUserCode()] get { return _Label68; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label68 = value; } }

        internal virtual Label Label69 { [DebuggerNonUserCode()] get { return _Label69; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label69 = value; } }

        internal virtual Button Button204
        {
            [DebuggerNonUserCode()]
            get { return _Button204; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                // Same swap pattern. Button204_Click follows whichever button is currently stored
                // and never the one it replaced.
                EventHandler handler = new EventHandler(Button204_Click);
                if (_Button204 != null)
                {
                    _Button204.Click -= handler;
                }
                _Button204 = value;
                if (_Button204 != null)
                {
                    _Button204.Click += handler;
                }
            }
        }

        internal virtual Button Button205
        {
            [DebuggerNonUserCode()]
            get { return _Button205; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                // Same swap pattern for Button205_Click. Assigning null leaves the field null and
                // nothing attached.
                EventHandler handler = new EventHandler(Button205_Click);
                if (_Button205 != null)
                {
                    _Button205.Click -= handler;
                }
                _Button205 = value;
                if (_Button205 != null)
                {
                    _Button205.Click += handler;
                }
            }
        }

        internal virtual Label Label70 { [DebuggerNonUserCode()] get { return _Label70; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label70 = value; } }

        internal virtual Button Button207
        {
            [DebuggerNonUserCode()]
            get { return _Button207; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                // Same swap pattern for Button207_Click.
                EventHandler handler = new EventHandler(Button207_Click);
                if (_Button207 != null)
                {
                    _Button207.Click -= handler;
                }
                _Button207 = value;
                if (_Button207 != null)
                {
                    _Button207.Click += handler;
                }
            }
        }

        internal virtual PictureBox PictureBox61
        {
            [DebuggerNonUserCode()]
            get { return _PictureBox61; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                // Picture boxes act as clickable images through Click, wired with the same
                // detach-before-replace order as the buttons.
                EventHandler handler = new EventHandler(PictureBox61_Click);
                if (_PictureBox61 != null)
                {
                    _PictureBox61.Click -= handler;
                }
                _PictureBox61 = value;
                if (_PictureBox61 != null)
                {
                    _PictureBox61.Click += handler;
                }
            }
        }

        internal virtual PictureBox PictureBox62
        {
            [DebuggerNonUserCode()]
            get { return _PictureBox62; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                // Same swap pattern for PictureBox62_Click.
                EventHandler handler = new EventHandler(PictureBox62_Click);
                if (_PictureBox62 != null)
                {
                    _PictureBox62.Click -= handler;
                }
                _PictureBox62 = value;
                if (_PictureBox62 != null)
                {
                    _PictureBox62.Click += handler;
                }
            }
        }

        internal virtual PictureBox PictureBox63
        {
            [DebuggerNonUserCode()]
            get { return _PictureBox63; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                // Same swap pattern for PictureBox63_Click.
                EventHandler handler = new EventHandler(PictureBox63_Click);
                if (_PictureBox63 != null)
                {
                    _PictureBox63.Click -= handler;
                }
                _PictureBox63 = value;
                if (_PictureBox63 != null)
                {
                    _PictureBox63.Click += handler;
                }
            }
        }

        internal virtual PictureBox PictureBox64
        {
            [DebuggerNonUserCode()]
            get { return _PictureBox64; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                // Same swap pattern for PictureBox64_Click.
                EventHandler handler = new EventHandler(PictureBox64_Click);
                if (_PictureBox64 != null)
                {
                    _PictureBox64.Click -= handler;
                }
                _PictureBox64 = value;
                if (_PictureBox64 != null)
                {
                    _PictureBox64.Click += handler;
                }
            }
        }

        internal virtual PictureBox PictureBox65
        {
            [DebuggerNonUserCode()]
            get { return _PictureBox65; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                // Same swap pattern for PictureBox65_Click.
                EventHandler handler = new EventHandler(PictureBox65_Click);
                if (_PictureBox65 != null)
                {
                    _PictureBox65.Click -= handler;
                }
                _PictureBox65 = value;
                if (_PictureBox65 != null)
                {
                    _PictureBox65.Click += handler;
                }
            }
        }

        internal virtual PictureBox PictureBox66
        {
            [DebuggerNonUserCode()]
            get { return _PictureBox66; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                // Same swap pattern for PictureBox66_Click.
                EventHandler handler = new EventHandler(PictureBox66_Click);
                if (_PictureBox66 != null)
                {
                    _PictureBox66.Click -= handler;
                }
                _PictureBox66 = value;
                if (_PictureBox66 != null)
                {
                    _PictureBox66.Click += handler;
                }
            }
        }

        internal virtual GroupBox GroupBox66 { [DebuggerNonUserCode()] get { return _GroupBox66; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _GroupBox66 = value; } }

        /// <summary>
        /// Radio buttons here carry no handler, so their checked state is read elsewhere rather
        /// than pushed by an event.
        /// </summary>
        internal virtual RadioButton RadioButton80 { [DebuggerNonUserCode()] get { return _RadioButton80; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _RadioButton80 = value; } }

        internal virtual RadioButton RadioButton81 { [DebuggerNonUserCode()] get { return _RadioButton81; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _RadioButton81 = value; } }

        internal virtual Button Button208
        {
            [DebuggerNonUserCode()]
            get { return _Button208; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                // Same swap pattern for Button208_Click.
                EventHandler handler = new EventHandler(Button208_Click);
                if (_Button208 != null)
                {
                    _Button208.Click -= handler;
                }
                _Button208 = value;
                if (_Button208 != null)
                {
                    _Button208.Click += handler;
                }
            }
        }

        internal virtual PrintDocument PrintDocument2
        {
            [DebuggerNonUserCode()]
            get { return _PrintDocument2; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                // PrintPage uses PrintPageEventHandler, not EventHandler. Replacing the document
                // moves page rendering to the new one, and a document swapped out no longer draws
                // through PrintDocument2_PrintPage.
                PrintPageEventHandler handler = new PrintPageEventHandler(PrintDocument2_PrintPage);
                if (_PrintDocument2 != null)
                {
                    // Without this removal, a discarded document that is still printed would keep
                    // invoking this form's page handler.
                    _PrintDocument2.PrintPage -= handler;
                }
                _PrintDocument2 = value;
                if (_PrintDocument2 != null)
                {
                    _PrintDocument2.PrintPage += handler;
                }
            }
        }

        internal virtual Button Button209
        {
            [DebuggerNonUserCode()]
            get { return _Button209; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                // Same swap pattern for Button209_Click.
                EventHandler handler = new EventHandler(Button209_Click);
                if (_Button209 != null)
                {
                    _Button209.Click -= handler;
                }
                _Button209 = value;
                if (_Button209 != null)
                {
                    _Button209.Click += handler;
                }
            }
        }

        internal virtual Button Button210
        {
            [DebuggerNonUserCode()]
            get { return _Button210; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                // Same swap pattern for Button210_Click.
                EventHandler handler = new EventHandler(Button210_Click);
                if (_Button210 != null)
                {
                    _Button210.Click -= handler;
                }
                _Button210 = value;
                if (_Button210 != null)
                {
                    _Button210.Click += handler;
                }
            }
        }

        internal virtual NumericUpDown NumericUpDown45
        {
            [DebuggerNonUserCode()]
            get { return _NumericUpDown45; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                // The numeric field subscribes to KeyPress rather than Click, so
                // NumericUpDown45_KeyPress sees each typed character before the control handles
                // it.
                KeyPressEventHandler handler = new KeyPressEventHandler(NumericUpDown45_KeyPress);
                if (_NumericUpDown45 != null)
                {
                    // Detach from the old field first so keystrokes there no longer reach this
                    // handler after a replacement.
                    _NumericUpDown45.KeyPress -= handler;
                }
                _NumericUpDown45 = value;
                if (_NumericUpDown45 != null)
                {
                    _NumericUpDown45.KeyPress += handler;
                }
            }
        }

        internal virtual Button Button211
        {
            [DebuggerNonUserCode()]
            get { return _Button211; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                // Same swap pattern for Button211_Click.
                EventHandler handler = new EventHandler(Button211_Click);
                if (_Button211 != null)
                {
                    _Button211.Click -= handler;
                }
                _Button211 = value;
                if (_Button211 != null)
                {
                    _Button211.Click += handler;
                }
            }
        }

        internal virtual Button Button212
        {
            [DebuggerNonUserCode()]
            get { return _Button212; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                // Same swap pattern for Button212_Click.
                EventHandler handler = new EventHandler(Button212_Click);
                if (_Button212 != null)
                {
                    _Button212.Click -= handler;
                }
                _Button212 = value;
                if (_Button212 != null)
                {
                    _Button212.Click += handler;
                }
            }
        }

        internal virtual GroupBox GroupBox67 { [DebuggerNonUserCode()] get { return _GroupBox67; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _GroupBox67 = value; } }

        internal virtual Label Label71 { [DebuggerNonUserCode()] get { return _Label71; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label71 = value; } }

        internal virtual Label Label72 { [DebuggerNonUserCode()] get { return _Label72; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label72 = value; } }

        internal virtual GroupBox GroupBox68 { [DebuggerNonUserCode()] get { return _GroupBox68; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _GroupBox68 = value; } }

        /// <summary>
        /// This picture box has no Click handler, unlike PictureBox61 to PictureBox66, so clicking
        /// it triggers nothing through this property.
        /// </summary>
        internal virtual PictureBox PictureBox67 { [DebuggerNonUserCode()] get { return _PictureBox67; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _PictureBox67 = value; } }

        internal virtual Button Button213
        {
            [DebuggerNonUserCode()]
            get { return _Button213; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                // Same swap pattern for Button213_Click.
                EventHandler handler = new EventHandler(Button213_Click);
                if (_Button213 != null)
                {
                    _Button213.Click -= handler;
                }
                _Button213 = value;
                if (_Button213 != null)
                {
                    _Button213.Click += handler;
                }
            }
        }

        internal virtual Button Button214
        {
            [DebuggerNonUserCode()]
            get { return _Button214; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                // Same swap pattern for Button214_Click.
                EventHandler handler = new EventHandler(Button214_Click);
                if (_Button214 != null)
                {
                    _Button214.Click -= handler;
                }
                _Button214 = value;
                if (_Button214 != null)
                {
                    _Button214.Click += handler;
                }
            }
        }

        internal virtual Label Label74 { [DebuggerNonUserCode()] get { return _Label74; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label74 = value; } }

        internal virtual TextBox TextBox5
        {
            [DebuggerNonUserCode()]
            get { return _TextBox5; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                // Text fields hook KeyPress, which lets the handler inspect or suppress characters
                // as they are typed. The same detach, store, attach order applies.
                KeyPressEventHandler handler = new KeyPressEventHandler(TextBox5_KeyPress);
                if (_TextBox5 != null)
                {
                    _TextBox5.KeyPress -= handler;
                }
                _TextBox5 = value;
                if (_TextBox5 != null)
                {
                    _TextBox5.KeyPress += handler;
                }
            }
        }

        internal virtual Panel Panel30 { [DebuggerNonUserCode()] get { return _Panel30; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Panel30 = value; } }

        internal virtual Label Label73 { [DebuggerNonUserCode()] get { return _Label73; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label73 = value; } }

        internal virtual Label Label75 { [DebuggerNonUserCode()] get { return _Label75; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label75 = value; } }

        internal virtual TextBox TextBox6
        {
            [DebuggerNonUserCode()]
            get { return _TextBox6; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                // Same KeyPress swap pattern for TextBox6_KeyPress.
                KeyPressEventHandler handler = new KeyPressEventHandler(TextBox6_KeyPress);
                if (_TextBox6 != null)
                {
                    _TextBox6.KeyPress -= handler;
                }
                _TextBox6 = value;
                if (_TextBox6 != null)
                {
                    _TextBox6.KeyPress += handler;
                }
            }
        }

        internal virtual TextBox TextBox8
        {
            [DebuggerNonUserCode()]
            get { return _TextBox8; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                // Same KeyPress swap pattern for TextBox8_KeyPress.
                KeyPressEventHandler handler = new KeyPressEventHandler(TextBox8_KeyPress);
                if (_TextBox8 != null)
                {
                    _TextBox8.KeyPress -= handler;
                }
                _TextBox8 = value;
                if (_TextBox8 != null)
                {
                    _TextBox8.KeyPress += handler;
                }
            }
        }

        internal virtual Label Label78 { [DebuggerNonUserCode()] get { return _Label78; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label78 = value; } }

        internal virtual TextBox TextBox9
        {
            [DebuggerNonUserCode()]
            get { return _TextBox9; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                // Same KeyPress swap pattern for TextBox9_KeyPress.
                KeyPressEventHandler handler = new KeyPressEventHandler(TextBox9_KeyPress);
                if (_TextBox9 != null)
                {
                    _TextBox9.KeyPress -= handler;
                }
                _TextBox9 = value;
                if (_TextBox9 != null)
                {
                    _TextBox9.KeyPress += handler;
                }
            }
        }

        internal virtual Label Label79 { [DebuggerNonUserCode()] get { return _Label79; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label79 = value; } }

        internal virtual TextBox TextBox10
        {
            [DebuggerNonUserCode()]
            get { return _TextBox10; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                // Same KeyPress swap pattern for TextBox10_KeyPress.
                KeyPressEventHandler handler = new KeyPressEventHandler(TextBox10_KeyPress);
                if (_TextBox10 != null)
                {
                    _TextBox10.KeyPress -= handler;
                }
                _TextBox10 = value;
                if (_TextBox10 != null)
                {
                    _TextBox10.KeyPress += handler;
                }
            }
        }

        internal virtual Label Label80 { [DebuggerNonUserCode()] get { return _Label80; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label80 = value; } }

        internal virtual TextBox TextBox11
        {
            [DebuggerNonUserCode()]
            get { return _TextBox11; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                // Same KeyPress swap pattern for TextBox11_KeyPress.
                KeyPressEventHandler handler = new KeyPressEventHandler(TextBox11_KeyPress);
                if (_TextBox11 != null)
                {
                    _TextBox11.KeyPress -= handler;
                }
                _TextBox11 = value;
                if (_TextBox11 != null)
                {
                    _TextBox11.KeyPress += handler;
                }
            }
        }

        internal virtual Label Label81 { [DebuggerNonUserCode()] get { return _Label81; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label81 = value; } }

        internal virtual Button Button215
        {
            [DebuggerNonUserCode()]
            get { return _Button215; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                // Same swap pattern for Button215_Click.
                EventHandler handler = new EventHandler(Button215_Click);
                if (_Button215 != null)
                {
                    _Button215.Click -= handler;
                }
                _Button215 = value;
                if (_Button215 != null)
                {
                    _Button215.Click += handler;
                }
            }
        }

        internal virtual MenuItem MenuItem15
        {
            [DebuggerNonUserCode()]
            get { return _MenuItem15; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                // Menu items raise Click like buttons, so the same swap order keeps
                // MenuItem15_Click on the current item only.
                EventHandler handler = new EventHandler(MenuItem15_Click);
                if (_MenuItem15 != null)
                {
                    _MenuItem15.Click -= handler;
                }
                _MenuItem15 = value;
                if (_MenuItem15 != null)
                {
                    _MenuItem15.Click += handler;
                }
            }
        }

        /// <summary>
        /// MenuItem17 has no handler wired here, so selecting it runs nothing through this
        /// property.
        /// </summary>
        internal virtual MenuItem MenuItem17 { [DebuggerNonUserCode()] get { return _MenuItem17; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _MenuItem17 = value; } }

        internal virtual Button Button93
        {
            [DebuggerNonUserCode()]
            get { return _Button93; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                // Same swap pattern for Button93_Click.
                EventHandler handler = new EventHandler(Button93_Click);
                if (_Button93 != null)
                {
                    _Button93.Click -= handler;
                }
                _Button93 = value;
                if (_Button93 != null)
                {
                    _Button93.Click += handler;
                }
            }
        }

        internal virtual Button Button216
        {
            [DebuggerNonUserCode()]
            get { return _Button216; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                // Same swap pattern for Button216_Click.
                EventHandler handler = new EventHandler(Button216_Click);
                if (_Button216 != null)
                {
                    _Button216.Click -= handler;
                }
                _Button216 = value;
                if (_Button216 != null)
                {
                    _Button216.Click += handler;
                }
            }
        }

        internal virtual Label Label82 { [DebuggerNonUserCode()] get { return _Label82; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label82 = value; } }

        internal virtual Panel Panel31 { [DebuggerNonUserCode()] get { return _Panel31; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Panel31 = value; } }

        internal virtual Label Label83 { [DebuggerNonUserCode()] get { return _Label83; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label83 = value; } }

        internal virtual Label Label84 { [DebuggerNonUserCode()] get { return _Label84; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label84 = value; } }

        internal virtual Button Button217
        {
            [DebuggerNonUserCode()]
            get { return _Button217; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                // Same swap pattern for Button217_Click.
                EventHandler handler = new EventHandler(Button217_Click);
                if (_Button217 != null)
                {
                    _Button217.Click -= handler;
                }
                _Button217 = value;
                if (_Button217 != null)
                {
                    _Button217.Click += handler;
                }
            }
        }

        internal virtual GroupBox GroupBox69 { [DebuggerNonUserCode()] get { return _GroupBox69; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _GroupBox69 = value; } }

        /// <summary>
        /// These five radio buttons share GroupBox69 when placed in it, so checking one clears the
        /// others. None has a handler here.
        /// </summary>
        internal virtual RadioButton RadioButton82 { [DebuggerNonUserCode()] get { return _RadioButton82; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _RadioButton82 = value; } }

        internal virtual RadioButton RadioButton83 { [DebuggerNonUserCode()] get { return _RadioButton83; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _RadioButton83 = value; } }

        internal virtual RadioButton RadioButton84 { [DebuggerNonUserCode()] get { return _RadioButton84; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _RadioButton84 = value; } }

        internal virtual RadioButton RadioButton85 { [DebuggerNonUserCode()] get { return _RadioButton85; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _RadioButton85 = value; } }

        internal virtual RadioButton RadioButton86 { [DebuggerNonUserCode()] get { return _RadioButton86; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _RadioButton86 = value; } }
    }
}
