/*
 * Shows a fixed-size window with a background image and a column of five coloured buttons.
 * Clicking one of them writes its digit, "1" to "5", as a string into Module1.Hypodo[24] and then
 * closes the window, so code that reads that slot after the form is gone sees the choice.
 * Twenty-three small transparent buttons sit over the image as hover spots, and each one's
 * MouseHover handler attaches a tooltip that gives one value for a listed group of cantons and
 * another value for all other cantons. Every control is reached through a property whose setter
 * moves the event handler from the old control to the new one, and InitializeComponent creates the
 * controls through those properties, which is what wires all the handlers. A sixth button opens an
 * Informations dialog modally without closing this form.
 */
namespace DravaVia {
    using System;
    using System.ComponentModel;
    using System.Diagnostics;
    using System.Drawing;
    using System.Windows.Forms;
    
    
    /// <summary>
    /// The window has no control box and no minimize or maximize buttons. The shown ways out of it
    /// are therefore the five value buttons, and each of them closes the form after writing its
    /// value.
    /// </summary>
    public class CarteVent : System.Windows.Forms.Form {
        
        /// <summary>
        /// The container is created first in InitializeComponent, and ToolTip1 is built with it, so
        /// disposing the container in Dispose also releases the tooltip.
        /// </summary>
        private System.ComponentModel.IContainer components;
        
        /// <summary>
        /// The attribute ties this backing field to the Button1 property. Code goes through that
        /// property, so the Click handler stays attached to whichever button is stored here.
        /// </summary>
        [System.Runtime.CompilerServices.AccessedThroughProperty("Button1")]
        private System.Windows.Forms.Button _Button1;
        
        [System.Runtime.CompilerServices.AccessedThroughProperty("Button2")]
        private System.Windows.Forms.Button _Button2;
        
        [System.Runtime.CompilerServices.AccessedThroughProperty("Button3")]
        private System.Windows.Forms.Button _Button3;
        
        [System.Runtime.CompilerServices.AccessedThroughProperty("Button4")]
        private System.Windows.Forms.Button _Button4;
        
        [System.Runtime.CompilerServices.AccessedThroughProperty("Button7")]
        private System.Windows.Forms.Button _Button7;
        
        /// <summary>
        /// This is the backing field of a hover spot. The B-prefixed fields all follow the same
        /// field-plus-property pairing as the numbered buttons, but their properties hook
        /// MouseHover instead of Click.
        /// </summary>
        [System.Runtime.CompilerServices.AccessedThroughProperty("B21")]
        private System.Windows.Forms.Button _B21;
        
        [System.Runtime.CompilerServices.AccessedThroughProperty("B59")]
        private System.Windows.Forms.Button _B59;
        
        [System.Runtime.CompilerServices.AccessedThroughProperty("B62")]
        private System.Windows.Forms.Button _B62;
        
        [System.Runtime.CompilerServices.AccessedThroughProperty("B80")]
        private System.Windows.Forms.Button _B80;
        
        [System.Runtime.CompilerServices.AccessedThroughProperty("B76")]
        private System.Windows.Forms.Button _B76;
        
        [System.Runtime.CompilerServices.AccessedThroughProperty("B44")]
        private System.Windows.Forms.Button _B44;
        
        [System.Runtime.CompilerServices.AccessedThroughProperty("B11")]
        private System.Windows.Forms.Button _B11;
        
        [System.Runtime.CompilerServices.AccessedThroughProperty("B2B")]
        private System.Windows.Forms.Button _B2B;
        
        [System.Runtime.CompilerServices.AccessedThroughProperty("B2A")]
        private System.Windows.Forms.Button _B2A;
        
        /// <summary>
        /// Holds the single tooltip that every hover handler writes into with SetToolTip; its
        /// property setter hooks no events.
        /// </summary>
        [System.Runtime.CompilerServices.AccessedThroughProperty("ToolTip1")]
        private System.Windows.Forms.ToolTip _ToolTip1;
        
        [System.Runtime.CompilerServices.AccessedThroughProperty("Button5")]
        private System.Windows.Forms.Button _Button5;
        
        [System.Runtime.CompilerServices.AccessedThroughProperty("B30")]
        private System.Windows.Forms.Button _B30;
        
        [System.Runtime.CompilerServices.AccessedThroughProperty("B06")]
        private System.Windows.Forms.Button _B06;
        
        [System.Runtime.CompilerServices.AccessedThroughProperty("B04")]
        private System.Windows.Forms.Button _B04;
        
        [System.Runtime.CompilerServices.AccessedThroughProperty("B05")]
        private System.Windows.Forms.Button _B05;
        
        [System.Runtime.CompilerServices.AccessedThroughProperty("B38")]
        private System.Windows.Forms.Button _B38;
        
        [System.Runtime.CompilerServices.AccessedThroughProperty("B01")]
        private System.Windows.Forms.Button _B01;
        
        [System.Runtime.CompilerServices.AccessedThroughProperty("B25")]
        private System.Windows.Forms.Button _B25;
        
        [System.Runtime.CompilerServices.AccessedThroughProperty("B70")]
        private System.Windows.Forms.Button _B70;
        
        [System.Runtime.CompilerServices.AccessedThroughProperty("B17")]
        private System.Windows.Forms.Button _B17;
        
        [System.Runtime.CompilerServices.AccessedThroughProperty("B33")]
        private System.Windows.Forms.Button _B33;
        
        [System.Runtime.CompilerServices.AccessedThroughProperty("B40")]
        private System.Windows.Forms.Button _B40;
        
        [System.Runtime.CompilerServices.AccessedThroughProperty("B15")]
        private System.Windows.Forms.Button _B15;
        
        [System.Runtime.CompilerServices.AccessedThroughProperty("B81")]
        private System.Windows.Forms.Button _B81;
        
        [System.Runtime.CompilerServices.AccessedThroughProperty("B31")]
        private System.Windows.Forms.Button _B31;
        
