/*
 * Builds the main form and keeps each designer control tied to its event handlers. The constructor
 * hooks the form's Load, Activated and Closing events and gives every drawing object and
 * fixed-size working array its starting value. It then calls InitializeComponent and passes the
 * thirteen print documents to ImprimanteMono.Pour. Each control property wraps a private backing
 * field; where a handler belongs to the control, the setter unhooks it from the control being
 * replaced and hooks it to the new one, so the handler follows whichever control is assigned.
 * Panels directly inside Panel1, and RichTextBox2, move to the front through PanneauDevant each
 * time they become visible.
 */
using System;
using System.Diagnostics;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
	public partial class Form1 : Form
    {

        /// <summary>
        /// Assigning a control moves the Click handler with it. The delegate built from
        /// Button532_Click compares equal to the one added earlier, because it has the same target
        /// and method. So the -= finds and removes it even though value0 is a new delegate instance
        /// on every call.
        /// </summary>
        internal virtual Button Button532
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Button532;
            }
            // Synchronized locks on this form instance for the whole setter, so two such setters
            // on the same form never interleave; the getter takes no lock.
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                EventHandler value0 = Button532_Click;
                // The null check covers two cases: the first assignment finds no old control to
                // unhook, and assigning null only unhooks the old one and hooks nothing.
                if (_Button532 != null)
                {
                    _Button532.Click -= value0;
                }

                // The field changes between the unhook and the hook. Reassigning the same button
                // therefore removes the subscription, then adds it back, leaving exactly one
                // Button532_Click subscription rather than two.
                _Button532 = value;
                if (_Button532 != null)
                {
                    _Button532.Click += value0;
                }

            }
        }

        /// <summary>
        /// No event is wired for this group box, so the setter only stores the reference.
        /// </summary>
        internal virtual GroupBox GroupBox140
        {
            [DebuggerNonUserCode()]
            get
            {
                return _GroupBox140;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                _GroupBox140 = value;
            }
        }

        /// <summary>
        /// Same swap with Button533_Click: exactly one subscription stays on the current button,
        /// and a replaced button no longer calls back into this form.
        /// </summary>
        internal virtual Button Button533
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Button533;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                // A fresh delegate each time is enough for removal, since delegate equality
                // compares target and method, not identity.
                EventHandler value0 = Button533_Click;
                if (_Button533 != null)
                {
                    _Button533.Click -= value0;
                }

                _Button533 = value;
                if (_Button533 != null)
                {
                    _Button533.Click += value0;
                }

            }
        }

        /// <summary>
        /// Button534_Click follows whichever button is assigned; setting null leaves the previous
        /// button with no call into this handler.
        /// </summary>
        internal virtual Button Button534
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Button534;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                EventHandler value0 = Button534_Click;
                if (_Button534 != null)
                {
                    _Button534.Click -= value0;
                }

                _Button534 = value;
                if (_Button534 != null)
                {
                    _Button534.Click += value0;
                }

            }
        }

        /// <summary>
        /// Removal runs before the field changes, so Button535_Click is taken off the old button
        /// and not off the incoming one.
        /// </summary>
        internal virtual Button Button535
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Button535;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                EventHandler value0 = Button535_Click;
                if (_Button535 != null)
                {
                    _Button535.Click -= value0;
                }

                _Button535 = value;
                if (_Button535 != null)
                {
                    _Button535.Click += value0;
                }

            }
        }

        /// <summary>
        /// Button536_Click is wired through the same unhook, store, hook sequence.
        /// </summary>
        internal virtual Button Button536
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Button536;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                EventHandler value0 = Button536_Click;
                if (_Button536 != null)
                {
                    _Button536.Click -= value0;
                }

                _Button536 = value;
                if (_Button536 != null)
                {
                    _Button536.Click += value0;
                }

            }
        }

        /// <summary>
        /// Button537_Click stays attached to at most one button at a time through this property.
        /// </summary>
        internal virtual Button Button537
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Button537;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                EventHandler value0 = Button537_Click;
                if (_Button537 != null)
                {
                    _Button537.Click -= value0;
                }

                _Button537 = value;
                if (_Button537 != null)
                {
                    _Button537.Click += value0;
                }

            }
        }

        /// <summary>
        /// MenuItem raises Click like a Button does, so MenuItem55_Click is moved with the same
        /// unhook, then hook.
        /// </summary>
        internal virtual MenuItem MenuItem55
        {
            [DebuggerNonUserCode()]
            get
            {
                return _MenuItem55;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                EventHandler value0 = MenuItem55_Click;
                if (_MenuItem55 != null)
                {
                    _MenuItem55.Click -= value0;
                }

                _MenuItem55 = value;
                if (_MenuItem55 != null)
                {
                    _MenuItem55.Click += value0;
                }

            }
        }



        /// <summary>
        /// MenuItem99_Click follows the assigned menu item; a null assignment detaches it from the
        /// old item only.
        /// </summary>
        internal virtual MenuItem MenuItem99
        {
            [DebuggerNonUserCode()]
            get
            {
                return _MenuItem99;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                EventHandler value0 = MenuItem99_Click;
                if (_MenuItem99 != null)
                {
                    _MenuItem99.Click -= value0;
                }

                _MenuItem99 = value;
                if (_MenuItem99 != null)
                {
                    _MenuItem99.Click += value0;
                }

            }
        }

        /// <summary>
        /// Button538 wires Button538_Click the same way, one subscription on the current button.
        /// </summary>
        internal virtual Button Button538
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Button538;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                EventHandler value0 = Button538_Click;
                if (_Button538 != null)
                {
                    _Button538.Click -= value0;
                }

                _Button538 = value;
                if (_Button538 != null)
                {
                    _Button538.Click += value0;
                }

            }
        }

        /// <summary>
        /// Button487_Click is moved from the replaced button to the new one.
        /// </summary>
        internal virtual Button Button487
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Button487;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                EventHandler value0 = Button487_Click;
                if (_Button487 != null)
                {
                    _Button487.Click -= value0;
                }

                _Button487 = value;
                if (_Button487 != null)
                {
                    _Button487.Click += value0;
                }

            }
        }

        /// <summary>
        /// Order matters here. Form events are hooked first, then every field below gets its value,
        /// and only then does InitializeComponent run. Handlers that the property setters attach
        /// during that call therefore already find these arrays, pens and bitmaps in place.
        /// </summary>
        public Form1()
        {
            Load += Form1_Load;
            Activated += Form1_activate;
            Closing += Form1_Closing;
            __ENCAddToList(this);
            // srcBmp is a 10 by 10 bitmap. graphst and srcMem are two separate Graphics objects
            // over that same bitmap, so drawing through either one changes the same pixels.
            srcBmp = new Bitmap(10, 10);
            graphst = Graphics.FromImage(srcBmp);
            srcMem = Graphics.FromImage(srcBmp);
            // Array lengths are one past the largest index wanted: new double[201] takes indexes 0
            // to 200. Later sizes are written as N + 1 for the same reason; for example, Plq1 at
            // [100 + 1, 3 + 1] accepts the index [100, 3].
            Macro = new double[201];
            Macro1 = new double[201];
            Macro2 = new double[201];
            IlyaDesModifs = 0;
            pixelPmm = 3.937;
            convrgb = new int[60];
            // rgbstand is 256 by 4 doubles, zero-filled like every numeric array here until other
            // code writes to it.
            rgbstand = new double[256, 4];
            Rot1 = 6;
            Ra2 = 35d;
            Ra1 = 20d;
            Ra3 = 1d;
            ZoomTxt2 = 1d;
            RatioBase = 1d;
            zoom = 0.06;
            Loupe = 8d;
            ZoomMid = "";
            rech = 8;
            // rech2 is half of rech, rounded: 8 / 2.0 = 4.0 gives 4. Math.Round sends halves to
            // the even neighbour, so a rech of 5 would give 2 and a rech of 7 would give 4. It is
            // computed once here, so a later change to rech leaves rech2 untouched.
            rech2 = checked((int)System.Math.Round(rech / 2.0));
            typdess = "3D";
            // epu, epuAR1 and epuAR2 share the shape [50001, 14]: 50,001 × 14 = 700,014 doubles
            // each, about 5.6 MB per array.
            epu = new double[50001, 13 + 1];
            epuAR1 = new double[50001, 13 + 1];
            epuAR2 = new double[50001, 13 + 1];
            // axy holds 200,001 × 8 = 1,600,008 doubles, about 12.8 MB, allocated as soon as the
            // form is built.
            axy = new double[200001, 8];
            axym = new double[100001, 9];
            Ndecimale = 0;
            PointsVus = 1;
            LignesVues = 1;
            Cote3dVu = 1;
            CotaVue3Dpasvu = 1;
            LigneP = new double[40001, 10 + 1];
            // String arrays start with every element null, not empty. Reading LigneS, LigneC or
            // any other string table here before it is written yields null.
            LigneS = new string[10001, 10 + 1];
            LigneC = new string[1001, 10 + 1];
            Plq1 = new double[100 + 1, 3 + 1];
            Plq2 = new double[100 + 1, 3 + 1];
            Mur1 = new double[100 + 1, 9 + 1];
            IntMur1 = new double[100 + 1, 3 + 1];
            C3d = new double[300 + 1, 3 + 1];
            Fait = new double[1000 + 1];
            Rpx = new double[20 + 1];
            Rpy = new double[20 + 1];
            Rpz = new double[20 + 1];
            Rpsl = new double[20 + 1];
            // Pens and brushes are created once with their starting colours and widths. They are
            // shared objects, so a later change to, say, myPen.Color affects every drawing that
            // uses myPen from then on.
            myPen = new Pen(Color.Red, 1.0f);
            drawBrush = new SolidBrush(Color.Red);
            drawBrush0 = new SolidBrush(Color.White);
            myPenSOS = new Pen(Color.Red, 1.0f);
            myPenBlack = new Pen(Color.Black, 3.0f);
            // PenEla is a light grey made from three equal components of 214 out of 255.
            PenEla = new Pen(Color.FromArgb(214, 214, 214), 1.0f);
            PenEffa = new Pen(Color.Black, 1.0f);
            penfill = new SolidBrush(Color.Black);
            PlumeFill = new SolidBrush(Color.Black);
            PlumeEdge = new Pen(Color.Black, 1.0f);
            PlumeBarre = new Pen(Color.White, 1.0f);
            PlumePolyg = new Pen(Color.White, 1.0f);
            PenFlash = new Pen(Color.FromArgb(0, 255, 0), 1.0f);
            PlumePTs = new Pen(Color.White, 1.0f);
            FillBrush = new SolidBrush(Color.BlueViolet);
            // TraitPointi and TraitMixte are plain float arrays; they change nothing until some
            // pen is given them.
            TraitPointi = new float[] { 2f, 5f };
            TraitMixte = new float[] { 5f, 5f, 15f, 5f };
            taillePT = 2;
            taillePTi = 2;
            taillePT_gl = 1d;
            taillePTs = 2;
            Flash1 = 3;
            Flash2 = 8;
            PlumeEnCours = 1;
            LigneEnCours = 1;
            EpEnCours = 1;
            FontEnCours = "Arial";
            CsizeEnCours = 10;
            // PenFont and PenFont0 are built from FontEnCours and CsizeEnCours as they stand here:
            // Arial at 10 points, regular and bold. A Font cannot be altered after creation, so
            // changing those two fields later leaves these fonts as they are.
            PenFont = new Font(FontEnCours, CsizeEnCours, FontStyle.Regular);
            PenFont0 = new Font(FontEnCours, CsizeEnCours, FontStyle.Bold);
            Pb1LX = 104;
            Pb1LY = 64;
            Pb1X = 116;
            Pb1Y = 16;
            // BMP and BMP1 are fixed at 1920 by 1200 pixels, and drawing beyond that area through
            // graph or graph2 is clipped. At the default 32 bits per pixel each takes 1920 × 1200
            // × 4 = 9,216,000 bytes.
            BMP = new Bitmap(1920, 1200);
            BMP1 = new Bitmap(1920, 1200);
            graph = Graphics.FromImage(BMP);
            graph2 = Graphics.FromImage(BMP1);
            py = new double[20 + 1, 2 + 1];
            pyp = new int[20 + 1, 2 + 1];
            Pg3d = new double[20 + 1, 3 + 1];
            Pg3ds = new double[20 + 1, 3 + 1];
            // Polyg, PolygAR1 and PolygAR2 each hold 350,001 doubles, about 2.8 MB apiece.
            Polyg = new double[350000 + 1];
            PolygAR1 = new double[350000 + 1];
            PolygAR2 = new double[350000 + 1];
            IPolyg = new double[250000 + 1];
            PolyV = new double[5000 + 1];
            TailleS1 = 2;
            LRappel = 3;
            Co3 = new double[20001];
            Co3s = new double[20001];
            Co3sAR1 = new double[20001];
            Co3sAR2 = new double[20001];
            MatCo3 = new double[100001];
            Degrade = 1;
            Topcon = new double[1000 + 1, 4 + 1];
            TopCla1 = new double[500 + 1, 3 + 1];
            TopCla2 = new double[500 + 1, 3 + 1];
            Ut = new double[350001];
            TopExp = new string[1001];
            sybdo = new string[9001];
            syb1 = 0;
            pendefaut = 6;
            lpado = new string[500 + 1, 2 + 1];
            Lpa1 = 0;
            Wh = new double[500 + 1, 3 + 1];
            listepara = new string[200 + 1, 3 + 1];
            listere = new string[200 + 1, 3 + 1];
            ligneOB = "";
            m3d = new double[20 + 1, 3 + 1];
            agob = 0.0;
            fait1 = new int[257 + 1];
            Aghpre = 0.0;
            Agvx = 0.0;
            Agvy = 0.0;
            Agsyh = 0.0;
            Peri = new string[300 + 1, 170 + 1];
            Cob3D = new string[10000 + 1];
            OBxyz = new double[50 + 1, 3 + 1];
            rapiL = new double[5000 + 1, 12 + 1];
            // rapiP is [501, 64]: its second index runs 0 to 63.
            rapiP = new double[500 + 1, 63 + 1];
            repereXYZ = new double[500 + 1, 4 + 1];
            bDXF = 29;
            // Pdxf is a 20,001 by 64 table of string references, all null at first.
            Pdxf = new string[20000 + 1, 63 + 1];
            PdxfRes = new string[3000 + 1, 10 + 1];
            poly = new double[20 + 1, 3 + 1];
            E1 = new double[300 + 1, 3 + 1];
            TransTekla = new double[200 + 1, 13 + 1];
            // Pex, PexAR1, PexAR2 and, further down, PexList and MatPex all have this shape: 2,501
            // × 101 = 252,601 doubles, about 2 MB each.
            Pex = new double[2500 + 1, 100 + 1];
            PexAR1 = new double[2500 + 1, 100 + 1];
            PexAR2 = new double[2500 + 1, 100 + 1];
            f = new double[40 + 1, 3 + 1];
            // Faces is three-dimensional, [13, 5, 4], unlike the two-dimensional tables around it.
            Faces = new double[12 + 1, 4 + 1, 3 + 1];
            CouFaces = new double[12 + 1, 4 + 1];
            PexList = new double[2500 + 1, 100 + 1];
            PexT = new double[500 + 1, 7 + 1];
            SerieBar = new double[30 + 1];
            PexV = new double[2500 + 1];
            PexPL = new double[2500 + 1];
            PexLO = new double[2500 + 1];
            PexTR = new double[2500 + 1];
            PexQQ = new double[2500 + 1];
            Pointi = new double[30000 + 1, 5 + 1];
            Pointi2 = new double[10000 + 1, 4 + 1];
            MatPex = new double[2500 + 1, 100 + 1];
            TriPex = new double[500 + 1, 100 + 1];
            SelecBarre = new double[200 + 1];
            FiltreLs = new string[8, 4 + 1];
            Qta = new string[1000 + 1, 7 + 1];
            RepNum = new double[4];
            // Bd is [101, 661], 66,761 doubles, so its second index reaches 660.
            Bd = new double[100 + 1, 660 + 1];
            B3d = new double[50 + 1, 3 + 1];
            O3d = new double[40 + 1, 12 + 1];
            Tol = new double[5000 + 1, 70 + 1];
            Bitolu = new double[100 + 1];
            TypCalepi = new double[10 + 1];
            Nt = new double[5000 + 1, 5 + 1];
            Ntt = new double[5000 + 1, 5 + 1];
            Lot = new double[40 + 1, 20 + 1];
            ListePlan = new double[100 + 1];
            Bicodo = new string[256 + 1];
            Bitodo = new string[100 + 1];
            Orbico = new string[100 + 1, 2 + 1];
            TailleNoeud = 6;
            TailleNoeud2 = 5;
            TailleSupport = 16;
            TailleArtic = 4;
            TailleGliss = 4;
            TailleSupport2 = 8;
            TailleBarre = 7;
            TaillePonc = 30;
            TailleUnif = 20;
            EpTraitIsi = 2;
            TaFl = 6;
            NN3d = new double[200 + 1, 3 + 1];
            NN3dSOS = new double[200 + 1, 3 + 1];
            NN2d = new double[200 + 1, 2 + 1];
            NN1 = new double[200 + 1, 2 + 1];
            BB1 = new double[300 + 1, 2 + 1];
            Bselec = new double[300 + 1, 2 + 1];
            TEN = new double[300 + 1, 2 + 1];
            Inter = new double[100 + 1, 2 + 1];
            Cs = new double[10 + 1, 12 + 1];
            NS1 = new double[30 + 1];
            DN1 = new double[200 + 1, 2 + 1];
            AR1 = new double[300 + 1, 2 + 1];
            TB1 = new double[300 + 1];
            CR1 = new double[100 + 1, 30 + 1];
            CR2 = new double[30 + 1];
            CH1 = new double[4800 + 1];
            CB1 = new double[10000 + 1, 3 + 1];
            // Sisi is [21, 65001]: 1,365,021 doubles, about 10.9 MB.
            Sisi = new double[20 + 1, 65000 + 1];
            Maxdep = new double[200 + 1, 4 + 1];
            Nxya = new double[200 + 1, 2 + 1];
            Q37 = new double[300 + 1, 37 + 1];
            Cci = new double[36000 + 1];
            Cfi = new double[12000 + 1];
            // Ana is three-dimensional: 11 × 51 × 41 = 23,001 doubles.
            Ana = new double[10 + 1, 50 + 1, 40 + 1];
            PosiAna = new double[50 + 1, 6 + 1];
            TB1modi = new double[300 + 1];
            CH1fait = new double[800 + 1];
            CbE = new double[10000 + 1];
            Nxyb = new double[200 + 1, 2 + 1];
            MemBa = new double[300 + 1, 4 + 1];
            Rn1 = new double[200 + 1];
            Rn11 = new double[200 + 1];
            On1 = new double[200 + 1, 2 + 1];
            On2 = new double[200 + 1, 2 + 1];
            Afi = new double[4 + 1];
            On3 = new double[200 + 1, 3 + 1];
            GeoIsi = new double[20 + 1];
            Vgd = new double[200 + 1, 5 + 1];
            Vgs = new double[500 + 1, 5 + 1];
            Vg = new double[200 + 1, 2 + 1];
            RacLab = new double[8 + 1];
            Edo = new string[10 + 1];
            Ccdo = new string[30 + 1];
            SisiCcdo = new string[20 + 1, 30 + 1];
            SisiHypodo = new string[20 + 1, 100 + 1];
            Csdo = new string[10 + 1, 12 + 1];
            Nlab = new string[8 + 1, 3 + 1];
            Libe = new string[20 + 1];
            Mdn = new double[4000 + 1, 4 + 1];
            // Mdp holds 200,001 × 5 = 1,000,005 doubles, about 8 MB.
            Mdp = new double[200000 + 1, 4 + 1];
            Men = new double[12000 + 1, 9 + 1];
            // Mef is the largest table here: 400,001 × 21 = 8,400,021 doubles, 67,200,168 bytes,
            // allocated when the form is built.
            Mef = new double[400000 + 1, 20 + 1];
            Mdc = new double[4000 + 1, 5 + 1];
            Ns30 = new double[6 + 1];
            Ch = new double[4 + 1, 2 + 1];
            AccuN = new double[100 + 1, 6 + 1];
            CatPsi = new double[10 + 1, 2 + 1];
            CcPsi = new double[30 + 1, 3 + 1];
            Chp = new int[4 + 1, 2 + 1];
            // MemDo is [42, 201] strings, with every cell null until written.
            MemDo = new string[41 + 1, 200 + 1];
            Biacdo = new string[100 + 1];
            BiacdoB = new string[200 + 1];
            MacroV = new double[70 + 1];
            Fi = new double[100 + 1];
            CcRacc = new double[30 + 1];
            CcRacc2 = new double[30 + 1];
            MemCo = new double[30 + 1, 41 + 1];
            Biac = new double[100 + 1, 50 + 1];
            BiacB = new double[200 + 1, 50 + 1];
            PexBloc = new double[200 + 1, 100 + 1];
            EpuBloc = new double[200 + 1];
            EpuGen = new double[200 + 1, 13 + 1];
            GrL = new double[100 + 1];
            GrT = new double[100 + 1];

            // The table-drawing font and colours are created last, just before the controls are
            // built.
            FontTab = new Font("Lucida Console", 6f, FontStyle.Regular);
            LineTab = new Pen(Color.DarkGreen, 1.0f);
            EcriTab1 = new SolidBrush(Color.Firebrick);
            EcriTab2 = new SolidBrush(Color.DarkGreen);
            FillTab = new SolidBrush(Color.Silver);
            FillTab2 = new SolidBrush(Color.WhiteSmoke);
            // When InitializeComponent assigns a control through one of the properties in this
            // file, that setter attaches the control's handler. Button1_Click,
            // NumericUpDown1_ValueChanged and the others are therefore live once this returns.
            InitializeComponent();
            // Under Mono the print jobs reach the printer and the preview through ImprimanteMono.
            ImprimanteMono.Pour(PrintDocument1, PrintDocument2, PrintDocument3, PrintDocument4, PrintDocument5, PrintDocument6, PrintDocument7, PrintDocument8, PrintDocument9, PrintDocument10, PrintDocument11, PrintDocument12, PrintDocument13);
            // Panels open each other both ways, so no Controls.Add order holds: a panel of Panel1, or
            // the report, comes in front of those left open as it is shown; a launcher that shows
            // again a panel still open calls PanneauDevant itself.
            foreach (Control c in Panel1.Controls)
                if (c is Panel || c == RichTextBox2)
                    c.VisibleChanged += PanneauDevant;
        }

        /// <summary>
        /// This runs on both showing and hiding. Only a control that reports Visible true is moved
        /// to the front of its parent's z-order; a hidden one keeps its place. Visible reports
        /// false while any parent is hidden, so a change seen while Panel1 is hidden brings nothing
        /// forward.
        /// </summary>
        private void PanneauDevant(object sender, EventArgs e)
        {
            if (((Control)sender).Visible)
                ((Control)sender).BringToFront();
        }

        /// <summary>
        /// disposing is true on an explicit Dispose call and false from the finalizer. Only the
        /// first case releases components, while base.Dispose runs in both.
        /// </summary>
        [DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                // components stays null when the designer placed nothing in it, hence the check.
                if (components != null)
                {
                    components.Dispose();
                }
            }

            base.Dispose(disposing);
        }

        

        /// <summary>
        /// Only MouseWheel is hooked on Panel1 here. The VisibleChanged wiring of its child panels
        /// happens in the constructor, over whatever children Panel1 holds at that moment, so
        /// children added later are not hooked.
        /// </summary>
        internal virtual Panel Panel1
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Panel1;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                MouseEventHandler value0 = panel1_MouseWheel;
                if (_Panel1 != null)
                {
                    _Panel1.MouseWheel -= value0;
                }

                _Panel1 = value;
                if (_Panel1 != null)
                {
                    _Panel1.MouseWheel += value0;
                }

            }
        }

        /// <summary>
        /// Four mouse handlers move together. All four come off the old picture box before the
        /// field changes, and all four go on the new one, so a swap never leaves the old box partly
        /// wired.
        /// </summary>
        internal virtual PictureBox PictureBox1
        {
            [DebuggerNonUserCode()]
            get
            {
                return _PictureBox1;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                // Each delegate is made from its matching method: the wheel goes to
                // picturebox1_Mousewheel, and down, move and up to their own handlers.
                MouseEventHandler value0 = picturebox1_MouseMove, value1 = picturebox1_MouseDown, value2 = picturebox1_Mousewheel, value3 = picturebox1_MouseUp;
                if (_PictureBox1 != null)
                {
                    _PictureBox1.MouseMove -= value0;
                    _PictureBox1.MouseDown -= value1;
                    _PictureBox1.MouseWheel -= value2;
                    _PictureBox1.MouseUp -= value3;
                }

                _PictureBox1 = value;
                if (_PictureBox1 != null)
                {
                    _PictureBox1.MouseMove += value0;
                    _PictureBox1.MouseDown += value1;
                    _PictureBox1.MouseWheel += value2;
                    _PictureBox1.MouseUp += value3;
                }

            }
        }

        /// <summary>
        /// The menu container itself carries no handler; menu items get their Click wiring through
        /// their own properties.
        /// </summary>
        internal virtual MainMenu MainMenu1
        {
            [DebuggerNonUserCode()]
            get
            {
                return _MainMenu1;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                _MainMenu1 = value;
            }
        }

        /// <summary>
        /// Unlike MenuItem2 and MenuItem3, no Click handler is kept here; storing the reference is
        /// all the setter does.
        /// </summary>
        internal virtual MenuItem MenuItem1
        {
            [DebuggerNonUserCode()]
            get
            {
                return _MenuItem1;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                _MenuItem1 = value;
            }
        }

        /// <summary>
        /// ValueChanged, not Click, is the event kept here. It is raised whenever Value changes,
        /// including changes made from code, not only by the user.
        /// </summary>
        internal virtual NumericUpDown NumericUpDown1
        {
            [DebuggerNonUserCode()]
            get
            {
                return _NumericUpDown1;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                EventHandler value0 = NumericUpDown1_ValueChanged;
                if (_NumericUpDown1 != null)
                {
                    _NumericUpDown1.ValueChanged -= value0;
                }

                _NumericUpDown1 = value;
                if (_NumericUpDown1 != null)
                {
                    _NumericUpDown1.ValueChanged += value0;
                }

            }
        }

        /// <summary>
        /// Button1_Click is moved onto each newly assigned button and taken off the previous one.
        /// </summary>
        internal virtual Button Button1
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Button1;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                EventHandler value0 = Button1_Click;
                if (_Button1 != null)
                {
                    _Button1.Click -= value0;
                }

                _Button1 = value;
                if (_Button1 != null)
                {
                    _Button1.Click += value0;
                }

            }
        }

        /// <summary>
        /// A plain container with nothing wired, so only the field is stored.
        /// </summary>
        internal virtual GroupBox GroupBox1
        {
            [DebuggerNonUserCode()]
            get
            {
                return _GroupBox1;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                _GroupBox1 = value;
            }
        }

        /// <summary>
        /// MenuItem2_Click follows the assigned item; null detaches it without attaching anything.
        /// </summary>
        internal virtual MenuItem MenuItem2
        {
            [DebuggerNonUserCode()]
            get
            {
                return _MenuItem2;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                EventHandler value0 = MenuItem2_Click;
                if (_MenuItem2 != null)
                {
                    _MenuItem2.Click -= value0;
                }

                _MenuItem2 = value;
                if (_MenuItem2 != null)
                {
                    _MenuItem2.Click += value0;
                }

            }
        }

        /// <summary>
        /// MenuItem3_Click is wired by the same unhook, store, hook sequence.
        /// </summary>
        internal virtual MenuItem MenuItem3
        {
            [DebuggerNonUserCode()]
            get
            {
                return _MenuItem3;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                EventHandler value0 = MenuItem3_Click;
                if (_MenuItem3 != null)
                {
                    _MenuItem3.Click -= value0;
                }

                _MenuItem3 = value;
                if (_MenuItem3 != null)
                {
                    _MenuItem3.Click += value0;
                }

            }
        }

        /// <summary>
        /// Nothing wired: the setter just stores the group box.
        /// </summary>
        internal virtual GroupBox GroupBox2
        {
            [DebuggerNonUserCode()]
            get
            {
                return _GroupBox2;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                _GroupBox2 = value;
            }
        }

        /// <summary>
        /// Label1 has no handler; the property only holds the reference.
        /// </summary>
        internal virtual Label Label1
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label1;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                _Label1 = value;
            }
        }

        /// <summary>
        /// GroupBox3 has no handler either.
        /// </summary>
        internal virtual GroupBox GroupBox3
        {
            [DebuggerNonUserCode()]
            get
            {
                return _GroupBox3;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                _GroupBox3 = value;
            }
        }

        /// <summary>
        /// Button4_Click is removed from the outgoing button before the field changes, then added
        /// to the incoming one.
        /// </summary>
        internal virtual Button Button4
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Button4;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                EventHandler value0 = Button4_Click;
                if (_Button4 != null)
                {
                    _Button4.Click -= value0;
                }

                _Button4 = value;
                if (_Button4 != null)
                {
                    _Button4.Click += value0;
                }

            }
        }

        /// <summary>
        /// Button5_Click ends with a single subscription on whichever button is current.
        /// </summary>
        internal virtual Button Button5
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Button5;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                EventHandler value0 = Button5_Click;
                if (_Button5 != null)
                {
                    _Button5.Click -= value0;
                }

                _Button5 = value;
                if (_Button5 != null)
                {
                    _Button5.Click += value0;
                }

            }
        }

        /// <summary>
        /// Button6_Click is moved the same way; assigning the same button twice still leaves one
        /// subscription.
        /// </summary>
        internal virtual Button Button6
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Button6;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                EventHandler value0 = Button6_Click;
                if (_Button6 != null)
                {
                    _Button6.Click -= value0;
                }

                _Button6 = value;
                if (_Button6 != null)
                {
                    _Button6.Click += value0;
                }

            }
        }

        /// <summary>
        /// Button7_Click is detached from a replaced button so that button no longer reaches this
        /// form.
        /// </summary>
        internal virtual Button Button7
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Button7;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                EventHandler value0 = Button7_Click;
                if (_Button7 != null)
                {
                    _Button7.Click -= value0;
                }

                _Button7 = value;
                if (_Button7 != null)
                {
                    _Button7.Click += value0;
                }

            }
        }

        /// <summary>
        /// StatusBar1 only stores the reference; no events are wired.
        /// </summary>
        internal virtual StatusBar StatusBar1
        {
            [DebuggerNonUserCode()]
            get
            {
                return _StatusBar1;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                _StatusBar1 = value;
            }
        }

        /// <summary>
        /// GroupBox4 only stores the reference.
        /// </summary>
        internal virtual GroupBox GroupBox4
        {
            [DebuggerNonUserCode()]
            get
            {
                return _GroupBox4;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                _GroupBox4 = value;
            }
        }

        /// <summary>
        /// Button9_Click follows the assigned button.
        /// </summary>
        internal virtual Button Button9
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Button9;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                EventHandler value0 = Button9_Click;
                if (_Button9 != null)
                {
                    _Button9.Click -= value0;
                }

                _Button9 = value;
                if (_Button9 != null)
                {
                    _Button9.Click += value0;
                }

            }
        }

        /// <summary>
        /// Button10_Click is swapped by the same pattern.
        /// </summary>
        internal virtual Button Button10
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Button10;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                EventHandler value0 = Button10_Click;
                if (_Button10 != null)
                {
                    _Button10.Click -= value0;
                }

                _Button10 = value;
                if (_Button10 != null)
                {
                    _Button10.Click += value0;
                }

            }
        }

        /// <summary>
        /// Button11_Click is swapped by the same pattern.
        /// </summary>
        internal virtual Button Button11
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Button11;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                EventHandler value0 = Button11_Click;
                if (_Button11 != null)
                {
                    _Button11.Click -= value0;
                }

                _Button11 = value;
                if (_Button11 != null)
                {
                    _Button11.Click += value0;
                }

            }
        }

        /// <summary>
        /// Button12_Click is swapped by the same pattern.
        /// </summary>
        internal virtual Button Button12
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Button12;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                EventHandler value0 = Button12_Click;
                if (_Button12 != null)
                {
                    _Button12.Click -= value0;
                }

                _Button12 = value;
                if (_Button12 != null)
                {
                    _Button12.Click += value0;
                }

            }
        }

        /// <summary>
        /// Button8_Click is wired here, following the assigned button like the others.
        /// </summary>
        internal virtual Button Button8
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Button8;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                EventHandler value0 = Button8_Click;
                if (_Button8 != null)
                {
                    _Button8.Click -= value0;
                }

                _Button8 = value;
                if (_Button8 != null)
                {
                    _Button8.Click += value0;
                }

            }
        }

        /// <summary>
        /// MenuItem6_Click moves with the assigned menu item.
        /// </summary>
        internal virtual MenuItem MenuItem6
        {
            [DebuggerNonUserCode()]
            get
            {
                return _MenuItem6;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                EventHandler value0 = MenuItem6_Click;
                if (_MenuItem6 != null)
                {
                    _MenuItem6.Click -= value0;
                }

                _MenuItem6 = value;
                if (_MenuItem6 != null)
                {
                    _MenuItem6.Click += value0;
                }

            }
        }

        /// <summary>
        /// MenuItem8 keeps no handler, so the setter only stores it.
        /// </summary>
        internal virtual MenuItem MenuItem8
        {
            [DebuggerNonUserCode()]
            get
            {
                return _MenuItem8;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                _MenuItem8 = value;
            }
        }
    }
}
