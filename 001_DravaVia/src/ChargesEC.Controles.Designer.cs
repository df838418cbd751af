using System;
using System.Windows.Forms;

namespace DravaVia
{
    public partial class ChargesEC : Form
    {
        /// <summary>
        /// Every control property in this class uses the same pattern: a backing field plus a
        /// setter that moves the event handler from the old control to the new one. A property that
        /// carries no handler is a plain field wrapper.
        /// </summary>
        internal virtual Button Button10
        {
            // DebuggerNonUserCode keeps the debugger from stepping into this accessor, so stepping
            // through form code passes over the wiring.
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Button10;
            // Synchronized locks on this form instance for the whole setter. A concurrent
            // assignment therefore cannot interleave between the detach, the field write and the
            // attach, which would otherwise leave a handler on the wrong control.
            [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                // A fresh delegate is created on each set, but removal still works because
                // delegates compare equal when they share the same target instance and method. The
                // -= on the old button therefore removes the one added by the earlier assignment.
                EventHandler a = new EventHandler(Button10_Click);
                // Unsubscribing the previous button first keeps a swapped-out button from still
                // raising Button10_Click, and keeps the same button assigned twice from calling
                // the handler twice per click.
                if (_Button10 != null) _Button10.Click -= a;
                _Button10 = value;
                // The null check lets the field be cleared with null. The setter then only
                // detaches and attaches nothing, rather than throwing on the += line.
                if (_Button10 != null) _Button10.Click += a;
            }
        }

        /// <summary>
        /// Plain wrapper: this label has no events wired, so the setter only stores the reference
        /// and replacing it needs no cleanup.
        /// </summary>
        internal virtual Label Label71 { [System.Diagnostics.DebuggerNonUserCode] get => _Label71; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _Label71 = value; }

        internal virtual GroupBox GroupBox5 { [System.Diagnostics.DebuggerNonUserCode] get => _GroupBox5; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _GroupBox5 = value; }

        internal virtual Label Label1 { [System.Diagnostics.DebuggerNonUserCode] get => _Label1; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _Label1 = value; }

        /// <summary>
        /// Typed characters in this spinner are routed to NumericUpDown1_KeyPress. That handler
        /// sees each key before the control accepts it, so it can filter input as the user types.
        /// </summary>
        internal virtual NumericUpDown NumericUpDown1
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _NumericUpDown1;
            [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                KeyPressEventHandler a = new KeyPressEventHandler(NumericUpDown1_KeyPress);
                // The old spinner must be released before the field changes. Otherwise it keeps a
                // reference back to this form through the delegate and goes on running the key
                // filter.
                if (_NumericUpDown1 != null) _NumericUpDown1.KeyPress -= a;
                _NumericUpDown1 = value;
                if (_NumericUpDown1 != null) _NumericUpDown1.KeyPress += a;
            }
        }

        internal virtual Label Label2 { [System.Diagnostics.DebuggerNonUserCode] get => _Label2; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _Label2 = value; }