        /// <summary>
        /// Records a weak reference to value in the static __ENCList, so the list does not keep a
        /// form alive. When the list is full (Count equals Capacity), it first compacts itself:
        /// live references are shifted down in order, dead ones are dropped, and Capacity is shrunk
        /// to the number of survivors before Add grows it again. For example, with Capacity 4
        /// holding alive, dead, alive, dead, NewIndex ends at 2, the third entry moves to slot 1,
        /// RemoveRange(2, 2) drops the tail and Capacity becomes 2.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private static void __ENCAddToList(object value) {
            // Locking the shared static list stops forms built on different threads from
            // compacting and adding at the same time.
            lock (CarteVent.__ENCList) {
                // Compaction runs only when the next Add would otherwise reallocate. A new list
                // starts with Count and Capacity both 0, so the first call takes this branch,
                // loops zero times, removes nothing and just adds.
                if ((CarteVent.__ENCList.Count == CarteVent.__ENCList.Capacity)) {
                    int NewIndex = 0;
                    int UpperBounds = (CarteVent.__ENCList.Count - 1);
                    // NewIndex counts the survivors kept so far. It never passes OldIndex, so
                    // copying forward never overwrites an entry that has not been checked yet.
                    for (int OldIndex = 0; (OldIndex <= UpperBounds); OldIndex = (OldIndex + 1)) {
                        System.WeakReference wis = CarteVent.__ENCList[OldIndex];
                        if (wis.IsAlive) {
                            // While no dead entry has been met, OldIndex and NewIndex are equal
                            // and the self-copy is skipped.
                            if ((OldIndex != NewIndex)) {
                                CarteVent.__ENCList[NewIndex] = CarteVent.__ENCList[OldIndex];
                            }
                            NewIndex = (NewIndex + 1);
                        }
                    }
                    // Drops everything after the last survivor. When every entry is alive,
                    // NewIndex equals Count, so this removes nothing and the Capacity line below
                    // leaves the size as it was.
                    CarteVent.__ENCList.RemoveRange(NewIndex, (CarteVent.__ENCList.Count - NewIndex));
                    // Shrinks storage to the survivors so that a list with many dead entries gives
                    // back memory; the Add below then grows it from this size.
                    CarteVent.__ENCList.Capacity = CarteVent.__ENCList.Count;
                }
                // Stores a WeakReference rather than the object itself, so registration does not
                // extend the form's lifetime.
                CarteVent.__ENCList.Add(new WeakReference(System.Runtime.CompilerServices.RuntimeHelpers.GetObjectValue(value)));
            }
        }
        
        /// <summary>
        /// This list is static, so it is shared by every CarteVent instance. In this class only
        /// __ENCAddToList touches it, and always under a lock on the list.
        /// </summary>
        private static System.Collections.Generic.List<System.WeakReference> __ENCList = new System.Collections.Generic.List<System.WeakReference>();

        /// <summary>
        /// Registers the instance before building the controls. The buttons and their handlers
        /// exist only after InitializeComponent returns, so it has to run before the form is shown.
        /// </summary>
        public CarteVent() {
            CarteVent.__ENCAddToList(this);
            this.InitializeComponent();
        }
        
