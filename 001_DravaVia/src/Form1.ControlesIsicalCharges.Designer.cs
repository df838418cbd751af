using DravaVia.My;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Diagnostics;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace DravaVia
{
    public partial class Form1 : Form
    {
        internal virtual Button Button322
        {
            // The getter has no side effects and takes no lock. It may return null before the
            // field has been assigned or after it has been cleared.
            [DebuggerNonUserCode]
            get
            {
                return this._Button322;
            }
            // Synchronized takes a lock on this form instance for the whole setter. Two setters on
            // the same form therefore never interleave their detach, assign and attach steps.
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                // A fresh delegate is built on every set, but removal still works. Delegates that
                // wrap the same method on the same instance compare equal, so the -= below finds
                // and removes the handler that an earlier set attached.
                EventHandler value2 = new EventHandler(Button322_Click);
                // The old button is detached before the field is overwritten. After the field
                // changes, the old reference is gone and its handler could no longer be removed.
                // Skipping this would leave the replaced button still raising Button322_Click.
                if (this._Button322 != null)
                    this._Button322.Click -= value2;
                // Null is a valid value here. Assigning null detaches the click handler and leaves
                // the field empty. Both null checks around this line let the property be cleared
                // or set for the first time without throwing.
                _Button322 = value;
                // Attaching happens only after the field holds the new button, so the handler is
                // never bound to a control the property does not report. Assigning the same button
                // twice nets one subscription, because the old copy is removed first.
                if (this._Button322 != null)
                    this._Button322.Click += value2;
            }
        }

        internal virtual Button Button326
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Button326;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                // The same detach, assign, attach order applies here as for Button322. Only the
                // bound method differs, so Button326_Click follows whichever Button instance is
                // stored.
                EventHandler value2 = new EventHandler(Button326_Click);
                if (this._Button326 != null)
                    this._Button326.Click -= value2;
                _Button326 = value;
                if (this._Button326 != null)
                    this._Button326.Click += value2;
            }
        }

        internal virtual Button Button328
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Button328;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                // Handler wiring belongs to the property, not to the control. Any code that
                // assigns this property moves the Button328_Click subscription along with it.
                EventHandler value2 = new EventHandler(Button328_Click);
                if (this._Button328 != null)
                    this._Button328.Click -= value2;
                _Button328 = value;
                if (this._Button328 != null)
                    this._Button328.Click += value2;
            }
        }

        internal virtual Button Button329
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Button329;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                // The handler that was removed and the one added next are separate delegate
                // objects with equal target and method. This keeps subscriptions from stacking
                // when the property is set repeatedly.
                EventHandler value2 = new EventHandler(Button329_Click);
                if (this._Button329 != null)
                    this._Button329.Click -= value2;
                _Button329 = value;
                if (this._Button329 != null)
                    this._Button329.Click += value2;
            }
        }

        internal virtual Button Button330
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Button330;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                EventHandler value2 = new EventHandler(Button330_Click);
                if (this._Button330 != null)
                    this._Button330.Click -= value2;
                _Button330 = value;
                if (this._Button330 != null)
                    this._Button330.Click += value2;
            }
        }

        internal virtual Button Button331
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Button331;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                EventHandler value2 = new EventHandler(Button331_Click);
                if (this._Button331 != null)
                    this._Button331.Click -= value2;
                _Button331 = value;
                if (this._Button331 != null)
                    this._Button331.Click += value2;
            }
        }

        internal virtual Button Button332
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Button332;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                EventHandler value2 = new EventHandler(Button332_Click);
                if (this._Button332 != null)
                    this._Button332.Click -= value2;
                _Button332 = value;
                if (this._Button332 != null)
                    this._Button332.Click += value2;
            }
        }

        internal virtual Panel Panel46
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Panel46;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                // Panels and labels carry no events here, so their setters only store the
                // reference. Replacing one leaves nothing subscribed on the old control.
                _Panel46 = value;
            }
        }

        internal virtual Label Label235
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Label235;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                // This label has no handler to move, so assigning it is a plain store. It is still
                // made under the same instance lock as the other setters.
                _Label235 = value;
            }
        }

        internal virtual Label Label236
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Label236;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                _Label236 = value;
            }
        }

        internal virtual Button Button333
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Button333;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                // Button333 uses the same rewiring sequence. Setting it to the control it already
                // holds removes and re-adds Button333_Click, leaving exactly one subscription.
                EventHandler value2 = new EventHandler(Button333_Click);
                if (this._Button333 != null)
                    this._Button333.Click -= value2;
                _Button333 = value;
                if (this._Button333 != null)
                    this._Button333.Click += value2;
            }
        }

        internal virtual Button Button334
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Button334;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                EventHandler value2 = new EventHandler(Button334_Click);
                if (this._Button334 != null)
                    this._Button334.Click -= value2;
                _Button334 = value;
                if (this._Button334 != null)
                    this._Button334.Click += value2;
            }
        }

        internal virtual Button Button335
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Button335;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                // Order matters for Button335 as well. Reversing the unsubscribe and the field
                // store would detach from the new button, which was never subscribed, and leave
                // the old one live.
                EventHandler value2 = new EventHandler(Button335_Click);
                if (this._Button335 != null)
                    this._Button335.Click -= value2;
                _Button335 = value;
                if (this._Button335 != null)
                    this._Button335.Click += value2;
            }
        }

        internal virtual Button Button336
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Button336;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                EventHandler value2 = new EventHandler(Button336_Click);
                if (this._Button336 != null)
                    this._Button336.Click -= value2;
                _Button336 = value;
                if (this._Button336 != null)
                    this._Button336.Click += value2;
            }
        }

        internal virtual Button Button337
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Button337;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                EventHandler value2 = new EventHandler(Button337_Click);
                if (this._Button337 != null)
                    this._Button337.Click -= value2;
                _Button337 = value;
                if (this._Button337 != null)
                    this._Button337.Click += value2;
            }
        }

        internal virtual Panel Panel47
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Panel47;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                // No handler is tied to this panel, so swapping it in or out has no effect on
                // event wiring.
                _Panel47 = value;
            }
        }

        internal virtual Label Label237
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Label237;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                _Label237 = value;
            }
        }

        internal virtual Button Button338
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Button338;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                // Button338_Click follows the stored button. After the property is set to null,
                // clicks on the previous Button338 no longer reach this form.
                EventHandler value2 = new EventHandler(Button338_Click);
                if (this._Button338 != null)
                    this._Button338.Click -= value2;
                _Button338 = value;
                if (this._Button338 != null)
                    this._Button338.Click += value2;
            }
        }

        internal virtual Label Label238
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Label238;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                _Label238 = value;
            }
        }

        internal virtual Panel Panel48
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Panel48;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                _Panel48 = value;
            }
        }

        internal virtual Label Label239
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Label239;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                _Label239 = value;
            }
        }

        internal virtual Button Button339
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Button339;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                EventHandler value2 = new EventHandler(Button339_Click);
                if (this._Button339 != null)
                    this._Button339.Click -= value2;
                _Button339 = value;
                if (this._Button339 != null)
                    this._Button339.Click += value2;
            }
        }

        internal virtual Label Label240
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Label240;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                _Label240 = value;
            }
        }

        internal virtual RichTextBox RichTextBox4
        {
            [DebuggerNonUserCode]
            get
            {
                return this._RichTextBox4;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                // The RichTextBox setter stores the reference only. No text-change or key event is
                // wired through this property.
                _RichTextBox4 = value;
            }
        }

        internal virtual Button Button340
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Button340;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                // Button340 uses the same guarded unsubscribe. The first assignment, when the
                // field is still null, skips removal and only attaches.
                EventHandler value2 = new EventHandler(Button340_Click);
                if (this._Button340 != null)
                    this._Button340.Click -= value2;
                _Button340 = value;
                if (this._Button340 != null)
                    this._Button340.Click += value2;
            }
        }

        internal virtual GroupBox GroupBox101
        {
            [DebuggerNonUserCode]
            get
            {
                return this._GroupBox101;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                // This group box has no handler. The radio buttons inside it are wired separately,
                // and several of them are not wired at all.
                _GroupBox101 = value;
            }
        }

        internal virtual RadioButton RadioButton121
        {
            [DebuggerNonUserCode]
            get
            {
                return this._RadioButton121;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                // RadioButton121 has no CheckedChanged subscription here, so selecting it raises
                // nothing through this form. Its state can only be read.
                _RadioButton121 = value;
            }
        }

        internal virtual RadioButton RadioButton122
        {
            [DebuggerNonUserCode]
            get
            {
                return this._RadioButton122;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                // RadioButton122 is stored without a handler as well, matching RadioButton121 in
                // the same group.
                _RadioButton122 = value;
            }
        }

        internal virtual Button Button341
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Button341;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                // Button341 is rewired in the same detach, assign, attach order, keeping at most
                // one Button341_Click subscription per instance.
                EventHandler value2 = new EventHandler(Button341_Click);
                if (this._Button341 != null)
                    this._Button341.Click -= value2;
                _Button341 = value;
                if (this._Button341 != null)
                    this._Button341.Click += value2;
            }
        }

        internal virtual GroupBox GroupBox102
        {
            [DebuggerNonUserCode]
            get
            {
                return this._GroupBox102;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                _GroupBox102 = value;
            }
        }

        internal virtual RadioButton RadioButton123
        {
            [DebuggerNonUserCode]
            get
            {
                return this._RadioButton123;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                // RadioButton123 and RadioButton124 are plain stores with no selection handler
                // attached.
                _RadioButton123 = value;
            }
        }

        internal virtual RadioButton RadioButton124
        {
            [DebuggerNonUserCode]
            get
            {
                return this._RadioButton124;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                _RadioButton124 = value;
            }
        }

        internal virtual GroupBox GroupBox103
        {
            [DebuggerNonUserCode]
            get
            {
                return this._GroupBox103;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                _GroupBox103 = value;
            }
        }

        internal virtual Button Button342
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Button342;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                // For Button342, a repeated assignment of the same control is harmless. It always
                // ends with exactly one handler attached.
                EventHandler value2 = new EventHandler(Button342_Click);
                if (this._Button342 != null)
                    this._Button342.Click -= value2;
                _Button342 = value;
                if (this._Button342 != null)
                    this._Button342.Click += value2;
            }
        }

        internal virtual Button Button343
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Button343;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                EventHandler value2 = new EventHandler(Button343_Click);
                if (this._Button343 != null)
                    this._Button343.Click -= value2;
                _Button343 = value;
                if (this._Button343 != null)
                    this._Button343.Click += value2;
            }
        }

        internal virtual Button Button344
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Button344;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                EventHandler value2 = new EventHandler(Button344_Click);
                if (this._Button344 != null)
                    this._Button344.Click -= value2;
                _Button344 = value;
                if (this._Button344 != null)
                    this._Button344.Click += value2;
            }
        }

        internal virtual Button Button345
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Button345;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                EventHandler value2 = new EventHandler(Button345_Click);
                if (this._Button345 != null)
                    this._Button345.Click -= value2;
                _Button345 = value;
                if (this._Button345 != null)
                    this._Button345.Click += value2;
            }
        }

        internal virtual Button Button346
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Button346;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                EventHandler value2 = new EventHandler(Button346_Click);
                if (this._Button346 != null)
                    this._Button346.Click -= value2;
                _Button346 = value;
                if (this._Button346 != null)
                    this._Button346.Click += value2;
            }
        }

        internal virtual Button Button347
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Button347;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                EventHandler value2 = new EventHandler(Button347_Click);
                if (this._Button347 != null)
                    this._Button347.Click -= value2;
                _Button347 = value;
                if (this._Button347 != null)
                    this._Button347.Click += value2;
            }
        }

        internal virtual Button Button348
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Button348;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                EventHandler value2 = new EventHandler(Button348_Click);
                if (this._Button348 != null)
                    this._Button348.Click -= value2;
                _Button348 = value;
                if (this._Button348 != null)
                    this._Button348.Click += value2;
            }
        }

        internal virtual Button Button349
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Button349;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                EventHandler value2 = new EventHandler(Button349_Click);
                if (this._Button349 != null)
                    this._Button349.Click -= value2;
                _Button349 = value;
                if (this._Button349 != null)
                    this._Button349.Click += value2;
            }
        }

        internal virtual GroupBox GroupBox104
        {
            [DebuggerNonUserCode]
            get
            {
                return this._GroupBox104;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                _GroupBox104 = value;
            }
        }

        internal virtual RadioButton RadioButton125
        {
            [DebuggerNonUserCode]
            get
            {
                return this._RadioButton125;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                // CheckedChanged fires for both checking and unchecking.
                // RadioButton125_CheckedChanged therefore runs when this option is selected and
                // again when another option in its group takes the selection.
                EventHandler value2 = new EventHandler(RadioButton125_CheckedChanged);
                // The old radio button loses its CheckedChanged handler before replacement, so a
                // stale control cannot keep triggering the method.
                if (this._RadioButton125 != null)
                    this._RadioButton125.CheckedChanged -= value2;
                _RadioButton125 = value;
                // The subscription is made only for a non-null control. Clearing the property
                // leaves RadioButton125_CheckedChanged unbound.
                if (this._RadioButton125 != null)
                    this._RadioButton125.CheckedChanged += value2;
            }
        }

        internal virtual Panel Panel49
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Panel49;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                _Panel49 = value;
            }
        }

        internal virtual Button Button350
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Button350;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                // Button350 uses the same pattern, so its Click handler moves with the stored
                // instance.
                EventHandler value2 = new EventHandler(Button350_Click);
                if (this._Button350 != null)
                    this._Button350.Click -= value2;
                _Button350 = value;
                if (this._Button350 != null)
                    this._Button350.Click += value2;
            }
        }

        internal virtual NumericUpDown NumericUpDown100
        {
            [DebuggerNonUserCode]
            get
            {
                return this._NumericUpDown100;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                // The number box is wired through KeyPress, not ValueChanged. The handler sees
                // typed characters before they reach the box, but a change made with the arrows or
                // mouse wheel does not raise it.
                KeyPressEventHandler value2 = new KeyPressEventHandler(NumericUpDown100_KeyPress);
                // KeyPressEventHandler delegates compare by target and method in the same way, so
                // this removal matches the handler added by an earlier set.
                if (this._NumericUpDown100 != null)
                    this._NumericUpDown100.KeyPress -= value2;
                _NumericUpDown100 = value;
                // Only the current NumericUpDown100 forwards key presses to
                // NumericUpDown100_KeyPress. Any box it replaced is detached above.
                if (this._NumericUpDown100 != null)
                    this._NumericUpDown100.KeyPress += value2;
            }
        }

        internal virtual Label Label242
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Label242;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                // This label and the following ones are display-only stores, with no event wiring
                // to keep consistent.
                _Label242 = value;
            }
        }

        internal virtual Label Label243
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Label243;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                _Label243 = value;
            }
        }

        internal virtual Button Button351
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Button351;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                EventHandler value2 = new EventHandler(Button351_Click);
                if (this._Button351 != null)
                    this._Button351.Click -= value2;
                _Button351 = value;
                if (this._Button351 != null)
                    this._Button351.Click += value2;
            }
        }

        internal virtual Button Button352
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Button352;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                EventHandler value2 = new EventHandler(Button352_Click);
                if (this._Button352 != null)
                    this._Button352.Click -= value2;
                _Button352 = value;
                if (this._Button352 != null)
                    this._Button352.Click += value2;
            }
        }

        internal virtual Panel Panel50
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Panel50;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                _Panel50 = value;
            }
        }

        internal virtual Button Button354
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Button354;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                EventHandler value2 = new EventHandler(Button354_Click);
                if (this._Button354 != null)
                    this._Button354.Click -= value2;
                _Button354 = value;
                if (this._Button354 != null)
                    this._Button354.Click += value2;
            }
        }

        internal virtual Label Label241
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Label241;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                _Label241 = value;
            }
        }

        internal virtual Label Label244
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Label244;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                _Label244 = value;
            }
        }

        internal virtual Panel Panel51
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Panel51;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                _Panel51 = value;
            }
        }

        internal virtual PictureBox PictureBox88
        {
            [DebuggerNonUserCode]
            get
            {
                return this._PictureBox88;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                // The picture box setter wires no events. Clicks or paints on it are not routed
                // through this property.
                _PictureBox88 = value;
            }
        }

        internal virtual Button Button353
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Button353;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                // Button353 is declared after Button354 in this file. Order here does not matter,
                // because each setter touches only its own field and handler.
                EventHandler value2 = new EventHandler(Button353_Click);
                if (this._Button353 != null)
                    this._Button353.Click -= value2;
                _Button353 = value;
                if (this._Button353 != null)
                    this._Button353.Click += value2;
            }
        }

        internal virtual Button Button355
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Button355;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                EventHandler value2 = new EventHandler(Button355_Click);
                if (this._Button355 != null)
                    this._Button355.Click -= value2;
                _Button355 = value;
                if (this._Button355 != null)
                    this._Button355.Click += value2;
            }
        }

        internal virtual Button Button356
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Button356;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                EventHandler value2 = new EventHandler(Button356_Click);
                if (this._Button356 != null)
                    this._Button356.Click -= value2;
                _Button356 = value;
                if (this._Button356 != null)
                    this._Button356.Click += value2;
            }
        }

        internal virtual Button Button357
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Button357;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                EventHandler value2 = new EventHandler(Button357_Click);
                if (this._Button357 != null)
                    this._Button357.Click -= value2;
                _Button357 = value;
                if (this._Button357 != null)
                    this._Button357.Click += value2;
            }
        }

        internal virtual Button Button358
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Button358;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                // Each button from 355 to 360 is bound to a handler of its own name. Assigning one
                // button's control to another property would attach a second, different handler to
                // the same control.
                EventHandler value2 = new EventHandler(Button358_Click);
                if (this._Button358 != null)
                    this._Button358.Click -= value2;
                _Button358 = value;
                if (this._Button358 != null)
                    this._Button358.Click += value2;
            }
        }

        internal virtual Button Button359
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Button359;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                EventHandler value2 = new EventHandler(Button359_Click);
                if (this._Button359 != null)
                    this._Button359.Click -= value2;
                _Button359 = value;
                if (this._Button359 != null)
                    this._Button359.Click += value2;
            }
        }

        internal virtual Button Button360
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Button360;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                // Button360 follows the same detach-first rule. If the field were assigned first,
                // the earlier button would keep Button360_Click attached with no way to reach it
                // through this property.
                EventHandler value2 = new EventHandler(Button360_Click);
                if (this._Button360 != null)
                    this._Button360.Click -= value2;
                _Button360 = value;
                if (this._Button360 != null)
                    this._Button360.Click += value2;
            }
        }
    }
}
