using System;
using System.Diagnostics;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace DravaVia
{
    public partial class Form1 : Form
    {
        /// <summary>
        /// This is a plain wrapper over the backing field. No events are routed through it, so
        /// replacing the label needs no unhooking.
        /// </summary>
        internal virtual Label Label85
        {
            // DebuggerNonUserCode makes the debugger step over this accessor, so stepping through
            // handler code does not stop in these plain field wrappers.
            [DebuggerNonUserCode]
            get => this._Label85;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._Label85 = value;
        }

        internal virtual Label Label86
        {
            [DebuggerNonUserCode]
            get => this._Label86;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._Label86 = value;
        }

        internal virtual Label Label87
        {
            [DebuggerNonUserCode]
            get => this._Label87;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._Label87 = value;
        }

        internal virtual Panel Panel32
        {
            [DebuggerNonUserCode]
            get => this._Panel32;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._Panel32 = value;
        }

        internal virtual Label Label88
        {
            [DebuggerNonUserCode]
            get => this._Label88;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._Label88 = value;
        }

        internal virtual Label Label89
        {
            [DebuggerNonUserCode]
            get => this._Label89;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._Label89 = value;
        }

        internal virtual GroupBox GroupBox70
        {
            [DebuggerNonUserCode]
            get => this._GroupBox70;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._GroupBox70 = value;
        }

        internal virtual RadioButton RadioButton87
        {
            [DebuggerNonUserCode]
            get => this._RadioButton87;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._RadioButton87 = value;
        }

        internal virtual RadioButton RadioButton88
        {
            [DebuggerNonUserCode]
            get => this._RadioButton88;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._RadioButton88 = value;
        }

        internal virtual RadioButton RadioButton89
        {
            [DebuggerNonUserCode]
            get => this._RadioButton89;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._RadioButton89 = value;
        }

        internal virtual Button Button218
        {
            [DebuggerNonUserCode]
            get => this._Button218;

            // Synchronized locks on this form instance for the whole setter. So two threads
            // swapping controls cannot interleave the unhook, store and hook steps, and the getter
            // takes no lock.
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                // The removal below works even though this delegate is a new instance, because
                // delegates compare equal when they have the same target and method. So this one
                // unhooks the handler that an earlier set attached.
                var button_Click = new EventHandler(this.Button218_Click);
                if (this._Button218 != null)
                {
                    // Detach from the old button before the field is overwritten. Once the
                    // reference is gone, nothing here could unhook it, and the old control would
                    // keep calling Button218_Click and keep this form reachable.
                    this._Button218.Click -= button_Click;
                }

                // The order matters: unhook the old control, store the new one, then hook it up.
                // If the store came first, the unhook would hit the new control and the old one
                // would stay wired.
                this._Button218 = value;
                // Assigning null is allowed. It only detaches the previous button and leaves the
                // handler attached to nothing.
                if (this._Button218 != null)
                {
                    this._Button218.Click += button_Click;
                }
            }
        }

        internal virtual GroupBox GroupBox71
        {
            [DebuggerNonUserCode]
            get => this._GroupBox71;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._GroupBox71 = value;
        }

        internal virtual RadioButton RadioButton90
        {
            [DebuggerNonUserCode]
            get => this._RadioButton90;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._RadioButton90 = value;
        }

        internal virtual Label Label90
        {
            [DebuggerNonUserCode]
            get => this._Label90;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._Label90 = value;
        }

        internal virtual NumericUpDown NumericUpDown46
        {
            [DebuggerNonUserCode]
            get => this._NumericUpDown46;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                // Both delegates are built before any change, so the same pair serves the unhook
                // of the old control and the hook of the new one.
                var keyPressEventHandler = new KeyPressEventHandler(this.NumericUpDown46_KeyPress);
                var eventHandler = new EventHandler(this.NumericUpDown46_ValueChanged);
                // KeyPress and ValueChanged are always removed and added together. A control
                // stored here never keeps only one of the two handlers.
                if (this._NumericUpDown46 != null)
                {
                    this._NumericUpDown46.KeyPress -= keyPressEventHandler;
                    this._NumericUpDown46.ValueChanged -= eventHandler;
                }

                // Between this store and the hook below, the new control has no handlers. Events
                // raised in that gap reach neither handler.
                this._NumericUpDown46 = value;
                if (this._NumericUpDown46 != null)
                {
                    this._NumericUpDown46.KeyPress += keyPressEventHandler;
                    // ValueChanged also fires when code sets Value, not only when the user edits
                    // it. Any programmatic update of this control after it is stored runs
                    // NumericUpDown46_ValueChanged.
                    this._NumericUpDown46.ValueChanged += eventHandler;
                }
            }
        }

        internal virtual Label Label91
        {
            [DebuggerNonUserCode]
            get => this._Label91;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._Label91 = value;
        }

        internal virtual NumericUpDown NumericUpDown49
        {
            [DebuggerNonUserCode]
            get => this._NumericUpDown49;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                // This follows the same pair rule as NumericUpDown46: key presses and value
                // changes are wired and unwired as a unit.
                var keyPressEventHandler = new KeyPressEventHandler(this.NumericUpDown49_KeyPress);
                var eventHandler = new EventHandler(this.NumericUpDown49_ValueChanged);
                if (this._NumericUpDown49 != null)
                {
                    this._NumericUpDown49.KeyPress -= keyPressEventHandler;
                    this._NumericUpDown49.ValueChanged -= eventHandler;
                }

                this._NumericUpDown49 = value;
                if (this._NumericUpDown49 != null)
                {
                    this._NumericUpDown49.KeyPress += keyPressEventHandler;
                    // Setting Value from code after this point runs NumericUpDown49_ValueChanged
                    // as well.
                    this._NumericUpDown49.ValueChanged += eventHandler;
                }
            }
        }

        internal virtual Label Label92
        {
            [DebuggerNonUserCode]
            get => this._Label92;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._Label92 = value;
        }

        internal virtual Button Button219
        {
            [DebuggerNonUserCode]
            get => this._Button219;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                // Equal delegates let this fresh instance unhook the handler from an earlier
                // assignment.
                var button_Click = new EventHandler(this.Button219_Click);
                if (this._Button219 != null)
                {
                    this._Button219.Click -= button_Click;
                }

                this._Button219 = value;
                if (this._Button219 != null)
                {
                    // Each set attaches exactly one handler to the new button. Assigning the same
                    // button twice first removes, then re-adds, so Button219_Click never runs
                    // twice per click.
                    this._Button219.Click += button_Click;
                }
            }
        }

        internal virtual Button Button220
        {
            [DebuggerNonUserCode]
            get => this._Button220;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                // Same detach, store, attach order as the other button setters. Keep it if this
                // setter is edited.
                var button_Click = new EventHandler(this.Button220_Click);
                if (this._Button220 != null)
                {
                    this._Button220.Click -= button_Click;
                }

                this._Button220 = value;
                if (this._Button220 != null)
                {
                    this._Button220.Click += button_Click;
                }
            }
        }

        internal virtual Button Button221
        {
            [DebuggerNonUserCode]
            get => this._Button221;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                // Same detach, store, attach order as the other button setters. Keep it if this
                // setter is edited.
                var button_Click = new EventHandler(this.Button221_Click);
                if (this._Button221 != null)
                {
                    this._Button221.Click -= button_Click;
                }

                this._Button221 = value;
                if (this._Button221 != null)
                {
                    this._Button221.Click += button_Click;
                }
            }
        }

        internal virtual Label Label93
        {
            [DebuggerNonUserCode]
            get => this._Label93;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._Label93 = value;
        }

        internal virtual Label Label94
        {
            [DebuggerNonUserCode]
            get => this._Label94;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._Label94 = value;
        }

        internal virtual Label Label95
        {
            [DebuggerNonUserCode]
            get => this._Label95;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._Label95 = value;
        }

        internal virtual Label Label96
        {
            [DebuggerNonUserCode]
            get => this._Label96;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._Label96 = value;
        }

        internal virtual Label Label97
        {
            [DebuggerNonUserCode]
            get => this._Label97;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._Label97 = value;
        }

        internal virtual Label Label98
        {
            [DebuggerNonUserCode]
            get => this._Label98;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._Label98 = value;
        }

        internal virtual Label Label99
        {
            [DebuggerNonUserCode]
            get => this._Label99;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._Label99 = value;
        }

        internal virtual Label Label100
        {
            [DebuggerNonUserCode]
            get => this._Label100;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._Label100 = value;
        }

        internal virtual Label Label101
        {
            [DebuggerNonUserCode]
            get => this._Label101;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._Label101 = value;
        }

        internal virtual Label Label102
        {
            [DebuggerNonUserCode]
            get => this._Label102;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._Label102 = value;
        }

        internal virtual Label Label104
        {
            [DebuggerNonUserCode]
            get => this._Label104;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._Label104 = value;
        }

        internal virtual Label Label105
        {
            [DebuggerNonUserCode]
            get => this._Label105;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._Label105 = value;
        }

        internal virtual Label Label106
        {
            [DebuggerNonUserCode]
            get => this._Label106;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._Label106 = value;
        }

        internal virtual Label Label107
        {
            [DebuggerNonUserCode]
            get => this._Label107;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._Label107 = value;
        }

        internal virtual Label Label108
        {
            [DebuggerNonUserCode]
            get => this._Label108;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._Label108 = value;
        }

        internal virtual Label Label109
        {
            [DebuggerNonUserCode]
            get => this._Label109;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._Label109 = value;
        }

        internal virtual Label Label110
        {
            [DebuggerNonUserCode]
            get => this._Label110;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._Label110 = value;
        }

        internal virtual Label Label112
        {
            [DebuggerNonUserCode]
            get => this._Label112;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._Label112 = value;
        }

        internal virtual Label Label113
        {
            [DebuggerNonUserCode]
            get => this._Label113;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._Label113 = value;
        }

        internal virtual Label Label114
        {
            [DebuggerNonUserCode]
            get => this._Label114;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._Label114 = value;
        }

        internal virtual Label Label115
        {
            [DebuggerNonUserCode]
            get => this._Label115;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._Label115 = value;
        }

        internal virtual Label Label116
        {
            [DebuggerNonUserCode]
            get => this._Label116;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._Label116 = value;
        }

        internal virtual MenuItem MenuItem33
        {
            [DebuggerNonUserCode]
            get => this._MenuItem33;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                // Menu items use the same equal-delegate unhook as the buttons. The old item stops
                // raising MenuItem33_Click once it is replaced or set to null.
                var eventHandler = new EventHandler(this.MenuItem33_Click);
                if (this._MenuItem33 != null)
                {
                    this._MenuItem33.Click -= eventHandler;
                }

                this._MenuItem33 = value;
                if (this._MenuItem33 != null)
                {
                    this._MenuItem33.Click += eventHandler;
                }
            }
        }

        /// <summary>
        /// This menu item has no handler wired here. A click on it does nothing through this
        /// property.
        /// </summary>
        internal virtual MenuItem MenuItem40
        {
            [DebuggerNonUserCode]
            get => this._MenuItem40;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._MenuItem40 = value;
        }

        internal virtual RichTextBox RichTextBox1
        {
            [DebuggerNonUserCode]
            get => this._RichTextBox1;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._RichTextBox1 = value;
        }

        internal virtual PictureBox PictureBox68
        {
            [DebuggerNonUserCode]
            get => this._PictureBox68;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                // MouseHover fires once per hover after the pointer rests on the control. Moving
                // within the picture box does not raise it again until the pointer leaves and
                // returns.
                var eventHandler = new EventHandler(this.PictureBox68_MouseHover);
                if (this._PictureBox68 != null)
                {
                    this._PictureBox68.MouseHover -= eventHandler;
                }

                this._PictureBox68 = value;
                if (this._PictureBox68 != null)
                {
                    this._PictureBox68.MouseHover += eventHandler;
                }
            }
        }

        internal virtual MenuItem MenuItem41
        {
            [DebuggerNonUserCode]
            get => this._MenuItem41;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                // Detach, store, attach: the old menu item must be unhooked before the field is
                // overwritten.
                var eventHandler = new EventHandler(this.MenuItem41_Click);
                if (this._MenuItem41 != null)
                {
                    this._MenuItem41.Click -= eventHandler;
                }

                this._MenuItem41 = value;
                if (this._MenuItem41 != null)
                {
                    this._MenuItem41.Click += eventHandler;
                }
            }
        }

        internal virtual MenuItem MenuItem42
        {
            [DebuggerNonUserCode]
            get => this._MenuItem42;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                // Detach, store, attach: the old menu item must be unhooked before the field is
                // overwritten.
                var eventHandler = new EventHandler(this.MenuItem42_Click);
                if (this._MenuItem42 != null)
                {
                    this._MenuItem42.Click -= eventHandler;
                }

                this._MenuItem42 = value;
                if (this._MenuItem42 != null)
                {
                    this._MenuItem42.Click += eventHandler;
                }
            }
        }

        internal virtual MenuItem MenuItem43
        {
            [DebuggerNonUserCode]
            get => this._MenuItem43;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._MenuItem43 = value;
        }

        /// <summary>
        /// No CheckedChanged handler is wired for this box. Its state is only seen where code reads
        /// Checked.
        /// </summary>
        internal virtual CheckBox CheckBox3
        {
            [DebuggerNonUserCode]
            get => this._CheckBox3;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._CheckBox3 = value;
        }

        internal virtual CheckBox CheckBox4
        {
            [DebuggerNonUserCode]
            get => this._CheckBox4;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                // CheckedChanged fires when Checked is set from code too. Setting the box
                // programmatically after it is stored runs CheckBox4_CheckedChanged.
                var eventHandler = new EventHandler(this.CheckBox4_CheckedChanged);
                if (this._CheckBox4 != null)
                {
                    this._CheckBox4.CheckedChanged -= eventHandler;
                }

                this._CheckBox4 = value;
                if (this._CheckBox4 != null)
                {
                    this._CheckBox4.CheckedChanged += eventHandler;
                }
            }
        }

        internal virtual CheckBox CheckBox7
        {
            [DebuggerNonUserCode]
            get => this._CheckBox7;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._CheckBox7 = value;
        }

        internal virtual TextBox TextBox12
        {
            [DebuggerNonUserCode]
            get => this._TextBox12;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                // The text box carries two handlers that are always swapped together: one for key
                // presses and one for hover.
                var keyPressEventHandler = new KeyPressEventHandler(this.TextBox12_KeyPress);
                var eventHandler = new EventHandler(this.TextBox12_TextMouseHover);
                if (this._TextBox12 != null)
                {
                    this._TextBox12.KeyPress -= keyPressEventHandler;
                    this._TextBox12.MouseHover -= eventHandler;
                }

                // Storing null here leaves neither handler on any control.
                this._TextBox12 = value;
                if (this._TextBox12 != null)
                {
                    this._TextBox12.KeyPress += keyPressEventHandler;
                    this._TextBox12.MouseHover += eventHandler;
                }
            }
        }

        internal virtual TextBox TextBox13
        {
            [DebuggerNonUserCode]
            get => this._TextBox13;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                // Only KeyPress is wired for this box. Hover or text changes reach no handler
                // through this property.
                var keyPressEventHandler = new KeyPressEventHandler(this.TextBox13_KeyPress);
                if (this._TextBox13 != null)
                {
                    this._TextBox13.KeyPress -= keyPressEventHandler;
                }

                this._TextBox13 = value;
                if (this._TextBox13 != null)
                {
                    this._TextBox13.KeyPress += keyPressEventHandler;
                }
            }
        }

        internal virtual Label Label117
        {
            [DebuggerNonUserCode]
            get => this._Label117;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._Label117 = value;
        }

        internal virtual Label Label50
        {
            [DebuggerNonUserCode]
            get => this._Label50;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._Label50 = value;
        }

        internal virtual NumericUpDown NumericUpDown50
        {
            [DebuggerNonUserCode]
            get => this._NumericUpDown50;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                // Unlike NumericUpDown46 and NumericUpDown49, only KeyPress is wired here. Value
                // changes on this control run no handler from this setter.
                var keyPressEventHandler = new KeyPressEventHandler(this.NumericUpDown50_KeyPress);
                if (this._NumericUpDown50 != null)
                {
                    this._NumericUpDown50.KeyPress -= keyPressEventHandler;
                }

                this._NumericUpDown50 = value;
                if (this._NumericUpDown50 != null)
                {
                    this._NumericUpDown50.KeyPress += keyPressEventHandler;
                }
            }
        }

        /// <summary>
        /// No events are wired, so changes to this control's value are only seen where code reads
        /// Value.
        /// </summary>
        internal virtual NumericUpDown NumericUpDown51
        {
            [DebuggerNonUserCode]
            get => this._NumericUpDown51;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._NumericUpDown51 = value;
        }

        internal virtual Label Label118
        {
            [DebuggerNonUserCode]
            get => this._Label118;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._Label118 = value;
        }

        internal virtual Label Label119
        {
            [DebuggerNonUserCode]
            get => this._Label119;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._Label119 = value;
        }

        internal virtual GroupBox GroupBox72
        {
            [DebuggerNonUserCode]
            get => this._GroupBox72;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._GroupBox72 = value;
        }

        internal virtual Button Button222
        {
            [DebuggerNonUserCode]
            get => this._Button222;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                // Same detach, store, attach order as the other buttons. The equal-delegate rule
                // lets the fresh instance unhook the old handler.
                var button_Click = new EventHandler(this.Button222_Click);
                if (this._Button222 != null)
                {
                    this._Button222.Click -= button_Click;
                }

                this._Button222 = value;
                if (this._Button222 != null)
                {
                    this._Button222.Click += button_Click;
                }
            }
        }

        internal virtual Button Button223
        {
            [DebuggerNonUserCode]
            get => this._Button223;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                // Same detach, store, attach order as the other buttons. The equal-delegate rule
                // lets the fresh instance unhook the old handler.
                var button_Click = new EventHandler(this.Button223_Click);
                if (this._Button223 != null)
                {
                    this._Button223.Click -= button_Click;
                }

                this._Button223 = value;
                if (this._Button223 != null)
                {
                    this._Button223.Click += button_Click;
                }
            }
        }

        internal virtual MenuItem MenuItem44
        {
            [DebuggerNonUserCode]
            get => this._MenuItem44;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                // Replacing the item moves MenuItem44_Click from the old item to the new one. It
                // is never attached to both.
                var eventHandler = new EventHandler(this.MenuItem44_Click);
                if (this._MenuItem44 != null)
                {
                    this._MenuItem44.Click -= eventHandler;
                }

                this._MenuItem44 = value;
                if (this._MenuItem44 != null)
                {
                    this._MenuItem44.Click += eventHandler;
                }
            }
        }

        internal virtual MenuItem MenuItem45
        {
            [DebuggerNonUserCode]
            get => this._MenuItem45;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set => this._MenuItem45 = value;
        }

        internal virtual MenuItem MenuItem29
        {
            [DebuggerNonUserCode]
            get => this._MenuItem29;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                // Replacing the item moves MenuItem29_Click from the old item to the new one. It
                // is never attached to both.
                var eventHandler = new EventHandler(this.MenuItem29_Click);
                if (this._MenuItem29 != null)
                {
                    this._MenuItem29.Click -= eventHandler;
                }

                this._MenuItem29 = value;
                if (this._MenuItem29 != null)
                {
                    this._MenuItem29.Click += eventHandler;
                }
            }
        }

        internal virtual MenuItem MenuItem46
        {
            [DebuggerNonUserCode]
            get => this._MenuItem46;

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                // Replacing the item moves MenuItem46_Click from the old item to the new one. It
                // is never attached to both.
                var eventHandler = new EventHandler(this.MenuItem46_Click);
                if (this._MenuItem46 != null)
                {
                    this._MenuItem46.Click -= eventHandler;
                }

                this._MenuItem46 = value;
                if (this._MenuItem46 != null)
                {
                    this._MenuItem46.Click += eventHandler;
                }
            }
        }
    }
}
