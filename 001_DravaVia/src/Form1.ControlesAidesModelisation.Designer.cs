using DravaVia.My;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace DravaVia
{
    public partial class Form1 : Form
    {
        /// <summary>
        /// The backing fields are private so that the virtual properties below are the only way to
        /// set them. Each wired setter keeps exactly one subscription per live control.
        /// </summary>
        private RadioButton _RadioButton142;
        private RadioButton _RadioButton144;
        private RadioButton _RadioButton143;
        private RadioButton _RadioButton149;
        private RadioButton _RadioButton150;
        private RadioButton _RadioButton151;
        private RadioButton _RadioButton152;
        private RadioButton _RadioButton148;
        private RadioButton _RadioButton147;
        private RadioButton _RadioButton146;
        private RadioButton _RadioButton145;
        private RadioButton _RadioButton154;
        private RadioButton _RadioButton153;
        private RadioButton _RadioButton157;
        private RadioButton _RadioButton156;
        private RadioButton _RadioButton155;
        private NumericUpDown _NumericUpDown116;
        private MenuItem _MenuItem83;
        private RadioButton _RadioButton159;
        private RadioButton _RadioButton158;
        private Button _Button468;
        /// <summary>
        /// The order of these fields does not matter. Each field pairs only with its own property
        /// and handler.
        /// </summary>
        private MenuItem _MenuItem16;

        /// <summary>
        /// Each wrapped control follows the same rule: the property setter is the only place where
        /// the handler is attached or detached. Assigning the backing field directly skips that, so
        /// the control's events would never reach the form's handler.
        /// </summary>
        internal virtual RadioButton RadioButton142
        {
            get { return _RadioButton142; }
            set
            {
                // Building the delegate from the same method each time lets the -= below remove
                // the handler that an earlier set attached, because delegates to the same target
                // and method compare equal.
                EventHandler handler = RadioButton142_CheckedChanged;
                // The old control is detached before the field is replaced. Without this, a
                // control that is swapped out would keep raising RadioButton142_CheckedChanged on
                // this form.
                if (_RadioButton142 != null) _RadioButton142.CheckedChanged -= handler;
                _RadioButton142 = value;
                // Only a non-null control is subscribed. Assigning null clears the field and
                // leaves no handler attached anywhere, so setting it to null is how a control is
                // released.
                if (_RadioButton142 != null) _RadioButton142.CheckedChanged += handler;
            }
        }

        internal virtual RadioButton RadioButton144
        {
            get { return _RadioButton144; }
            set
            {
                EventHandler handler = RadioButton144_CheckedChanged;
                // Assigning the same instance again is harmless. It is detached and then
                // reattached, which leaves exactly one subscription instead of two.
                if (_RadioButton144 != null) _RadioButton144.CheckedChanged -= handler;
                _RadioButton144 = value;
                if (_RadioButton144 != null) _RadioButton144.CheckedChanged += handler;
            }
        }

        internal virtual RadioButton RadioButton143
        {
            get { return _RadioButton143; }
            set
            {
                EventHandler handler = RadioButton143_CheckedChanged;
                if (_RadioButton143 != null) _RadioButton143.CheckedChanged -= handler;
                _RadioButton143 = value;
                if (_RadioButton143 != null) _RadioButton143.CheckedChanged += handler;
            }
        }

        /// <summary>
        /// Plain auto-properties have no handler wired here, so swapping these controls changes no
        /// event behaviour.
        /// </summary>
        internal virtual GroupBox GroupBox127 { get; set; }
        internal virtual GroupBox GroupBox77 { get; set; }

        internal virtual RadioButton RadioButton149
        {
            get { return _RadioButton149; }
            set
            {
                EventHandler handler = RadioButton149_CheckedChanged;
                if (_RadioButton149 != null) _RadioButton149.CheckedChanged -= handler;
                _RadioButton149 = value;
                if (_RadioButton149 != null) _RadioButton149.CheckedChanged += handler;
            }
        }

        internal virtual RadioButton RadioButton150
        {
            get { return _RadioButton150; }
            set
            {
                EventHandler handler = RadioButton150_CheckedChanged;
                if (_RadioButton150 != null) _RadioButton150.CheckedChanged -= handler;
                _RadioButton150 = value;
                if (_RadioButton150 != null) _RadioButton150.CheckedChanged += handler;
            }
        }

        internal virtual RadioButton RadioButton151
        {
            get { return _RadioButton151; }
            set
            {
                EventHandler handler = RadioButton151_CheckedChanged;
                if (_RadioButton151 != null) _RadioButton151.CheckedChanged -= handler;
                _RadioButton151 = value;
                if (_RadioButton151 != null) _RadioButton151.CheckedChanged += handler;
            }
        }

        internal virtual RadioButton RadioButton152
        {
            get { return _RadioButton152; }
            set
            {
                EventHandler handler = RadioButton152_CheckedChanged;
                if (_RadioButton152 != null) _RadioButton152.CheckedChanged -= handler;
                _RadioButton152 = value;
                if (_RadioButton152 != null) _RadioButton152.CheckedChanged += handler;
            }
        }

        internal virtual RadioButton RadioButton148
        {
            get { return _RadioButton148; }
            set
            {
                EventHandler handler = RadioButton148_CheckedChanged;
                if (_RadioButton148 != null) _RadioButton148.CheckedChanged -= handler;
                _RadioButton148 = value;
                if (_RadioButton148 != null) _RadioButton148.CheckedChanged += handler;
            }
        }

        internal virtual RadioButton RadioButton147
        {
            get { return _RadioButton147; }
            set
            {
                EventHandler handler = RadioButton147_CheckedChanged;
                if (_RadioButton147 != null) _RadioButton147.CheckedChanged -= handler;
                _RadioButton147 = value;
                if (_RadioButton147 != null) _RadioButton147.CheckedChanged += handler;
            }
        }

        internal virtual RadioButton RadioButton146
        {
            get { return _RadioButton146; }
            set
            {
                EventHandler handler = RadioButton146_CheckedChanged;
                if (_RadioButton146 != null) _RadioButton146.CheckedChanged -= handler;
                _RadioButton146 = value;
                if (_RadioButton146 != null) _RadioButton146.CheckedChanged += handler;
            }
        }

        internal virtual RadioButton RadioButton145
        {
            get { return _RadioButton145; }
            set
            {
                EventHandler handler = RadioButton145_CheckedChanged;
                if (_RadioButton145 != null) _RadioButton145.CheckedChanged -= handler;
                _RadioButton145 = value;
                if (_RadioButton145 != null) _RadioButton145.CheckedChanged += handler;
            }
        }

        /// <summary>
        /// RadioButton53 and RadioButton48 get no CheckedChanged wiring in this file. Checking them
        /// raises nothing on this form through these properties.
        /// </summary>
        internal virtual RadioButton RadioButton53 { get; set; }
        internal virtual RadioButton RadioButton48 { get; set; }

        internal virtual RadioButton RadioButton154
        {
            get { return _RadioButton154; }
            set
            {
                EventHandler handler = RadioButton154_CheckedChanged;
                if (_RadioButton154 != null) _RadioButton154.CheckedChanged -= handler;
                _RadioButton154 = value;
                if (_RadioButton154 != null) _RadioButton154.CheckedChanged += handler;
            }
        }

        internal virtual RadioButton RadioButton153
        {
            get { return _RadioButton153; }
            set
            {
                EventHandler handler = RadioButton153_CheckedChanged;
                if (_RadioButton153 != null) _RadioButton153.CheckedChanged -= handler;
                _RadioButton153 = value;
                if (_RadioButton153 != null) _RadioButton153.CheckedChanged += handler;
            }
        }

        internal virtual Label Label319 { get; set; }
        internal virtual Label Label317 { get; set; }
        internal virtual Label Label322 { get; set; }
        internal virtual GroupBox GroupBox128 { get; set; }
        internal virtual GroupBox GroupBox129 { get; set; }

        internal virtual RadioButton RadioButton157
        {
            get { return _RadioButton157; }
            set
            {
                EventHandler handler = RadioButton157_CheckedChanged;
                if (_RadioButton157 != null) _RadioButton157.CheckedChanged -= handler;
                _RadioButton157 = value;
                if (_RadioButton157 != null) _RadioButton157.CheckedChanged += handler;
            }
        }

        internal virtual RadioButton RadioButton156
        {
            get { return _RadioButton156; }
            set
            {
                EventHandler handler = RadioButton156_CheckedChanged;
                if (_RadioButton156 != null) _RadioButton156.CheckedChanged -= handler;
                _RadioButton156 = value;
                if (_RadioButton156 != null) _RadioButton156.CheckedChanged += handler;
            }
        }

        internal virtual RadioButton RadioButton155
        {
            get { return _RadioButton155; }
            set
            {
                EventHandler handler = RadioButton155_CheckedChanged;
                if (_RadioButton155 != null) _RadioButton155.CheckedChanged -= handler;
                _RadioButton155 = value;
                if (_RadioButton155 != null) _RadioButton155.CheckedChanged += handler;
            }
        }

        internal virtual Label Label323 { get; set; }
        internal virtual Label Label324 { get; set; }

        /// <summary>
        /// Only KeyPress is wired for this input. Value changes made with the spin arrows or by
        /// code raise no handler from this property.
        /// </summary>
        internal virtual NumericUpDown NumericUpDown116
        {
            get { return _NumericUpDown116; }
            set
            {
                // KeyPress needs a KeyPressEventHandler, not an EventHandler, because its
                // arguments carry the typed character. That is why this delegate type differs from
                // the one the other setters use.
                KeyPressEventHandler handler = NumericUpDown116_KeyPress;
                if (_NumericUpDown116 != null) _NumericUpDown116.KeyPress -= handler;
                _NumericUpDown116 = value;
                if (_NumericUpDown116 != null) _NumericUpDown116.KeyPress += handler;
            }
        }

        internal virtual Label Label325 { get; set; }
        internal virtual Label Label327 { get; set; }

        /// <summary>
        /// The Click subscription follows the MenuItem instance, not its place in the menu.
        /// Replacing the item through this setter moves MenuItem83_Click onto the new item and off
        /// the old one.
        /// </summary>
        internal virtual MenuItem MenuItem83
        {
            get { return _MenuItem83; }
            set
            {
                EventHandler handler = MenuItem83_Click;
                if (_MenuItem83 != null) _MenuItem83.Click -= handler;
                _MenuItem83 = value;
                if (_MenuItem83 != null) _MenuItem83.Click += handler;
            }
        }

        internal virtual RadioButton RadioButton159
        {
            get { return _RadioButton159; }
            set
            {
                EventHandler handler = RadioButton159_CheckedChanged;
                if (_RadioButton159 != null) _RadioButton159.CheckedChanged -= handler;
                _RadioButton159 = value;
                if (_RadioButton159 != null) _RadioButton159.CheckedChanged += handler;
            }
        }

        internal virtual RadioButton RadioButton158
        {
            get { return _RadioButton158; }
            set
            {
                EventHandler handler = RadioButton158_CheckedChanged;
                if (_RadioButton158 != null) _RadioButton158.CheckedChanged -= handler;
                _RadioButton158 = value;
                if (_RadioButton158 != null) _RadioButton158.CheckedChanged += handler;
            }
        }

        /// <summary>
        /// The button's Click handler is reattached on every assignment. A designer or code that
        /// builds a new Button and assigns it here keeps Button468_Click working without further
        /// wiring.
        /// </summary>
        internal virtual Button Button468
        {
            get { return _Button468; }
            set
            {
                EventHandler handler = Button468_Click;
                if (_Button468 != null) _Button468.Click -= handler;
                _Button468 = value;
                if (_Button468 != null) _Button468.Click += handler;
            }
        }

        /// <summary>
        /// This setter works the same way as MenuItem83, with its own handler, MenuItem16_Click.
        /// </summary>
        internal virtual MenuItem MenuItem16
        {
            get { return _MenuItem16; }
            set
            {
                EventHandler handler = MenuItem16_Click;
                if (_MenuItem16 != null) _MenuItem16.Click -= handler;
                _MenuItem16 = value;
                if (_MenuItem16 != null) _MenuItem16.Click += handler;
            }
        }

        internal virtual Label Label321 { get; set; }
    }
}
