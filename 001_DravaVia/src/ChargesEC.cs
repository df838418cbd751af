/*
 * A Windows Forms window that records each new instance in a static list of weak references and
 * keeps string and double fields whose comments describe wind-pressure, surface, exposure and
 * roof-geometry quantities. It reaches its controls through properties whose setters move the
 * form's event handlers from the old control to the new one. The constructor subscribes to
 * Activated, registers the instance and then builds the controls. Dispose releases the components
 * container before base cleanup. Control fields below the wrapped properties are assigned
 * directly, so they carry no handler wiring of their own.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Diagnostics;
using System.Linq;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace DravaVia
{
    [DesignerGenerated()]
    public partial class ChargesEC : Form
    {

        /// <summary>
        /// Shared by every instance of the form. The list holds only WeakReference entries, so
        /// registering a form does not by itself keep it from being collected; dead entries stay in
        /// the list until a compaction pass removes them.
        /// </summary>
        private static List<WeakReference> __ENCList = new List<WeakReference>();

        /// <summary>
        /// Adds a weak reference to the given object, and first discards dead entries when the list
        /// is full. Callers include the constructor, which passes the new form.
        /// </summary>
        [DebuggerNonUserCode()]
        private static void __ENCAddToList(object value)
        {
            // The lock on the shared list lets two forms built on different threads register
            // without corrupting its count or capacity, because the check, the compaction and the
            // Add run as one step.
            lock (__ENCList)
            {
                // Compaction runs only when the next Add would make the list grow its buffer.
                // Because capacity is cut back to the live count afterwards, the list grows only
                // when live entries fill it. The first call sees count 0 and capacity 0, so it
                // passes an empty loop before adding.
                if (__ENCList.Count == __ENCList.Capacity)
                {
                    // index is the write position for the next live entry. Slots below it always
                    // hold live references kept in their original order.
                    int index = 0;
                    // It's necessary to use a loop instead of extending List(of T) because WeakReference doesn't implement IEquatable(of T)
                    var loopTo = __ENCList.Count - 1;
                    // Example with capacity 4 and entries A, B, C, D where only B is dead: A stays
                    // at 0, C moves to 1, D moves to 2, index ends at 3, one slot is removed and
                    // capacity becomes 3.
                    for (int i = 0; i <= loopTo; i++)
                    {
                        var Reference = __ENCList.ElementAtOrDefault(i);
                        // Every entry was created by this method with new WeakReference, so
                        // Reference is never null inside this range. IsAlive is false once its
                        // form has been collected.
                        if (Reference.IsAlive)
                        {
                            // Skipping the copy when i equals index avoids rewriting a slot with
                            // itself while no dead entry has been seen yet.
                            if ((i != index))
                                __ENCList[index] = __ENCList[i];
                            index += 1;
                        }
                    }

                    // Drops the tail that now holds only duplicates or dead references. When every
                    // entry is alive, index equals Count and nothing is removed.
                    __ENCList.RemoveRange(index, __ENCList.Count - index);
                    // Shrinking capacity to the live count makes the full-list check true again on
                    // the next call. If all entries were alive, capacity is unchanged and the Add
                    // below lets List grow its buffer as usual.
                    __ENCList.Capacity = __ENCList.Count;
                }

                // GetObjectValue returns a boxed value type as a copy and any other object
                // unchanged, so a form instance is stored by its own reference.
                __ENCList.Add(new WeakReference(RuntimeHelpers.GetObjectValue(value)));
            }
        }



        #region Fields
        /// <summary>
        /// The doubles below start at 0 and the strings at null until code assigns them. The French
        /// trailing comments give their meaning and are the only description in this listing.
        /// </summary>
        private string qdo;              // N° de la quadruplette de positionnement
        private string AideDO2;
        private string Terrain;
        private double Alti;
        private double q;                // Pression dynamique de pointe
        private double Sk0;               // surface travaillant à la flexion sur le pignon
        private double Sk;               // surface status de flexion utilisable pour les moments
        private double Sad;              // surface de l'acrotère
        private double DeltaS1;          // allège de porte ou fenetre
        private double DeltaS2;          // allège de porte ou fenetre expression
        private double Vb0;              // vent avant réduction des surfaces ef des hauteurs
        private double Vb;               // vent après réduction
        private double CrZ;              // coefficient de réduction en fonction de la hauteur
        private double CoZ;              // coefficient d'orographie constant = 1
        private double Qb;
        private double Rho;              // densité de l'air = 1.225
        private double Qpz;              // pression dynamque
        private double Z;
        private double Cez;              // coefficient d'exposition pour la hauteur
        private double VbDom;            // vent des Domaines avec coef orographie
        private double Cez2;             // Coef d'exposition augmenté ou réduit par Cr , Z
        private double CezProvi;

        /// <summary>
        /// The four integers from here to PobLY2 pair as two X/Y positions, and XpixOB3 adds a
        /// third X value. They start at 0 until a handler sets them.
        /// </summary>
        private int XpixOB2;     // position en X de l'objet lors du click handle
        private int YpixOB2;     // position en Y de l'objet lors du click handle
        private int PobLX2;      // position en X de l'objet lors du click handle
        private int PobLY2;      // position en Y de l'objet lors du click handle
        private int XpixOB3;     // position en X de l'objet lors du click handle
        /// <summary>
        /// From hEC to AntiGliss the fields have no comment, and nothing here assigns them. Treat
        /// them by their use elsewhere rather than by their names.
        /// </summary>
        private double hEC;
        private double dEC;
        private double bEC;
        private double HsurD;
        private double eB2H;
        private double Zo;
        private double Zmin;
        private double Cpe10D;
        private double Cpe10E;
        private double Zcal;
        private double Kr;
        /// <summary>
        /// The four mu coefficients pair left with right and below with above, as their comments
        /// say. The three angle fields that follow describe the views those coefficients relate to.
        /// </summary>
        private double mu1G;              // Coef de masque horizontal à gauche
        private double mu1D;              // Coef de masque horizontal à droite
        private double mu2N;              // Coef de masque vertical au-dessous
        private double mu2A;              // Coef de masque vertical au-dessus
        private double AgVG;              // Angle de gauche vue de face depuis la rive du toit
        private double AgVD;              // Angle de droite vue de face depuis la rive du toit
        private double AgN;               // Angle graphe vue de face depuis le niveau du sol
        private double Hacro;
        private double Lacro;
        private double AntiGliss;
        /// <summary>
        /// These three distances are measured along a roof slope from its edge or valley. All start
        /// at 0.
        /// </summary>
        private double NoueCentre;       // Distance entre le gout et le dernier pan en toiture
        private double DebToit;          // Distance entre la rive et le premier pan sur un pan de toiture
        private double SeToit;           // Distance entre la rive et le dernier pan sur un pan de toiture
        #endregion



        #region Constructors
        /// <summary>
        /// Construction order matters: the Activated handler and the weak-list entry exist before
        /// any control is created, and InitializeComponent runs last so the control properties are
        /// assigned on an already registered instance.
        /// </summary>
        public ChargesEC()
        {
            // Activated is raised each time the form becomes the active window, not only once, so
            // the handler may run many times per instance.
            Activated += ChargesEC_activate;
            // Registers this instance in the shared weak list. The entry does not keep the form
            // alive after it is closed and released.
            __ENCAddToList(this);
            InitializeComponent();
        }
        #endregion


        #region Dispose

        //Form overrides dispose to clean up the component list.
        protected override void Dispose(bool disposing)
        {
            // With disposing false the call comes from finalization, so managed objects such as
            // the container are not touched and only base cleanup runs.
            if (disposing)
            {
                // components stays null when no non-visual component was ever added, which is why
                // it is tested before use.
                if (components is object)
                {
                    components.Dispose();
                }
            }

            // Always runs, in both cases, after the container, so base class resources are
            // released last.
            base.Dispose(disposing);
        }

        #endregion
        #region InitializeComponent

        /// <summary>
        /// Backing store for Button7. Assigning through the property instead of this field is what
        /// keeps the click handler attached to the current button.
        /// </summary>
        private System.Windows.Forms.Button _Button7;

        internal virtual System.Windows.Forms.Button Button7
        {
            get
            {
                return _Button7;
            }

            // Synchronized on an instance member locks on the form itself, so two threads swapping
            // the same control cannot interleave the detach and attach steps.
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // A fresh delegate to the same method on the same form compares equal to the one
                // added earlier, so the -= below removes the earlier subscription.
                EventHandler handler = Button7_Click;
                // On the first assignment the field is null and there is nothing to detach.
                if (_Button7 is object)
                {
                    _Button7.Click -= handler;
                }

                // Assigning null leaves the old button detached and no new one subscribed.
                // Assigning the same button again detaches and reattaches it, leaving one
                // subscription, not two.
                _Button7 = value;
                if (_Button7 is object)
                {
                    _Button7.Click += handler;
                }
            }
        }

        /// <summary>
        /// Same swap rule as Button7: the click handler follows whatever button object is stored,
        /// and a removed button stops calling it.
        /// </summary>
        private System.Windows.Forms.Button _Button9;

        internal virtual System.Windows.Forms.Button Button9
        {
            get
            {
                return _Button9;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = Button9_Click;
                if (_Button9 is object)
                {
                    _Button9.Click -= handler;
                }

                _Button9 = value;
                if (_Button9 is object)
                {
                    _Button9.Click += handler;
                }
            }
        }

        /// <summary>
        /// Button11 repeats the Button7 pattern with its own click handler.
        /// </summary>
        private System.Windows.Forms.Button _Button11;

        internal virtual System.Windows.Forms.Button Button11
        {
            get
            {
                return _Button11;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = Button11_Click;
                if (_Button11 is object)
                {
                    _Button11.Click -= handler;
                }

                _Button11 = value;
                if (_Button11 is object)
                {
                    _Button11.Click += handler;
                }
            }
        }

        /// <summary>
        /// Button6 repeats the Button7 pattern with its own click handler.
        /// </summary>
        private System.Windows.Forms.Button _Button6;

        internal virtual System.Windows.Forms.Button Button6
        {
            get
            {
                return _Button6;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = Button6_Click;
                if (_Button6 is object)
                {
                    _Button6.Click -= handler;
                }

                _Button6 = value;
                if (_Button6 is object)
                {
                    _Button6.Click += handler;
                }
            }
        }

        /// <summary>
        /// Labels, group boxes and pictures only store the new value under the lock. No event is
        /// attached, so replacing one needs no cleanup.
        /// </summary>
        private System.Windows.Forms.Label _Label15;

        internal virtual System.Windows.Forms.Label Label15
        {
            get
            {
                return _Label15;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label15 = value;
            }
        }

        /// <summary>
        /// NumericUpDown16 has no handler. Its value is read only where other code looks at it.
        /// </summary>
        private System.Windows.Forms.NumericUpDown _NumericUpDown16;

        internal virtual System.Windows.Forms.NumericUpDown NumericUpDown16
        {
            get
            {
                return _NumericUpDown16;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _NumericUpDown16 = value;
            }
        }

        private System.Windows.Forms.Label _Label14;

        internal virtual System.Windows.Forms.Label Label14
        {
            get
            {
                return _Label14;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label14 = value;
            }
        }

        /// <summary>
        /// DebuggerNonUserCode on both accessors makes the debugger step over them when user code
        /// is being stepped through.
        /// </summary>
        private System.Windows.Forms.PictureBox _PictureBox1;

        internal virtual System.Windows.Forms.PictureBox PictureBox1
        {
            [DebuggerNonUserCode()]
            get
            {
                return _PictureBox1;
            }

            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                _PictureBox1 = value;
            }
        }
        /// <summary>
        /// Container released by Dispose. It is null unless a component is added to it.
        /// </summary>
        private System.ComponentModel.IContainer components;

        /// <summary>
        /// Button3 repeats the Button7 pattern with its own click handler.
        /// </summary>
        private System.Windows.Forms.Button _Button3;

        internal virtual System.Windows.Forms.Button Button3
        {
            get
            {
                return _Button3;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = Button3_Click;
                if (_Button3 is object)
                {
                    _Button3.Click -= handler;
                }

                _Button3 = value;
                if (_Button3 is object)
                {
                    _Button3.Click += handler;
                }
            }
        }

        private System.Windows.Forms.GroupBox _GroupBox2;

        internal virtual System.Windows.Forms.GroupBox GroupBox2
        {
            get
            {
                return _GroupBox2;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _GroupBox2 = value;
            }
        }

        private System.Windows.Forms.Label _Label9;

        internal virtual System.Windows.Forms.Label Label9
        {
            get
            {
                return _Label9;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label9 = value;
            }
        }

        /// <summary>
        /// Here the moved handler is KeyPress, not Click, so keystrokes reach the handler only for
        /// the control currently stored.
        /// </summary>
        private System.Windows.Forms.NumericUpDown _NumericUpDown5;

        internal virtual System.Windows.Forms.NumericUpDown NumericUpDown5
        {
            get
            {
                return _NumericUpDown5;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // KeyPress handlers can set Handled to stop a character before the control accepts
                // it. The subscription made here decides which control is filtered.
                KeyPressEventHandler handler = NumericUpDown5_KeyPress;
                if (_NumericUpDown5 is object)
                {
                    _NumericUpDown5.KeyPress -= handler;
                }

                _NumericUpDown5 = value;
                if (_NumericUpDown5 is object)
                {
                    _NumericUpDown5.KeyPress += handler;
                }
            }
        }

        private System.Windows.Forms.Label _Label10;

        internal virtual System.Windows.Forms.Label Label10
        {
            get
            {
                return _Label10;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label10 = value;
            }
        }

        /// <summary>
        /// TextBox3 and TextBox2 follow the same KeyPress swap as NumericUpDown5.
        /// </summary>
        private System.Windows.Forms.TextBox _TextBox3;

        internal virtual System.Windows.Forms.TextBox TextBox3
        {
            get
            {
                return _TextBox3;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                KeyPressEventHandler handler = TextBox3_KeyPress;
                if (_TextBox3 is object)
                {
                    _TextBox3.KeyPress -= handler;
                }

                _TextBox3 = value;
                if (_TextBox3 is object)
                {
                    _TextBox3.KeyPress += handler;
                }
            }
        }

        private System.Windows.Forms.GroupBox _GroupBox1;

        internal virtual System.Windows.Forms.GroupBox GroupBox1
        {
            get
            {
                return _GroupBox1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _GroupBox1 = value;
            }
        }

        private System.Windows.Forms.Label _Label6;

        internal virtual System.Windows.Forms.Label Label6
        {
            get
            {
                return _Label6;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label6 = value;
            }
        }

        /// <summary>
        /// NumericUpDown4 repeats the KeyPress swap of NumericUpDown5.
        /// </summary>
        private System.Windows.Forms.NumericUpDown _NumericUpDown4;

        internal virtual System.Windows.Forms.NumericUpDown NumericUpDown4
        {
            get
            {
                return _NumericUpDown4;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                KeyPressEventHandler handler = NumericUpDown4_KeyPress;
                if (_NumericUpDown4 is object)
                {
                    _NumericUpDown4.KeyPress -= handler;
                }

                _NumericUpDown4 = value;
                if (_NumericUpDown4 is object)
                {
                    _NumericUpDown4.KeyPress += handler;
                }
            }
        }

        private System.Windows.Forms.Label _Label7;

        internal virtual System.Windows.Forms.Label Label7
        {
            get
            {
                return _Label7;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label7 = value;
            }
        }

        private System.Windows.Forms.TextBox _TextBox2;

        internal virtual System.Windows.Forms.TextBox TextBox2
        {
            get
            {
                return _TextBox2;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                KeyPressEventHandler handler = TextBox2_KeyPress;
                if (_TextBox2 is object)
                {
                    _TextBox2.KeyPress -= handler;
                }

                _TextBox2 = value;
                if (_TextBox2 is object)
                {
                    _TextBox2.KeyPress += handler;
                }
            }
        }

        private System.Windows.Forms.Label _Label17;

        internal virtual System.Windows.Forms.Label Label17
        {
            get
            {
                return _Label17;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label17 = value;
            }
        }

        /// <summary>
        /// Button8 repeats the Button7 pattern with its own click handler.
        /// </summary>
        private System.Windows.Forms.Button _Button8;

        internal virtual System.Windows.Forms.Button Button8
        {
            get
            {
                return _Button8;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = Button8_Click;
                if (_Button8 is object)
                {
                    _Button8.Click -= handler;
                }

                _Button8 = value;
                if (_Button8 is object)
                {
                    _Button8.Click += handler;
                }
            }
        }

        private System.Windows.Forms.Label _Label13;

        internal virtual System.Windows.Forms.Label Label13
        {
            get
            {
                return _Label13;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label13 = value;
            }
        }

        /// <summary>
        /// The only property here that moves two handlers at once. Both are detached from the old
        /// control and both are attached to the new one, so the two events never stay split between
        /// controls.
        /// </summary>
        private System.Windows.Forms.NumericUpDown _NumericUpDown6;

        internal virtual System.Windows.Forms.NumericUpDown NumericUpDown6
        {
            get
            {
                return _NumericUpDown6;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = NumericUpDown6_ValueChanged;
                // Separate local delegates because ValueChanged uses EventHandler while KeyPress
                // needs KeyPressEventHandler.
                KeyPressEventHandler keyPressEventHandler = NumericUpDown6_KeyPress;
                if (_NumericUpDown6 is object)
                {
                    _NumericUpDown6.ValueChanged -= handler;
                    _NumericUpDown6.KeyPress -= keyPressEventHandler;
                }

                // With null, neither event is reattached. ValueChanged also fires when code sets
                // Value, so programmatic changes reach the handler too.
                _NumericUpDown6 = value;
                if (_NumericUpDown6 is object)
                {
                    _NumericUpDown6.ValueChanged += handler;
                    _NumericUpDown6.KeyPress += keyPressEventHandler;
                }
            }
        }

        /// <summary>
        /// Label12, Label69 and Label70 only store the value, like the other labels.
        /// </summary>
        private System.Windows.Forms.Label _Label12;

        internal virtual System.Windows.Forms.Label Label12
        {
            get
            {
                return _Label12;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label12 = value;
            }
        }

        private System.Windows.Forms.Label _Label69;

        internal virtual System.Windows.Forms.Label Label69
        {
            get
            {
                return _Label69;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label69 = value;
            }
        }

        private System.Windows.Forms.Label _Label70;

        internal virtual System.Windows.Forms.Label Label70
        {
            get
            {
                return _Label70;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label70 = value;
            }
        }

        /// <summary>
        /// From here to the end the controls are bare fields. Assigning a field directly runs no
        /// setter, takes no lock and moves no event handler.
        /// </summary>
        private System.Windows.Forms.Button _Button10;


        /// <summary>
        /// Any event wiring for these controls has to be added explicitly with += on the field.
        /// Nothing in these declarations detaches a handler when a field is reassigned.
        /// </summary>
        private System.Windows.Forms.Label _Label71;


        private System.Windows.Forms.GroupBox _GroupBox5;


        private System.Windows.Forms.Label _Label1;


        private System.Windows.Forms.NumericUpDown _NumericUpDown1;


        private System.Windows.Forms.Label _Label2;


        private System.Windows.Forms.TextBox _TextBox1;


        private System.Windows.Forms.GroupBox _GroupBox6;


        private System.Windows.Forms.GroupBox _GroupBox7;


        private System.Windows.Forms.GroupBox _GroupBox8;


        private System.Windows.Forms.Button _Button1;


        private System.Windows.Forms.Button _Button2;


        private System.Windows.Forms.GroupBox _GroupBox9;


        private System.Windows.Forms.Label _Label3;


        private System.Windows.Forms.NumericUpDown _NumericUpDown2;


        private System.Windows.Forms.Label _Label4;


        private System.Windows.Forms.NumericUpDown _NumericUpDown3;


        private System.Windows.Forms.GroupBox _GroupBox10;


        private System.Windows.Forms.Label _Label8;


        private System.Windows.Forms.NumericUpDown _NumericUpDown10;


        private System.Windows.Forms.TextBox _TextBox4;


        private System.Windows.Forms.Label _Label5;


        private System.Windows.Forms.Label _Label11;


        private System.Windows.Forms.TextBox _TextBox5;


        private System.Windows.Forms.Label _Label18;


        private System.Windows.Forms.TextBox _TextBox6;


        private System.Windows.Forms.Label _Label20;


        private System.Windows.Forms.Label _Label23;


        private System.Windows.Forms.Label _Label24;


        private System.Windows.Forms.Label _Label25;


        private System.Windows.Forms.Label _Label19;


        private System.Windows.Forms.NumericUpDown _NumericUpDown7;


        private System.Windows.Forms.TextBox _TextBox10;


        private System.Windows.Forms.Label _Label21;


        private System.Windows.Forms.TextBox _TextBox11;


        private System.Windows.Forms.Label _Label22;


        private System.Windows.Forms.Label _Label26;


        /// <summary>
        /// Like every field in this run, this control reference is null until assigned.
        /// </summary>
        private System.Windows.Forms.PictureBox _PictureBox68;


        private System.Windows.Forms.NumericUpDown _NumericUpDown8;


        private System.Windows.Forms.Label _Label28;


        private System.Windows.Forms.Label _Label29;


        private System.Windows.Forms.NumericUpDown _NumericUpDown9;


        private System.Windows.Forms.Label _Label30;


        private System.Windows.Forms.NumericUpDown _NumericUpDown11;


        private System.Windows.Forms.GroupBox _GroupBox4;


        private System.Windows.Forms.Label _Label31;


        private System.Windows.Forms.TextBox _TextBox12;


        private System.Windows.Forms.Label _Label32;


        private System.Windows.Forms.TextBox _TextBox13;


        /// <summary>
        /// Button437 to Button433 are plain fields, so a click on them reaches a handler only if
        /// one is added to the field directly.
        /// </summary>
        private System.Windows.Forms.Label _Label274;


        private System.Windows.Forms.Button _Button437;


        private System.Windows.Forms.Button _Button436;


        private System.Windows.Forms.Button _Button435;


        private System.Windows.Forms.Button _Button434;


        private System.Windows.Forms.Button _Button433;


        private System.Windows.Forms.GroupBox _GroupBox3;


        private System.Windows.Forms.TextBox _TextBox14;


        private System.Windows.Forms.Label _Label27;


        private System.Windows.Forms.Label _Label33;


        private System.Windows.Forms.TextBox _TextBox15;


        private System.Windows.Forms.GroupBox _GroupBox11;


        private System.Windows.Forms.Label _Label34;


        private System.Windows.Forms.NumericUpDown _NumericUpDown12;


        private System.Windows.Forms.Label _Label35;


        private System.Windows.Forms.TextBox _TextBox16;


        private System.Windows.Forms.Label _Label37;


        private System.Windows.Forms.TextBox _TextBox18;


        /// <summary>
        /// Last control field of the class. Like the others in this run, it starts null and has no
        /// property that rewires events on assignment.
        /// </summary>
        private System.Windows.Forms.Label _Label38;









































        #endregion
    }
}
