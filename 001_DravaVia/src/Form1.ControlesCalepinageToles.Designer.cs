using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace DravaVia
{
    public partial class Form1
        : Form
    {
        /// <summary>
        /// The setter detaches Click from the control it is replacing before storing the new one
        /// and attaching Click to that. Without the detach step, a replaced button would keep
        /// calling Button154_Click on this form.
        /// </summary>
        internal virtual Button Button154
        {
            // The getter is marked DebuggerNonUserCode so the debugger steps over it.
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _Button154;
            }

            // Synchronized makes this setter lock on the form instance, so two setters cannot run
            // their detach/assign/attach steps at the same time. The getter takes no lock.
            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // The null check is required because the first assignment finds the field empty,
                // and unsubscribing through a null reference would throw.
                if (_Button154 != null)
                {
                    _Button154.Click -= Button154_Click;
                }

                // Assigning null is allowed. The old button is detached and nothing new is
                // attached, so the handler stops firing.
                _Button154 = value;

                // Reassigning the same button detaches and then reattaches it, so Button154_Click
                // stays subscribed exactly once rather than twice.
                if (_Button154 != null)
                {
                    _Button154.Click += Button154_Click;
                }
            }
        }

        internal virtual GroupBox GroupBox45
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _GroupBox45;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // This setter wires no events, so swapping the group box only changes the
                // reference and moves no handlers.
                _GroupBox45 = value;
            }
        }

        internal virtual RadioButton RadioButton45
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _RadioButton45;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _RadioButton45 = value;
            }
        }

        internal virtual RadioButton RadioButton46
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _RadioButton46;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _RadioButton46 = value;
            }
        }

        internal virtual RadioButton RadioButton47
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _RadioButton47;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _RadioButton47 = value;
            }
        }

        internal virtual RadioButton RadioButton49
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _RadioButton49;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _RadioButton49 = value;
            }
        }

        internal virtual RadioButton RadioButton50
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _RadioButton50;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _RadioButton50 = value;
            }
        }

        internal virtual PictureBox PictureBox51
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _PictureBox51;
            }

            // This setter follows the same detach, assign and reattach order as the button
            // setters, so a replaced picture box stops raising MouseHover into this form.
            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // The first assignment finds the field null, so the old-control unsubscribe is
                // skipped.
                if (_PictureBox51 != null)
                {
                    _PictureBox51.MouseHover -= PictureBox51_MouseHover;
                }

                _PictureBox51 = value;

                if (_PictureBox51 != null)
                {
                    // The hover handler is attached only to a non-null picture box. Setting null
                    // leaves the form with no MouseHover subscription from this property.
                    _PictureBox51.MouseHover += PictureBox51_MouseHover;
                }
            }
        }

        internal virtual PictureBox PictureBox52
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _PictureBox52;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_PictureBox52 != null)
                {
                    _PictureBox52.MouseHover -= PictureBox52_MouseHover;
                }

                _PictureBox52 = value;

                if (_PictureBox52 != null)
                {
                    _PictureBox52.MouseHover += PictureBox52_MouseHover;
                }
            }
        }

        internal virtual PictureBox PictureBox53
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _PictureBox53;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_PictureBox53 != null)
                {
                    _PictureBox53.MouseHover -= PictureBox53_MouseHover;
                }

                _PictureBox53 = value;

                if (_PictureBox53 != null)
                {
                    _PictureBox53.MouseHover += PictureBox53_MouseHover;
                }
            }
        }

        internal virtual PictureBox PictureBox54
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _PictureBox54;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_PictureBox54 != null)
                {
                    _PictureBox54.MouseHover -= PictureBox54_MouseHover;
                }

                _PictureBox54 = value;

                if (_PictureBox54 != null)
                {
                    _PictureBox54.MouseHover += PictureBox54_MouseHover;
                }
            }
        }

        internal virtual RadioButton RadioButton51
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _RadioButton51;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _RadioButton51 = value;
            }
        }

        internal virtual PictureBox PictureBox56
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _PictureBox56;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_PictureBox56 != null)
                {
                    _PictureBox56.MouseHover -= PictureBox56_MouseHover;
                }

                _PictureBox56 = value;

                if (_PictureBox56 != null)
                {
                    _PictureBox56.MouseHover += PictureBox56_MouseHover;
                }
            }
        }

        internal virtual GroupBox GroupBox46
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _GroupBox46;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _GroupBox46 = value;
            }
        }

        internal virtual PictureBox PictureBox55
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _PictureBox55;
            }

            // PictureBox55 has no hover handler. Unlike its neighbours, replacing it moves no
            // events.
            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _PictureBox55 = value;
            }
        }

        internal virtual GroupBox GroupBox47
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _GroupBox47;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _GroupBox47 = value;
            }
        }

        internal virtual RadioButton RadioButton52
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _RadioButton52;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _RadioButton52 = value;
            }
        }

        internal virtual RadioButton RadioButton59
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _RadioButton59;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _RadioButton59 = value;
            }
        }

        internal virtual PictureBox PictureBox57
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _PictureBox57;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _PictureBox57 = value;
            }
        }

        internal virtual Button Button155
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _Button155;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_Button155 != null)
                {
                    _Button155.Click -= Button155_Click;
                }

                _Button155 = value;

                if (_Button155 != null)
                {
                    _Button155.Click += Button155_Click;
                }
            }
        }

        internal virtual MenuItem MenuItem30
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _MenuItem30;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _MenuItem30 = value;
            }
        }

        internal virtual RadioButton RadioButton39
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _RadioButton39;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _RadioButton39 = value;
            }
        }

        internal virtual RadioButton RadioButton40
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _RadioButton40;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _RadioButton40 = value;
            }
        }

        internal virtual PictureBox PictureBox50
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _PictureBox50;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_PictureBox50 != null)
                {
                    _PictureBox50.MouseHover -= PictureBox50_MouseHover;
                }

                _PictureBox50 = value;

                if (_PictureBox50 != null)
                {
                    _PictureBox50.MouseHover += PictureBox50_MouseHover;
                }
            }
        }

        internal virtual PictureBox PictureBox59
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _PictureBox59;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_PictureBox59 != null)
                {
                    _PictureBox59.MouseHover -= PictureBox59_MouseHover;
                }

                _PictureBox59 = value;

                if (_PictureBox59 != null)
                {
                    _PictureBox59.MouseHover += PictureBox59_MouseHover;
                }
            }
        }

        internal virtual RadioButton RadioButton58
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _RadioButton58;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // CheckedChanged fires both when this button becomes checked and when it becomes
                // unchecked. Detaching before the swap keeps an old radio button from reporting
                // changes after replacement.
                if (_RadioButton58 != null)
                {
                    _RadioButton58.CheckedChanged -= RadioButton58_CheckedChanged;
                }

                _RadioButton58 = value;

                if (_RadioButton58 != null)
                {
                    // The handler is attached only after the new radio button is stored, so the
                    // handler sees the new control through the property.
                    _RadioButton58.CheckedChanged += RadioButton58_CheckedChanged;
                }
            }
        }

        internal virtual RadioButton RadioButton61
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _RadioButton61;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_RadioButton61 != null)
                {
                    _RadioButton61.CheckedChanged -= RadioButton61_CheckedChanged;
                }

                _RadioButton61 = value;

                if (_RadioButton61 != null)
                {
                    _RadioButton61.CheckedChanged += RadioButton61_CheckedChanged;
                }
            }
        }

        internal virtual Button Button129
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _Button129;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_Button129 != null)
                {
                    _Button129.Click -= Button129_Click;
                }

                _Button129 = value;

                if (_Button129 != null)
                {
                    _Button129.Click += Button129_Click;
                }
            }
        }

        internal virtual MenuItem MenuItem36
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _MenuItem36;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _MenuItem36 = value;
            }
        }

        internal virtual MenuItem MenuItem37
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _MenuItem37;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_MenuItem37 != null)
                {
                    // Detaching from the previous menu item keeps a menu item that has been
                    // swapped out from still running MenuItem37_Click.
                    _MenuItem37.Click -= MenuItem37_Click;
                }

                _MenuItem37 = value;

                if (_MenuItem37 != null)
                {
                    _MenuItem37.Click += MenuItem37_Click;
                }
            }
        }

        internal virtual FolderBrowserDialog FolderBrowserDialog1
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _FolderBrowserDialog1;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // The folder picker has no event wiring here. This setter only stores the
                // reference.
                _FolderBrowserDialog1 = value;
            }
        }

        internal virtual MenuItem MenuItem23
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _MenuItem23;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _MenuItem23 = value;
            }
        }

        internal virtual MenuItem MenuItem24
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _MenuItem24;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_MenuItem24 != null)
                {
                    // MenuItem24 is wired to MenuItem24_Click_1, not to a handler without the
                    // suffix. Detach and attach must name the same method, or the old subscription
                    // would stay behind.
                    _MenuItem24.Click -= MenuItem24_Click_1;
                }

                _MenuItem24 = value;

                if (_MenuItem24 != null)
                {
                    _MenuItem24.Click += MenuItem24_Click_1;
                }
            }
        }

        internal virtual PictureBox PictureBox60
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _PictureBox60;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _PictureBox60 = value;
            }
        }

        internal virtual MenuItem MenuItem38
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _MenuItem38;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_MenuItem38 != null)
                {
                    _MenuItem38.Click -= MenuItem38_Click;
                }

                _MenuItem38 = value;

                if (_MenuItem38 != null)
                {
                    _MenuItem38.Click += MenuItem38_Click;
                }
            }
        }

        internal virtual GroupBox GroupBox42
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _GroupBox42;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _GroupBox42 = value;
            }
        }

        internal virtual Button Button158
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _Button158;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_Button158 != null)
                {
                    _Button158.Click -= Button158_Click;
                }

                _Button158 = value;

                if (_Button158 != null)
                {
                    _Button158.Click += Button158_Click;
                }
            }
        }

        internal virtual Panel Panel22
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _Panel22;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Panel22 = value;
            }
        }

        internal virtual Button Button159
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _Button159;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_Button159 != null)
                {
                    _Button159.Click -= Button159_Click;
                }

                _Button159 = value;

                if (_Button159 != null)
                {
                    _Button159.Click += Button159_Click;
                }
            }
        }

        internal virtual Button Button160
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _Button160;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_Button160 != null)
                {
                    _Button160.Click -= Button160_Click;
                }

                _Button160 = value;

                if (_Button160 != null)
                {
                    _Button160.Click += Button160_Click;
                }
            }
        }

        internal virtual Button Button161
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _Button161;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_Button161 != null)
                {
                    _Button161.Click -= Button161_Click;
                }

                _Button161 = value;

                if (_Button161 != null)
                {
                    _Button161.Click += Button161_Click;
                }
            }
        }

        internal virtual Button Button162
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _Button162;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_Button162 != null)
                {
                    _Button162.Click -= Button162_Click;
                }

                _Button162 = value;

                if (_Button162 != null)
                {
                    _Button162.Click += Button162_Click;
                }
            }
        }

        internal virtual Button Button163
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _Button163;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_Button163 != null)
                {
                    _Button163.Click -= Button163_Click;
                }

                _Button163 = value;

                if (_Button163 != null)
                {
                    _Button163.Click += Button163_Click;
                }
            }
        }

        internal virtual Label Label38
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _Label38;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label38 = value;
            }
        }

        internal virtual Label Label58
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _Label58;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label58 = value;
            }
        }

        internal virtual Button Button164
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _Button164;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_Button164 != null)
                {
                    _Button164.Click -= Button164_Click;
                }

                _Button164 = value;

                if (_Button164 != null)
                {
                    _Button164.Click += Button164_Click;
                }
            }
        }

        internal virtual Panel Panel24
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _Panel24;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Panel24 = value;
            }
        }

        internal virtual Label Label60
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _Label60;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label60 = value;
            }
        }

        internal virtual Label Label61
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _Label61;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label61 = value;
            }
        }

        internal virtual GroupBox GroupBox48
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _GroupBox48;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _GroupBox48 = value;
            }
        }

        internal virtual RadioButton RadioButton63
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _RadioButton63;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _RadioButton63 = value;
            }
        }

        internal virtual RadioButton RadioButton64
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _RadioButton64;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // RadioButton64 and RadioButton65 each keep their own CheckedChanged handler.
                // Replacing one leaves the other's subscription untouched.
                if (_RadioButton64 != null)
                {
                    _RadioButton64.CheckedChanged -= RadioButton64_CheckedChanged;
                }

                _RadioButton64 = value;

                if (_RadioButton64 != null)
                {
                    _RadioButton64.CheckedChanged += RadioButton64_CheckedChanged;
                }
            }
        }

        internal virtual RadioButton RadioButton65
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _RadioButton65;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_RadioButton65 != null)
                {
                    _RadioButton65.CheckedChanged -= RadioButton65_CheckedChanged;
                }

                _RadioButton65 = value;

                if (_RadioButton65 != null)
                {
                    _RadioButton65.CheckedChanged += RadioButton65_CheckedChanged;
                }
            }
        }

        internal virtual Button Button165
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _Button165;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_Button165 != null)
                {
                    _Button165.Click -= Button165_Click;
                }

                _Button165 = value;

                if (_Button165 != null)
                {
                    _Button165.Click += Button165_Click;
                }
            }
        }

        internal virtual GroupBox GroupBox49
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _GroupBox49;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _GroupBox49 = value;
            }
        }

        internal virtual ComboBox ComboBox2
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _ComboBox2;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // ComboBox2 carries two handlers, and both are removed from the old combo box
                // before the field changes. Dropping either removal would leave that event still
                // bound to the replaced control.
                if (_ComboBox2 != null)
                {
                    _ComboBox2.KeyPress -= ComboBox2_KeyPress;
                    // SelectedIndexChanged is removed together with KeyPress so that the old combo
                    // box keeps neither subscription.
                    _ComboBox2.SelectedIndexChanged -= ComboBox2_SelectedIndexChanged;
                }

                _ComboBox2 = value;

                if (_ComboBox2 != null)
                {
                    // Both handlers are attached to the new combo box in the same order they were
                    // removed. Each ends up subscribed once per assignment.
                    _ComboBox2.KeyPress += ComboBox2_KeyPress;
                    _ComboBox2.SelectedIndexChanged += ComboBox2_SelectedIndexChanged;
                }
            }
        }

        internal virtual NumericUpDown NumericUpDown35
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _NumericUpDown35;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // KeyPress is detached from the previous numeric field so that typing in a
                // replaced control no longer reaches NumericUpDown35_KeyPress.
                if (_NumericUpDown35 != null)
                {
                    _NumericUpDown35.KeyPress -= NumericUpDown35_KeyPress;
                }

                _NumericUpDown35 = value;

                if (_NumericUpDown35 != null)
                {
                    _NumericUpDown35.KeyPress += NumericUpDown35_KeyPress;
                }
            }
        }

        internal virtual TextBox TextBox4
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _TextBox4;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // The text box follows the same rule. It is detached before replacement and
                // attached only when non-null, so TextBox4_KeyPress is bound to at most the
                // current TextBox4.
                if (_TextBox4 != null)
                {
                    _TextBox4.KeyPress -= TextBox4_KeyPress;
                }

                _TextBox4 = value;

                if (_TextBox4 != null)
                {
                    _TextBox4.KeyPress += TextBox4_KeyPress;
                }
            }
        }

        internal virtual NumericUpDown NumericUpDown37
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _NumericUpDown37;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_NumericUpDown37 != null)
                {
                    // NumericUpDown37 uses its own handler, NumericUpDown37_KeyPress. Its
                    // subscription is managed separately from NumericUpDown35.
                    _NumericUpDown37.KeyPress -= NumericUpDown37_KeyPress;
                }

                _NumericUpDown37 = value;

                if (_NumericUpDown37 != null)
                {
                    _NumericUpDown37.KeyPress += NumericUpDown37_KeyPress;
                }
            }
        }

        internal virtual Label Label63
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _Label63;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label63 = value;
            }
        }

        internal virtual Label Label64
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _Label64;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label64 = value;
            }
        }

        internal virtual GroupBox GroupBox50
        {
            [System.Diagnostics.DebuggerNonUserCode]
            get
            {
                return _GroupBox50;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _GroupBox50 = value;
            }
        }
    }
}
