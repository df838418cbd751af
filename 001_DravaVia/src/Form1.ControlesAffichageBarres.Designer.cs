using System;
using System.Drawing.Printing;
using System.Windows.Forms;

namespace DravaVia
{
    public partial class Form1 : Form
    {
        /// <summary>
        /// Controls that raise events are kept in private backing fields, so their property setters
        /// can move the handler from the old control to the new one.
        /// </summary>
        private Button _Button240;
        private Button _Button241;
        private Button _Button242;
        private Button _Button243;
        private NumericUpDown _NumericUpDown62;
        private Button _Button156;
        private NumericUpDown _NumericUpDown63;
        private NumericUpDown _NumericUpDown65;
        private NumericUpDown _NumericUpDown66;
        private CheckBox _CheckBox24;
        private CheckBox _CheckBox26;
        private Button _Button244;
        private Button _Button245;
        private NumericUpDown _NumericUpDown67;
        private NumericUpDown _NumericUpDown68;
        private NumericUpDown _NumericUpDown69;
        private NumericUpDown _NumericUpDown70;
        private Button _Button246;
        private Button _Button247;
        private Button _Button248;
        private CheckBox _CheckBox28;
        private CheckBox _CheckBox29;

        internal virtual Label Label138 { get; set; }
        internal virtual Label Label139 { get; set; }
        internal virtual Label Label140 { get; set; }
        internal virtual Button Button240
        {
            get { return _Button240; }
            set
            {
                // The delegate is built once and used for both the -= and the +=. Delegate
                // equality compares the target and the method, so removing it detaches the handler
                // added by an earlier assignment.
                EventHandler handler = Button240_Click;
                // Detach from the outgoing control before replacing it. Otherwise a control that
                // stays alive elsewhere would still call Button240_Click after being swapped out.
                if (_Button240 != null) _Button240.Click -= handler;
                _Button240 = value;
                // A null assignment only detaches. Assigning the same button again removes the
                // handler and then adds it back, so Click still fires the handler once, not twice.
                if (_Button240 != null) _Button240.Click += handler;
            }
        }
        internal virtual Button Button241
        {
            get { return _Button241; }
            set
            {
                EventHandler handler = Button241_Click;
                // Same swap pattern as Button240: unhook the old control, store the new one, then
                // hook it up if it isn't null.
                if (_Button241 != null) _Button241.Click -= handler;
                _Button241 = value;
                if (_Button241 != null) _Button241.Click += handler;
            }
        }
        internal virtual Button Button242
        {
            get { return _Button242; }
            set
            {
                EventHandler handler = Button242_Click;
                if (_Button242 != null) _Button242.Click -= handler;
                _Button242 = value;
                if (_Button242 != null) _Button242.Click += handler;
            }
        }
        internal virtual Button Button243
        {
            get { return _Button243; }
            set
            {
                EventHandler handler = Button243_Click;
                if (_Button243 != null) _Button243.Click -= handler;
                _Button243 = value;
                if (_Button243 != null) _Button243.Click += handler;
            }
        }
        internal virtual GroupBox GroupBox63 { get; set; }
        internal virtual Label Label141 { get; set; }
        internal virtual NumericUpDown NumericUpDown62
        {
            get { return _NumericUpDown62; }
            set
            {
                // KeyPress is wired rather than ValueChanged, so the handler sees each keystroke
                // before the text is parsed into Value.
                KeyPressEventHandler handler = NumericUpDown62_KeyPress;
                // Unhooking first keeps a reassigned field from calling NumericUpDown62_KeyPress
                // twice for one key.
                if (_NumericUpDown62 != null) _NumericUpDown62.KeyPress -= handler;
                _NumericUpDown62 = value;
                if (_NumericUpDown62 != null) _NumericUpDown62.KeyPress += handler;
            }
        }
        internal virtual Label Label142 { get; set; }
        internal virtual Button Button156
        {
            get { return _Button156; }
            set
            {
                // Button156 follows the same detach, store, attach order as the other buttons, so
                // reassigning it never leaves two Click subscriptions.
                EventHandler handler = Button156_Click;
                if (_Button156 != null) _Button156.Click -= handler;
                _Button156 = value;
                if (_Button156 != null) _Button156.Click += handler;
            }
        }
        internal virtual GroupBox GroupBox64 { get; set; }
        internal virtual Label Label143 { get; set; }
        internal virtual NumericUpDown NumericUpDown63
        {
            get { return _NumericUpDown63; }
            set
            {
                // Each number field gets its own KeyPress handler, so rules for allowed keys can
                // differ from field to field.
                KeyPressEventHandler handler = NumericUpDown63_KeyPress;
                if (_NumericUpDown63 != null) _NumericUpDown63.KeyPress -= handler;
                _NumericUpDown63 = value;
                if (_NumericUpDown63 != null) _NumericUpDown63.KeyPress += handler;
            }
        }
        internal virtual GroupBox GroupBox65 { get; set; }
        /// <summary>
        /// NumericUpDown64 is a plain auto-property. No handler is attached when it is assigned, so
        /// nothing in this class reacts to its keystrokes.
        /// </summary>
        internal virtual NumericUpDown NumericUpDown64 { get; set; }
        internal virtual NumericUpDown NumericUpDown65
        {
            get { return _NumericUpDown65; }
            set
            {
                KeyPressEventHandler handler = NumericUpDown65_KeyPress;
                if (_NumericUpDown65 != null) _NumericUpDown65.KeyPress -= handler;
                _NumericUpDown65 = value;
                if (_NumericUpDown65 != null) _NumericUpDown65.KeyPress += handler;
            }
        }
        internal virtual NumericUpDown NumericUpDown66
        {
            get { return _NumericUpDown66; }
            set
            {
                KeyPressEventHandler handler = NumericUpDown66_KeyPress;
                if (_NumericUpDown66 != null) _NumericUpDown66.KeyPress -= handler;
                _NumericUpDown66 = value;
                if (_NumericUpDown66 != null) _NumericUpDown66.KeyPress += handler;
            }
        }
        internal virtual Label Label144 { get; set; }
        internal virtual Label Label145 { get; set; }
        internal virtual CheckBox CheckBox24
        {
            get { return _CheckBox24; }
            set
            {
                // CheckedChanged fires on every change to Checked, including changes made in code.
                // Setting Checked while loading settings will therefore run
                // CheckBox24_CheckedChanged.
                EventHandler handler = CheckBox24_CheckedChanged;
                if (_CheckBox24 != null) _CheckBox24.CheckedChanged -= handler;
                _CheckBox24 = value;
                if (_CheckBox24 != null) _CheckBox24.CheckedChanged += handler;
            }
        }
        /// <summary>
        /// CheckBox25 and CheckBox27 get no handler when assigned. Their state only matters where
        /// other code reads it.
        /// </summary>
        internal virtual CheckBox CheckBox25 { get; set; }
        internal virtual CheckBox CheckBox26
        {
            get { return _CheckBox26; }
            set
            {
                // The handler is only removed when the old field is non-null. The first
                // assignment, made while the field is still null, just attaches.
                EventHandler handler = CheckBox26_CheckedChanged;
                if (_CheckBox26 != null) _CheckBox26.CheckedChanged -= handler;
                _CheckBox26 = value;
                if (_CheckBox26 != null) _CheckBox26.CheckedChanged += handler;
            }
        }
        internal virtual Button Button244
        {
            get { return _Button244; }
            set
            {
                EventHandler handler = Button244_Click;
                if (_Button244 != null) _Button244.Click -= handler;
                _Button244 = value;
                if (_Button244 != null) _Button244.Click += handler;
            }
        }
        internal virtual Button Button245
        {
            get { return _Button245; }
            set
            {
                EventHandler handler = Button245_Click;
                if (_Button245 != null) _Button245.Click -= handler;
                _Button245 = value;
                if (_Button245 != null) _Button245.Click += handler;
            }
        }
        internal virtual GroupBox GroupBox75 { get; set; }
        internal virtual NumericUpDown NumericUpDown67
        {
            get { return _NumericUpDown67; }
            set
            {
                // NumericUpDown67 to NumericUpDown70 each follow the same swap pattern. Removing
                // the -= line would make every reassignment add one more KeyPress call per
                // keystroke.
                KeyPressEventHandler handler = NumericUpDown67_KeyPress;
                if (_NumericUpDown67 != null) _NumericUpDown67.KeyPress -= handler;
                _NumericUpDown67 = value;
                if (_NumericUpDown67 != null) _NumericUpDown67.KeyPress += handler;
            }
        }
        internal virtual NumericUpDown NumericUpDown68
        {
            get { return _NumericUpDown68; }
            set
            {
                KeyPressEventHandler handler = NumericUpDown68_KeyPress;
                if (_NumericUpDown68 != null) _NumericUpDown68.KeyPress -= handler;
                _NumericUpDown68 = value;
                if (_NumericUpDown68 != null) _NumericUpDown68.KeyPress += handler;
            }
        }
        internal virtual NumericUpDown NumericUpDown69
        {
            get { return _NumericUpDown69; }
            set
            {
                KeyPressEventHandler handler = NumericUpDown69_KeyPress;
                if (_NumericUpDown69 != null) _NumericUpDown69.KeyPress -= handler;
                _NumericUpDown69 = value;
                if (_NumericUpDown69 != null) _NumericUpDown69.KeyPress += handler;
            }
        }
        internal virtual NumericUpDown NumericUpDown70
        {
            get { return _NumericUpDown70; }
            set
            {
                KeyPressEventHandler handler = NumericUpDown70_KeyPress;
                if (_NumericUpDown70 != null) _NumericUpDown70.KeyPress -= handler;
                _NumericUpDown70 = value;
                if (_NumericUpDown70 != null) _NumericUpDown70.KeyPress += handler;
            }
        }
        internal virtual Label Label146 { get; set; }
        internal virtual Label Label147 { get; set; }
        internal virtual Label Label148 { get; set; }
        internal virtual Label Label149 { get; set; }
        internal virtual Label Label150 { get; set; }
        internal virtual Button Button246
        {
            get { return _Button246; }
            set
            {
                EventHandler handler = Button246_Click;
                if (_Button246 != null) _Button246.Click -= handler;
                _Button246 = value;
                if (_Button246 != null) _Button246.Click += handler;
            }
        }
        internal virtual CheckBox CheckBox27 { get; set; }
        internal virtual Panel Panel35 { get; set; }
        internal virtual Label Label151 { get; set; }
        internal virtual Button Button247
        {
            get { return _Button247; }
            set
            {
                EventHandler handler = Button247_Click;
                if (_Button247 != null) _Button247.Click -= handler;
                _Button247 = value;
                if (_Button247 != null) _Button247.Click += handler;
            }
        }
        internal virtual Button Button248
        {
            get { return _Button248; }
            set
            {
                EventHandler handler = Button248_Click;
                if (_Button248 != null) _Button248.Click -= handler;
                _Button248 = value;
                if (_Button248 != null) _Button248.Click += handler;
            }
        }
        internal virtual System.Drawing.Printing.PrintDocument PrintDocument3
        {
            get { return _PrintDocument3; }
            set
            {
                // PrintPage is raised once for each page during PrintDocument3.Print(). The
                // handler is moved with the document so that replacing the document does not leave
                // the old one still printing through this form.
                PrintPageEventHandler handler = PrintDocument3_PrintPage;
                if (_PrintDocument3 != null) _PrintDocument3.PrintPage -= handler;
                _PrintDocument3 = value;
                // With a null value nothing is attached, so calling Print on a later document
                // assigned elsewhere would not reach PrintDocument3_PrintPage.
                if (_PrintDocument3 != null) _PrintDocument3.PrintPage += handler;
            }
        }
        internal virtual GroupBox GroupBox76 { get; set; }
        /// <summary>
        /// The picture tiles are plain auto-properties with no events wired here, so clicking them
        /// runs no handler from this class.
        /// </summary>
        internal virtual PictureBox PictureBox58 { get; set; }
        internal virtual PictureBox PictureBox70 { get; set; }
        internal virtual PictureBox PictureBox71 { get; set; }
        internal virtual PictureBox PictureBox72 { get; set; }
        internal virtual PictureBox PictureBox73 { get; set; }
        internal virtual PictureBox PictureBox74 { get; set; }
        internal virtual PictureBox PictureBox75 { get; set; }
        internal virtual PictureBox PictureBox76 { get; set; }
        internal virtual PictureBox PictureBox77 { get; set; }
        internal virtual PictureBox PictureBox78 { get; set; }
        internal virtual PictureBox PictureBox79 { get; set; }
        internal virtual PictureBox PictureBox80 { get; set; }
        internal virtual CheckBox CheckBox28
        {
            get { return _CheckBox28; }
            set
            {
                // CheckBox28 and CheckBox29 each have their own CheckedChanged handler. Either one
                // may run while the other's state is still being set, so neither handler can
                // assume the order in which the two boxes were changed.
                EventHandler handler = CheckBox28_CheckedChanged;
                if (_CheckBox28 != null) _CheckBox28.CheckedChanged -= handler;
                _CheckBox28 = value;
                if (_CheckBox28 != null) _CheckBox28.CheckedChanged += handler;
            }
        }
        internal virtual CheckBox CheckBox29
        {
            get { return _CheckBox29; }
            set
            {
                EventHandler handler = CheckBox29_CheckedChanged;
                if (_CheckBox29 != null) _CheckBox29.CheckedChanged -= handler;
                _CheckBox29 = value;
                if (_CheckBox29 != null) _CheckBox29.CheckedChanged += handler;
            }
        }
    }
}