        /// <summary>
        /// Disposes the component container only when disposing is true, that is, on an explicit
        /// Dispose rather than from a finalizer. The buttons are children in Controls and are
        /// released by the base class.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing) {
            if (disposing) {
                // The null check covers a form whose InitializeComponent never got as far as
                // creating the container.
                if ((this.components != null)) {
                    this.components.Dispose();
                }
            }
            // Base disposal still runs after the container, so the window handle and the child
            // controls are released as well.
            base.Dispose(disposing);
        }
        
        /// <summary>
        /// Wraps _Button1, the button that stores "1". The setter keeps this form's Button1_Click
        /// subscription on the current button only.
        /// </summary>
        internal virtual System.Windows.Forms.Button Button1 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get {
                return this._Button1;
            }
            // Synchronized locks on the form instance for the whole setter, so two threads cannot
            // interleave the unhook and hook steps.
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                // A freshly built delegate still matches the one added earlier, because delegate
                // equality compares target and method, so the -= below removes the earlier
                // subscription.
                EventHandler obj = new System.EventHandler(this.Button1_Click);
                // Unhooks the outgoing button first; without this, a replaced button would keep
                // calling Button1_Click when clicked.
                if ((this._Button1 != null)) {
                    this._Button1.Click -= obj;
                }
                this._Button1 = value;
                // Assigning null leaves the handler detached. A non-null value gets the handler,
                // which is how the new Button() created in InitializeComponent becomes clickable.
                if ((this._Button1 != null)) {
                    this._Button1.Click += obj;
                }
            }
        }
        
        /// <summary>
        /// This is the button that writes "2". It sits at (56, 328), 24 pixels under Button1 at
        /// (56, 304), and its setter moves Button2_Click from the old button to the new one.
        /// </summary>
        internal virtual System.Windows.Forms.Button Button2 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get {
                return this._Button2;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                EventHandler obj = new System.EventHandler(this.Button2_Click);
                if ((this._Button2 != null)) {
                    this._Button2.Click -= obj;
                }
                this._Button2 = value;
                if ((this._Button2 != null)) {
                    this._Button2.Click += obj;
                }
            }
        }
        
        /// <summary>
        /// This is the button that writes "3". It is placed at y 352, keeping the 24-pixel step
        /// used for buttons 1 to 4.
        /// </summary>
        internal virtual System.Windows.Forms.Button Button3 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get {
                return this._Button3;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                EventHandler obj = new System.EventHandler(this.Button3_Click);
                if ((this._Button3 != null)) {
                    this._Button3.Click -= obj;
                }
                this._Button3 = value;
                if ((this._Button3 != null)) {
                    this._Button3.Click += obj;
                }
            }
        }
        
        /// <summary>
        /// This is the button that writes "4". It is placed at y 376; Button5 follows after a wider
        /// gap.
        /// </summary>
        internal virtual System.Windows.Forms.Button Button4 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get {
                return this._Button4;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                EventHandler obj = new System.EventHandler(this.Button4_Click);
                if ((this._Button4 != null)) {
                    this._Button4.Click -= obj;
                }
                this._Button4 = value;
                if ((this._Button4 != null)) {
                    this._Button4.Click += obj;
                }
            }
        }
        
        /// <summary>
        /// Click runs Button7_Click, which opens the Informations dialog. This button is larger
        /// (114 by 24), sits at the bottom left and writes no value.
        /// </summary>
        internal virtual System.Windows.Forms.Button Button7 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get {
                return this._Button7;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                EventHandler obj = new System.EventHandler(this.Button7_Click);
                if ((this._Button7 != null)) {
                    this._Button7.Click -= obj;
                }
                this._Button7 = value;
                if ((this._Button7 != null)) {
                    this._Button7.Click += obj;
                }
            }
        }
        
        /// <summary>
        /// Hover spot at (424, 233). Its setter hooks MouseHover, not Click, so hovering sets the
        /// tooltip and clicking it does nothing in this form.
        /// </summary>
        internal virtual System.Windows.Forms.Button B21 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get {
                return this._B21;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                EventHandler obj = new System.EventHandler(this.B21_MouseHover);
                if ((this._B21 != null)) {
                    this._B21.MouseHover -= obj;
                }
                this._B21 = value;
                if ((this._B21 != null)) {
                    this._B21.MouseHover += obj;
                }
            }
        }
        
        /// <summary>
        /// Hover spot at (367, 64), near the top of the image; B59_MouseHover supplies its text.
        /// </summary>
        internal virtual System.Windows.Forms.Button B59 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get {
                return this._B59;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                EventHandler obj = new System.EventHandler(this.B59_MouseHover);
                if ((this._B59 != null)) {
                    this._B59.MouseHover -= obj;
                }
                this._B59 = value;
                if ((this._B59 != null)) {
                    this._B59.MouseHover += obj;
                }
            }
        }
        
        /// <summary>
        /// Hover spot at (316, 49), the highest one on the map.
        /// </summary>
        internal virtual System.Windows.Forms.Button B62 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get {
                return this._B62;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                EventHandler obj = new System.EventHandler(this.B62_MouseHover);
                if ((this._B62 != null)) {
                    this._B62.MouseHover -= obj;
                }
                this._B62 = value;
                if ((this._B62 != null)) {
                    this._B62.MouseHover += obj;
                }
            }
        }
        
        /// <summary>
        /// Hover spot at (321, 85); MouseHover is routed to B80_MouseHover.
        /// </summary>
        internal virtual System.Windows.Forms.Button B80 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get {
                return this._B80;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                EventHandler obj = new System.EventHandler(this.B80_MouseHover);
                if ((this._B80 != null)) {
                    this._B80.MouseHover -= obj;
                }
                this._B80 = value;
                if ((this._B80 != null)) {
                    this._B80.MouseHover += obj;
                }
            }
        }
        
        /// <summary>
        /// Hover spot at (268, 100); MouseHover is routed to B76_MouseHover.
        /// </summary>
        internal virtual System.Windows.Forms.Button B76 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get {
                return this._B76;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                EventHandler obj = new System.EventHandler(this.B76_MouseHover);
                if ((this._B76 != null)) {
                    this._B76.MouseHover -= obj;
                }
                this._B76 = value;
                if ((this._B76 != null)) {
                    this._B76.MouseHover += obj;
                }
            }
        }
        
        /// <summary>
        /// Hover spot at (165, 226) on the left side of the image.
        /// </summary>
        internal virtual System.Windows.Forms.Button B44 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get {
                return this._B44;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                EventHandler obj = new System.EventHandler(this.B44_MouseHover);
                if ((this._B44 != null)) {
                    this._B44.MouseHover -= obj;
                }
                this._B44 = value;
                if ((this._B44 != null)) {
                    this._B44.MouseHover += obj;
                }
            }
        }
        
        /// <summary>
        /// Hover spot at (328, 490), near the bottom of the image.
        /// </summary>
        internal virtual System.Windows.Forms.Button B11 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get {
                return this._B11;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                EventHandler obj = new System.EventHandler(this.B11_MouseHover);
                if ((this._B11 != null)) {
                    this._B11.MouseHover -= obj;
                }
                this._B11 = value;
                if ((this._B11 != null)) {
                    this._B11.MouseHover += obj;
                }
            }
        }
        
        /// <summary>
        /// Hover spot at (557, 498). It pairs with B2A just below it, and they are the only two
        /// spots whose tooltips use the value 4.
        /// </summary>
        internal virtual System.Windows.Forms.Button B2B {
            [System.Diagnostics.DebuggerNonUserCode()]
            get {
                return this._B2B;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                EventHandler obj = new System.EventHandler(this.B2B_MouseHover);
                if ((this._B2B != null)) {
                    this._B2B.MouseHover -= obj;
                }
                this._B2B = value;
                if ((this._B2B != null)) {
                    this._B2B.MouseHover += obj;
                }
            }
        }
        
        /// <summary>
        /// Hover spot at (553, 529), 31 pixels under B2B.
        /// </summary>
        internal virtual System.Windows.Forms.Button B2A {
            [System.Diagnostics.DebuggerNonUserCode()]
            get {
                return this._B2A;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                EventHandler obj = new System.EventHandler(this.B2A_MouseHover);
                if ((this._B2A != null)) {
                    this._B2A.MouseHover -= obj;
                }
                this._B2A = value;
                if ((this._B2A != null)) {
                    this._B2A.MouseHover += obj;
                }
            }
        }
        
        /// <summary>
        /// Plain setter with no events hooked, because the tooltip is only driven from the hover
        /// handlers through SetToolTip.
        /// </summary>
        internal virtual System.Windows.Forms.ToolTip ToolTip1 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get {
                return this._ToolTip1;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                this._ToolTip1 = value;
            }
        }
        
        /// <summary>
        /// This is the button that writes "5", with a red background. It sits at y 408, 32 pixels
        /// under Button4 instead of 24.
        /// </summary>
        internal virtual System.Windows.Forms.Button Button5 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get {
                return this._Button5;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                EventHandler obj = new System.EventHandler(this.Button5_Click);
                if ((this._Button5 != null)) {
                    this._Button5.Click -= obj;
                }
                this._Button5 = value;
                if ((this._Button5 != null)) {
                    this._Button5.Click += obj;
                }
            }
        }
        
        /// <summary>
        /// Hover spot at (407, 425); MouseHover is routed to B30_MouseHover.
        /// </summary>
        internal virtual System.Windows.Forms.Button B30 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get {
                return this._B30;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                EventHandler obj = new System.EventHandler(this.B30_MouseHover);
                if ((this._B30 != null)) {
                    this._B30.MouseHover -= obj;
                }
                this._B30 = value;
                if ((this._B30 != null)) {
                    this._B30.MouseHover += obj;
                }
            }
        }
        
        /// <summary>
        /// Hover spot at (529, 446) on the right side of the image.
        /// </summary>
        internal virtual System.Windows.Forms.Button B06 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get {
                return this._B06;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                EventHandler obj = new System.EventHandler(this.B06_MouseHover);
                if ((this._B06 != null)) {
                    this._B06.MouseHover -= obj;
                }
                this._B06 = value;
                if ((this._B06 != null)) {
                    this._B06.MouseHover += obj;
                }
            }
        }
        
        /// <summary>
        /// Hover spot at (486, 433); MouseHover is routed to B04_MouseHover.
        /// </summary>
        internal virtual System.Windows.Forms.Button B04 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get {
                return this._B04;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                EventHandler obj = new System.EventHandler(this.B04_MouseHover);
                if ((this._B04 != null)) {
                    this._B04.MouseHover -= obj;
                }
                this._B04 = value;
                if ((this._B04 != null)) {
                    this._B04.MouseHover += obj;
                }
            }
        }
        
        /// <summary>
        /// Hover spot at (503, 390); MouseHover is routed to B05_MouseHover.
        /// </summary>
        internal virtual System.Windows.Forms.Button B05 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get {
                return this._B05;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                EventHandler obj = new System.EventHandler(this.B05_MouseHover);
                if ((this._B05 != null)) {
                    this._B05.MouseHover -= obj;
                }
                this._B05 = value;
                if ((this._B05 != null)) {
                    this._B05.MouseHover += obj;
                }
            }
        }
        
        /// <summary>
        /// Hover spot at (466, 361); MouseHover is routed to B38_MouseHover.
        /// </summary>
        internal virtual System.Windows.Forms.Button B38 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get {
                return this._B38;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                EventHandler obj = new System.EventHandler(this.B38_MouseHover);
                if ((this._B38 != null)) {
                    this._B38.MouseHover -= obj;
                }
                this._B38 = value;
                if ((this._B38 != null)) {
                    this._B38.MouseHover += obj;
                }
            }
        }
        
        /// <summary>
        /// Hover spot at (440, 306); MouseHover is routed to B01_MouseHover.
        /// </summary>
        internal virtual System.Windows.Forms.Button B01 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get {
                return this._B01;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                EventHandler obj = new System.EventHandler(this.B01_MouseHover);
                if ((this._B01 != null)) {
                    this._B01.MouseHover -= obj;
                }
                this._B01 = value;
                if ((this._B01 != null)) {
                    this._B01.MouseHover += obj;
                }
            }
        }
        
        /// <summary>
        /// Hover spot at (483, 242); MouseHover is routed to B25_MouseHover.
        /// </summary>
        internal virtual System.Windows.Forms.Button B25 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get {
                return this._B25;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                EventHandler obj = new System.EventHandler(this.B25_MouseHover);
                if ((this._B25 != null)) {
                    this._B25.MouseHover -= obj;
                }
                this._B25 = value;
                if ((this._B25 != null)) {
                    this._B25.MouseHover += obj;
                }
            }
        }
        
        /// <summary>
        /// Hover spot at (487, 210); MouseHover is routed to B70_MouseHover.
        /// </summary>
        internal virtual System.Windows.Forms.Button B70 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get {
                return this._B70;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                EventHandler obj = new System.EventHandler(this.B70_MouseHover);
                if ((this._B70 != null)) {
                    this._B70.MouseHover -= obj;
                }
                this._B70 = value;
                if ((this._B70 != null)) {
                    this._B70.MouseHover += obj;
                }
            }
        }
        
        /// <summary>
        /// Hover spot at (193, 323) on the left side of the image.
        /// </summary>
        internal virtual System.Windows.Forms.Button B17 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get {
                return this._B17;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                EventHandler obj = new System.EventHandler(this.B17_MouseHover);
                if ((this._B17 != null)) {
                    this._B17.MouseHover -= obj;
                }
                this._B17 = value;
                if ((this._B17 != null)) {
                    this._B17.MouseHover += obj;
                }
            }
        }
        
        /// <summary>
        /// Hover spot at (210, 397); MouseHover is routed to B33_MouseHover.
        /// </summary>
        internal virtual System.Windows.Forms.Button B33 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get {
                return this._B33;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                EventHandler obj = new System.EventHandler(this.B33_MouseHover);
                if ((this._B33 != null)) {
                    this._B33.MouseHover -= obj;
                }
                this._B33 = value;
                if ((this._B33 != null)) {
                    this._B33.MouseHover += obj;
                }
            }
        }
        
        /// <summary>
        /// Hover spot at (187, 444); MouseHover is routed to B40_MouseHover.
        /// </summary>
        internal virtual System.Windows.Forms.Button B40 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get {
                return this._B40;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                EventHandler obj = new System.EventHandler(this.B40_MouseHover);
                if ((this._B40 != null)) {
                    this._B40.MouseHover -= obj;
                }
                this._B40 = value;
                if ((this._B40 != null)) {
                    this._B40.MouseHover += obj;
                }
            }
        }
        
        /// <summary>
        /// Hover spot at (333, 369) in the centre of the image.
        /// </summary>
        internal virtual System.Windows.Forms.Button B15 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get {
                return this._B15;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                EventHandler obj = new System.EventHandler(this.B15_MouseHover);
                if ((this._B15 != null)) {
                    this._B15.MouseHover -= obj;
                }
                this._B15 = value;
                if ((this._B15 != null)) {
                    this._B15.MouseHover += obj;
                }
            }
        }
        
        /// <summary>
        /// Hover spot at (316, 448); MouseHover is routed to B81_MouseHover.
        /// </summary>
        internal virtual System.Windows.Forms.Button B81 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get {
                return this._B81;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                EventHandler obj = new System.EventHandler(this.B81_MouseHover);
                if ((this._B81 != null)) {
                    this._B81.MouseHover -= obj;
                }
                this._B81 = value;
                if ((this._B81 != null)) {
                    this._B81.MouseHover += obj;
                }
            }
        }
        
        /// <summary>
        /// Hover spot at (282, 462), the last one created and the first one added to Controls.
        /// </summary>
        internal virtual System.Windows.Forms.Button B31 {
            [System.Diagnostics.DebuggerNonUserCode()]
            get {
                return this._B31;
            }
            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                EventHandler obj = new System.EventHandler(this.B31_MouseHover);
                if ((this._B31 != null)) {
                    this._B31.MouseHover -= obj;
                }
                this._B31 = value;
                if ((this._B31 != null)) {
                    this._B31.MouseHover += obj;
                }
            }
        }
        
        /// <summary>
        /// Builds every control through its property, so each assignment also runs the setter that
        /// hooks Click or MouseHover; writing the backing fields directly here would leave the
        /// buttons without handlers. Layout is suspended while positions, sizes and tab indexes are
        /// set and resumed once at the end. The hover spots are transparent 16 by 16 buttons
        /// without text over the background image loaded from resources. The tooltip appears after
        /// 1 ms and hides after 5000 ms, and the 600 by 574 client area opens centred on screen.
        /// </summary>
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent() {
            this.components = new System.ComponentModel.Container();
            System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(CarteVent));
            this.Button1 = new System.Windows.Forms.Button();
            this.Button2 = new System.Windows.Forms.Button();
            this.Button3 = new System.Windows.Forms.Button();
            this.Button4 = new System.Windows.Forms.Button();
            this.Button7 = new System.Windows.Forms.Button();
            this.B21 = new System.Windows.Forms.Button();
            this.B59 = new System.Windows.Forms.Button();
            this.B62 = new System.Windows.Forms.Button();
            this.B80 = new System.Windows.Forms.Button();
            this.B76 = new System.Windows.Forms.Button();
            this.B44 = new System.Windows.Forms.Button();
            this.B11 = new System.Windows.Forms.Button();
            this.B2B = new System.Windows.Forms.Button();
            this.B2A = new System.Windows.Forms.Button();
            this.ToolTip1 = new System.Windows.Forms.ToolTip(this.components);
            this.Button5 = new System.Windows.Forms.Button();
            this.B30 = new System.Windows.Forms.Button();
            this.B06 = new System.Windows.Forms.Button();
            this.B04 = new System.Windows.Forms.Button();
            this.B05 = new System.Windows.Forms.Button();
            this.B38 = new System.Windows.Forms.Button();
            this.B01 = new System.Windows.Forms.Button();
            this.B25 = new System.Windows.Forms.Button();
            this.B70 = new System.Windows.Forms.Button();
            this.B17 = new System.Windows.Forms.Button();
            this.B33 = new System.Windows.Forms.Button();
            this.B40 = new System.Windows.Forms.Button();
            this.B15 = new System.Windows.Forms.Button();
            this.B81 = new System.Windows.Forms.Button();
            this.B31 = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // 
            // Button1
            // 
            this.Button1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(192)))));
            this.Button1.Cursor = System.Windows.Forms.Cursors.Hand;
            this.Button1.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Button1.Location = new System.Drawing.Point(56, 304);
            this.Button1.Name = "Button1";
            this.Button1.Size = new System.Drawing.Size(43, 20);
            this.Button1.TabIndex = 1;
            this.Button1.Text = "1";
            // 
            // Button2
            // 
            this.Button2.BackColor = System.Drawing.Color.Yellow;
            this.Button2.Cursor = System.Windows.Forms.Cursors.Hand;
            this.Button2.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Button2.Location = new System.Drawing.Point(56, 328);
            this.Button2.Name = "Button2";
            this.Button2.Size = new System.Drawing.Size(43, 20);
            this.Button2.TabIndex = 2;
            this.Button2.Text = "2";
            // 
            // Button3
            // 
            this.Button3.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(128)))), ((int)(((byte)(0)))));
            this.Button3.Cursor = System.Windows.Forms.Cursors.Hand;
            this.Button3.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Button3.Location = new System.Drawing.Point(56, 352);
            this.Button3.Name = "Button3";
            this.Button3.Size = new System.Drawing.Size(43, 20);
            this.Button3.TabIndex = 3;
            this.Button3.Text = "3";
            // 
            // Button4
            // 
            this.Button4.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(192)))), ((int)(((byte)(64)))), ((int)(((byte)(0)))));
            this.Button4.Cursor = System.Windows.Forms.Cursors.Hand;
            this.Button4.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Button4.Location = new System.Drawing.Point(56, 376);
            this.Button4.Name = "Button4";
            this.Button4.Size = new System.Drawing.Size(43, 20);
            this.Button4.TabIndex = 4;
            this.Button4.Text = "4";
            // 
            // Button7
            // 
            this.Button7.BackColor = System.Drawing.Color.Transparent;
            this.Button7.Cursor = System.Windows.Forms.Cursors.Hand;
            this.Button7.Location = new System.Drawing.Point(23, 528);
            this.Button7.Name = "Button7";
            this.Button7.Size = new System.Drawing.Size(114, 24);
            this.Button7.TabIndex = 7;
            this.Button7.Text = "Informations";
            // 
            // B21
            // 
            this.B21.BackColor = System.Drawing.Color.Transparent;
            this.B21.Cursor = System.Windows.Forms.Cursors.Hand;
            this.B21.Location = new System.Drawing.Point(424, 233);
            this.B21.Name = "B21";
            this.B21.Size = new System.Drawing.Size(16, 16);
            this.B21.TabIndex = 10;
            // 
            // B59
            // 
            this.B59.BackColor = System.Drawing.Color.Transparent;
            this.B59.Cursor = System.Windows.Forms.Cursors.Hand;
            this.B59.Location = new System.Drawing.Point(367, 64);
            this.B59.Name = "B59";
            this.B59.Size = new System.Drawing.Size(16, 16);
            this.B59.TabIndex = 11;
            // 
            // B62
            // 
            this.B62.BackColor = System.Drawing.Color.Transparent;
            this.B62.Cursor = System.Windows.Forms.Cursors.Hand;
            this.B62.Location = new System.Drawing.Point(316, 49);
            this.B62.Name = "B62";
            this.B62.Size = new System.Drawing.Size(16, 16);
            this.B62.TabIndex = 12;
            // 
            // B80
            // 
            this.B80.BackColor = System.Drawing.Color.Transparent;
            this.B80.Cursor = System.Windows.Forms.Cursors.Hand;
            this.B80.Location = new System.Drawing.Point(321, 85);
            this.B80.Name = "B80";
            this.B80.Size = new System.Drawing.Size(16, 16);
            this.B80.TabIndex = 13;
            // 
            // B76
            // 
            this.B76.BackColor = System.Drawing.Color.Transparent;
            this.B76.Cursor = System.Windows.Forms.Cursors.Hand;
            this.B76.Location = new System.Drawing.Point(268, 100);
            this.B76.Name = "B76";
            this.B76.Size = new System.Drawing.Size(16, 16);
            this.B76.TabIndex = 14;
            // 
            // B44
            // 
            this.B44.BackColor = System.Drawing.Color.Transparent;
            this.B44.Cursor = System.Windows.Forms.Cursors.Hand;
            this.B44.Location = new System.Drawing.Point(165, 226);
            this.B44.Name = "B44";
            this.B44.Size = new System.Drawing.Size(16, 16);
            this.B44.TabIndex = 19;
            // 
            // B11
            // 
            this.B11.BackColor = System.Drawing.Color.Transparent;
            this.B11.Cursor = System.Windows.Forms.Cursors.Hand;
            this.B11.Location = new System.Drawing.Point(328, 490);
            this.B11.Name = "B11";
            this.B11.Size = new System.Drawing.Size(16, 16);
            this.B11.TabIndex = 22;
            // 
            // B2B
            // 
            this.B2B.BackColor = System.Drawing.Color.Transparent;
            this.B2B.Cursor = System.Windows.Forms.Cursors.Hand;
            this.B2B.Location = new System.Drawing.Point(557, 498);
            this.B2B.Name = "B2B";
            this.B2B.Size = new System.Drawing.Size(16, 16);
            this.B2B.TabIndex = 27;
            // 
            // B2A
            // 
            this.B2A.BackColor = System.Drawing.Color.Transparent;
            this.B2A.Cursor = System.Windows.Forms.Cursors.Hand;
            this.B2A.Location = new System.Drawing.Point(553, 529);
            this.B2A.Name = "B2A";
            this.B2A.Size = new System.Drawing.Size(16, 16);
            this.B2A.TabIndex = 28;
            // 
            // ToolTip1
            // 
            this.ToolTip1.AutoPopDelay = 5000;
            this.ToolTip1.InitialDelay = 1;
            this.ToolTip1.ReshowDelay = 1;
            // 
            // Button5
            // 
            this.Button5.BackColor = System.Drawing.Color.Red;
            this.Button5.Cursor = System.Windows.Forms.Cursors.Hand;
            this.Button5.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Button5.Location = new System.Drawing.Point(56, 408);
            this.Button5.Name = "Button5";
            this.Button5.Size = new System.Drawing.Size(43, 20);
            this.Button5.TabIndex = 5;
            this.Button5.Text = "5";
            // 
            // B30
            // 
            this.B30.BackColor = System.Drawing.Color.Transparent;
            this.B30.Cursor = System.Windows.Forms.Cursors.Hand;
            this.B30.Location = new System.Drawing.Point(407, 425);
            this.B30.Name = "B30";
            this.B30.Size = new System.Drawing.Size(16, 16);
            this.B30.TabIndex = 29;
            // 
            // B06
            // 
            this.B06.BackColor = System.Drawing.Color.Transparent;
            this.B06.Cursor = System.Windows.Forms.Cursors.Hand;
            this.B06.Location = new System.Drawing.Point(529, 446);
            this.B06.Name = "B06";
            this.B06.Size = new System.Drawing.Size(16, 16);
            this.B06.TabIndex = 30;
            // 
            // B04
            // 
            this.B04.BackColor = System.Drawing.Color.Transparent;
            this.B04.Cursor = System.Windows.Forms.Cursors.Hand;
            this.B04.Location = new System.Drawing.Point(486, 433);
            this.B04.Name = "B04";
            this.B04.Size = new System.Drawing.Size(16, 16);
            this.B04.TabIndex = 31;
            // 
            // B05
            // 
            this.B05.BackColor = System.Drawing.Color.Transparent;
            this.B05.Cursor = System.Windows.Forms.Cursors.Hand;
            this.B05.Location = new System.Drawing.Point(503, 390);
            this.B05.Name = "B05";
            this.B05.Size = new System.Drawing.Size(16, 16);
            this.B05.TabIndex = 32;
            // 
            // B38
            // 
            this.B38.BackColor = System.Drawing.Color.Transparent;
            this.B38.Cursor = System.Windows.Forms.Cursors.Hand;
            this.B38.Location = new System.Drawing.Point(466, 361);
            this.B38.Name = "B38";
            this.B38.Size = new System.Drawing.Size(16, 16);
            this.B38.TabIndex = 33;
            // 
            // B01
            // 
            this.B01.BackColor = System.Drawing.Color.Transparent;
            this.B01.Cursor = System.Windows.Forms.Cursors.Hand;
            this.B01.Location = new System.Drawing.Point(440, 306);
            this.B01.Name = "B01";
            this.B01.Size = new System.Drawing.Size(16, 16);
            this.B01.TabIndex = 34;
            // 
            // B25
            // 
            this.B25.BackColor = System.Drawing.Color.Transparent;
            this.B25.Cursor = System.Windows.Forms.Cursors.Hand;
            this.B25.Location = new System.Drawing.Point(483, 242);
            this.B25.Name = "B25";
            this.B25.Size = new System.Drawing.Size(16, 16);
            this.B25.TabIndex = 35;
            // 
            // B70
            // 
            this.B70.BackColor = System.Drawing.Color.Transparent;
            this.B70.Cursor = System.Windows.Forms.Cursors.Hand;
            this.B70.Location = new System.Drawing.Point(487, 210);
            this.B70.Name = "B70";
            this.B70.Size = new System.Drawing.Size(16, 16);
            this.B70.TabIndex = 36;
            // 
            // B17
            // 
            this.B17.BackColor = System.Drawing.Color.Transparent;
            this.B17.Cursor = System.Windows.Forms.Cursors.Hand;
            this.B17.Location = new System.Drawing.Point(193, 323);
            this.B17.Name = "B17";
            this.B17.Size = new System.Drawing.Size(16, 16);
            this.B17.TabIndex = 37;
            // 
            // B33
            // 
            this.B33.BackColor = System.Drawing.Color.Transparent;
            this.B33.Cursor = System.Windows.Forms.Cursors.Hand;
            this.B33.Location = new System.Drawing.Point(210, 397);
            this.B33.Name = "B33";
            this.B33.Size = new System.Drawing.Size(16, 16);
            this.B33.TabIndex = 38;
            // 
            // B40
            // 
            this.B40.BackColor = System.Drawing.Color.Transparent;
            this.B40.Cursor = System.Windows.Forms.Cursors.Hand;
            this.B40.Location = new System.Drawing.Point(187, 444);
            this.B40.Name = "B40";
            this.B40.Size = new System.Drawing.Size(16, 16);
            this.B40.TabIndex = 39;
            // 
            // B15
            // 
            this.B15.BackColor = System.Drawing.Color.Transparent;
            this.B15.Cursor = System.Windows.Forms.Cursors.Hand;
            this.B15.Location = new System.Drawing.Point(333, 369);
            this.B15.Name = "B15";
            this.B15.Size = new System.Drawing.Size(16, 16);
            this.B15.TabIndex = 40;
            // 
            // B81
            // 
            this.B81.BackColor = System.Drawing.Color.Transparent;
            this.B81.Cursor = System.Windows.Forms.Cursors.Hand;
            this.B81.Location = new System.Drawing.Point(316, 448);
            this.B81.Name = "B81";
            this.B81.Size = new System.Drawing.Size(16, 16);
            this.B81.TabIndex = 41;
            // 
            // B31
            // 
            this.B31.BackColor = System.Drawing.Color.Transparent;
            this.B31.Cursor = System.Windows.Forms.Cursors.Hand;
            this.B31.Location = new System.Drawing.Point(282, 462);
            this.B31.Name = "B31";
            this.B31.Size = new System.Drawing.Size(16, 16);
            this.B31.TabIndex = 42;
            // 
            // CarteVent
            // 
            this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
            this.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("$this.BackgroundImage")));
            this.ClientSize = new System.Drawing.Size(600, 574);
            this.ControlBox = false;
            this.Controls.Add(this.B31);
            this.Controls.Add(this.B81);
            this.Controls.Add(this.B15);
            this.Controls.Add(this.B40);
            this.Controls.Add(this.B33);
            this.Controls.Add(this.B17);
            this.Controls.Add(this.B70);
            this.Controls.Add(this.B25);
            this.Controls.Add(this.B01);
            this.Controls.Add(this.B38);
            this.Controls.Add(this.B05);
            this.Controls.Add(this.B04);
            this.Controls.Add(this.B06);
            this.Controls.Add(this.B30);
            this.Controls.Add(this.Button5);
            this.Controls.Add(this.B2A);
            this.Controls.Add(this.B2B);
            this.Controls.Add(this.B11);
            this.Controls.Add(this.B44);
            this.Controls.Add(this.B76);
            this.Controls.Add(this.B80);
            this.Controls.Add(this.B62);
            this.Controls.Add(this.B59);
            this.Controls.Add(this.B21);
            this.Controls.Add(this.Button7);
            this.Controls.Add(this.Button4);
            this.Controls.Add(this.Button3);
            this.Controls.Add(this.Button2);
            this.Controls.Add(this.Button1);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "CarteVent";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Carte Vent Fév.2009";
            this.ResumeLayout(false);
            
        }
        
        /// <summary>
        /// Stores "1" in slot 24 of Module1.Hypodo and then closes the form. The write comes before
        /// Close, so any code that reads the slot once the form has closed sees the choice.
        /// </summary>
        private void Button1_Click(object sender, System.EventArgs e) {
            Module1.Hypodo[24] = "1";
            this.Close();
        }
        
        /// <summary>
        /// Stores the string "2", matching the button text, rather than a number, then closes.
        /// </summary>
        private void Button2_Click(object sender, System.EventArgs e) {
            Module1.Hypodo[24] = "2";
            this.Close();
        }
        
        /// <summary>
        /// Stores "3" and closes; a later choice on a new instance of this form would overwrite the
        /// same slot.
        /// </summary>
        private void Button3_Click(object sender, System.EventArgs e) {
            Module1.Hypodo[24] = "3";
            this.Close();
        }
        
        /// <summary>
        /// Stores "4" and closes the form, the same as the other value buttons.
        /// </summary>
        private void Button4_Click(object sender, System.EventArgs e) {
            Module1.Hypodo[24] = "4";
            this.Close();
        }
        
        /// <summary>
        /// Stores "5", a value that no hover tooltip on this map mentions, since the tooltips only
        /// name 1 to 4.
        /// </summary>
        private void Button5_Click(object sender, System.EventArgs e) {
            Module1.Hypodo[24] = "5";
            this.Close();
        }
        
        /// <summary>
        /// Leaves Module1.Hypodo[24] unchanged and keeps this form open.
        /// </summary>
        private void Button7_Click(object sender, System.EventArgs e) {
            // The local variable shares its type's name; the right-hand side still resolves to the
            // Informations type.
            Informations Informations = new Informations() ;
            // ShowDialog blocks until the Informations window is closed, and the map can't be used
            // until then.
            Informations.ShowDialog();
        }
        
        /// <summary>
        /// Attaches the text to B01 when the pointer rests on it; later hovers set the same string
        /// again. The tooltip gives 2 for the listed cantons and 1 for every other canton, and the
        /// \r\n pairs split it into lines with a blank line before the default.
        /// </summary>
        private void B01_MouseHover(object sender, System.EventArgs e) {
            this.ToolTip1.SetToolTip(this.B01, "2  pour : Bägé le Chatel, Chalamont, Châtillon sur Chalaronne, Coligny, Meximieux, Miribel, Montuel\r\nMontrevel en Bresse, Pont de Vaux, Pont de Veyle, Reyrieux, St Triviers de Courtes\r\nS" +
                    "t Triviers sur Moignans, Thoissey, Trévoux, Villars les Dombes\r\n\r\n1  Tous les autres cantons");
        }
        
        /// <summary>
        /// Gives 1 for the eight listed cantons and 2 for all other cantons, the reverse of the
        /// order used by B01.
        /// </summary>
        private void B04_MouseHover(object sender, System.EventArgs e) {
            this.ToolTip1.SetToolTip(this.B04, "1  pour : Annot, Barcelonnette, Colmars, Entrevaux, Javie, LAuzet-Ubaye, St André les Alpes, Seyne\r\n\r\n2  Tous les autres cantons");
        }
        
        /// <summary>
        /// Gives 2 for the listed cantons and 1 for the rest.
        /// </summary>
        private void B05_MouseHover(object sender, System.EventArgs e) {
            this.ToolTip1.SetToolTip(this.B05, "2  pour : Aspres sur Buech, Barcillonnette, Laragne Montéglin, Orpierre, Ribiers, Rosans, Serres, Tallard, Veynes\r\n\r\n1  Tous les autres cantons");
        }
        
        /// <summary>
        /// Gives 1 for the listed cantons, which are spread over two lines, and 2 for all other
        /// cantons.
        /// </summary>
        private void B06_MouseHover(object sender, System.EventArgs e) {
            this.ToolTip1.SetToolTip(this.B06, "1  pour : Guillaumes, Puget-Théniers, St Etienne de Tinée, Sta Martin vésuble\r\nSt Sauveur sur Tinée, Villars sur Var\r\n\r\n2  Tous les autres cantons");
        }
        
        /// <summary>
        /// The two string pieces joined with + are constants, so the text is one string. It gives 2
        /// for the listed cantons and 3 for the rest.
        /// </summary>
        private void B11_MouseHover(object sender, System.EventArgs e) {
            this.ToolTip1.SetToolTip(this.B11, "2  pour : Alaigne, Alzonne, Belpech, Carcassonne, Castelnaudary\r\n Chalabre, Conques sur Orbiel, Fanjeaux, Limoux, Mas Cabardès, Montréal, Saissac\r\n Salles sur l\'Hers\r\n" +
                    "\r\n3  pour tous les autres cantons");
        }
        
        /// <summary>
        /// Gives 2 for the eight listed cantons and 1 for all other cantons.
        /// </summary>
        private void B15_MouseHover(object sender, System.EventArgs e) {
            this.ToolTip1.SetToolTip(this.B15, "2  pour : Allanche, Chaudes Aigues, Condat, Massiac, Murat, Perrefort, Ruynes en Margeride, Saint Flour\r\n\r\n1  pour tous les autres cantons");
        }
        
        /// <summary>
        /// This is the only tooltip with three values: 1 for three cantons, 2 for a longer list and
        /// 3 for every other canton.
        /// </summary>
        private void B17_MouseHover(object sender, System.EventArgs e) {
            this.ToolTip1.SetToolTip(this.B17, "1  pour : Montendre, Montguyon, Montlieu la Garde\r\n\r\n2  pour : Archiac, Aulnay, Buries, Cozes, Gémozac, Jonzac, Loulay, Matha, Mirambeau, Pons\r\nSaintes, St Génis" +
                    " de Saintonge, St Hilaire de Villefranche\r\nSt Jean d\'Angély, St Porchaire, St Savinien, Saujon, Tonnay-Boutonne\r\n\r\n3  pour tous les autres cantons");
        }
        
        /// <summary>
        /// Gives 1 for the listed cantons and 2 for the rest; the split across + joins mid-word
        /// into one constant.
        /// </summary>
        private void B21_MouseHover(object sender, System.EventArgs e) {
            this.ToolTip1.SetToolTip(this.B21, "1  pour : Auxonne, Chenôve, Dijon, Fontaine-Française, Fontaines les Dijon, Genlis\r\nGrancey le Château Neuvelle, Is sur Tille, Mirebeau sur Bèze, Pontailler sur Saône\r\nSt Jean de Losne, " +
                    "St Pierre l\'Abbaye, Selongey\r\n\r\n2  pour tous les autres cantons");
        }
        
        /// <summary>
        /// Gives 4 for five listed cantons and 3 for all others; B2B uses the same two values the
        /// other way round.
        /// </summary>
        private void B2A_MouseHover(object sender, System.EventArgs e) {
            this.ToolTip1.SetToolTip(this.B2A, "4  pour : Bonifacio, Figari, Levie, Porto-Vecchio, Serra di Scopamène\r\n\r\n3  pour tous les autres cantons");
        }
        
        /// <summary>
        /// Gives 3 for four listed cantons and 4 for the rest, the mirror of B2A.
        /// </summary>
        private void B2B_MouseHover(object sender, System.EventArgs e) {
            this.ToolTip1.SetToolTip(this.B2B, "3  pour : Belgodère, Calenzana, Calvi, Ile Rousse\r\n\r\n4  pour tous les autres cantons");
        }
        
        /// <summary>
        /// Gives 2 for the listed cantons and 1 for all other cantons.
        /// </summary>
        private void B25_MouseHover(object sender, System.EventArgs e) {
            this.ToolTip1.SetToolTip(this.B25, "2  pour : Audincourt, Clerval, Etupes, Hérimont, Isle sur le Doubs, Maîche, Montbéliard\r\nPont de Roide, St Hippolyte, Sochaux, Valentigney\r\n\r\n1  pour tous les autres cantons");
        }
        
        /// <summary>
        /// Gives 3 for the listed cantons and 2 for the rest, so here the larger value belongs to
        /// the named group.
        /// </summary>
        private void B30_MouseHover(object sender, System.EventArgs e) {
            this.ToolTip1.SetToolTip(this.B30, "3  pour : Aigues Mortes, Aimargues, Aramon, Beaucaire, Bouillargue, St Gilles, Marguerittes\r\nNîmes, Quissac, St Mamert du Gard, Sommières, Vauvert\r\n\r\n2  pour tous les autre" +
                    "s cantons");
        }
        
        /// <summary>
        /// Gives 2 for the eight listed cantons and 1 for all others.
        /// </summary>
        private void B31_MouseHover(object sender, System.EventArgs e) {
            this.ToolTip1.SetToolTip(this.B31, "2  pour : Auterive, Caraman, Cintegabelle, Lanta, Montgiscard, Nailloux, Revel, Villefranche de Lauragais\r\n\r\n1  pour tous les autres cantons");
        }
        
        /// <summary>
        /// Gives 2 for five listed cantons and 1 for the rest.
        /// </summary>
        private void B33_MouseHover(object sender, System.EventArgs e) {
            this.ToolTip1.SetToolTip(this.B33, "2  pour : Castelnau de Médoc, Lesparre-Médoc, Pauillac, St Laurent-Médoc, St Vivien de Médoc\r\n\r\n1  pour tous les autres cantons");
        }
        
        /// <summary>
        /// This is the shortest list, with three cantons at 2 and every other canton at 1.
        /// </summary>
        private void B38_MouseHover(object sender, System.EventArgs e) {
            this.ToolTip1.SetToolTip(this.B38, "2  pour : Beaurepaire, Heyrieux, St Jean de Bournay\r\n\r\n1  pour tous les autres cantons");
        }
        
        /// <summary>
        /// Gives 2 for the listed cantons and 1 for all others; the text is kept as written,
        /// including its doubled comma.
        /// </summary>
        private void B40_MouseHover(object sender, System.EventArgs e) {
            this.ToolTip1.SetToolTip(this.B40, "2  pour : Amou, Castets, Dax, Montfort en Chalosse,, Mugron, Peyrehorade, Pouillon\r\nSt Martin de Seignananx, St Vincent de Tyrosse, Soustons, Tartas\r\n\r\n1  pour tous les autr" +
                    "es cantons");
        }
        
        /// <summary>
        /// Gives 2 for the listed cantons and 3 for all other cantons.
        /// </summary>
        private void B44_MouseHover(object sender, System.EventArgs e) {
            this.ToolTip1.SetToolTip(this.B44, "2  pour : Ancenis, Blain, Chateaubriand, Derval, Guéméné Penfao, Ligné, Moisdon la Rivière\r\nNort sur Erdre, Nozay, Riaillé, Rougé, St Julien de Vouvantes, St Marc la Jaille, S" +
                    "t Nicolas de Redon, Varades\r\n\r\n3  pour tous les autres cantons");
        }
        
        /// <summary>
        /// This is the longest tooltip: its list at 2 runs over five lines before the default of 3
        /// for the rest.
        /// </summary>
        private void B59_MouseHover(object sender, System.EventArgs e) {
            this.ToolTip1.SetToolTip(this.B59, "2  pour : Arleux, Anzin, Avesnes sur Helpe, Bavay, Berlaimont, Bouchain, Cambrai\r\nCarnières, Cateau-Cambrésis, Clary, Condé sur l\'Escaut, Denain, Douai\r\nHautmont, Landrecies, " +
                    "Marchiennes, Marcoing, Maubeuge\r\nSolre le Chateau, Orchies, Quesnoy, St Amand les Eaux\r\nSolesmes, Trélon, Valenciennes\r\n\r\n3  pour tous les autres cantons");
        }
        
        /// <summary>
        /// Gives 2 for five listed cantons and 3 for every other canton.
        /// </summary>
        private void B62_MouseHover(object sender, System.EventArgs e) {
            this.ToolTip1.SetToolTip(this.B62, "2  pour : Bapaume, Bertincourt, Croisilles, Marquion, Vitry en Artois\r\n\r\n3  pour tous les autres cantons");
        }
        
        /// <summary>
        /// Gives 1 for the listed cantons and 2 for all others.
        /// </summary>
        private void B70_MouseHover(object sender, System.EventArgs e) {
            this.ToolTip1.SetToolTip(this.B70, "1  pour : Autry les Gray, Champlitte, Dampierre sur Salon, Fresne Saint Mamès, Gray, Gy, Marnay\r\nMontbozon, Pesmes, Rioz, Scey sur Saône et St Albin\r\n\r\n2  pour tous les autres c" +
                    "antons");
        }
        
        /// <summary>
        /// Gives 3 for the listed cantons and 2 for all other cantons.
        /// </summary>
        private void B76_MouseHover(object sender, System.EventArgs e) {
            this.ToolTip1.SetToolTip(this.B76, "3  pour : Bacqueville en Caux, Blangy sur Bresle, Cany Barville, Eu, Dieppe, Envermeu\r\nFontaine le Dun, Offranville, St Valery en Caux\r\n\r\n2  pour tous les autres cantons");
        }
        
        /// <summary>
        /// Gives 2 for the listed cantons and 3 for the rest.
        /// </summary>
        private void B80_MouseHover(object sender, System.EventArgs e) {
            this.ToolTip1.SetToolTip(this.B80, "2  pour : Ailly sur Noye, Albert, Bray sur Somme, Chaulnes, Combles, Ham, Montdidier, Moreil, Nesles\r\nPéronne, Roisel, Rosières en Santerre, Roye\r\n\r\n3  pour tous les autres " +
                    "cantons");
        }
        
        /// <summary>
        /// Gives 1 for the listed cantons and 2 for all others. Like every hover spot, it only
        /// shows text, and the user picks the value with the matching numbered button.
        /// </summary>
        private void B81_MouseHover(object sender, System.EventArgs e) {
            this.ToolTip1.SetToolTip(this.B81, "1  pour : Cadalen, Castelnau de Montmiral, Cordes sur Ciel, Gaillac, Graulhet, Lavaur, Lisle sur Tarn\r\nRabastens, Saint Paul Cap de Joux, Salvagnac, Vaour\r\n\r\n2  pour tous les autres cantons");
        }
    }
}