        /// <summary>
        /// Keys typed here are checked by TextBox1_KeyPress. The other text boxes in this form are
        /// plain wrappers with no key checking attached.
        /// </summary>
        internal virtual TextBox TextBox1
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _TextBox1;
            [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                KeyPressEventHandler a = new KeyPressEventHandler(TextBox1_KeyPress);
                // Same detach-then-reattach order as the spinners: removing from the old box first
                // stops one box's keys from being filtered twice after a reassignment.
                if (_TextBox1 != null) _TextBox1.KeyPress -= a;
                _TextBox1 = value;
                if (_TextBox1 != null) _TextBox1.KeyPress += a;
            }
        }

        internal virtual GroupBox GroupBox6 { [System.Diagnostics.DebuggerNonUserCode] get => _GroupBox6; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _GroupBox6 = value; }

        internal virtual GroupBox GroupBox7 { [System.Diagnostics.DebuggerNonUserCode] get => _GroupBox7; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _GroupBox7 = value; }

        internal virtual GroupBox GroupBox8 { [System.Diagnostics.DebuggerNonUserCode] get => _GroupBox8; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _GroupBox8 = value; }

        /// <summary>
        /// Button1 and Button2 each get their own click handler, so replacing one does not disturb
        /// the other's subscription.
        /// </summary>
        internal virtual Button Button1
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Button1;
            [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler a = new EventHandler(Button1_Click);
                if (_Button1 != null) _Button1.Click -= a;
                _Button1 = value;
                if (_Button1 != null) _Button1.Click += a;
            }
        }

        internal virtual Button Button2
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Button2;
            [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler a = new EventHandler(Button2_Click);
                if (_Button2 != null) _Button2.Click -= a;
                _Button2 = value;
                if (_Button2 != null) _Button2.Click += a;
            }
        }

        internal virtual GroupBox GroupBox9 { [System.Diagnostics.DebuggerNonUserCode] get => _GroupBox9; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _GroupBox9 = value; }

        internal virtual Label Label3 { [System.Diagnostics.DebuggerNonUserCode] get => _Label3; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _Label3 = value; }

        /// <summary>
        /// NumericUpDown2, 3, 8, 9, 10, 11 and 12 each wire only KeyPress, each to its own handler.
        /// Only NumericUpDown7 also listens for value changes.
        /// </summary>
        internal virtual NumericUpDown NumericUpDown2
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _NumericUpDown2;
            [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                KeyPressEventHandler a = new KeyPressEventHandler(NumericUpDown2_KeyPress);
                if (_NumericUpDown2 != null) _NumericUpDown2.KeyPress -= a;
                _NumericUpDown2 = value;
                if (_NumericUpDown2 != null) _NumericUpDown2.KeyPress += a;
            }
        }

        internal virtual Label Label4 { [System.Diagnostics.DebuggerNonUserCode] get => _Label4; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _Label4 = value; }

        internal virtual NumericUpDown NumericUpDown3
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _NumericUpDown3;
            [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                KeyPressEventHandler a = new KeyPressEventHandler(NumericUpDown3_KeyPress);
                if (_NumericUpDown3 != null) _NumericUpDown3.KeyPress -= a;
                _NumericUpDown3 = value;
                if (_NumericUpDown3 != null) _NumericUpDown3.KeyPress += a;
            }
        }

        internal virtual GroupBox GroupBox10 { [System.Diagnostics.DebuggerNonUserCode] get => _GroupBox10; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _GroupBox10 = value; }

        internal virtual Label Label8 { [System.Diagnostics.DebuggerNonUserCode] get => _Label8; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _Label8 = value; }

        internal virtual NumericUpDown NumericUpDown10
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _NumericUpDown10;
            [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                KeyPressEventHandler a = new KeyPressEventHandler(NumericUpDown10_KeyPress);
                if (_NumericUpDown10 != null) _NumericUpDown10.KeyPress -= a;
                _NumericUpDown10 = value;
                if (_NumericUpDown10 != null) _NumericUpDown10.KeyPress += a;
            }
        }

        /// <summary>
        /// Plain wrapper: this text box has no key filter, unlike TextBox1, so any characters typed
        /// here reach it unchecked by this form.
        /// </summary>
        internal virtual TextBox TextBox4 { [System.Diagnostics.DebuggerNonUserCode] get => _TextBox4; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _TextBox4 = value; }

        internal virtual Label Label5 { [System.Diagnostics.DebuggerNonUserCode] get => _Label5; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _Label5 = value; }

        internal virtual Label Label11 { [System.Diagnostics.DebuggerNonUserCode] get => _Label11; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _Label11 = value; }

        internal virtual TextBox TextBox5 { [System.Diagnostics.DebuggerNonUserCode] get => _TextBox5; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _TextBox5 = value; }

        internal virtual Label Label18 { [System.Diagnostics.DebuggerNonUserCode] get => _Label18; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _Label18 = value; }

        internal virtual TextBox TextBox6 { [System.Diagnostics.DebuggerNonUserCode] get => _TextBox6; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _TextBox6 = value; }

        internal virtual Label Label20 { [System.Diagnostics.DebuggerNonUserCode] get => _Label20; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _Label20 = value; }

        internal virtual Label Label23 { [System.Diagnostics.DebuggerNonUserCode] get => _Label23; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _Label23 = value; }

        internal virtual Label Label24 { [System.Diagnostics.DebuggerNonUserCode] get => _Label24; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _Label24 = value; }

        internal virtual Label Label25 { [System.Diagnostics.DebuggerNonUserCode] get => _Label25; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _Label25 = value; }

        internal virtual Label Label19 { [System.Diagnostics.DebuggerNonUserCode] get => _Label19; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _Label19 = value; }

        /// <summary>
        /// Along with its key filter, this spinner reacts to ValueChanged. Setting its Value from
        /// code therefore also runs NumericUpDown7_ValueChanged, not just user edits.
        /// </summary>
        internal virtual NumericUpDown NumericUpDown7
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _NumericUpDown7;
            [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                KeyPressEventHandler a = new KeyPressEventHandler(NumericUpDown7_KeyPress);
                // A second handler is built here because this spinner carries two subscriptions,
                // KeyPress and ValueChanged, and both must move together when the control is
                // replaced; dropping one pair would leave the old spinner still firing into this
                // form.
                EventHandler b = new EventHandler(NumericUpDown7_ValueChanged);
                // Both handlers are detached from the outgoing spinner before the field is
                // overwritten, since once the field holds the new control the old one can no
                // longer be reached to unsubscribe it.
                if (_NumericUpDown7 != null)
                {
                    _NumericUpDown7.KeyPress -= a;
                    _NumericUpDown7.ValueChanged -= b;
                }
                _NumericUpDown7 = value;
                // Subscriptions are added only after the field is set, so a ValueChanged raised
                // during wiring already sees the new control in the field. Assigning null leaves
                // the field empty with no handlers attached anywhere.
                if (_NumericUpDown7 != null)
                {
                    _NumericUpDown7.KeyPress += a;
                    _NumericUpDown7.ValueChanged += b;
                }
            }
        }

        internal virtual TextBox TextBox10 { [System.Diagnostics.DebuggerNonUserCode] get => _TextBox10; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _TextBox10 = value; }

        internal virtual Label Label21 { [System.Diagnostics.DebuggerNonUserCode] get => _Label21; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _Label21 = value; }

        internal virtual TextBox TextBox11 { [System.Diagnostics.DebuggerNonUserCode] get => _TextBox11; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _TextBox11 = value; }

        internal virtual Label Label22 { [System.Diagnostics.DebuggerNonUserCode] get => _Label22; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _Label22 = value; }

        internal virtual Label Label26 { [System.Diagnostics.DebuggerNonUserCode] get => _Label26; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _Label26 = value; }

        /// <summary>
        /// The picture reacts on MouseHover, which Windows Forms raises once after the pointer has
        /// rested over the control for a short time, not on every movement.
        /// </summary>
        internal virtual PictureBox PictureBox68
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _PictureBox68;
            [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler a = new EventHandler(PictureBox68_MouseHover);
                // Detaching from the old picture keeps a replaced control from still triggering
                // the hover reaction.
                if (_PictureBox68 != null) _PictureBox68.MouseHover -= a;
                _PictureBox68 = value;
                if (_PictureBox68 != null) _PictureBox68.MouseHover += a;
            }
        }

        internal virtual NumericUpDown NumericUpDown8
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _NumericUpDown8;
            [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                KeyPressEventHandler a = new KeyPressEventHandler(NumericUpDown8_KeyPress);
                if (_NumericUpDown8 != null) _NumericUpDown8.KeyPress -= a;
                _NumericUpDown8 = value;
                if (_NumericUpDown8 != null) _NumericUpDown8.KeyPress += a;
            }
        }

        internal virtual Label Label28 { [System.Diagnostics.DebuggerNonUserCode] get => _Label28; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _Label28 = value; }

        internal virtual Label Label29 { [System.Diagnostics.DebuggerNonUserCode] get => _Label29; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _Label29 = value; }

        internal virtual NumericUpDown NumericUpDown9
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _NumericUpDown9;
            [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                KeyPressEventHandler a = new KeyPressEventHandler(NumericUpDown9_KeyPress);
                if (_NumericUpDown9 != null) _NumericUpDown9.KeyPress -= a;
                _NumericUpDown9 = value;
                if (_NumericUpDown9 != null) _NumericUpDown9.KeyPress += a;
            }
        }

        internal virtual Label Label30 { [System.Diagnostics.DebuggerNonUserCode] get => _Label30; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _Label30 = value; }

        internal virtual NumericUpDown NumericUpDown11
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _NumericUpDown11;
            [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                KeyPressEventHandler a = new KeyPressEventHandler(NumericUpDown11_KeyPress);
                if (_NumericUpDown11 != null) _NumericUpDown11.KeyPress -= a;
                _NumericUpDown11 = value;
                if (_NumericUpDown11 != null) _NumericUpDown11.KeyPress += a;
            }
        }

        internal virtual GroupBox GroupBox4 { [System.Diagnostics.DebuggerNonUserCode] get => _GroupBox4; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _GroupBox4 = value; }

        internal virtual Label Label31 { [System.Diagnostics.DebuggerNonUserCode] get => _Label31; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _Label31 = value; }

        internal virtual TextBox TextBox12 { [System.Diagnostics.DebuggerNonUserCode] get => _TextBox12; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _TextBox12 = value; }

        internal virtual Label Label32 { [System.Diagnostics.DebuggerNonUserCode] get => _Label32; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _Label32 = value; }

        internal virtual TextBox TextBox13 { [System.Diagnostics.DebuggerNonUserCode] get => _TextBox13; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _TextBox13 = value; }

        internal virtual Label Label274 { [System.Diagnostics.DebuggerNonUserCode] get => _Label274; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _Label274 = value; }

        /// <summary>
        /// Buttons 433 to 437 follow the same one-handler-per-button wiring, each routed to a click
        /// method of matching number.
        /// </summary>
        internal virtual Button Button437
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Button437;
            [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler a = new EventHandler(Button437_Click);
                // Removing before reassigning holds for each of these buttons. Assigning the same
                // button again leaves exactly one click subscription, not two.
                if (_Button437 != null) _Button437.Click -= a;
                _Button437 = value;
                if (_Button437 != null) _Button437.Click += a;
            }
        }

        internal virtual Button Button436
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Button436;
            [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler a = new EventHandler(Button436_Click);
                if (_Button436 != null) _Button436.Click -= a;
                _Button436 = value;
                if (_Button436 != null) _Button436.Click += a;
            }
        }

        internal virtual Button Button435
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Button435;
            [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler a = new EventHandler(Button435_Click);
                if (_Button435 != null) _Button435.Click -= a;
                _Button435 = value;
                if (_Button435 != null) _Button435.Click += a;
            }
        }

        internal virtual Button Button434
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Button434;
            [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler a = new EventHandler(Button434_Click);
                if (_Button434 != null) _Button434.Click -= a;
                _Button434 = value;
                if (_Button434 != null) _Button434.Click += a;
            }
        }

        internal virtual Button Button433
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Button433;
            [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler a = new EventHandler(Button433_Click);
                if (_Button433 != null) _Button433.Click -= a;
                _Button433 = value;
                if (_Button433 != null) _Button433.Click += a;
            }
        }

        /// <summary>
        /// Group boxes only hold other controls. Their properties carry no events, and swapping one
        /// moves no handlers from the controls inside it.
        /// </summary>
        internal virtual GroupBox GroupBox3 { [System.Diagnostics.DebuggerNonUserCode] get => _GroupBox3; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _GroupBox3 = value; }

        internal virtual TextBox TextBox14 { [System.Diagnostics.DebuggerNonUserCode] get => _TextBox14; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _TextBox14 = value; }

        internal virtual Label Label27 { [System.Diagnostics.DebuggerNonUserCode] get => _Label27; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _Label27 = value; }

        internal virtual Label Label33 { [System.Diagnostics.DebuggerNonUserCode] get => _Label33; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _Label33 = value; }

        internal virtual TextBox TextBox15 { [System.Diagnostics.DebuggerNonUserCode] get => _TextBox15; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _TextBox15 = value; }

        internal virtual GroupBox GroupBox11 { [System.Diagnostics.DebuggerNonUserCode] get => _GroupBox11; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _GroupBox11 = value; }

        internal virtual Label Label34 { [System.Diagnostics.DebuggerNonUserCode] get => _Label34; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _Label34 = value; }

        internal virtual NumericUpDown NumericUpDown12
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _NumericUpDown12;
            [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                KeyPressEventHandler a = new KeyPressEventHandler(NumericUpDown12_KeyPress);
                if (_NumericUpDown12 != null) _NumericUpDown12.KeyPress -= a;
                _NumericUpDown12 = value;
                if (_NumericUpDown12 != null) _NumericUpDown12.KeyPress += a;
            }
        }

        internal virtual Label Label35 { [System.Diagnostics.DebuggerNonUserCode] get => _Label35; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _Label35 = value; }

        internal virtual TextBox TextBox16 { [System.Diagnostics.DebuggerNonUserCode] get => _TextBox16; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _TextBox16 = value; }

        internal virtual Label Label37 { [System.Diagnostics.DebuggerNonUserCode] get => _Label37; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _Label37 = value; }

        internal virtual TextBox TextBox18 { [System.Diagnostics.DebuggerNonUserCode] get => _TextBox18; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _TextBox18 = value; }

        /// <summary>
        /// Label38 is wired the same way as the other labels: a stored reference with no
        /// subscriptions to move.
        /// </summary>
        internal virtual Label Label38 { [System.Diagnostics.DebuggerNonUserCode] get => _Label38; [System.Diagnostics.DebuggerNonUserCode, System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set => _Label38 = value; }
    }
}
