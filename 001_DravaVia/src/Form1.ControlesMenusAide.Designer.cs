using System;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace DravaVia
{
    public partial class Form1 : Form
    {
        /// <summary>
        /// Each property that wires an event follows the same rule. The old control is unhooked
        /// before the field is overwritten, and the new one is hooked only after. If the order were
        /// reversed or the removal dropped, a replaced control would keep raising Click into this
        /// form, and the new one could end up with the handler attached twice.
        /// </summary>
        internal virtual MenuItem MenuItem47
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _MenuItem47;
            // Synchronized on an instance member locks on this form object for the whole setter.
            // Two threads assigning at once therefore cannot interleave the detach, store and
            // attach steps. The getter takes no lock.
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // A fresh delegate is built on every set. Removal with -= still finds the one
                // added earlier, because delegates compare equal when they share the same method
                // and the same target instance.
                var h = new EventHandler(MenuItem47_Click);
                // Skipping null matters here. On the first assignment the field is still null, and
                // on that path there is nothing to detach from.
                if (_MenuItem47 != null) _MenuItem47.Click -= h;
                // Assigning null is allowed. It unhooks the previous control, leaves the field
                // null, and the getter then returns null.
                _MenuItem47 = value;
                // Assigning the same control again removes the handler and then adds it back, so
                // it ends with exactly one subscription rather than two.
                if (_MenuItem47 != null) _MenuItem47.Click += h;
            }
        }
        internal virtual MenuItem MenuItem48
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _MenuItem48;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var h = new EventHandler(MenuItem48_Click);
                if (_MenuItem48 != null) _MenuItem48.Click -= h;
                _MenuItem48 = value;
                if (_MenuItem48 != null) _MenuItem48.Click += h;
            }
        }
        internal virtual MenuItem MenuItem49
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _MenuItem49;
            // This setter only stores the reference and attaches no handler. Any event wiring for
            // this menu item has to be done and undone wherever the control is replaced.
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set => _MenuItem49 = value;
        }
        internal virtual RichTextBox RichTextBox2
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _RichTextBox2;
            // Stored as is; nothing is subscribed, so swapping this text box does not move any
            // handlers.
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set => _RichTextBox2 = value;
        }
        internal virtual Button Button224
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Button224;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // The click handler is bound to this form instance. Moving the button to another
                // form would still route clicks back here while this property holds it.
                var h = new EventHandler(Button224_Click);
                if (_Button224 != null) _Button224.Click -= h;
                _Button224 = value;
                if (_Button224 != null) _Button224.Click += h;
            }
        }
        internal virtual Button Button225
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Button225;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var h = new EventHandler(Button225_Click);
                if (_Button225 != null) _Button225.Click -= h;
                _Button225 = value;
                if (_Button225 != null) _Button225.Click += h;
            }
        }
        internal virtual Label Label120
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Label120;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set => _Label120 = value;
        }
        internal virtual Label Label121
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Label121;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set => _Label121 = value;
        }
        internal virtual Button Button226
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Button226;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Same detach, store, attach sequence as the other buttons. Changing the handler
                // name here means the method must exist in this class with the EventHandler
                // signature, or the property will not compile.
                var h = new EventHandler(Button226_Click);
                if (_Button226 != null) _Button226.Click -= h;
                _Button226 = value;
                if (_Button226 != null) _Button226.Click += h;
            }
        }
        internal virtual Button Button227
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Button227;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var h = new EventHandler(Button227_Click);
                if (_Button227 != null) _Button227.Click -= h;
                _Button227 = value;
                if (_Button227 != null) _Button227.Click += h;
            }
        }
        internal virtual Button Button228
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Button228;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var h = new EventHandler(Button228_Click);
                if (_Button228 != null) _Button228.Click -= h;
                _Button228 = value;
                if (_Button228 != null) _Button228.Click += h;
            }
        }
        internal virtual Label Label122
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Label122;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set => _Label122 = value;
        }
        internal virtual PictureBox PictureBox69
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _PictureBox69;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // A picture box raises Click like a button. The same unhook-then-hook order keeps
                // a replaced picture box from calling into this form.
                var h = new EventHandler(PictureBox69_Click);
                if (_PictureBox69 != null) _PictureBox69.Click -= h;
                _PictureBox69 = value;
                if (_PictureBox69 != null) _PictureBox69.Click += h;
            }
        }
        internal virtual Label Label123
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Label123;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set => _Label123 = value;
        }
        /// <summary>
        /// Group boxes, panels and labels are containers or display only here. Their setters only
        /// store the reference, so replacing one does not touch the controls inside it.
        /// </summary>
        internal virtual GroupBox GroupBox73
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _GroupBox73;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set => _GroupBox73 = value;
        }
        internal virtual Button Button229
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Button229;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var h = new EventHandler(Button229_Click);
                if (_Button229 != null) _Button229.Click -= h;
                _Button229 = value;
                if (_Button229 != null) _Button229.Click += h;
            }
        }
        internal virtual Button Button230
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Button230;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var h = new EventHandler(Button230_Click);
                if (_Button230 != null) _Button230.Click -= h;
                _Button230 = value;
                if (_Button230 != null) _Button230.Click += h;
            }
        }
        internal virtual Label Label124
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Label124;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set => _Label124 = value;
        }
        internal virtual Button Button231
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Button231;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var h = new EventHandler(Button231_Click);
                if (_Button231 != null) _Button231.Click -= h;
                _Button231 = value;
                if (_Button231 != null) _Button231.Click += h;
            }
        }
        /// <summary>
        /// None of these check boxes get a handler through their property. Their state can only be
        /// read elsewhere or reacted to through wiring made outside these setters.
        /// </summary>
        internal virtual CheckBox CheckBox8
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _CheckBox8;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set => _CheckBox8 = value;
        }
        internal virtual CheckBox CheckBox9
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _CheckBox9;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set => _CheckBox9 = value;
        }
        internal virtual CheckBox CheckBox10
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _CheckBox10;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set => _CheckBox10 = value;
        }
        internal virtual CheckBox CheckBox16
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _CheckBox16;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set => _CheckBox16 = value;
        }
        internal virtual CheckBox CheckBox17
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _CheckBox17;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set => _CheckBox17 = value;
        }
        internal virtual CheckBox CheckBox18
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _CheckBox18;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set => _CheckBox18 = value;
        }
        internal virtual CheckBox CheckBox19
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _CheckBox19;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set => _CheckBox19 = value;
        }
        internal virtual Button Button232
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Button232;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // As with every wired setter, the lock is held only for this swap. Handlers
                // themselves run later on the UI thread when the control raises Click, not inside
                // the lock.
                var h = new EventHandler(Button232_Click);
                if (_Button232 != null) _Button232.Click -= h;
                _Button232 = value;
                if (_Button232 != null) _Button232.Click += h;
            }
        }
        internal virtual Button Button233
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Button233;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var h = new EventHandler(Button233_Click);
                if (_Button233 != null) _Button233.Click -= h;
                _Button233 = value;
                if (_Button233 != null) _Button233.Click += h;
            }
        }
        internal virtual MenuItem MenuItem50
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _MenuItem50;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Menu items attach Click the same way as buttons. Because the old item is always
                // unhooked first, reassigning a menu item never leaves two items calling the same
                // handler.
                var h = new EventHandler(MenuItem50_Click);
                if (_MenuItem50 != null) _MenuItem50.Click -= h;
                _MenuItem50 = value;
                if (_MenuItem50 != null) _MenuItem50.Click += h;
            }
        }
        internal virtual Panel Panel33
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Panel33;
            // Stored without any event wiring.
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set => _Panel33 = value;
        }
        internal virtual NumericUpDown NumericUpDown53
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _NumericUpDown53;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // NumericUpDown53 listens to KeyPress rather than Click, so the delegate type must
                // be KeyPressEventHandler to match that event's signature. A plain EventHandler
                // would not compile against KeyPress.
                var h = new KeyPressEventHandler(NumericUpDown53_KeyPress);
                // Removal again relies on delegate equality. The new KeyPressEventHandler matches
                // the one added on the previous set because method and target are the same.
                if (_NumericUpDown53 != null) _NumericUpDown53.KeyPress -= h;
                _NumericUpDown53 = value;
                // Only keystrokes that reach the control raise this event. Changes made with the
                // spin arrows or by code do not go through KeyPress.
                if (_NumericUpDown53 != null) _NumericUpDown53.KeyPress += h;
            }
        }
        internal virtual NumericUpDown NumericUpDown54
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _NumericUpDown54;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Same KeyPress wiring as NumericUpDown53. The two controls use separate handler
                // methods, so each can be replaced without affecting the other.
                var h = new KeyPressEventHandler(NumericUpDown54_KeyPress);
                if (_NumericUpDown54 != null) _NumericUpDown54.KeyPress -= h;
                _NumericUpDown54 = value;
                if (_NumericUpDown54 != null) _NumericUpDown54.KeyPress += h;
            }
        }
        internal virtual Label Label125
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Label125;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set => _Label125 = value;
        }
        internal virtual Label Label126
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Label126;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set => _Label126 = value;
        }
        internal virtual Label Label127
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Label127;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set => _Label127 = value;
        }
        internal virtual Label Label128
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Label128;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set => _Label128 = value;
        }
        internal virtual MenuItem MenuItem51
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _MenuItem51;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var h = new EventHandler(MenuItem51_Click);
                if (_MenuItem51 != null) _MenuItem51.Click -= h;
                _MenuItem51 = value;
                if (_MenuItem51 != null) _MenuItem51.Click += h;
            }
        }
        internal virtual MenuItem MenuItem52
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _MenuItem52;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var h = new EventHandler(MenuItem52_Click);
                if (_MenuItem52 != null) _MenuItem52.Click -= h;
                _MenuItem52 = value;
                if (_MenuItem52 != null) _MenuItem52.Click += h;
            }
        }
        internal virtual CheckBox CheckBox20
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _CheckBox20;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set => _CheckBox20 = value;
        }
        internal virtual NumericUpDown NumericUpDown55
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _NumericUpDown55;
            // Unlike NumericUpDown53 and NumericUpDown54, this input has no KeyPress handler
            // attached by its setter. Its value is only read, not intercepted per key.
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set => _NumericUpDown55 = value;
        }
        internal virtual Label Label129
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Label129;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set => _Label129 = value;
        }
        internal virtual Button Button234
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Button234;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Detach happens before the new reference is stored, which keeps the field and the
                // live subscription consistent while the lock is held.
                var h = new EventHandler(Button234_Click);
                if (_Button234 != null) _Button234.Click -= h;
                _Button234 = value;
                if (_Button234 != null) _Button234.Click += h;
            }
        }
        internal virtual RadioButton RadioButton66
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _RadioButton66;
            // Radio buttons are stored without handlers. Which one is checked is only visible
            // through their Checked state, not through any event hooked here.
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set => _RadioButton66 = value;
        }
        internal virtual Panel Panel34
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Panel34;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set => _Panel34 = value;
        }
        internal virtual Label Label130
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Label130;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set => _Label130 = value;
        }
        internal virtual Button Button235
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Button235;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var h = new EventHandler(Button235_Click);
                if (_Button235 != null) _Button235.Click -= h;
                _Button235 = value;
                if (_Button235 != null) _Button235.Click += h;
            }
        }
        internal virtual Button Button236
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Button236;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var h = new EventHandler(Button236_Click);
                if (_Button236 != null) _Button236.Click -= h;
                _Button236 = value;
                if (_Button236 != null) _Button236.Click += h;
            }
        }
        internal virtual Button Button237
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Button237;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var h = new EventHandler(Button237_Click);
                if (_Button237 != null) _Button237.Click -= h;
                _Button237 = value;
                if (_Button237 != null) _Button237.Click += h;
            }
        }
        internal virtual Button Button238
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Button238;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var h = new EventHandler(Button238_Click);
                if (_Button238 != null) _Button238.Click -= h;
                _Button238 = value;
                if (_Button238 != null) _Button238.Click += h;
            }
        }
        internal virtual GroupBox GroupBox58
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _GroupBox58;
            // Plain storage; radio buttons placed inside this group box still keep their grouping
            // through the container, whatever this field later points to.
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set => _GroupBox58 = value;
        }
        internal virtual RadioButton RadioButton67
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _RadioButton67;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set => _RadioButton67 = value;
        }
        internal virtual RadioButton RadioButton68
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _RadioButton68;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set => _RadioButton68 = value;
        }
        internal virtual GroupBox GroupBox60
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _GroupBox60;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set => _GroupBox60 = value;
        }
        internal virtual Label Label131
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Label131;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set => _Label131 = value;
        }
        internal virtual NumericUpDown NumericUpDown56
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _NumericUpDown56;
            // No handler is attached, so typed input in this box is not filtered per key the way
            // it is for NumericUpDown53 and NumericUpDown54.
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set => _NumericUpDown56 = value;
        }
        internal virtual GroupBox GroupBox61
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _GroupBox61;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set => _GroupBox61 = value;
        }
        internal virtual NumericUpDown NumericUpDown57
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _NumericUpDown57;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set => _NumericUpDown57 = value;
        }
        internal virtual NumericUpDown NumericUpDown58
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _NumericUpDown58;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set => _NumericUpDown58 = value;
        }
        internal virtual NumericUpDown NumericUpDown59
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _NumericUpDown59;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set => _NumericUpDown59 = value;
        }
        internal virtual Label Label132
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Label132;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set => _Label132 = value;
        }
        internal virtual Label Label133
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Label133;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set => _Label133 = value;
        }
        internal virtual Label Label134
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Label134;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set => _Label134 = value;
        }
        internal virtual Label Label135
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Label135;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set => _Label135 = value;
        }
        internal virtual Label Label136
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Label136;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set => _Label136 = value;
        }
        internal virtual Button Button239
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Button239;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Last wired button in this set. It still follows the rule that a null assignment
                // only unhooks and stores null.
                var h = new EventHandler(Button239_Click);
                if (_Button239 != null) _Button239.Click -= h;
                _Button239 = value;
                if (_Button239 != null) _Button239.Click += h;
            }
        }
        internal virtual GroupBox GroupBox62
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _GroupBox62;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set => _GroupBox62 = value;
        }
        internal virtual Label Label137
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _Label137;
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set => _Label137 = value;
        }
        internal virtual NumericUpDown NumericUpDown60
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get => _NumericUpDown60;
            // Stored without wiring. Like the other inputs without a setter handler, its value is
            // taken as the control reports it.
            [System.Diagnostics.DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set => _NumericUpDown60 = value;
        }
    }
}
