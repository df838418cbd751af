namespace DravaVia
{
    using System;
    using System.Diagnostics;
    using System.Drawing.Printing;
    using System.Runtime.CompilerServices;
    using System.Windows.Forms;

    public partial class Form1 : Form
    {
        // Properties
        internal virtual Panel Panel54 { [DebuggerNonUserCode] get { return this._Panel54; } [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set { this._Panel54 = value; } }
        /// <summary>
        /// The property is virtual, so a derived form that overrides the setter without calling the
        /// base loses the Click wiring for this button.
        /// </summary>
        internal virtual Button Button381
        {
            // DebuggerNonUserCode makes the debugger step over this accessor instead of stopping
            // in it. It has no effect on behaviour at run time.
            [DebuggerNonUserCode]
            get { return this._Button381; }
            // Synchronized on an instance member takes a lock on this form object. Setters marked
            // this way cannot interleave with one another or with any lock(this) on the form. The
            // getters carry no such attribute, so a read can see the field mid-swap from another
            // thread.
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Delegate equality compares target and method, so this new EventHandler instance
                // matches the one attached earlier and the "-=" below really detaches it, even
                // though it is a different object. The same holds for every setter of this shape
                // in the file.
                EventHandler handler = new EventHandler(this.Button381_Click);
                // The order is detach from the old control, store the new one, then attach to it.
                // If the field were overwritten first, the old button would keep calling
                // Button381_Click after being replaced, and a click on either button would run the
                // handler.
                if (this._Button381 != null)
                {
                    this._Button381.Click -= handler;
                }
                // Assigning null is allowed: the old button is detached and nothing is attached,
                // so Button381_Click stops being reached through this property.
                this._Button381 = value;
                if (this._Button381 != null)
                {
                    // Assigning the same button twice leaves exactly one subscription, because the
                    // first branch removes the handler before this line adds it back. A separate
                    // "+=" elsewhere would add a second one, and then each click would run the
                    // handler twice.
                    this._Button381.Click += handler;
                }
            }
        }

        internal virtual Button Button382
        {
            [DebuggerNonUserCode]
            get { return this._Button382; }
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = new EventHandler(this.Button382_Click);
                if (this._Button382 != null)
                {
                    this._Button382.Click -= handler;
                }
                this._Button382 = value;
                if (this._Button382 != null)
                {
                    this._Button382.Click += handler;
                }
            }
        }

        internal virtual Button Button389
        {
            [DebuggerNonUserCode]
            get { return this._Button389; }
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = new EventHandler(this.Button389_Click);
                if (this._Button389 != null)
                {
                    this._Button389.Click -= handler;
                }
                this._Button389 = value;
                if (this._Button389 != null)
                {
                    this._Button389.Click += handler;
                }
            }
        }

        /// <summary>
        /// A setter that only stores the field still takes the lock on this form, so it serializes
        /// with the wiring setters around it.
        /// </summary>
        internal virtual Label Label254 { [DebuggerNonUserCode] get { return this._Label254; } [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set { this._Label254 = value; } }
        internal virtual Button Button390
        {
            [DebuggerNonUserCode]
            get { return this._Button390; }
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = new EventHandler(this.Button390_Click);
                if (this._Button390 != null)
                {
                    this._Button390.Click -= handler;
                }
                this._Button390 = value;
                if (this._Button390 != null)
                {
                    this._Button390.Click += handler;
                }
            }
        }

        internal virtual Button Button391
        {
            [DebuggerNonUserCode]
            get { return this._Button391; }
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = new EventHandler(this.Button391_Click);
                if (this._Button391 != null)
                {
                    this._Button391.Click -= handler;
                }
                this._Button391 = value;
                if (this._Button391 != null)
                {
                    this._Button391.Click += handler;
                }
            }
        }

        internal virtual Button Button392
        {
            [DebuggerNonUserCode]
            get { return this._Button392; }
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = new EventHandler(this.Button392_Click);
                if (this._Button392 != null)
                {
                    this._Button392.Click -= handler;
                }
                this._Button392 = value;
                if (this._Button392 != null)
                {
                    this._Button392.Click += handler;
                }
            }
        }

        internal virtual Label Label256 { [DebuggerNonUserCode] get { return this._Label256; } [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set { this._Label256 = value; } }
        internal virtual Button Button393
        {
            [DebuggerNonUserCode]
            get { return this._Button393; }
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = new EventHandler(this.Button393_Click);
                if (this._Button393 != null)
                {
                    this._Button393.Click -= handler;
                }
                this._Button393 = value;
                if (this._Button393 != null)
                {
                    this._Button393.Click += handler;
                }
            }
        }

        internal virtual Label Label255 { [DebuggerNonUserCode] get { return this._Label255; } [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set { this._Label255 = value; } }
        internal virtual Label Label257 { [DebuggerNonUserCode] get { return this._Label257; } [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set { this._Label257 = value; } }
        internal virtual Button Button394
        {
            [DebuggerNonUserCode]
            get { return this._Button394; }
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = new EventHandler(this.Button394_Click);
                if (this._Button394 != null)
                {
                    this._Button394.Click -= handler;
                }
                this._Button394 = value;
                if (this._Button394 != null)
                {
                    this._Button394.Click += handler;
                }
            }
        }

        internal virtual Label Label258 { [DebuggerNonUserCode] get { return this._Label258; } [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set { this._Label258 = value; } }
        internal virtual Button Button395
        {
            [DebuggerNonUserCode]
            get { return this._Button395; }
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = new EventHandler(this.Button395_Click);
                if (this._Button395 != null)
                {
                    this._Button395.Click -= handler;
                }
                this._Button395 = value;
                if (this._Button395 != null)
                {
                    this._Button395.Click += handler;
                }
            }
        }

        internal virtual Button Button396
        {
            [DebuggerNonUserCode]
            get { return this._Button396; }
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = new EventHandler(this.Button396_Click);
                if (this._Button396 != null)
                {
                    this._Button396.Click -= handler;
                }
                this._Button396 = value;
                if (this._Button396 != null)
                {
                    this._Button396.Click += handler;
                }
            }
        }

        internal virtual Label Label259 { [DebuggerNonUserCode] get { return this._Label259; } [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set { this._Label259 = value; } }
        internal virtual Button Button397
        {
            [DebuggerNonUserCode]
            get { return this._Button397; }
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = new EventHandler(this.Button397_Click);
                if (this._Button397 != null)
                {
                    this._Button397.Click -= handler;
                }
                this._Button397 = value;
                if (this._Button397 != null)
                {
                    this._Button397.Click += handler;
                }
            }
        }

        internal virtual Button Button398
        {
            [DebuggerNonUserCode]
            get { return this._Button398; }
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = new EventHandler(this.Button398_Click);
                if (this._Button398 != null)
                {
                    this._Button398.Click -= handler;
                }
                this._Button398 = value;
                if (this._Button398 != null)
                {
                    this._Button398.Click += handler;
                }
            }
        }

        internal virtual Label Label260 { [DebuggerNonUserCode] get { return this._Label260; } [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set { this._Label260 = value; } }
        internal virtual Button Button399
        {
            [DebuggerNonUserCode]
            get { return this._Button399; }
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = new EventHandler(this.Button399_Click);
                if (this._Button399 != null)
                {
                    this._Button399.Click -= handler;
                }
                this._Button399 = value;
                if (this._Button399 != null)
                {
                    this._Button399.Click += handler;
                }
            }
        }

        internal virtual Button Button400
        {
            [DebuggerNonUserCode]
            get { return this._Button400; }
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // If Button400_Click were removed or renamed, this constructor call would fail to
                // build rather than fail silently.
                EventHandler handler = new EventHandler(this.Button400_Click);
                if (this._Button400 != null)
                {
                    this._Button400.Click -= handler;
                }
                this._Button400 = value;
                if (this._Button400 != null)
                {
                    this._Button400.Click += handler;
                }
            }
        }

        internal virtual Button Button401
        {
            [DebuggerNonUserCode]
            get { return this._Button401; }
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = new EventHandler(this.Button401_Click);
                if (this._Button401 != null)
                {
                    this._Button401.Click -= handler;
                }
                this._Button401 = value;
                if (this._Button401 != null)
                {
                    this._Button401.Click += handler;
                }
            }
        }

        internal virtual Button Button402
        {
            [DebuggerNonUserCode]
            get { return this._Button402; }
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = new EventHandler(this.Button402_Click);
                if (this._Button402 != null)
                {
                    this._Button402.Click -= handler;
                }
                this._Button402 = value;
                if (this._Button402 != null)
                {
                    this._Button402.Click += handler;
                }
            }
        }

        internal virtual Button Button403
        {
            [DebuggerNonUserCode]
            get { return this._Button403; }
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = new EventHandler(this.Button403_Click);
                if (this._Button403 != null)
                {
                    this._Button403.Click -= handler;
                }
                this._Button403 = value;
                if (this._Button403 != null)
                {
                    this._Button403.Click += handler;
                }
            }
        }

        /// <summary>
        /// The subscribed event is PrintPage rather than Click, and it is raised once per page
        /// while the document prints. PrintDocument10_PrintPage is therefore also what decides,
        /// through HasMorePages, whether further pages follow.
        /// </summary>
        internal virtual PrintDocument PrintDocument10
        {
            [DebuggerNonUserCode]
            get { return this._PrintDocument10; }
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // The same delegate-equality rule applies to PrintPageEventHandler, so detaching
                // with a freshly built instance works. Replacing the document while a print job is
                // running leaves the running job bound to the old document object.
                PrintPageEventHandler handler = new PrintPageEventHandler(this.PrintDocument10_PrintPage);
                if (this._PrintDocument10 != null)
                {
                    this._PrintDocument10.PrintPage -= handler;
                }
                // After this line, calls to Print() must go through the new document for
                // PrintDocument10_PrintPage to run. The old document, if still printed, no longer
                // raises into this form.
                this._PrintDocument10 = value;
                if (this._PrintDocument10 != null)
                {
                    this._PrintDocument10.PrintPage += handler;
                }
            }
        }

        internal virtual Button Button404
        {
            [DebuggerNonUserCode]
            get { return this._Button404; }
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = new EventHandler(this.Button404_Click);
                if (this._Button404 != null)
                {
                    this._Button404.Click -= handler;
                }
                this._Button404 = value;
                if (this._Button404 != null)
                {
                    this._Button404.Click += handler;
                }
            }
        }

        /// <summary>
        /// Panel55 only stores the reference. Its child controls keep their own subscriptions even
        /// if the panel is replaced.
        /// </summary>
        internal virtual Panel Panel55 { [DebuggerNonUserCode] get { return this._Panel55; } [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set { this._Panel55 = value; } }
        internal virtual Label Label262 { [DebuggerNonUserCode] get { return this._Label262; } [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set { this._Label262 = value; } }
        internal virtual Button Button405
        {
            [DebuggerNonUserCode]
            get { return this._Button405; }
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // The same detach, store, attach order as Button381 applies. Breaking it for any
                // one button lets its old instance keep firing Button405_Click.
                EventHandler handler = new EventHandler(this.Button405_Click);
                if (this._Button405 != null)
                {
                    this._Button405.Click -= handler;
                }
                this._Button405 = value;
                if (this._Button405 != null)
                {
                    this._Button405.Click += handler;
                }
            }
        }

        internal virtual Button Button406
        {
            [DebuggerNonUserCode]
            get { return this._Button406; }
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = new EventHandler(this.Button406_Click);
                if (this._Button406 != null)
                {
                    this._Button406.Click -= handler;
                }
                this._Button406 = value;
                if (this._Button406 != null)
                {
                    this._Button406.Click += handler;
                }
            }
        }

        /// <summary>
        /// RichTextBox5 is held without any event subscription here. Reading or writing its text
        /// goes through the control directly.
        /// </summary>
        internal virtual RichTextBox RichTextBox5 { [DebuggerNonUserCode] get { return this._RichTextBox5; } [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set { this._RichTextBox5 = value; } }
        internal virtual Label Label263 { [DebuggerNonUserCode] get { return this._Label263; } [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set { this._Label263 = value; } }
        internal virtual Button Button407
        {
            [DebuggerNonUserCode]
            get { return this._Button407; }
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = new EventHandler(this.Button407_Click);
                if (this._Button407 != null)
                {
                    this._Button407.Click -= handler;
                }
                this._Button407 = value;
                if (this._Button407 != null)
                {
                    this._Button407.Click += handler;
                }
            }
        }

        /// <summary>
        /// GroupBox108 only stores the reference. Any grouping effect on the radio buttons comes
        /// from their parent control, not from this property.
        /// </summary>
        internal virtual GroupBox GroupBox108 { [DebuggerNonUserCode] get { return this._GroupBox108; } [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set { this._GroupBox108 = value; } }
        /// <summary>
        /// RadioButton132 and RadioButton133 have no CheckedChanged wiring in this file. Their
        /// state is only read, not reacted to, through these properties.
        /// </summary>
        internal virtual RadioButton RadioButton132 { [DebuggerNonUserCode] get { return this._RadioButton132; } [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set { this._RadioButton132 = value; } }
        internal virtual RadioButton RadioButton133 { [DebuggerNonUserCode] get { return this._RadioButton133; } [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set { this._RadioButton133 = value; } }
        internal virtual Button Button408
        {
            [DebuggerNonUserCode]
            get { return this._Button408; }
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = new EventHandler(this.Button408_Click);
                if (this._Button408 != null)
                {
                    this._Button408.Click -= handler;
                }
                this._Button408 = value;
                if (this._Button408 != null)
                {
                    this._Button408.Click += handler;
                }
            }
        }

        internal virtual Button Button409
        {
            [DebuggerNonUserCode]
            get { return this._Button409; }
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = new EventHandler(this.Button409_Click);
                if (this._Button409 != null)
                {
                    this._Button409.Click -= handler;
                }
                this._Button409 = value;
                if (this._Button409 != null)
                {
                    this._Button409.Click += handler;
                }
            }
        }

        internal virtual Button Button410
        {
            [DebuggerNonUserCode]
            get { return this._Button410; }
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = new EventHandler(this.Button410_Click);
                if (this._Button410 != null)
                {
                    this._Button410.Click -= handler;
                }
                this._Button410 = value;
                if (this._Button410 != null)
                {
                    this._Button410.Click += handler;
                }
            }
        }

        internal virtual Button Button411
        {
            [DebuggerNonUserCode]
            get { return this._Button411; }
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = new EventHandler(this.Button411_Click);
                if (this._Button411 != null)
                {
                    this._Button411.Click -= handler;
                }
                this._Button411 = value;
                if (this._Button411 != null)
                {
                    this._Button411.Click += handler;
                }
            }
        }

        internal virtual Button Button412
        {
            [DebuggerNonUserCode]
            get { return this._Button412; }
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = new EventHandler(this.Button412_Click);
                if (this._Button412 != null)
                {
                    this._Button412.Click -= handler;
                }
                this._Button412 = value;
                if (this._Button412 != null)
                {
                    this._Button412.Click += handler;
                }
            }
        }

        internal virtual Label Label261 { [DebuggerNonUserCode] get { return this._Label261; } [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set { this._Label261 = value; } }
        /// <summary>
        /// Menu entries follow the same detach, store, attach pattern on MenuItem.Click, so
        /// replacing MenuItem5 moves the handler to the new item instead of sharing it.
        /// </summary>
        internal virtual MenuItem MenuItem5
        {
            [DebuggerNonUserCode]
            get { return this._MenuItem5; }
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // The handler is rebuilt on every assignment. That is cheap and relies only on
                // delegate equality for the removal two lines down.
                EventHandler handler = new EventHandler(this.MenuItem5_Click);
                if (this._MenuItem5 != null)
                {
                    this._MenuItem5.Click -= handler;
                }
                this._MenuItem5 = value;
                if (this._MenuItem5 != null)
                {
                    this._MenuItem5.Click += handler;
                }
            }
        }

        /// <summary>
        /// MenuItem58 is wired exactly like MenuItem5. Only the handler method differs.
        /// </summary>
        internal virtual MenuItem MenuItem58
        {
            [DebuggerNonUserCode]
            get { return this._MenuItem58; }
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = new EventHandler(this.MenuItem58_Click);
                if (this._MenuItem58 != null)
                {
                    this._MenuItem58.Click -= handler;
                }
                this._MenuItem58 = value;
                if (this._MenuItem58 != null)
                {
                    this._MenuItem58.Click += handler;
                }
            }
        }

        internal virtual Button Button413
        {
            [DebuggerNonUserCode]
            get { return this._Button413; }
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Button413 ends the run of buttons wired to matching Click handlers. Each handler
                // name follows the property name, so renaming one side needs the delegate here
                // changed too, or the code will not build.
                EventHandler handler = new EventHandler(this.Button413_Click);
                if (this._Button413 != null)
                {
                    this._Button413.Click -= handler;
                }
                this._Button413 = value;
                if (this._Button413 != null)
                {
                    this._Button413.Click += handler;
                }
            }
        }

        /// <summary>
        /// GroupBox109 and GroupBox110 only store references, with no events attached through these
        /// properties.
        /// </summary>
        internal virtual GroupBox GroupBox109 { [DebuggerNonUserCode] get { return this._GroupBox109; } [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set { this._GroupBox109 = value; } }
        internal virtual Button Button414
        {
            [DebuggerNonUserCode]
            get { return this._Button414; }
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = new EventHandler(this.Button414_Click);
                if (this._Button414 != null)
                {
                    this._Button414.Click -= handler;
                }
                this._Button414 = value;
                if (this._Button414 != null)
                {
                    this._Button414.Click += handler;
                }
            }
        }

        internal virtual Button Button415
        {
            [DebuggerNonUserCode]
            get { return this._Button415; }
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = new EventHandler(this.Button415_Click);
                if (this._Button415 != null)
                {
                    this._Button415.Click -= handler;
                }
                this._Button415 = value;
                if (this._Button415 != null)
                {
                    this._Button415.Click += handler;
                }
            }
        }

        internal virtual Button Button416
        {
            [DebuggerNonUserCode]
            get { return this._Button416; }
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = new EventHandler(this.Button416_Click);
                if (this._Button416 != null)
                {
                    this._Button416.Click -= handler;
                }
                this._Button416 = value;
                if (this._Button416 != null)
                {
                    this._Button416.Click += handler;
                }
            }
        }

        internal virtual Button Button417
        {
            [DebuggerNonUserCode]
            get { return this._Button417; }
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = new EventHandler(this.Button417_Click);
                if (this._Button417 != null)
                {
                    this._Button417.Click -= handler;
                }
                this._Button417 = value;
                if (this._Button417 != null)
                {
                    this._Button417.Click += handler;
                }
            }
        }

        /// <summary>
        /// Panel56 is a container only. Buttons placed on it keep their Click wiring through their
        /// own properties whatever panel holds them.
        /// </summary>
        internal virtual Panel Panel56 { [DebuggerNonUserCode] get { return this._Panel56; } [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set { this._Panel56 = value; } }
        /// <summary>
        /// Button423 appears out of numeric order, ahead of Button418. The wiring does not depend
        /// on order, because each setter touches only its own field and handler.
        /// </summary>
        internal virtual Button Button423
        {
            [DebuggerNonUserCode]
            get { return this._Button423; }
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = new EventHandler(this.Button423_Click);
                if (this._Button423 != null)
                {
                    this._Button423.Click -= handler;
                }
                this._Button423 = value;
                if (this._Button423 != null)
                {
                    this._Button423.Click += handler;
                }
            }
        }

        internal virtual Label Label265 { [DebuggerNonUserCode] get { return this._Label265; } [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set { this._Label265 = value; } }
        internal virtual Label Label266 { [DebuggerNonUserCode] get { return this._Label266; } [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set { this._Label266 = value; } }
        internal virtual Button Button418
        {
            [DebuggerNonUserCode]
            get { return this._Button418; }
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // The pattern holds for Button418 as for the rest: one subscription per assigned
                // button, and assigning null detaches it.
                EventHandler handler = new EventHandler(this.Button418_Click);
                if (this._Button418 != null)
                {
                    this._Button418.Click -= handler;
                }
                this._Button418 = value;
                if (this._Button418 != null)
                {
                    this._Button418.Click += handler;
                }
            }
        }

        internal virtual Button Button419
        {
            [DebuggerNonUserCode]
            get { return this._Button419; }
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = new EventHandler(this.Button419_Click);
                if (this._Button419 != null)
                {
                    this._Button419.Click -= handler;
                }
                this._Button419 = value;
                if (this._Button419 != null)
                {
                    this._Button419.Click += handler;
                }
            }
        }

        internal virtual Button Button420
        {
            [DebuggerNonUserCode]
            get { return this._Button420; }
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = new EventHandler(this.Button420_Click);
                if (this._Button420 != null)
                {
                    this._Button420.Click -= handler;
                }
                this._Button420 = value;
                if (this._Button420 != null)
                {
                    this._Button420.Click += handler;
                }
            }
        }

        internal virtual Button Button421
        {
            [DebuggerNonUserCode]
            get { return this._Button421; }
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = new EventHandler(this.Button421_Click);
                if (this._Button421 != null)
                {
                    this._Button421.Click -= handler;
                }
                this._Button421 = value;
                if (this._Button421 != null)
                {
                    this._Button421.Click += handler;
                }
            }
        }

        internal virtual GroupBox GroupBox110 { [DebuggerNonUserCode] get { return this._GroupBox110; } [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)] set { this._GroupBox110 = value; } }
        /// <summary>
        /// Only the CheckedChanged event is wired here, so the property reacts to state changes
        /// rather than clicks. CheckedChanged also fires when Checked is set from code, and only
        /// when the value actually changes, so setting an unchanged value raises nothing.
        /// </summary>
        internal virtual CheckBox CheckBox53
        {
            [DebuggerNonUserCode]
            get { return this._CheckBox53; }
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Delegate equality makes this fresh CheckBox53_CheckedChanged handler remove the
                // one added on a previous assignment.
                EventHandler handler = new EventHandler(this.CheckBox53_CheckedChanged);
                if (this._CheckBox53 != null)
                {
                    this._CheckBox53.CheckedChanged -= handler;
                }
                // Assigning null detaches the handler from the old check box and attaches nothing,
                // so later changes to the old box no longer reach this form.
                this._CheckBox53 = value;
                if (this._CheckBox53 != null)
                {
                    this._CheckBox53.CheckedChanged += handler;
                }
            }
        }
    }
}
