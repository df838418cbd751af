/*
 * Keeps a list of weak references shared by every Form1, and exposes the form's buttons, menu
 * items, check boxes, radio buttons, labels, panels, a group box and a print document through
 * properties backed by private fields. Properties that have a handler rewire it in their setter:
 * the handler is detached from the object currently stored, the new object is stored, and the
 * handler is attached to it. The form therefore hears events only from whatever object the
 * property holds at the moment. Properties without a handler just store the value. The setters
 * lock on the form instance; the getters take no lock.
 */
namespace DravaVia {
    public partial class Form1 : System.Windows.Forms.Form {
        /// <summary>
        /// Static, so one list serves every Form1 instance. Its entries are weak references, so
        /// they never keep their targets alive. __ENCAddToList fills and compacts it. That method
        /// reads Capacity as a signal that the list is full, so resizing the list anywhere else
        /// changes when pruning runs.
        /// </summary>
        private static System.Collections.Generic.List<System.WeakReference> __ENCList = new System.Collections.Generic.List<System.WeakReference>();
        /// <summary>
        /// Appends a weak reference to value while holding a lock on the list. When Count has
        /// reached Capacity, it first squeezes out entries whose targets were collected and trims
        /// Capacity to the survivors, so the list is enlarged only when nearly all slots are live.
        /// Example: Capacity 4 with entries [live A, dead, live C, dead]; compaction leaves [A, C],
        /// Capacity becomes 2, and the Add grows it to 4 again, leaving room for one more entry
        /// before the next sweep.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCode()]
        private static void __ENCAddToList(object value) {
            // The counters and the current entry are declared up front with default values; i
            // becomes the read index and j the write index of the compaction.
            int i = default;
            int j = default;
            System.WeakReference wr = default;
            // The lock is taken on a local copy of the field, so the object passed to Monitor.Exit
            // is the same one given to Monitor.Enter even if the field were assigned a new list in
            // between.
            System.Collections.Generic.List<System.WeakReference> objectList = __ENCList;
            // Monitor.Enter sets this to true only once the lock is held. The finally block checks
            // it, so a failed Enter never leads to an Exit on a lock this thread does not own,
            // which would throw.
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(objectList, ref lockTaken);
                // Pruning runs only when the next Add would force a reallocation. On the first
                // call a new list has Count 0 and Capacity 0, so this branch runs with an empty
                // loop and leaves Capacity at 0 before the Add.
                if (__ENCList.Count == __ENCList.Capacity) {
                    // j counts the live entries kept so far and is also the slot the next live
                    // entry is moved into.
                    j = 0;
                    // Last index to scan; for an empty list it is -1 and the loop body never runs.
                    int loopTo = __ENCList.Count - 1;
                    for (i = 0; i <= loopTo; i++) {
                        wr = __ENCList[i];
                        // IsAlive turns false once the target has been collected. Such entries are
                        // skipped, so j falls behind i by the number of dead entries seen so far.
                        if (wr.IsAlive) {
                            // Until the first dead entry appears, i equals j and the entry is
                            // already in place, so no copy is made.
                            if (i != j)
                                __ENCList[j] = __ENCList[i];
                            // Advances the write slot only for kept entries, so after the loop j
                            // equals the number of live references.
                            j += 1;
                        }
                    }
                    // Drops the tail, which now holds stale or duplicated slots. With 5 entries of
                    // which 3 are live, j is 3 and RemoveRange(3, 2) leaves exactly the live ones
                    // in their original order. If every entry is live, j equals Count and nothing
                    // is removed.
                    __ENCList.RemoveRange(j, __ENCList.Count - j);
                    // Shrinks the backing array to the live count, which makes Count equal
                    // Capacity again, so the Add below reallocates. If nothing was removed, this
                    // assignment leaves the capacity as it was, and the Add doubles it.
                    __ENCList.Capacity = __ENCList.Count;
                }
                // The weak reference does not keep value alive. GetObjectValue returns a fresh box
                // for a boxed value type and the same object for anything else, so for a value
                // type the reference tracks a box that no caller holds.
                __ENCList.Add(new System.WeakReference(System.Runtime.CompilerServices.RuntimeHelpers.GetObjectValue(value)));
            }
            finally {
                // Releases the lock only if it was acquired, and also runs when the compaction or
                // the Add throws.
                if (lockTaken) System.Threading.Monitor.Exit(objectList);
            }
        }
        /// <summary>
        /// Holds the button whose Click is routed to Button488_Click. Reassigning the property
        /// moves the subscription to the new button; assigning null detaches it from the old one
        /// and leaves no button subscribed.
        /// </summary>
        virtual internal System.Windows.Forms.Button Button488 {
            // DebuggerNonUserCode lets a debugger that shows only user code step over these
            // accessors.
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _Button488;
            }
            // MethodImplOptions.Synchronized makes the setter lock on the form instance for its
            // whole body, so two threads assigning controls cannot interleave the detach, store
            // and attach steps. The getter does not take that lock.
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                // A new delegate is built on each call. Removing it with -= still works because
                // delegates compare equal when they point to the same method on the same target,
                // here this form.
                System.EventHandler value_event = new System.EventHandler(Button488_Click);
                // Skipped while the field is still null, as on the first assignment.
                if (_Button488 != null) {
                    _Button488.Click -= value_event;
                }
                // The value is stored between detach and attach, so the old and new buttons are
                // never both wired.
                _Button488 = value;
                // Assigning the same button again detaches and then reattaches it, leaving it
                // subscribed once rather than twice.
                if (_Button488 != null) {
                    _Button488.Click += value_event;
                }
            }
        }
        /// <summary>
        /// Forwards the menu item's Click to MenuItem85_Click with the same detach, store and
        /// attach sequence as the button properties.
        /// </summary>
        virtual internal System.Windows.Forms.MenuItem MenuItem85 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _MenuItem85;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                // MenuItem.Click uses the same EventHandler delegate type as Button.Click, so the
                // wiring code is identical.
                System.EventHandler value_event = new System.EventHandler(MenuItem85_Click);
                if (_MenuItem85 != null) {
                    _MenuItem85.Click -= value_event;
                }
                // After this store the previous item no longer holds a delegate pointing at this
                // form.
                _MenuItem85 = value;
                if (_MenuItem85 != null) {
                    _MenuItem85.Click += value_event;
                }
            }
        }
        /// <summary>
        /// Assigning a different item moves MenuItem35_Click to it; clicks on the item that was
        /// replaced no longer reach the form.
        /// </summary>
        virtual internal System.Windows.Forms.MenuItem MenuItem35 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _MenuItem35;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_event = new System.EventHandler(MenuItem35_Click);
                if (_MenuItem35 != null) {
                    _MenuItem35.Click -= value_event;
                }
                _MenuItem35 = value;
                if (_MenuItem35 != null) {
                    _MenuItem35.Click += value_event;
                }
            }
        }
        /// <summary>
        /// MenuItem84 routes its Click to MenuItem84_Click; null detaches the handler without
        /// attaching it anywhere.
        /// </summary>
        virtual internal System.Windows.Forms.MenuItem MenuItem84 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _MenuItem84;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_event = new System.EventHandler(MenuItem84_Click);
                if (_MenuItem84 != null) {
                    _MenuItem84.Click -= value_event;
                }
                _MenuItem84 = value;
                if (_MenuItem84 != null) {
                    _MenuItem84.Click += value_event;
                }
            }
        }
        /// <summary>
        /// Wired to CheckedChanged rather than Click, so CheckBox61_CheckedChanged also runs when
        /// Checked is set from code, not only when the user clicks the box.
        /// </summary>
        virtual internal System.Windows.Forms.CheckBox CheckBox61 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _CheckBox61;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                // CheckedChanged is declared with EventHandler, so the same delegate type serves
                // as for Click.
                System.EventHandler value_event = new System.EventHandler(CheckBox61_CheckedChanged);
                if (_CheckBox61 != null) {
                    _CheckBox61.CheckedChanged -= value_event;
                }
                // Storing the new box before attaching means the handler never runs for a box that
                // this property no longer holds.
                _CheckBox61 = value;
                if (_CheckBox61 != null) {
                    _CheckBox61.CheckedChanged += value_event;
                }
            }
        }
        /// <summary>
        /// Panel61 has no handler in this class, so its setter only stores the panel and replacing
        /// it moves no subscriptions.
        /// </summary>
        virtual internal System.Windows.Forms.Panel Panel61 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _Panel61;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                _Panel61 = value;
            }
        }
        /// <summary>
        /// Button489 routes Click to Button489_Click. If one button were assigned to both Button488
        /// and Button489, each setter would add its own handler, and both handlers would run on a
        /// click in the order they were attached.
        /// </summary>
        virtual internal System.Windows.Forms.Button Button489 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _Button489;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_event = new System.EventHandler(Button489_Click);
                if (_Button489 != null) {
                    _Button489.Click -= value_event;
                }
                // Replacing the button here does not remove the old one from its parent or dispose
                // it; only the Click subscription moves.
                _Button489 = value;
                if (_Button489 != null) {
                    _Button489.Click += value_event;
                }
            }
        }
        /// <summary>
        /// GroupBox130 only stores the box; nothing in this class listens to its events.
        /// </summary>
        virtual internal System.Windows.Forms.GroupBox GroupBox130 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _GroupBox130;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                _GroupBox130 = value;
            }
        }
        /// <summary>
        /// RadioButton163, RadioButton162, RadioButton161 and RadioButton160 only store the
        /// control; no handler here reacts to their Checked state changing.
        /// </summary>
        virtual internal System.Windows.Forms.RadioButton RadioButton163 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _RadioButton163;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                _RadioButton163 = value;
            }
        }
        virtual internal System.Windows.Forms.RadioButton RadioButton162 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _RadioButton162;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                _RadioButton162 = value;
            }
        }
        virtual internal System.Windows.Forms.RadioButton RadioButton161 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _RadioButton161;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                _RadioButton161 = value;
            }
        }
        virtual internal System.Windows.Forms.RadioButton RadioButton160 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _RadioButton160;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                _RadioButton160 = value;
            }
        }
        /// <summary>
        /// Label328 and Label329 are plain stored references with no events wired.
        /// </summary>
        virtual internal System.Windows.Forms.Label Label328 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _Label328;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                _Label328 = value;
            }
        }
        virtual internal System.Windows.Forms.Label Label329 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _Label329;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                _Label329 = value;
            }
        }
        /// <summary>
        /// Button490 follows the same rewiring. Because the property is virtual, a derived form in
        /// this assembly can override it, and an override that never calls this setter leaves
        /// Button490_Click unattached.
        /// </summary>
        virtual internal System.Windows.Forms.Button Button490 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _Button490;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_event = new System.EventHandler(Button490_Click);
                if (_Button490 != null) {
                    _Button490.Click -= value_event;
                }
                _Button490 = value;
                if (_Button490 != null) {
                    _Button490.Click += value_event;
                }
            }
        }
        /// <summary>
        /// RadioButton167 stores the control only, like the other radio button properties.
        /// </summary>
        virtual internal System.Windows.Forms.RadioButton RadioButton167 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _RadioButton167;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                _RadioButton167 = value;
            }
        }
        /// <summary>
        /// MenuItem39 routes Click to MenuItem39_Click; reassigning the property while the menu is
        /// shown simply changes which item reports clicks.
        /// </summary>
        virtual internal System.Windows.Forms.MenuItem MenuItem39 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _MenuItem39;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_event = new System.EventHandler(MenuItem39_Click);
                if (_MenuItem39 != null) {
                    _MenuItem39.Click -= value_event;
                }
                _MenuItem39 = value;
                if (_MenuItem39 != null) {
                    _MenuItem39.Click += value_event;
                }
            }
        }
        /// <summary>
        /// MenuItem86 and MenuItem88 store the item without a handler, unlike MenuItem87 and
        /// MenuItem89 beside them.
        /// </summary>
        virtual internal System.Windows.Forms.MenuItem MenuItem86 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _MenuItem86;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                _MenuItem86 = value;
            }
        }
        /// <summary>
        /// MenuItem87 forwards its Click to MenuItem87_Click through the detach, store and attach
        /// steps.
        /// </summary>
        virtual internal System.Windows.Forms.MenuItem MenuItem87 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _MenuItem87;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_event = new System.EventHandler(MenuItem87_Click);
                if (_MenuItem87 != null) {
                    _MenuItem87.Click -= value_event;
                }
                _MenuItem87 = value;
                if (_MenuItem87 != null) {
                    _MenuItem87.Click += value_event;
                }
            }
        }
        virtual internal System.Windows.Forms.MenuItem MenuItem88 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _MenuItem88;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                _MenuItem88 = value;
            }
        }
        /// <summary>
        /// MenuItem89 is wired the same way to MenuItem89_Click.
        /// </summary>
        virtual internal System.Windows.Forms.MenuItem MenuItem89 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _MenuItem89;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_event = new System.EventHandler(MenuItem89_Click);
                if (_MenuItem89 != null) {
                    _MenuItem89.Click -= value_event;
                }
                _MenuItem89 = value;
                if (_MenuItem89 != null) {
                    _MenuItem89.Click += value_event;
                }
            }
        }
        /// <summary>
        /// Button491 routes Click to Button491_Click; keyboard activation of the focused button
        /// raises Click as well, so it reaches the same handler.
        /// </summary>
        virtual internal System.Windows.Forms.Button Button491 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _Button491;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_event = new System.EventHandler(Button491_Click);
                if (_Button491 != null) {
                    _Button491.Click -= value_event;
                }
                _Button491 = value;
                if (_Button491 != null) {
                    _Button491.Click += value_event;
                }
            }
        }
        /// <summary>
        /// Holds the document whose PrintPage event reaches PrintDocument12_PrintPage.
        /// PrintDocument raises PrintPage once per page while printing and keeps going as long as
        /// the handler sets HasMorePages to true.
        /// </summary>
        virtual internal System.Drawing.Printing.PrintDocument PrintDocument12 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _PrintDocument12;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                // PrintPageEventHandler matches the PrintPage event's signature, which carries
                // PrintPageEventArgs instead of plain EventArgs.
                System.Drawing.Printing.PrintPageEventHandler value_event = new System.Drawing.Printing.PrintPageEventHandler(PrintDocument12_PrintPage);
                if (_PrintDocument12 != null) {
                    _PrintDocument12.PrintPage -= value_event;
                }
                // Storing null leaves no document attached, so nothing in this class answers
                // PrintPage until another document is assigned.
                _PrintDocument12 = value;
                if (_PrintDocument12 != null) {
                    _PrintDocument12.PrintPage += value_event;
                }
            }
        }
        /// <summary>
        /// MenuItem90 routes Click to MenuItem90_Click.
        /// </summary>
        virtual internal System.Windows.Forms.MenuItem MenuItem90 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _MenuItem90;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_event = new System.EventHandler(MenuItem90_Click);
                if (_MenuItem90 != null) {
                    _MenuItem90.Click -= value_event;
                }
                _MenuItem90 = value;
                if (_MenuItem90 != null) {
                    _MenuItem90.Click += value_event;
                }
            }
        }
        /// <summary>
        /// MenuItem91 routes Click to MenuItem91_Click with the same null checks on both the old
        /// and the new item.
        /// </summary>
        virtual internal System.Windows.Forms.MenuItem MenuItem91 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _MenuItem91;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_event = new System.EventHandler(MenuItem91_Click);
                if (_MenuItem91 != null) {
                    _MenuItem91.Click -= value_event;
                }
                _MenuItem91 = value;
                if (_MenuItem91 != null) {
                    _MenuItem91.Click += value_event;
                }
            }
        }
        /// <summary>
        /// Button492 routes Click to Button492_Click.
        /// </summary>
        virtual internal System.Windows.Forms.Button Button492 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _Button492;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_event = new System.EventHandler(Button492_Click);
                if (_Button492 != null) {
                    _Button492.Click -= value_event;
                }
                _Button492 = value;
                if (_Button492 != null) {
                    _Button492.Click += value_event;
                }
            }
        }
        /// <summary>
        /// Button494 routes Click to Button494_Click; the getter returns whatever the last setter
        /// call stored, including null.
        /// </summary>
        virtual internal System.Windows.Forms.Button Button494 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _Button494;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_event = new System.EventHandler(Button494_Click);
                if (_Button494 != null) {
                    _Button494.Click -= value_event;
                }
                _Button494 = value;
                if (_Button494 != null) {
                    _Button494.Click += value_event;
                }
            }
        }
        /// <summary>
        /// CheckBox62 only stores the box, unlike CheckBox61 and CheckBox63, which have
        /// CheckedChanged handlers.
        /// </summary>
        virtual internal System.Windows.Forms.CheckBox CheckBox62 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _CheckBox62;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                _CheckBox62 = value;
            }
        }
        /// <summary>
        /// CheckBox63 forwards CheckedChanged to CheckBox63_CheckedChanged, so toggling Checked in
        /// code also invokes that handler.
        /// </summary>
        virtual internal System.Windows.Forms.CheckBox CheckBox63 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _CheckBox63;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_event = new System.EventHandler(CheckBox63_CheckedChanged);
                if (_CheckBox63 != null) {
                    _CheckBox63.CheckedChanged -= value_event;
                }
                _CheckBox63 = value;
                if (_CheckBox63 != null) {
                    _CheckBox63.CheckedChanged += value_event;
                }
            }
        }
        /// <summary>
        /// MenuItem92 routes Click to MenuItem92_Click.
        /// </summary>
        virtual internal System.Windows.Forms.MenuItem MenuItem92 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _MenuItem92;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_event = new System.EventHandler(MenuItem92_Click);
                if (_MenuItem92 != null) {
                    _MenuItem92.Click -= value_event;
                }
                _MenuItem92 = value;
                if (_MenuItem92 != null) {
                    _MenuItem92.Click += value_event;
                }
            }
        }
        /// <summary>
        /// MenuItem93 routes Click to MenuItem93_Click.
        /// </summary>
        virtual internal System.Windows.Forms.MenuItem MenuItem93 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _MenuItem93;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_event = new System.EventHandler(MenuItem93_Click);
                if (_MenuItem93 != null) {
                    _MenuItem93.Click -= value_event;
                }
                _MenuItem93 = value;
                if (_MenuItem93 != null) {
                    _MenuItem93.Click += value_event;
                }
            }
        }
        /// <summary>
        /// Label331, Label330, Label292, Label290 and Label332 only store the label.
        /// </summary>
        virtual internal System.Windows.Forms.Label Label331 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _Label331;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                _Label331 = value;
            }
        }
        virtual internal System.Windows.Forms.Label Label330 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _Label330;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                _Label330 = value;
            }
        }
        virtual internal System.Windows.Forms.Label Label292 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _Label292;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                _Label292 = value;
            }
        }
        virtual internal System.Windows.Forms.Label Label290 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _Label290;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                _Label290 = value;
            }
        }
        virtual internal System.Windows.Forms.Label Label332 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _Label332;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                _Label332 = value;
            }
        }
        /// <summary>
        /// Button456 routes Click to Button456_Click.
        /// </summary>
        virtual internal System.Windows.Forms.Button Button456 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _Button456;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_event = new System.EventHandler(Button456_Click);
                if (_Button456 != null) {
                    _Button456.Click -= value_event;
                }
                _Button456 = value;
                if (_Button456 != null) {
                    _Button456.Click += value_event;
                }
            }
        }
        /// <summary>
        /// Panel62 stores the panel only; no events are wired for it.
        /// </summary>
        virtual internal System.Windows.Forms.Panel Panel62 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _Panel62;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                _Panel62 = value;
            }
        }
        /// <summary>
        /// Label333 is a plain stored reference.
        /// </summary>
        virtual internal System.Windows.Forms.Label Label333 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _Label333;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                _Label333 = value;
            }
        }
        /// <summary>
        /// Button493 routes Click to Button493_Click.
        /// </summary>
        virtual internal System.Windows.Forms.Button Button493 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _Button493;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_event = new System.EventHandler(Button493_Click);
                if (_Button493 != null) {
                    _Button493.Click -= value_event;
                }
                _Button493 = value;
                if (_Button493 != null) {
                    _Button493.Click += value_event;
                }
            }
        }
        /// <summary>
        /// Button495 routes Click to Button495_Click.
        /// </summary>
        virtual internal System.Windows.Forms.Button Button495 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _Button495;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_event = new System.EventHandler(Button495_Click);
                if (_Button495 != null) {
                    _Button495.Click -= value_event;
                }
                _Button495 = value;
                if (_Button495 != null) {
                    _Button495.Click += value_event;
                }
            }
        }
        /// <summary>
        /// Button496 routes Click to Button496_Click.
        /// </summary>
        virtual internal System.Windows.Forms.Button Button496 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _Button496;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_event = new System.EventHandler(Button496_Click);
                if (_Button496 != null) {
                    _Button496.Click -= value_event;
                }
                _Button496 = value;
                if (_Button496 != null) {
                    _Button496.Click += value_event;
                }
            }
        }
        /// <summary>
        /// Button497 routes Click to Button497_Click.
        /// </summary>
        virtual internal System.Windows.Forms.Button Button497 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _Button497;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_event = new System.EventHandler(Button497_Click);
                if (_Button497 != null) {
                    _Button497.Click -= value_event;
                }
                _Button497 = value;
                if (_Button497 != null) {
                    _Button497.Click += value_event;
                }
            }
        }
        /// <summary>
        /// Button498 routes Click to Button498_Click.
        /// </summary>
        virtual internal System.Windows.Forms.Button Button498 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _Button498;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_event = new System.EventHandler(Button498_Click);
                if (_Button498 != null) {
                    _Button498.Click -= value_event;
                }
                _Button498 = value;
                if (_Button498 != null) {
                    _Button498.Click += value_event;
                }
            }
        }
        /// <summary>
        /// Label334 is a plain stored reference.
        /// </summary>
        virtual internal System.Windows.Forms.Label Label334 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _Label334;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                _Label334 = value;
            }
        }
        /// <summary>
        /// Button499 routes Click to Button499_Click.
        /// </summary>
        virtual internal System.Windows.Forms.Button Button499 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _Button499;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_event = new System.EventHandler(Button499_Click);
                if (_Button499 != null) {
                    _Button499.Click -= value_event;
                }
                // Detaching from the old button first also drops that button's reference to this
                // form through the delegate.
                _Button499 = value;
                if (_Button499 != null) {
                    _Button499.Click += value_event;
                }
            }
        }
        /// <summary>
        /// Button457 routes Click to Button457_Click.
        /// </summary>
        virtual internal System.Windows.Forms.Button Button457 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _Button457;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_event = new System.EventHandler(Button457_Click);
                if (_Button457 != null) {
                    _Button457.Click -= value_event;
                }
                _Button457 = value;
                if (_Button457 != null) {
                    _Button457.Click += value_event;
                }
            }
        }
        /// <summary>
        /// Button500 routes Click to Button500_Click.
        /// </summary>
        virtual internal System.Windows.Forms.Button Button500 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _Button500;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_event = new System.EventHandler(Button500_Click);
                if (_Button500 != null) {
                    _Button500.Click -= value_event;
                }
                _Button500 = value;
                if (_Button500 != null) {
                    _Button500.Click += value_event;
                }
            }
        }
        /// <summary>
        /// Button501 routes Click to Button501_Click.
        /// </summary>
        virtual internal System.Windows.Forms.Button Button501 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _Button501;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_event = new System.EventHandler(Button501_Click);
                if (_Button501 != null) {
                    _Button501.Click -= value_event;
                }
                _Button501 = value;
                if (_Button501 != null) {
                    _Button501.Click += value_event;
                }
            }
        }
        /// <summary>
        /// Button502 routes Click to Button502_Click.
        /// </summary>
        virtual internal System.Windows.Forms.Button Button502 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _Button502;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_event = new System.EventHandler(Button502_Click);
                if (_Button502 != null) {
                    _Button502.Click -= value_event;
                }
                _Button502 = value;
                if (_Button502 != null) {
                    _Button502.Click += value_event;
                }
            }
        }
        /// <summary>
        /// Button503 routes Click to Button503_Click.
        /// </summary>
        virtual internal System.Windows.Forms.Button Button503 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _Button503;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_event = new System.EventHandler(Button503_Click);
                if (_Button503 != null) {
                    _Button503.Click -= value_event;
                }
                _Button503 = value;
                if (_Button503 != null) {
                    _Button503.Click += value_event;
                }
            }
        }
        /// <summary>
        /// Button206 routes Click to Button206_Click with the same wiring.
        /// </summary>
        virtual internal System.Windows.Forms.Button Button206 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _Button206;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_event = new System.EventHandler(Button206_Click);
                if (_Button206 != null) {
                    _Button206.Click -= value_event;
                }
                _Button206 = value;
                if (_Button206 != null) {
                    _Button206.Click += value_event;
                }
            }
        }
        /// <summary>
        /// Label35 only stores the label.
        /// </summary>
        virtual internal System.Windows.Forms.Label Label35 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _Label35;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                _Label35 = value;
            }
        }
        /// <summary>
        /// CheckBox64 stores the box with no CheckedChanged handler attached here.
        /// </summary>
        virtual internal System.Windows.Forms.CheckBox CheckBox64 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _CheckBox64;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                _CheckBox64 = value;
            }
        }
        /// <summary>
        /// Button504 routes Click to Button504_Click.
        /// </summary>
        virtual internal System.Windows.Forms.Button Button504 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _Button504;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_event = new System.EventHandler(Button504_Click);
                if (_Button504 != null) {
                    _Button504.Click -= value_event;
                }
                _Button504 = value;
                if (_Button504 != null) {
                    _Button504.Click += value_event;
                }
            }
        }
        /// <summary>
        /// Button505 routes Click to Button505_Click.
        /// </summary>
        virtual internal System.Windows.Forms.Button Button505 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _Button505;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_event = new System.EventHandler(Button505_Click);
                if (_Button505 != null) {
                    _Button505.Click -= value_event;
                }
                _Button505 = value;
                if (_Button505 != null) {
                    _Button505.Click += value_event;
                }
            }
        }
        /// <summary>
        /// Button506 routes Click to Button506_Click.
        /// </summary>
        virtual internal System.Windows.Forms.Button Button506 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _Button506;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_event = new System.EventHandler(Button506_Click);
                if (_Button506 != null) {
                    _Button506.Click -= value_event;
                }
                _Button506 = value;
                if (_Button506 != null) {
                    _Button506.Click += value_event;
                }
            }
        }
        /// <summary>
        /// Button507 routes Click to Button507_Click. As with the other setters, the instance lock
        /// only orders assignments to these properties and does not govern which thread raises or
        /// handles the Click.
        /// </summary>
        virtual internal System.Windows.Forms.Button Button507 {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get {
                return _Button507;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_event = new System.EventHandler(Button507_Click);
                if (_Button507 != null) {
                    _Button507.Click -= value_event;
                }
                _Button507 = value;
                if (_Button507 != null) {
                    _Button507.Click += value_event;
                }
            }
        }
    }
}
