/*
 * Collects the loads for a roof: span and a continuity coefficient, permanent weights, a snow zone
 * with an altitude, and a wind zone with a site coefficient. The user moves from field to field
 * with Enter. Each KeyPress handler passes focus to the next control, and some of them also show a
 * help picture through Aide. The snow and wind zones are picked in the CarteNeige and CarteVent
 * dialogs, which leave their codes in Module1.Hypodo[18] and Hypodo[24]. CalNeige and CalVent turn
 * the zone code held in qdo into loads and pressures. Button2_Click checks the inputs and writes
 * the results into fixed slots of the shared Hypodo array, and it enables Button3 only when every
 * check passes; Button3 then closes the form with Module1.ChargesFait set to 1.
 */
namespace DravaVia
{
    /// <summary>
    /// The form has no control box, so its buttons are the way out. The caller learns the outcome
    /// from Module1.ChargesFait: -1 while the form is open, 1 after "OK et Suite" and -11 after
    /// "Abandon".
    /// </summary>
    public class Charges : System.Windows.Forms.Form
    {
        /// <summary>
        /// Zone code handed to CalNeige (copied from Hypodo[18]) or to CalVent (copied from
        /// Hypodo[24]). Both uses share this one field, so every caller sets it just before its
        /// call and the previous value is never relied on.
        /// </summary>
        private string qdo;
        /// <summary>
        /// Name of the help picture that Aide loads from the "aide" folder under
        /// Module1.dossinstal. Callers set it immediately before each call to Aide.
        /// </summary>
        private string AideDO2;
        /// <summary>
        /// Normal snow load in kg/m² set by CalNeige from the zone table plus the altitude band.
        /// Unlike Neigext, it is not rounded.
        /// </summary>
        private double Neige;
        /// <summary>
        /// Extreme snow load set by CalNeige. It is rounded to a whole number as the last step of
        /// that method, so the ratios in Button2_Click divide a rounded value.
        /// </summary>
        private double Neigext;
        /// <summary>
        /// Accidental snow load taken straight from the zone table in CalNeige. The altitude bands
        /// never add to it, and zones A1, C1 and E set it to 0.
        /// </summary>
        private double Naccid;
        /// <summary>
        /// Altitude in metres copied from NumericUpDown6. It must be assigned before CalNeige runs,
        /// because the altitude bands read it.
        /// </summary>
        private double Alti;
        /// <summary>
        /// Ratio of extreme to normal snow, rounded to two decimals in Button2_Click. It is
        /// compared with Cf2, and the larger of the two becomes Hypodo[23].
        /// </summary>
        private double Cf1;
        /// <summary>
        /// Ratio of accidental to normal snow, rounded to two decimals. It is 0 for the zones whose
        /// accidental load is 0, so Cf1 then wins the comparison.
        /// </summary>
        private double Cf2;
        /// <summary>
        /// Base pressure that CalVent picks from the wind zone codes "1" to "5", before the site
        /// coefficient is applied.
        /// </summary>
        private double Pbase;
        /// <summary>
        /// Pbase times Csite, rounded to one decimal. Both wind speeds are derived from it, and
        /// Button2_Click stores it as Hypodo[26].
        /// </summary>
        private double PbaseS;
        /// <summary>
        /// Site coefficient read from NumericUpDown42. The control limits it to 0.8–1.35 in steps
        /// of 0.05, with 1 as the default.
        /// </summary>
        private double Csite;
        /// <summary>
        /// First speed computed by CalVent from PbaseS; stored as Hypodo[27].
        /// </summary>
        private double Vn;
        /// <summary>
        /// Second speed computed by CalVent from 1.75 times PbaseS; stored as Hypodo[28].
        /// </summary>
        private double Ve;
        /// <summary>
        /// Width and height of the help picture, read after the image is loaded. Because the
        /// picture box auto-sizes, these follow the image's own size.
        /// </summary>
        private int XpixOB2;
        private int YpixOB2;
        /// <summary>
        /// Position given to the help picture. PobLY2 is always 0 (the top edge), and PobLX2 is the
        /// client width minus the picture width.
        /// </summary>
        private int PobLX2;
        private int PobLY2;
        /// <summary>
        /// Client width of the form at the moment Aide runs.
        /// </summary>
        private int XpixOB3;
        /// <summary>
        /// Designer container released in Dispose; it stays null when the designer adds no
        /// components to it.
        /// </summary>
        private System.ComponentModel.IContainer components;
        /// <summary>
        /// Backing field of the "OK et Suite" button. Its property setter attaches Button3_Click.
        /// </summary>
        private System.Windows.Forms.Button _Button3;
        private System.Windows.Forms.GroupBox _GroupBox2;
        private System.Windows.Forms.Label _Label9;
        private System.Windows.Forms.NumericUpDown _NumericUpDown5;
        private System.Windows.Forms.Label _Label10;
        private System.Windows.Forms.TextBox _TextBox3;
        private System.Windows.Forms.GroupBox _GroupBox1;
        private System.Windows.Forms.Label _Label6;
        private System.Windows.Forms.NumericUpDown _NumericUpDown4;
        private System.Windows.Forms.Label _Label7;
        private System.Windows.Forms.TextBox _TextBox2;
        private System.Windows.Forms.Label _Label17;
        private System.Windows.Forms.Button _Button8;
        private System.Windows.Forms.GroupBox _GroupBox3;
        private System.Windows.Forms.Label _Label16;
        private System.Windows.Forms.NumericUpDown _NumericUpDown8;
        private System.Windows.Forms.Label _Label15;
        private System.Windows.Forms.NumericUpDown _NumericUpDown7;
        private System.Windows.Forms.Label _Label14;
        private System.Windows.Forms.Label _Label13;
        /// <summary>
        /// Altitude field: 0 to 4000 m in steps of 10, starting at 200. Both KeyPress and
        /// ValueChanged are handled on it.
        /// </summary>
        private System.Windows.Forms.NumericUpDown _NumericUpDown6;
        private System.Windows.Forms.Label _Label12;
        private System.Windows.Forms.Label _Label69;
        /// <summary>
        /// Site coefficient field feeding Csite and Hypodo[25].
        /// </summary>
        private System.Windows.Forms.NumericUpDown _NumericUpDown42;
        private System.Windows.Forms.Label _Label70;
        private System.Windows.Forms.Button _Button10;
        private System.Windows.Forms.Label _Label71;
        private System.Windows.Forms.GroupBox _GroupBox12;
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
        /// <summary>
        /// Span in millimetres: 1 to 100000, starting at 5000. Button2_Click divides it by 1000
        /// before storing it.
        /// </summary>
        private System.Windows.Forms.NumericUpDown _NumericUpDown2;
        private System.Windows.Forms.Label _Label4;
        /// <summary>
        /// Continuity coefficient bounded to 0.75–1.25, starting at 1; stored unchanged as
        /// Hypodo[30].
        /// </summary>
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
        /// <summary>
        /// "Non" (computed snow) and "Oui" (imposed snow) choices. "Non" is checked at start, and
        /// both handlers read RadioButton1 to decide the mode.
        /// </summary>
        private System.Windows.Forms.RadioButton _RadioButton1;
        private System.Windows.Forms.RadioButton _RadioButton2;
        /// <summary>
        /// Help picture box, hidden at start. Aide shows it at the top right, and hovering over it
        /// hides it again.
        /// </summary>
        private System.Windows.Forms.PictureBox _PictureBox68;
        private System.Windows.Forms.Label _Label43;
        /// <summary>
        /// "Abandon" button, hidden while Module1.MacroCHAencours is 1.
        /// </summary>
        private System.Windows.Forms.Button _Button4;

        /// <summary>
        /// Activated is raised each time the form regains focus, including after the modal snow and
        /// wind map dialogs close. Charges_activate therefore runs repeatedly, not only once on
        /// opening.
        /// </summary>
        public Charges()
        {
            Activated += new System.EventHandler(Charges_activate);
            // The control assignments inside InitializeComponent go through the properties below,
            // and those setters attach every event handler. Each handler is therefore wired as
            // soon as its control is created.
            this.InitializeComponent();
        }

        // Form remplace la méthode Dispose pour nettoyer la liste des composants.
        protected override void Dispose(bool disposing)
        {
            // disposing is true only for an explicit Dispose call. Releasing managed components is
            // skipped when the call comes from the finalizer.
            if ((disposing))
            {
                // components can be null if the designer never created a container.
                if ((this.components != null))
                {
                    this.components.Dispose();
                }
            }
            // The base Form disposes the child controls and releases the window handle.
            base.Dispose(disposing);
        }


        // REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
        // Elle peut être modifiée en utilisant le Concepteur Windows Form.  
        // Ne la modifiez pas en utilisant l'éditeur de code.

        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(DravaVia.Charges));
            this.Button3 = new System.Windows.Forms.Button();
            this.GroupBox2 = new System.Windows.Forms.GroupBox();
            this.Label9 = new System.Windows.Forms.Label();
            this.NumericUpDown5 = new DravaVia.EditeurNombre();
            this.Label10 = new System.Windows.Forms.Label();
            this.TextBox3 = new System.Windows.Forms.TextBox();
            this.GroupBox1 = new System.Windows.Forms.GroupBox();
            this.Label6 = new System.Windows.Forms.Label();
            this.NumericUpDown4 = new DravaVia.EditeurNombre();
            this.Label7 = new System.Windows.Forms.Label();
            this.TextBox2 = new System.Windows.Forms.TextBox();
            this.Label17 = new System.Windows.Forms.Label();
            this.Button8 = new System.Windows.Forms.Button();
            this.GroupBox3 = new System.Windows.Forms.GroupBox();
            this.Label16 = new System.Windows.Forms.Label();
            this.NumericUpDown8 = new DravaVia.EditeurNombre();
            this.Label15 = new System.Windows.Forms.Label();
            this.NumericUpDown7 = new DravaVia.EditeurNombre();
            this.Label14 = new System.Windows.Forms.Label();
            this.Label13 = new System.Windows.Forms.Label();
            this.NumericUpDown6 = new DravaVia.EditeurNombre();
            this.Label12 = new System.Windows.Forms.Label();
            this.Label69 = new System.Windows.Forms.Label();
            this.NumericUpDown42 = new DravaVia.EditeurNombre();
            this.Label70 = new System.Windows.Forms.Label();
            this.Button10 = new System.Windows.Forms.Button();
            this.Label71 = new System.Windows.Forms.Label();
            this.GroupBox12 = new System.Windows.Forms.GroupBox();
            this.Label25 = new System.Windows.Forms.Label();
            this.GroupBox5 = new System.Windows.Forms.GroupBox();
            this.Label1 = new System.Windows.Forms.Label();
            this.NumericUpDown1 = new DravaVia.EditeurNombre();
            this.Label2 = new System.Windows.Forms.Label();
            this.TextBox1 = new System.Windows.Forms.TextBox();
            this.GroupBox6 = new System.Windows.Forms.GroupBox();
            this.Label23 = new System.Windows.Forms.Label();
            this.GroupBox10 = new System.Windows.Forms.GroupBox();
            this.Label8 = new System.Windows.Forms.Label();
            this.NumericUpDown10 = new DravaVia.EditeurNombre();
            this.GroupBox7 = new System.Windows.Forms.GroupBox();
            this.RadioButton2 = new System.Windows.Forms.RadioButton();
            this.RadioButton1 = new System.Windows.Forms.RadioButton();
            this.Label24 = new System.Windows.Forms.Label();
            this.Label18 = new System.Windows.Forms.Label();
            this.TextBox6 = new System.Windows.Forms.TextBox();
            this.Label11 = new System.Windows.Forms.Label();
            this.TextBox5 = new System.Windows.Forms.TextBox();
            this.Label5 = new System.Windows.Forms.Label();
            this.TextBox4 = new System.Windows.Forms.TextBox();
            this.GroupBox8 = new System.Windows.Forms.GroupBox();
            this.Button1 = new System.Windows.Forms.Button();
            this.Button2 = new System.Windows.Forms.Button();
            this.GroupBox9 = new System.Windows.Forms.GroupBox();
            this.Label20 = new System.Windows.Forms.Label();
            this.Label4 = new System.Windows.Forms.Label();
            this.NumericUpDown3 = new DravaVia.EditeurNombre();
            this.Label3 = new System.Windows.Forms.Label();
            this.NumericUpDown2 = new DravaVia.EditeurNombre();
            this.PictureBox68 = new System.Windows.Forms.PictureBox();
            this.Label43 = new System.Windows.Forms.Label();
            this.Button4 = new System.Windows.Forms.Button();
            this.GroupBox2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)this.NumericUpDown5).BeginInit();
            this.GroupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)this.NumericUpDown4).BeginInit();
            this.GroupBox3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)this.NumericUpDown8).BeginInit();
            ((System.ComponentModel.ISupportInitialize)this.NumericUpDown7).BeginInit();
            ((System.ComponentModel.ISupportInitialize)this.NumericUpDown6).BeginInit();
            ((System.ComponentModel.ISupportInitialize)this.NumericUpDown42).BeginInit();
            this.GroupBox12.SuspendLayout();
            this.GroupBox5.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)this.NumericUpDown1).BeginInit();
            this.GroupBox6.SuspendLayout();
            this.GroupBox10.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)this.NumericUpDown10).BeginInit();
            this.GroupBox7.SuspendLayout();
            this.GroupBox8.SuspendLayout();
            this.GroupBox9.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)this.NumericUpDown3).BeginInit();
            ((System.ComponentModel.ISupportInitialize)this.NumericUpDown2).BeginInit();
            ((System.ComponentModel.ISupportInitialize)this.PictureBox68).BeginInit();
            this.SuspendLayout();
            // 
            // Button3
            // 
            this.Button3.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.Button3.BackColor = System.Drawing.SystemColors.Control;
            this.Button3.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Button3.Location = new System.Drawing.Point(960, 472);
            this.Button3.Name = "Button3";
            this.Button3.Size = new System.Drawing.Size(88, 23);
            this.Button3.TabIndex = 2;
            this.Button3.Text = "OK  et  Suite";
            this.Button3.UseVisualStyleBackColor = false;
            // 
            // GroupBox2
            // 
            this.GroupBox2.BackColor = System.Drawing.Color.LightSteelBlue;
            this.GroupBox2.Controls.Add(this.Label9);
            this.GroupBox2.Controls.Add(this.NumericUpDown5);
            this.GroupBox2.Controls.Add(this.Label10);
            this.GroupBox2.Controls.Add(this.TextBox3);
            this.GroupBox2.Location = new System.Drawing.Point(8, 192);
            this.GroupBox2.Name = "GroupBox2";
            this.GroupBox2.Size = new System.Drawing.Size(256, 80);
            this.GroupBox2.TabIndex = 152;
            this.GroupBox2.TabStop = false;
            this.GroupBox2.Text = "Divers N° 1 (isolation ...) ";
            // 
            // Label9
            // 
            this.Label9.Location = new System.Drawing.Point(104, 48);
            this.Label9.Name = "Label9";
            this.Label9.Size = new System.Drawing.Size(128, 23);
            this.Label9.TabIndex = 31;
            this.Label9.Text = "Poids en Kg/m²";
            this.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // NumericUpDown5
            // 
            this.NumericUpDown5.DecimalPlaces = 1;
            this.NumericUpDown5.Location = new System.Drawing.Point(16, 48);
            this.NumericUpDown5.Maximum = new decimal(new int[] {
            10000,
            0,
            0,
            0});
            this.NumericUpDown5.Name = "NumericUpDown5";
            this.NumericUpDown5.Size = new System.Drawing.Size(80, 21);
            this.NumericUpDown5.TabIndex = 30;
            // 
            // Label10
            // 
            this.Label10.Location = new System.Drawing.Point(128, 24);
            this.Label10.Name = "Label10";
            this.Label10.Size = new System.Drawing.Size(104, 23);
            this.Label10.TabIndex = 29;
            this.Label10.Text = "Nom de la charge";
            this.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // TextBox3
            // 
            this.TextBox3.Location = new System.Drawing.Point(16, 24);
            this.TextBox3.Name = "TextBox3";
            this.TextBox3.Size = new System.Drawing.Size(104, 21);
            this.TextBox3.TabIndex = 28;
            // 
            // GroupBox1
            // 
            this.GroupBox1.Controls.Add(this.Label6);
            this.GroupBox1.Controls.Add(this.NumericUpDown4);
            this.GroupBox1.Controls.Add(this.Label7);
            this.GroupBox1.Controls.Add(this.TextBox2);
            this.GroupBox1.Location = new System.Drawing.Point(8, 24);
            this.GroupBox1.Name = "GroupBox1";
            this.GroupBox1.Size = new System.Drawing.Size(256, 80);
            this.GroupBox1.TabIndex = 151;
            this.GroupBox1.TabStop = false;
            this.GroupBox1.Text = "Couverture ";
            // 
            // Label6
            // 
            this.Label6.Location = new System.Drawing.Point(96, 48);
            this.Label6.Name = "Label6";
            this.Label6.Size = new System.Drawing.Size(100, 23);
            this.Label6.TabIndex = 27;
            this.Label6.Text = "Poids en Kg/m²";
            this.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // NumericUpDown4
            // 
            this.NumericUpDown4.DecimalPlaces = 1;
            this.NumericUpDown4.Location = new System.Drawing.Point(8, 48);
            this.NumericUpDown4.Maximum = new decimal(new int[] {
            10000,
            0,
            0,
            0});
            this.NumericUpDown4.Name = "NumericUpDown4";
            this.NumericUpDown4.Size = new System.Drawing.Size(80, 21);
            this.NumericUpDown4.TabIndex = 26;
            // 
            // Label7
            // 
            this.Label7.Location = new System.Drawing.Point(128, 24);
            this.Label7.Name = "Label7";
            this.Label7.Size = new System.Drawing.Size(104, 23);
            this.Label7.TabIndex = 25;
            this.Label7.Text = "Nom couverture ";
            this.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // TextBox2
            // 
            this.TextBox2.Location = new System.Drawing.Point(8, 24);
            this.TextBox2.Name = "TextBox2";
            this.TextBox2.Size = new System.Drawing.Size(112, 21);
            this.TextBox2.TabIndex = 24;
            // 
            // Label17
            // 
            this.Label17.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(64)))), ((int)(((byte)(64)))), ((int)(((byte)(64)))));
            this.Label17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.Label17.Font = new System.Drawing.Font("Microsoft Sans Serif", 11.25f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Label17.ForeColor = System.Drawing.Color.Red;
            this.Label17.Location = new System.Drawing.Point(312, 24);
            this.Label17.Name = "Label17";
            this.Label17.Size = new System.Drawing.Size(32, 24);
            this.Label17.TabIndex = 201;
            this.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // Button8
            // 
            this.Button8.BackColor = System.Drawing.Color.PaleTurquoise;
            this.Button8.Location = new System.Drawing.Point(24, 24);
            this.Button8.Name = "Button8";
            this.Button8.Size = new System.Drawing.Size(88, 23);
            this.Button8.TabIndex = 200;
            this.Button8.Text = "Région Neige";
            this.Button8.UseVisualStyleBackColor = false;
            // 
            // GroupBox3
            // 
            this.GroupBox3.Controls.Add(this.Label16);
            this.GroupBox3.Controls.Add(this.NumericUpDown8);
            this.GroupBox3.Controls.Add(this.Label15);
            this.GroupBox3.Controls.Add(this.NumericUpDown7);
            this.GroupBox3.Enabled = false;
            this.GroupBox3.Location = new System.Drawing.Point(8, 152);
            this.GroupBox3.Name = "GroupBox3";
            this.GroupBox3.Size = new System.Drawing.Size(392, 80);
            this.GroupBox3.TabIndex = 195;
            this.GroupBox3.TabStop = false;
            this.GroupBox3.Text = "Imposée (cahier des charges ou altitude > 2000 m)";
            // 
            // Label16
            // 
            this.Label16.Location = new System.Drawing.Point(144, 48);
            this.Label16.Name = "Label16";
            this.Label16.Size = new System.Drawing.Size(232, 23);
            this.Label16.TabIndex = 33;
            this.Label16.Text = "Charge neige extrême en Kg/M²";
            this.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // NumericUpDown8
            // 
            this.NumericUpDown8.DecimalPlaces = 1;
            this.NumericUpDown8.Location = new System.Drawing.Point(48, 48);
            this.NumericUpDown8.Maximum = new decimal(new int[] {
            10000,
            0,
            0,
            0});
            this.NumericUpDown8.Name = "NumericUpDown8";
            this.NumericUpDown8.Size = new System.Drawing.Size(72, 21);
            this.NumericUpDown8.TabIndex = 32;
            // 
            // Label15
            // 
            this.Label15.Location = new System.Drawing.Point(144, 24);
            this.Label15.Name = "Label15";
            this.Label15.Size = new System.Drawing.Size(232, 23);
            this.Label15.TabIndex = 31;
            this.Label15.Text = "Charge neige normale en Kg/M²";
            this.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // NumericUpDown7
            // 
            this.NumericUpDown7.DecimalPlaces = 1;
            this.NumericUpDown7.Location = new System.Drawing.Point(48, 24);
            this.NumericUpDown7.Maximum = new decimal(new int[] {
            10000,
            0,
            0,
            0});
            this.NumericUpDown7.Name = "NumericUpDown7";
            this.NumericUpDown7.Size = new System.Drawing.Size(72, 21);
            this.NumericUpDown7.TabIndex = 30;
            // 
            // Label14
            // 
            this.Label14.Location = new System.Drawing.Point(16, 120);
            this.Label14.Name = "Label14";
            this.Label14.Size = new System.Drawing.Size(144, 23);
            this.Label14.TabIndex = 192;
            this.Label14.Text = "Charge neige imposée ?";
            this.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // Label13
            // 
            this.Label13.Location = new System.Drawing.Point(120, 56);
            this.Label13.Name = "Label13";
            this.Label13.Size = new System.Drawing.Size(136, 23);
            this.Label13.TabIndex = 191;
            this.Label13.Text = "Altitude en mètres";
            this.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // NumericUpDown6
            // 
            this.NumericUpDown6.Font = new System.Drawing.Font("Microsoft Sans Serif", 9f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.NumericUpDown6.Increment = new decimal(new int[] {
            10,
            0,
            0,
            0});
            this.NumericUpDown6.Location = new System.Drawing.Point(48, 56);
            this.NumericUpDown6.Maximum = new decimal(new int[] {
            4000,
            0,
            0,
            0});
            this.NumericUpDown6.Name = "NumericUpDown6";
            this.NumericUpDown6.Size = new System.Drawing.Size(56, 21);
            this.NumericUpDown6.TabIndex = 190;
            this.NumericUpDown6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            this.NumericUpDown6.Value = new decimal(new int[] {
            200,
            0,
            0,
            0});
            // 
            // Label12
            // 
            this.Label12.Location = new System.Drawing.Point(128, 24);
            this.Label12.Name = "Label12";
            this.Label12.Size = new System.Drawing.Size(176, 23);
            this.Label12.TabIndex = 189;
            this.Label12.Text = "NV65  révisées  Février 2009";
            this.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // Label69
            // 
            this.Label69.Location = new System.Drawing.Point(136, 48);
            this.Label69.Name = "Label69";
            this.Label69.Size = new System.Drawing.Size(184, 23);
            this.Label69.TabIndex = 185;
            this.Label69.Text = "Coefficient de site  (0.8  à  1.35)  ";
            this.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // NumericUpDown42
            // 
            this.NumericUpDown42.DecimalPlaces = 2;
            this.NumericUpDown42.Increment = new decimal(new int[] {
            5,
            0,
            0,
            131072});
            this.NumericUpDown42.Location = new System.Drawing.Point(48, 48);
            this.NumericUpDown42.Maximum = new decimal(new int[] {
            135,
            0,
            0,
            131072});
            this.NumericUpDown42.Minimum = new decimal(new int[] {
            8,
            0,
            0,
            65536});
            this.NumericUpDown42.Name = "NumericUpDown42";
            this.NumericUpDown42.Size = new System.Drawing.Size(64, 21);
            this.NumericUpDown42.TabIndex = 184;
            this.NumericUpDown42.Value = new decimal(new int[] {
            1,
            0,
            0,
            0});
            // 
            // Label70
            // 
            this.Label70.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(64)))), ((int)(((byte)(64)))), ((int)(((byte)(64)))));
            this.Label70.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.Label70.Font = new System.Drawing.Font("Microsoft Sans Serif", 11.25f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Label70.ForeColor = System.Drawing.Color.Red;
            this.Label70.Location = new System.Drawing.Point(320, 16);
            this.Label70.Name = "Label70";
            this.Label70.Size = new System.Drawing.Size(24, 24);
            this.Label70.TabIndex = 181;
            this.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // Button10
            // 
            this.Button10.BackColor = System.Drawing.Color.PaleTurquoise;
            this.Button10.Location = new System.Drawing.Point(24, 16);
            this.Button10.Name = "Button10";
            this.Button10.Size = new System.Drawing.Size(88, 23);
            this.Button10.TabIndex = 180;
            this.Button10.Text = "Région Vent";
            this.Button10.UseVisualStyleBackColor = false;
            // 
            // Label71
            // 
            this.Label71.Location = new System.Drawing.Point(136, 16);
            this.Label71.Name = "Label71";
            this.Label71.Size = new System.Drawing.Size(176, 23);
            this.Label71.TabIndex = 179;
            this.Label71.Text = "NV65  révisées  Février 2009";
            this.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // GroupBox12
            // 
            this.GroupBox12.Controls.Add(this.Label69);
            this.GroupBox12.Controls.Add(this.NumericUpDown42);
            this.GroupBox12.Controls.Add(this.Label70);
            this.GroupBox12.Controls.Add(this.Button10);
            this.GroupBox12.Controls.Add(this.Label71);
            this.GroupBox12.Controls.Add(this.Label25);
            this.GroupBox12.Location = new System.Drawing.Point(8, 16);
            this.GroupBox12.Name = "GroupBox12";
            this.GroupBox12.Size = new System.Drawing.Size(392, 80);
            this.GroupBox12.TabIndex = 188;
            this.GroupBox12.TabStop = false;
            // 
            // Label25
            // 
            this.Label25.BackColor = System.Drawing.Color.LightSteelBlue;
            this.Label25.Font = new System.Drawing.Font("Microsoft Sans Serif", 14.25f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Label25.ForeColor = System.Drawing.Color.Blue;
            this.Label25.Location = new System.Drawing.Point(360, 48);
            this.Label25.Name = "Label25";
            this.Label25.Size = new System.Drawing.Size(24, 24);
            this.Label25.TabIndex = 197;
            this.Label25.Text = "4";
            this.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // GroupBox5
            // 
            this.GroupBox5.BackColor = System.Drawing.Color.LightSteelBlue;
            this.GroupBox5.Controls.Add(this.Label1);
            this.GroupBox5.Controls.Add(this.NumericUpDown1);
            this.GroupBox5.Controls.Add(this.Label2);
            this.GroupBox5.Controls.Add(this.TextBox1);
            this.GroupBox5.Location = new System.Drawing.Point(8, 288);
            this.GroupBox5.Name = "GroupBox5";
            this.GroupBox5.Size = new System.Drawing.Size(256, 80);
            this.GroupBox5.TabIndex = 202;
            this.GroupBox5.TabStop = false;
            this.GroupBox5.Text = "Divers N° 2 (réseaux éléctrique, eau ...) ";
            // 
            // Label1
            // 
            this.Label1.Location = new System.Drawing.Point(104, 48);
            this.Label1.Name = "Label1";
            this.Label1.Size = new System.Drawing.Size(128, 23);
            this.Label1.TabIndex = 31;
            this.Label1.Text = "Poids en Kg/m²";
            this.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // NumericUpDown1
            // 
            this.NumericUpDown1.DecimalPlaces = 1;
            this.NumericUpDown1.Location = new System.Drawing.Point(16, 48);
            this.NumericUpDown1.Maximum = new decimal(new int[] {
            10000,
            0,
            0,
            0});
            this.NumericUpDown1.Name = "NumericUpDown1";
            this.NumericUpDown1.Size = new System.Drawing.Size(80, 21);
            this.NumericUpDown1.TabIndex = 30;
            // 
            // Label2
            // 
            this.Label2.Location = new System.Drawing.Point(128, 24);
            this.Label2.Name = "Label2";
            this.Label2.Size = new System.Drawing.Size(112, 23);
            this.Label2.TabIndex = 29;
            this.Label2.Text = "Nom de la charge";
            this.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // TextBox1
            // 
            this.TextBox1.Location = new System.Drawing.Point(16, 24);
            this.TextBox1.Name = "TextBox1";
            this.TextBox1.Size = new System.Drawing.Size(104, 21);
            this.TextBox1.TabIndex = 28;
            // 
            // GroupBox6
            // 
            this.GroupBox6.BackColor = System.Drawing.Color.LightSteelBlue;
            this.GroupBox6.Controls.Add(this.Label23);
            this.GroupBox6.Controls.Add(this.GroupBox10);
            this.GroupBox6.Controls.Add(this.GroupBox1);
            this.GroupBox6.Controls.Add(this.GroupBox5);
            this.GroupBox6.Controls.Add(this.GroupBox2);
            this.GroupBox6.Font = new System.Drawing.Font("Microsoft Sans Serif", 9f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.GroupBox6.Location = new System.Drawing.Point(8, 112);
            this.GroupBox6.Name = "GroupBox6";
            this.GroupBox6.Size = new System.Drawing.Size(296, 376);
            this.GroupBox6.TabIndex = 203;
            this.GroupBox6.TabStop = false;
            this.GroupBox6.Text = "Charges permanentes ";
            // 
            // Label23
            // 
            this.Label23.BackColor = System.Drawing.Color.LightSteelBlue;
            this.Label23.Font = new System.Drawing.Font("Microsoft Sans Serif", 14.25f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Label23.ForeColor = System.Drawing.Color.Blue;
            this.Label23.Location = new System.Drawing.Point(264, 8);
            this.Label23.Name = "Label23";
            this.Label23.Size = new System.Drawing.Size(24, 24);
            this.Label23.TabIndex = 204;
            this.Label23.Text = "2";
            this.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // GroupBox10
            // 
            this.GroupBox10.BackColor = System.Drawing.Color.LightSteelBlue;
            this.GroupBox10.Controls.Add(this.Label8);
            this.GroupBox10.Controls.Add(this.NumericUpDown10);
            this.GroupBox10.Location = new System.Drawing.Point(8, 120);
            this.GroupBox10.Name = "GroupBox10";
            this.GroupBox10.Size = new System.Drawing.Size(256, 56);
            this.GroupBox10.TabIndex = 203;
            this.GroupBox10.TabStop = false;
            this.GroupBox10.Text = "Ossature (traverse + pannes) ";
            // 
            // Label8
            // 
            this.Label8.Location = new System.Drawing.Point(104, 24);
            this.Label8.Name = "Label8";
            this.Label8.Size = new System.Drawing.Size(128, 23);
            this.Label8.TabIndex = 31;
            this.Label8.Text = "Poids en Kg/m²";
            this.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // NumericUpDown10
            // 
            this.NumericUpDown10.DecimalPlaces = 1;
            this.NumericUpDown10.Location = new System.Drawing.Point(16, 24);
            this.NumericUpDown10.Maximum = new decimal(new int[] {
            10000,
            0,
            0,
            0});
            this.NumericUpDown10.Name = "NumericUpDown10";
            this.NumericUpDown10.Size = new System.Drawing.Size(80, 21);
            this.NumericUpDown10.TabIndex = 30;
            // 
            // GroupBox7
            // 
            this.GroupBox7.BackColor = System.Drawing.Color.LightSteelBlue;
            this.GroupBox7.Controls.Add(this.RadioButton2);
            this.GroupBox7.Controls.Add(this.RadioButton1);
            this.GroupBox7.Controls.Add(this.Label24);
            this.GroupBox7.Controls.Add(this.Label18);
            this.GroupBox7.Controls.Add(this.TextBox6);
            this.GroupBox7.Controls.Add(this.Label11);
            this.GroupBox7.Controls.Add(this.TextBox5);
            this.GroupBox7.Controls.Add(this.Label5);
            this.GroupBox7.Controls.Add(this.TextBox4);
            this.GroupBox7.Controls.Add(this.GroupBox3);
            this.GroupBox7.Controls.Add(this.Label14);
            this.GroupBox7.Controls.Add(this.Label13);
            this.GroupBox7.Controls.Add(this.Label17);
            this.GroupBox7.Controls.Add(this.Button8);
            this.GroupBox7.Controls.Add(this.NumericUpDown6);
            this.GroupBox7.Controls.Add(this.Label12);
            this.GroupBox7.Font = new System.Drawing.Font("Microsoft Sans Serif", 9f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.GroupBox7.Location = new System.Drawing.Point(312, 8);
            this.GroupBox7.Name = "GroupBox7";
            this.GroupBox7.Size = new System.Drawing.Size(408, 240);
            this.GroupBox7.TabIndex = 204;
            this.GroupBox7.TabStop = false;
            this.GroupBox7.Text = "Neige";
            // 
            // RadioButton2
            // 
            this.RadioButton2.Location = new System.Drawing.Point(240, 120);
            this.RadioButton2.Name = "RadioButton2";
            this.RadioButton2.Size = new System.Drawing.Size(56, 24);
            this.RadioButton2.TabIndex = 210;
            this.RadioButton2.Text = "Oui";
            // 
            // RadioButton1
            // 
            this.RadioButton1.Checked = true;
            this.RadioButton1.Location = new System.Drawing.Point(176, 120);
            this.RadioButton1.Name = "RadioButton1";
            this.RadioButton1.Size = new System.Drawing.Size(56, 24);
            this.RadioButton1.TabIndex = 209;
            this.RadioButton1.TabStop = true;
            this.RadioButton1.Text = "Non";
            // 
            // Label24
            // 
            this.Label24.BackColor = System.Drawing.Color.LightSteelBlue;
            this.Label24.Font = new System.Drawing.Font("Microsoft Sans Serif", 14.25f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Label24.ForeColor = System.Drawing.Color.Blue;
            this.Label24.Location = new System.Drawing.Point(376, 16);
            this.Label24.Name = "Label24";
            this.Label24.Size = new System.Drawing.Size(24, 24);
            this.Label24.TabIndex = 208;
            this.Label24.Text = "3";
            this.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // Label18
            // 
            this.Label18.Location = new System.Drawing.Point(328, 88);
            this.Label18.Name = "Label18";
            this.Label18.Size = new System.Drawing.Size(72, 23);
            this.Label18.TabIndex = 207;
            this.Label18.Text = "Accidentelle";
            this.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // TextBox6
            // 
            this.TextBox6.BackColor = System.Drawing.SystemColors.InactiveBorder;
            this.TextBox6.Location = new System.Drawing.Point(264, 88);
            this.TextBox6.Name = "TextBox6";
            this.TextBox6.Size = new System.Drawing.Size(64, 21);
            this.TextBox6.TabIndex = 206;
            this.TextBox6.Text = "Kg/m2";
            // 
            // Label11
            // 
            this.Label11.Location = new System.Drawing.Point(200, 88);
            this.Label11.Name = "Label11";
            this.Label11.Size = new System.Drawing.Size(56, 23);
            this.Label11.TabIndex = 205;
            this.Label11.Text = "Extrème";
            this.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // TextBox5
            // 
            this.TextBox5.BackColor = System.Drawing.SystemColors.InactiveBorder;
            this.TextBox5.Location = new System.Drawing.Point(136, 88);
            this.TextBox5.Name = "TextBox5";
            this.TextBox5.Size = new System.Drawing.Size(64, 21);
            this.TextBox5.TabIndex = 204;
            this.TextBox5.Text = "Kg/m2";
            // 
            // Label5
            // 
            this.Label5.Location = new System.Drawing.Point(72, 88);
            this.Label5.Name = "Label5";
            this.Label5.Size = new System.Drawing.Size(56, 23);
            this.Label5.TabIndex = 203;
            this.Label5.Text = "Normale";
            this.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // TextBox4
            // 
            this.TextBox4.BackColor = System.Drawing.SystemColors.InactiveBorder;
            this.TextBox4.Location = new System.Drawing.Point(8, 88);
            this.TextBox4.Name = "TextBox4";
            this.TextBox4.Size = new System.Drawing.Size(64, 21);
            this.TextBox4.TabIndex = 202;
            this.TextBox4.Text = "Kg/m2";
            // 
            // GroupBox8
            // 
            this.GroupBox8.BackColor = System.Drawing.Color.LightSteelBlue;
            this.GroupBox8.Controls.Add(this.GroupBox12);
            this.GroupBox8.Font = new System.Drawing.Font("Microsoft Sans Serif", 9f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.GroupBox8.Location = new System.Drawing.Point(312, 264);
            this.GroupBox8.Name = "GroupBox8";
            this.GroupBox8.Size = new System.Drawing.Size(408, 104);
            this.GroupBox8.TabIndex = 205;
            this.GroupBox8.TabStop = false;
            this.GroupBox8.Text = "Vent ";
            // 
            // Button1
            // 
            this.Button1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.Button1.BackColor = System.Drawing.SystemColors.Control;
            this.Button1.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Button1.Location = new System.Drawing.Point(856, 472);
            this.Button1.Name = "Button1";
            this.Button1.Size = new System.Drawing.Size(88, 23);
            this.Button1.TabIndex = 206;
            this.Button1.Text = "Modifier";
            this.Button1.UseVisualStyleBackColor = false;
            // 
            // Button2
            // 
            this.Button2.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.Button2.BackColor = System.Drawing.SystemColors.Control;
            this.Button2.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Button2.Location = new System.Drawing.Point(752, 472);
            this.Button2.Name = "Button2";
            this.Button2.Size = new System.Drawing.Size(88, 24);
            this.Button2.TabIndex = 207;
            this.Button2.Text = "Vérification";
            this.Button2.UseVisualStyleBackColor = false;
            // 
            // GroupBox9
            // 
            this.GroupBox9.BackColor = System.Drawing.Color.LightSteelBlue;
            this.GroupBox9.Controls.Add(this.Label20);
            this.GroupBox9.Controls.Add(this.Label4);
            this.GroupBox9.Controls.Add(this.NumericUpDown3);
            this.GroupBox9.Controls.Add(this.Label3);
            this.GroupBox9.Controls.Add(this.NumericUpDown2);
            this.GroupBox9.Font = new System.Drawing.Font("Microsoft Sans Serif", 9f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.GroupBox9.Location = new System.Drawing.Point(8, 8);
            this.GroupBox9.Name = "GroupBox9";
            this.GroupBox9.Size = new System.Drawing.Size(296, 88);
            this.GroupBox9.TabIndex = 208;
            this.GroupBox9.TabStop = false;
            this.GroupBox9.Text = "Généralités ";
            // 
            // Label20
            // 
            this.Label20.BackColor = System.Drawing.Color.LightSteelBlue;
            this.Label20.Font = new System.Drawing.Font("Microsoft Sans Serif", 14.25f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Label20.ForeColor = System.Drawing.Color.Blue;
            this.Label20.Location = new System.Drawing.Point(256, 16);
            this.Label20.Name = "Label20";
            this.Label20.Size = new System.Drawing.Size(24, 24);
            this.Label20.TabIndex = 196;
            this.Label20.Text = "1";
            this.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // Label4
            // 
            this.Label4.Location = new System.Drawing.Point(104, 56);
            this.Label4.Name = "Label4";
            this.Label4.Size = new System.Drawing.Size(152, 23);
            this.Label4.TabIndex = 195;
            this.Label4.Text = "Coeff. continuité pannes";
            this.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // NumericUpDown3
            // 
            this.NumericUpDown3.DecimalPlaces = 2;
            this.NumericUpDown3.Increment = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.NumericUpDown3.Location = new System.Drawing.Point(8, 56);
            this.NumericUpDown3.Maximum = new decimal(new int[] {
            125,
            0,
            0,
            131072});
            this.NumericUpDown3.Minimum = new decimal(new int[] {
            75,
            0,
            0,
            131072});
            this.NumericUpDown3.Name = "NumericUpDown3";
            this.NumericUpDown3.Size = new System.Drawing.Size(80, 21);
            this.NumericUpDown3.TabIndex = 194;
            this.NumericUpDown3.Value = new decimal(new int[] {
            1,
            0,
            0,
            0});
            // 
            // Label3
            // 
            this.Label3.Location = new System.Drawing.Point(104, 24);
            this.Label3.Name = "Label3";
            this.Label3.Size = new System.Drawing.Size(136, 23);
            this.Label3.TabIndex = 193;
            this.Label3.Text = "Longueur travée en MM ";
            this.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // NumericUpDown2
            // 
            this.NumericUpDown2.Location = new System.Drawing.Point(8, 24);
            this.NumericUpDown2.Maximum = new decimal(new int[] {
            100000,
            0,
            0,
            0});
            this.NumericUpDown2.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.NumericUpDown2.Name = "NumericUpDown2";
            this.NumericUpDown2.Size = new System.Drawing.Size(80, 21);
            this.NumericUpDown2.TabIndex = 192;
            this.NumericUpDown2.Value = new decimal(new int[] {
            5000,
            0,
            0,
            0});
            // 
            // PictureBox68
            // 
            this.PictureBox68.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.PictureBox68.BackColor = System.Drawing.Color.Transparent;
            this.PictureBox68.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.PictureBox68.Location = new System.Drawing.Point(976, 8);
            this.PictureBox68.Name = "PictureBox68";
            this.PictureBox68.Size = new System.Drawing.Size(72, 24);
            this.PictureBox68.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize;
            this.PictureBox68.TabIndex = 211;
            this.PictureBox68.TabStop = false;
            this.PictureBox68.Visible = false;
            // 
            // Label43
            // 
            this.Label43.BackColor = System.Drawing.SystemColors.ControlLight;
            this.Label43.Location = new System.Drawing.Point(384, 400);
            this.Label43.Name = "Label43";
            this.Label43.Size = new System.Drawing.Size(280, 56);
            this.Label43.TabIndex = 212;
            this.Label43.Text = resources.GetString("Label43.Text");
            this.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // Button4
            // 
            this.Button4.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.Button4.BackColor = System.Drawing.SystemColors.Control;
            this.Button4.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Button4.Location = new System.Drawing.Point(648, 472);
            this.Button4.Name = "Button4";
            this.Button4.Size = new System.Drawing.Size(88, 24);
            this.Button4.TabIndex = 213;
            this.Button4.Text = "Abandon";
            this.Button4.UseVisualStyleBackColor = false;
            // 
            // Charges
            // 
            this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
            this.BackColor = System.Drawing.SystemColors.ControlLight;
            this.ClientSize = new System.Drawing.Size(1056, 502);
            this.ControlBox = false;
            this.Controls.Add(this.Button4);
            this.Controls.Add(this.Label43);
            this.Controls.Add(this.PictureBox68);
            this.Controls.Add(this.GroupBox9);
            this.Controls.Add(this.Button2);
            this.Controls.Add(this.Button1);
            this.Controls.Add(this.GroupBox8);
            this.Controls.Add(this.GroupBox7);
            this.Controls.Add(this.GroupBox6);
            this.Controls.Add(this.Button3);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "Charges";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Charges CM66";
            this.GroupBox2.ResumeLayout(false);
            this.GroupBox2.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)this.NumericUpDown5).EndInit();
            this.GroupBox1.ResumeLayout(false);
            this.GroupBox1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)this.NumericUpDown4).EndInit();
            this.GroupBox3.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)this.NumericUpDown8).EndInit();
            ((System.ComponentModel.ISupportInitialize)this.NumericUpDown7).EndInit();
            ((System.ComponentModel.ISupportInitialize)this.NumericUpDown6).EndInit();
            ((System.ComponentModel.ISupportInitialize)this.NumericUpDown42).EndInit();
            this.GroupBox12.ResumeLayout(false);
            this.GroupBox5.ResumeLayout(false);
            this.GroupBox5.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)this.NumericUpDown1).EndInit();
            this.GroupBox6.ResumeLayout(false);
            this.GroupBox10.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)this.NumericUpDown10).EndInit();
            this.GroupBox7.ResumeLayout(false);
            this.GroupBox7.PerformLayout();
            this.GroupBox8.ResumeLayout(false);
            this.GroupBox9.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)this.NumericUpDown3).EndInit();
            ((System.ComponentModel.ISupportInitialize)this.NumericUpDown2).EndInit();
            ((System.ComponentModel.ISupportInitialize)this.PictureBox68).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }
        /// <summary>
        /// Every event-bearing control property follows the same pattern: the setter removes the
        /// handler from the old control and adds it to the new one, so a replaced control never
        /// keeps calling this form. Synchronized makes the setter take a lock on the form instance.
        /// </summary>
        internal virtual System.Windows.Forms.Button Button3
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._Button3;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                // A new delegate is built on each set. Delegates compare equal by target and
                // method, so the -= on the old control still removes the handler added earlier.
                System.EventHandler handler = new System.EventHandler(this.Button3_Click);
                if ((this._Button3 != null))
                {
                    this._Button3.Click -= handler;
                }
                this._Button3 = value;
                if ((this._Button3 != null))
                {
                    this._Button3.Click += handler;
                }
            }
        }
        /// <summary>
        /// Properties whose controls raise no handled events just store the value.
        /// </summary>
        internal virtual System.Windows.Forms.GroupBox GroupBox2
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._GroupBox2;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._GroupBox2 = value;
            }
        }
        internal virtual System.Windows.Forms.Label Label9
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._Label9;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._Label9 = value;
            }
        }
        /// <summary>
        /// Enter in the first miscellaneous weight field moves focus to the second load name.
        /// </summary>
        internal virtual System.Windows.Forms.NumericUpDown NumericUpDown5
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._NumericUpDown5;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                System.Windows.Forms.KeyPressEventHandler handler = new System.Windows.Forms.KeyPressEventHandler(this.NumericUpDown5_KeyPress);
                if ((this._NumericUpDown5 != null))
                {
                    this._NumericUpDown5.KeyPress -= handler;
                }
                this._NumericUpDown5 = value;
                if ((this._NumericUpDown5 != null))
                {
                    this._NumericUpDown5.KeyPress += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.Label Label10
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._Label10;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._Label10 = value;
            }
        }
        /// <summary>
        /// Enter in the first miscellaneous load name moves focus to its weight.
        /// </summary>
        internal virtual System.Windows.Forms.TextBox TextBox3
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._TextBox3;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                System.Windows.Forms.KeyPressEventHandler handler = new System.Windows.Forms.KeyPressEventHandler(this.TextBox3_KeyPress);
                if ((this._TextBox3 != null))
                {
                    this._TextBox3.KeyPress -= handler;
                }
                this._TextBox3 = value;
                if ((this._TextBox3 != null))
                {
                    this._TextBox3.KeyPress += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.GroupBox GroupBox1
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._GroupBox1;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._GroupBox1 = value;
            }
        }
        internal virtual System.Windows.Forms.Label Label6
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._Label6;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._Label6 = value;
            }
        }
        /// <summary>
        /// Enter in the roof weight field shows the frame-weight help and moves to the frame
        /// weight.
        /// </summary>
        internal virtual System.Windows.Forms.NumericUpDown NumericUpDown4
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._NumericUpDown4;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                System.Windows.Forms.KeyPressEventHandler handler = new System.Windows.Forms.KeyPressEventHandler(this.NumericUpDown4_KeyPress);
                if ((this._NumericUpDown4 != null))
                {
                    this._NumericUpDown4.KeyPress -= handler;
                }
                this._NumericUpDown4 = value;
                if ((this._NumericUpDown4 != null))
                {
                    this._NumericUpDown4.KeyPress += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.Label Label7
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._Label7;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._Label7 = value;
            }
        }
        /// <summary>
        /// Enter in the roof name moves focus to the roof weight.
        /// </summary>
        internal virtual System.Windows.Forms.TextBox TextBox2
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._TextBox2;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                System.Windows.Forms.KeyPressEventHandler handler = new System.Windows.Forms.KeyPressEventHandler(this.TextBox2_KeyPress);
                if ((this._TextBox2 != null))
                {
                    this._TextBox2.KeyPress -= handler;
                }
                this._TextBox2 = value;
                if ((this._TextBox2 != null))
                {
                    this._TextBox2.KeyPress += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.Label Label17
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._Label17;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._Label17 = value;
            }
        }
        /// <summary>
        /// Opens the snow map dialog and shows the chosen zone in Label17.
        /// </summary>
        internal virtual System.Windows.Forms.Button Button8
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._Button8;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler handler = new System.EventHandler(this.Button8_Click);
                if ((this._Button8 != null))
                {
                    this._Button8.Click -= handler;
                }
                this._Button8 = value;
                if ((this._Button8 != null))
                {
                    this._Button8.Click += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.GroupBox GroupBox3
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._GroupBox3;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._GroupBox3 = value;
            }
        }
        internal virtual System.Windows.Forms.Label Label16
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._Label16;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._Label16 = value;
            }
        }
        /// <summary>
        /// Enter in the imposed extreme snow field moves focus to the wind region button.
        /// </summary>
        internal virtual System.Windows.Forms.NumericUpDown NumericUpDown8
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._NumericUpDown8;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                System.Windows.Forms.KeyPressEventHandler handler = new System.Windows.Forms.KeyPressEventHandler(this.NumericUpDown8_KeyPress);
                if ((this._NumericUpDown8 != null))
                {
                    this._NumericUpDown8.KeyPress -= handler;
                }
                this._NumericUpDown8 = value;
                if ((this._NumericUpDown8 != null))
                {
                    this._NumericUpDown8.KeyPress += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.Label Label15
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._Label15;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._Label15 = value;
            }
        }
        /// <summary>
        /// Enter in the imposed normal snow field moves focus to the imposed extreme snow field.
        /// </summary>
        internal virtual System.Windows.Forms.NumericUpDown NumericUpDown7
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._NumericUpDown7;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                System.Windows.Forms.KeyPressEventHandler handler = new System.Windows.Forms.KeyPressEventHandler(this.NumericUpDown7_KeyPress);
                if ((this._NumericUpDown7 != null))
                {
                    this._NumericUpDown7.KeyPress -= handler;
                }
                this._NumericUpDown7 = value;
                if ((this._NumericUpDown7 != null))
                {
                    this._NumericUpDown7.KeyPress += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.Label Label14
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._Label14;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._Label14 = value;
            }
        }
        internal virtual System.Windows.Forms.Label Label13
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._Label13;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._Label13 = value;
            }
        }
        /// <summary>
        /// The altitude field carries two handlers. Typing Enter and changing the value both
        /// recompute the snow loads, so both must be attached and detached together.
        /// </summary>
        internal virtual System.Windows.Forms.NumericUpDown NumericUpDown6
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._NumericUpDown6;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                System.Windows.Forms.KeyPressEventHandler handler = new System.Windows.Forms.KeyPressEventHandler(this.NumericUpDown6_KeyPress);
                // The second handler reacts to every change of Value, including changes made with
                // the arrow buttons without pressing Enter.
                System.EventHandler handler1 = new System.EventHandler(this.NumericUpDown6_ValueChanged);
                if ((this._NumericUpDown6 != null))
                {
                    this._NumericUpDown6.KeyPress -= handler;
                    this._NumericUpDown6.ValueChanged -= handler1;
                }
                this._NumericUpDown6 = value;
                if ((this._NumericUpDown6 != null))
                {
                    this._NumericUpDown6.KeyPress += handler;
                    this._NumericUpDown6.ValueChanged += handler1;
                }
            }
        }
        internal virtual System.Windows.Forms.Label Label12
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._Label12;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._Label12 = value;
            }
        }
        internal virtual System.Windows.Forms.Label Label69
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._Label69;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._Label69 = value;
            }
        }
        /// <summary>
        /// Enter in the site coefficient field hides the help picture and enables the Verification
        /// button.
        /// </summary>
        internal virtual System.Windows.Forms.NumericUpDown NumericUpDown42
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._NumericUpDown42;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                System.Windows.Forms.KeyPressEventHandler handler = new System.Windows.Forms.KeyPressEventHandler(this.NumericUpDown42_KeyPress);
                if ((this._NumericUpDown42 != null))
                {
                    this._NumericUpDown42.KeyPress -= handler;
                }
                this._NumericUpDown42 = value;
                if ((this._NumericUpDown42 != null))
                {
                    this._NumericUpDown42.KeyPress += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.Label Label70
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._Label70;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._Label70 = value;
            }
        }
        /// <summary>
        /// Opens the wind map dialog, shows the zone in Label70 and displays the site-coefficient
        /// help.
        /// </summary>
        internal virtual System.Windows.Forms.Button Button10
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._Button10;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler handler = new System.EventHandler(this.Button10_Click);
                if ((this._Button10 != null))
                {
                    this._Button10.Click -= handler;
                }
                this._Button10 = value;
                if ((this._Button10 != null))
                {
                    this._Button10.Click += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.Label Label71
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._Label71;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._Label71 = value;
            }
        }
        internal virtual System.Windows.Forms.GroupBox GroupBox12
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._GroupBox12;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._GroupBox12 = value;
            }
        }
        internal virtual System.Windows.Forms.GroupBox GroupBox5
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._GroupBox5;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._GroupBox5 = value;
            }
        }
        internal virtual System.Windows.Forms.Label Label1
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._Label1;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._Label1 = value;
            }
        }
        /// <summary>
        /// Enter in the last weight field sends focus to the snow region button, so the user
        /// continues with the snow section.
        /// </summary>
        internal virtual System.Windows.Forms.NumericUpDown NumericUpDown1
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._NumericUpDown1;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                System.Windows.Forms.KeyPressEventHandler handler = new System.Windows.Forms.KeyPressEventHandler(this.NumericUpDown1_KeyPress);
                if ((this._NumericUpDown1 != null))
                {
                    this._NumericUpDown1.KeyPress -= handler;
                }
                this._NumericUpDown1 = value;
                if ((this._NumericUpDown1 != null))
                {
                    this._NumericUpDown1.KeyPress += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.Label Label2
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._Label2;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._Label2 = value;
            }
        }
        /// <summary>
        /// Enter in the second miscellaneous load name moves focus to its weight.
        /// </summary>
        internal virtual System.Windows.Forms.TextBox TextBox1
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._TextBox1;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                System.Windows.Forms.KeyPressEventHandler handler = new System.Windows.Forms.KeyPressEventHandler(this.TextBox1_KeyPress);
                if ((this._TextBox1 != null))
                {
                    this._TextBox1.KeyPress -= handler;
                }
                this._TextBox1 = value;
                if ((this._TextBox1 != null))
                {
                    this._TextBox1.KeyPress += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.GroupBox GroupBox6
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._GroupBox6;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._GroupBox6 = value;
            }
        }
        internal virtual System.Windows.Forms.GroupBox GroupBox7
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._GroupBox7;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._GroupBox7 = value;
            }
        }
        internal virtual System.Windows.Forms.GroupBox GroupBox8
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._GroupBox8;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._GroupBox8 = value;
            }
        }
        /// <summary>
        /// "Modifier" puts the form back into edit mode after a verification.
        /// </summary>
        internal virtual System.Windows.Forms.Button Button1
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._Button1;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler handler = new System.EventHandler(this.Button1_Click);
                if ((this._Button1 != null))
                {
                    this._Button1.Click -= handler;
                }
                this._Button1 = value;
                if ((this._Button1 != null))
                {
                    this._Button1.Click += handler;
                }
            }
        }
        /// <summary>
        /// "Vérification" runs every check and calculation, and fills the Hypodo slots.
        /// </summary>
        internal virtual System.Windows.Forms.Button Button2
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._Button2;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler handler = new System.EventHandler(this.Button2_Click);
                if ((this._Button2 != null))
                {
                    this._Button2.Click -= handler;
                }
                this._Button2 = value;
                if ((this._Button2 != null))
                {
                    this._Button2.Click += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.GroupBox GroupBox9
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._GroupBox9;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._GroupBox9 = value;
            }
        }
        internal virtual System.Windows.Forms.Label Label3
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._Label3;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._Label3 = value;
            }
        }
        /// <summary>
        /// The span field is the first stop of the Enter chain and gets focus when the form opens.
        /// </summary>
        internal virtual System.Windows.Forms.NumericUpDown NumericUpDown2
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._NumericUpDown2;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                System.Windows.Forms.KeyPressEventHandler handler = new System.Windows.Forms.KeyPressEventHandler(this.NumericUpDown2_KeyPress);
                if ((this._NumericUpDown2 != null))
                {
                    this._NumericUpDown2.KeyPress -= handler;
                }
                this._NumericUpDown2 = value;
                if ((this._NumericUpDown2 != null))
                {
                    this._NumericUpDown2.KeyPress += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.Label Label4
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._Label4;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._Label4 = value;
            }
        }
        /// <summary>
        /// Enter in the continuity coefficient field shows the roof-weight help and moves to the
        /// roof name.
        /// </summary>
        internal virtual System.Windows.Forms.NumericUpDown NumericUpDown3
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._NumericUpDown3;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                System.Windows.Forms.KeyPressEventHandler handler = new System.Windows.Forms.KeyPressEventHandler(this.NumericUpDown3_KeyPress);
                if ((this._NumericUpDown3 != null))
                {
                    this._NumericUpDown3.KeyPress -= handler;
                }
                this._NumericUpDown3 = value;
                if ((this._NumericUpDown3 != null))
                {
                    this._NumericUpDown3.KeyPress += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.GroupBox GroupBox10
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._GroupBox10;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._GroupBox10 = value;
            }
        }
        internal virtual System.Windows.Forms.Label Label8
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._Label8;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._Label8 = value;
            }
        }
        /// <summary>
        /// Enter in the frame weight field hides the help picture and moves to the first
        /// miscellaneous load name.
        /// </summary>
        internal virtual System.Windows.Forms.NumericUpDown NumericUpDown10
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._NumericUpDown10;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                System.Windows.Forms.KeyPressEventHandler handler = new System.Windows.Forms.KeyPressEventHandler(this.NumericUpDown10_KeyPress);
                if ((this._NumericUpDown10 != null))
                {
                    this._NumericUpDown10.KeyPress -= handler;
                }
                this._NumericUpDown10 = value;
                if ((this._NumericUpDown10 != null))
                {
                    this._NumericUpDown10.KeyPress += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.TextBox TextBox4
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._TextBox4;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._TextBox4 = value;
            }
        }
        internal virtual System.Windows.Forms.Label Label5
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._Label5;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._Label5 = value;
            }
        }
        internal virtual System.Windows.Forms.Label Label11
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._Label11;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._Label11 = value;
            }
        }
        internal virtual System.Windows.Forms.TextBox TextBox5
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._TextBox5;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._TextBox5 = value;
            }
        }
        internal virtual System.Windows.Forms.Label Label18
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._Label18;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._Label18 = value;
            }
        }
        internal virtual System.Windows.Forms.TextBox TextBox6
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._TextBox6;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._TextBox6 = value;
            }
        }
        internal virtual System.Windows.Forms.Label Label20
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._Label20;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._Label20 = value;
            }
        }
        internal virtual System.Windows.Forms.Label Label23
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._Label23;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._Label23 = value;
            }
        }
        internal virtual System.Windows.Forms.Label Label24
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._Label24;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._Label24 = value;
            }
        }
        internal virtual System.Windows.Forms.Label Label25
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._Label25;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._Label25 = value;
            }
        }
        /// <summary>
        /// Both radio handlers run whenever the choice flips, because one button is unchecked as
        /// the other is checked.
        /// </summary>
        internal virtual System.Windows.Forms.RadioButton RadioButton1
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._RadioButton1;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler handler = new System.EventHandler(this.RadioButton1_CheckedChanged);
                if ((this._RadioButton1 != null))
                {
                    this._RadioButton1.CheckedChanged -= handler;
                }
                this._RadioButton1 = value;
                if ((this._RadioButton1 != null))
                {
                    this._RadioButton1.CheckedChanged += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.RadioButton RadioButton2
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._RadioButton2;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler handler = new System.EventHandler(this.RadioButton2_CheckedChanged);
                if ((this._RadioButton2 != null))
                {
                    this._RadioButton2.CheckedChanged -= handler;
                }
                this._RadioButton2 = value;
                if ((this._RadioButton2 != null))
                {
                    this._RadioButton2.CheckedChanged += handler;
                }
            }
        }
        /// <summary>
        /// MouseHover hides the picture, so the help can be dismissed without a click.
        /// </summary>
        internal virtual System.Windows.Forms.PictureBox PictureBox68
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._PictureBox68;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler handler = new System.EventHandler(this.PictureBox68_MouseHover);
                if ((this._PictureBox68 != null))
                {
                    this._PictureBox68.MouseHover -= handler;
                }
                this._PictureBox68 = value;
                if ((this._PictureBox68 != null))
                {
                    this._PictureBox68.MouseHover += handler;
                }
            }
        }
        internal virtual System.Windows.Forms.Label Label43
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._Label43;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._Label43 = value;
            }
        }
        /// <summary>
        /// "Abandon" closes the form and signals -11 to the caller.
        /// </summary>
        internal virtual System.Windows.Forms.Button Button4
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._Button4;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler handler = new System.EventHandler(this.Button4_Click);
                if ((this._Button4 != null))
                {
                    this._Button4.Click -= handler;
                }
                this._Button4 = value;
                if ((this._Button4 != null))
                {
                    this._Button4.Click += handler;
                }
            }
        }

        /// <summary>
        /// Runs on every activation of the form. It resets the outcome flag, and it puts the form
        /// into its initial state only while no zone has been chosen yet.
        /// </summary>
        private void Charges_activate(object sender, System.EventArgs e)
        {
            // Inside a macro run, the Abandon exit is not offered.
            if ((DravaVia.Module1.MacroCHAencours == 1))
            {
                this.Button4.Visible = false;
            }
            else
            {
                this.Button4.Visible = true;
            }
            // -1 marks the form as open but not concluded. It is rewritten on each activation, so
            // the value the caller reads depends on the last button used before Close.
            DravaVia.Module1.ChargesFait = -1;
            // Operators.CompareString treats null like an empty string, so this is true when both
            // zones are null or empty. After a map dialog has stored a zone, the reactivation that
            // follows leaves the buttons and labels as they are.
            if (((Microsoft.VisualBasic.CompilerServices.Operators.CompareString(DravaVia.Module1.Hypodo[18], null, false) == 0) 
                        & (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(DravaVia.Module1.Hypodo[24], null, false) == 0)))
            {
                //Ouverture du formulaire donc on ne conclue pas encore
                this.GroupBox3.Enabled = false;
                // Focus goes to the span, the start of the Enter chain, with its text selected so
                // that typing replaces it.
                this.NumericUpDown2.Focus();
                this.NumericUpDown2.Select(0, 20);
                // Verification, Modify and OK stay disabled until the user has gone through the
                // fields up to the site coefficient.
                this.Button2.Enabled = false;
                this.Button1.Enabled = false;
                this.Button3.Enabled = false;
                // "?" in both zone labels shows that no map choice has been made yet.
                this.Label17.Text = "?";
                this.Label70.Text = "?";
            }
        }

        /// <summary>
        /// Abandon path: the flag -11 tells the caller that nothing was confirmed.
        /// </summary>
        private void Button4_Click(object sender, System.EventArgs e)
        {
            DravaVia.Module1.ChargesFait = -11;
            this.Close();
        }
        /// <summary>
        /// Only reachable after a full successful verification, since Button2_Click is the only
        /// place that enables this button.
        /// </summary>
        private void Button3_Click(object sender, System.EventArgs e)
        {
            DravaVia.Module1.ChargesFait = 1;
            this.Close();
        }

        /// <summary>
        /// Returns to the start of the Enter chain and disables Verification and OK again. The user
        /// must walk the fields down to the site coefficient before verifying again.
        /// </summary>
        private void Button1_Click(object sender, System.EventArgs e)
        {
            this.NumericUpDown2.Focus();
            this.NumericUpDown2.Select(0, 20);
            this.Button2.Enabled = false;
            this.Button1.Enabled = false;
            this.Button3.Enabled = false;
        }

        /// <summary>
        /// Validates and stores everything in the shared Hypodo array. The checks are nested: a
        /// missing roof weight, frame weight, snow zone or wind zone shows a message and skips all
        /// later slots. OK is enabled only at the innermost success, while Modify is re-enabled on
        /// every path.
        /// </summary>
        private void Button2_Click(object sender, System.EventArgs e)
        {
            // Converts the span from millimetres to metres before storing it, e.g. 5000 mm gives
            // "5".
            DravaVia.Module1.Hypodo[29] = Microsoft.VisualBasic.CompilerServices.Conversions.ToString((decimal)(this.NumericUpDown2.Value / 1000m));
            // A span outside 1–20 m only warns. Execution continues, and the value stays stored.
            if (((Microsoft.VisualBasic.Conversion.Val(DravaVia.Module1.Hypodo[29]) < 1)
                        | (Microsoft.VisualBasic.Conversion.Val(DravaVia.Module1.Hypodo[29]) > 20)))
            {
                Microsoft.VisualBasic.Interaction.MsgBox("Verifier la longueur de travée", Microsoft.VisualBasic.MsgBoxStyle.OkOnly, null);
            }
            // The coefficient is stored as entered; its range is already enforced by the control.
            DravaVia.Module1.Hypodo[30] = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(this.NumericUpDown3.Value);
            DravaVia.Module1.Hypodo[11] = this.TextBox2.Text;
            DravaVia.Module1.Hypodo[12] = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(this.NumericUpDown4.Value);
            // A zero roof weight stops the verification here, before any later slot is written.
            if ((Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(DravaVia.Module1.Hypodo[12]) == 0))
            {
                Microsoft.VisualBasic.Interaction.MsgBox("Il n'y a pas de poids de couverture", Microsoft.VisualBasic.MsgBoxStyle.OkOnly, null);
            }
            else
            {
                DravaVia.Module1.Hypodo[13] = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(this.NumericUpDown10.Value);
                // The same rule applies to the frame weight. Both permanent weights must be
                // non-zero to go on.
                if ((Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(DravaVia.Module1.Hypodo[13]) == 0))
                {
                    Microsoft.VisualBasic.Interaction.MsgBox("Il n'y a pas de poids d'ossature", Microsoft.VisualBasic.MsgBoxStyle.OkOnly, null);
                }
                else
                {
                    // The two miscellaneous loads are optional. Zero weights and empty names are
                    // stored without a message.
                    DravaVia.Module1.Hypodo[14] = this.TextBox3.Text;
                    DravaVia.Module1.Hypodo[15] = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(this.NumericUpDown5.Value);
                    DravaVia.Module1.Hypodo[16] = this.TextBox1.Text;
                    DravaVia.Module1.Hypodo[17] = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(this.NumericUpDown1.Value);
                    // An empty or null snow zone (no map choice yet) stops the verification before
                    // altitude and snow are stored.
                    if ((Microsoft.VisualBasic.CompilerServices.Operators.CompareString(DravaVia.Module1.Hypodo[18], "", false) == 0))
                    {
                        Microsoft.VisualBasic.Interaction.MsgBox("Il n'y a pas de neige", Microsoft.VisualBasic.MsgBoxStyle.OkOnly, null);
                    }
                    else
                    {
                        // Altitude and zone are loaded into the shared fields CalNeige reads. Both
                        // must be set before either snow branch calls it.
                        DravaVia.Module1.Hypodo[19] = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(this.NumericUpDown6.Value);
                        this.Alti = System.Convert.ToDouble(this.NumericUpDown6.Value);
                        this.qdo = DravaVia.Module1.Hypodo[18];
                        // "Non" means computed snow. CalNeige's three values are stored as-is in
                        // slots 20–22, and slot 23 gets the larger ratio to normal snow.
                        if (this.RadioButton1.Checked == true)
                        {
                            //Charges neige normales
                            this.CalNeige();
                            DravaVia.Module1.Hypodo[20] = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(this.Neige);
                            DravaVia.Module1.Hypodo[21] = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(this.Neigext);
                            DravaVia.Module1.Hypodo[22] = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(this.Naccid);
                            // Worked example for zone A2 at 200 m: 60/35 gives 1.71, 80/35 gives
                            // 2.29, so Hypodo[23] becomes "2.29".
                            this.Cf1 = System.Math.Round((Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(DravaVia.Module1.Hypodo[21])
                                            / Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(DravaVia.Module1.Hypodo[20])), 2);
                            this.Cf2 = System.Math.Round((Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(DravaVia.Module1.Hypodo[22])
                                            / Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(DravaVia.Module1.Hypodo[20])), 2);
                            if ((this.Cf1 > this.Cf2))
                            {
                                DravaVia.Module1.Hypodo[23] = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(this.Cf1);
                            }
                            else
                            {
                                DravaVia.Module1.Hypodo[23] = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(this.Cf2);
                            }
                        }
                        else
                        {
                            //charges neige imposees
                            this.CalNeige();
                            DravaVia.Module1.Hypodo[20] = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(this.NumericUpDown7.Value);
                            DravaVia.Module1.Hypodo[21] = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(this.NumericUpDown8.Value);
                            // Either imposed value below its computed counterpart only warns, and
                            // the entered values are kept.
                            if (((Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(DravaVia.Module1.Hypodo[20]) < this.Neige) 
                                        | (Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(DravaVia.Module1.Hypodo[21]) < this.Neigext)))
                            {
                                Microsoft.VisualBasic.Interaction.MsgBox("Verifier les charges de neige imposée", Microsoft.VisualBasic.MsgBoxStyle.OkOnly, null);
                            }
                            // In imposed mode the accidental slot is filled with the fixed value
                            // 2000 instead of a computed load.
                            DravaVia.Module1.Hypodo[22] = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(2000);
                            // Here the ratio uses the imposed values, e.g. 200 normal and 300
                            // extreme give 1.5.
                            DravaVia.Module1.Hypodo[23] = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(
                                 System.Math.Round((Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(DravaVia.Module1.Hypodo[21])
                                                / Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(DravaVia.Module1.Hypodo[20])), 2));
                        }
                        // An empty or null wind zone stops before any wind slot is written and
                        // leaves OK disabled.
                        if ((Microsoft.VisualBasic.CompilerServices.Operators.CompareString(DravaVia.Module1.Hypodo[24], "", false) == 0))
                        {
                            Microsoft.VisualBasic.Interaction.MsgBox("Il n'y a pas de vent", Microsoft.VisualBasic.MsgBoxStyle.OkOnly, null);
                        }
                        else
                        {
                            //calcul du vent
                            this.qdo = DravaVia.Module1.Hypodo[24];
                            this.Csite = System.Convert.ToDouble(this.NumericUpDown42.Value);
                            DravaVia.Module1.Hypodo[25] = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(this.NumericUpDown42.Value);
                            this.CalVent();
                            DravaVia.Module1.Hypodo[26] = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(this.PbaseS);
                            DravaVia.Module1.Hypodo[27] = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(this.Vn);
                            DravaVia.Module1.Hypodo[28] = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(this.Ve);

                            // OK is enabled and focused only after every slot from 11 to 30 has
                            // been written.
                            this.Button3.Enabled = true;
                            this.Button3.Focus();
                        }
                    }
                }
            }
            // Modify is re-enabled on every path, so the user can correct the fields after any
            // message.
            this.Button1.Enabled = true;
        }

        /// <summary>
        /// Turns the wind zone in qdo and Csite into PbaseS, Vn and Ve. Worked example for zone "2"
        /// with Csite 1: Pbase 60 and PbaseS 60.0; Vn = √(60×16.3)×3.6 ≈ 112.6; Ve =
        /// √(60×1.75×16.3)×3.6 ≈ 148.9.
        /// </summary>
        private void CalVent()
        {
            //choix de la Pression de base NV65/NV84
            if ((Microsoft.VisualBasic.CompilerServices.Operators.CompareString(this.qdo, "1", false) == 0))
            {
                // The zone codes are compared as strings "1" to "5". Any other code leaves Pbase
                // as it was before the call.
                this.Pbase = 50;
            }
            else if ((Microsoft.VisualBasic.CompilerServices.Operators.CompareString(this.qdo, "2", false) == 0))
            {
                this.Pbase = 60;
            }
            else if ((Microsoft.VisualBasic.CompilerServices.Operators.CompareString(this.qdo, "3", false) == 0))
            {
                this.Pbase = 75;
            }
            else if ((Microsoft.VisualBasic.CompilerServices.Operators.CompareString(this.qdo, "4", false) == 0))
            {
                this.Pbase = 90;
            }
            else if ((Microsoft.VisualBasic.CompilerServices.Operators.CompareString(this.qdo, "5", false) == 0))
            {
                this.Pbase = 120;
            }

            // Applying the site coefficient: for example, 90 with 1.2 gives 108.0.
            this.PbaseS = System.Math.Round((this.Pbase * this.Csite), 1);

            // Math.Round without a mode uses round-half-to-even, which matters only for an exact
            // .x5 result.
            this.Vn = System.Math.Round((System.Math.Sqrt((this.PbaseS * 16.3)) * 3.6), 1);
            // The factor 1.75 under the root makes Ve about √1.75 ≈ 1.32 times Vn before rounding.
            this.Ve = System.Math.Round((System.Math.Sqrt(((this.PbaseS * 1.75) * 16.3)) * 3.6), 1);
        }

        /// <summary>
        /// Sets Neige, Neigext and Naccid from the snow zone in qdo and the altitude in Alti: first
        /// the zone's base values, then an addition for the altitude band. The bands meet at 500 m
        /// (30 and 50) and at 1500 m (280 against 466.7, the latter written as 467). No band
        /// applies below 200 m or at 2000 m and above.
        /// </summary>
        private void CalNeige()
        {
            //Charges neige normale et extreme sans altitude
            switch (this.qdo)
            {
                // The zones come in pairs that share normal and extreme loads and differ only in
                // the accidental load; D and E stand alone.
                case "A1":
                    this.Neige = 35;
                    this.Neigext = 60;
                    this.Naccid = 0;
                    break;

                case "A2":
                    this.Neige = 35;
                    this.Neigext = 60;
                    this.Naccid = 80;
                    break;

                case "B1":
                    this.Neige = 45;
                    this.Neigext = 75;
                    this.Naccid = 80;
                    break;

                case "B2":
                    this.Neige = 45;
                    this.Neigext = 75;
                    this.Naccid = 108;
                    break;

                case "C1":
                    this.Neige = 55;
                    this.Neigext = 90;
                    this.Naccid = 0;
                    break;

                case "C2":
                    this.Neige = 55;
                    this.Neigext = 90;
                    this.Naccid = 108;
                    break;

                case "D":
                    this.Neige = 80;
                    this.Neigext = 130;
                    this.Naccid = 144;
                    break;

                case "E":
                    this.Neige = 115;
                    this.Neigext = 190;
                    this.Naccid = 0;
                    break;
            }
            //Caharges neige normales et exceptionnelles avec altitude
            if (((this.Alti >= 200) & (this.Alti < 500)))
            {
                // 200–500 m band. For example, zone B1 at 350 m gives 45 + 15 = 60 normal and 75 +
                // 25 = 100 extreme.
                this.Neige = this.Neige + ((this.Alti - 200) / 10);
                this.Neigext = this.Neigext + ((this.Alti - 200) / 6);
            }
            if (((this.Alti >= 500) & (this.Alti < 1500)))
            {
                // 500–1500 m band. The constants 30 and 50 are the totals of the first band at 500
                // m. Zone A1 at 800 m gives 35 + 30 + 75 = 140 and 60 + 50 + 125 = 235.
                this.Neige = this.Neige + 30 + ((this.Alti - 500) / 4);
                this.Neigext = this.Neigext + 50 + ((this.Alti - 500) / 2.4);
            }
            if (((this.Alti >= 1500) & (this.Alti < 2000)))
            {
                // 1500–2000 m band. Zone D at 1700 m gives 80 + 280 + 80 = 440 and 130 + 467 +
                // 133.3 = 730.3, which is rounded below to 730.
                this.Neige = this.Neige + 280 + ((this.Alti - 1500) / 2.5);
                this.Neigext = this.Neigext + 467 + ((this.Alti - 1500) / 1.5);
            }

            // Only the extreme load is rounded, e.g. 76.67 at 300 m in zone A1 becomes 77, while
            // the normal load keeps its decimals.
            this.Neigext = System.Math.Round(this.Neigext, 0);
        }

        /// <summary>
        /// KeyAscii 13 is Enter (carriage return). Every KeyPress handler below reacts only to it
        /// and lets other keys through unchanged.
        /// </summary>
        private void NumericUpDown2_KeyPress(object sender, System.Windows.Forms.KeyPressEventArgs e)
        {
            int KeyAscii = Microsoft.VisualBasic.Strings.Asc(e.KeyChar);
            if ((KeyAscii == 13))
            {
                // Leaving the span shows the continuity help picture for the next field.
                this.AideDO2 = "Aide_isical_conti.bmp";
                this.Aide();
                this.NumericUpDown3.Focus();
                this.NumericUpDown3.Select(0, 20);
            }
        }
        private void NumericUpDown3_KeyPress(object sender, System.Windows.Forms.KeyPressEventArgs e)
        {
            int KeyAscii = Microsoft.VisualBasic.Strings.Asc(e.KeyChar);
            if ((KeyAscii == 13))
            {
                // Leaving the coefficient shows the roof-weight help while focus moves to the roof
                // name.
                this.AideDO2 = "Aide_isical_poidscou.bmp";
                this.Aide();
                this.TextBox2.Focus();
            }
        }

        /// <summary>
        /// TextBox fields get focus only, and NumericUpDown fields also get their text selected so
        /// that typing replaces it.
        /// </summary>
        private void TextBox2_KeyPress(object sender, System.Windows.Forms.KeyPressEventArgs e)
        {
            int KeyAscii = Microsoft.VisualBasic.Strings.Asc(e.KeyChar);
            if ((KeyAscii == 13))
            {
                this.NumericUpDown4.Focus();
                this.NumericUpDown4.Select(0, 20);
            }
        }

        private void NumericUpDown4_KeyPress(object sender, System.Windows.Forms.KeyPressEventArgs e)
        {
            int KeyAscii = Microsoft.VisualBasic.Strings.Asc(e.KeyChar);
            if ((KeyAscii == 13))
            {
                // Aide loads the next help picture, replacing the one shown before.
                this.AideDO2 = "Aide_isical_poidsoss.bmp";
                this.Aide();
                this.NumericUpDown10.Focus();
                this.NumericUpDown10.Select(0, 20);
            }
        }
        private void NumericUpDown10_KeyPress(object sender, System.Windows.Forms.KeyPressEventArgs e)
        {
            int KeyAscii = Microsoft.VisualBasic.Strings.Asc(e.KeyChar);
            if ((KeyAscii == 13))
            {
                // The frame weight is the last field with a help picture in this chain, so the
                // picture is hidden here.
                this.PictureBox68.Visible = false;
                this.TextBox3.Focus();
            }
        }

        private void TextBox3_KeyPress(object sender, System.Windows.Forms.KeyPressEventArgs e)
        {
            int KeyAscii = Microsoft.VisualBasic.Strings.Asc(e.KeyChar);
            if ((KeyAscii == 13))
            {
                this.NumericUpDown5.Focus();
                this.NumericUpDown5.Select(0, 20);
            }
        }

        private void NumericUpDown5_KeyPress(object sender, System.Windows.Forms.KeyPressEventArgs e)
        {
            int KeyAscii = Microsoft.VisualBasic.Strings.Asc(e.KeyChar);
            if ((KeyAscii == 13))
            {
                this.TextBox1.Focus();
            }
        }
        private void TextBox1_KeyPress(object sender, System.Windows.Forms.KeyPressEventArgs e)
        {
            int KeyAscii = Microsoft.VisualBasic.Strings.Asc(e.KeyChar);
            if ((KeyAscii == 13))
            {
                this.NumericUpDown1.Focus();
                this.NumericUpDown1.Select(0, 20);
            }
        }

        private void NumericUpDown1_KeyPress(object sender, System.Windows.Forms.KeyPressEventArgs e)
        {
            int KeyAscii = Microsoft.VisualBasic.Strings.Asc(e.KeyChar);
            if ((KeyAscii == 13))
            {
                // The chain continues into the snow section through its region button, so the zone
                // is picked before the altitude.
                this.Button8.Focus();
            }
        }
        /// <summary>
        /// ShowDialog blocks until the map closes. The map is expected to write the chosen zone
        /// code into Hypodo[18], which is read right after and shown in Label17.
        /// </summary>
        private void Button8_Click(object sender, System.EventArgs e)
        {
            DravaVia.CarteNeige CarteN = new DravaVia.CarteNeige();
            CarteN.ShowDialog();
            this.Label17.Text = DravaVia.Module1.Hypodo[18];
            // Mise ajour du type de zone
            this.NumericUpDown6.Focus();
            this.NumericUpDown6.Select(0, 20);

        }
        /// <summary>
        /// Enter in the altitude field recomputes the snow loads exactly as ValueChanged does, so
        /// pressing Enter without changing the value still refreshes the display.
        /// </summary>
        private void NumericUpDown6_KeyPress(object sender, System.Windows.Forms.KeyPressEventArgs e)
        {
            int KeyAscii = Microsoft.VisualBasic.Strings.Asc(e.KeyChar);
            if ((KeyAscii == 13))
            {
                // si altitude superieure a 2000M
                if ((this.NumericUpDown6.Value >= 2000))
                {
                    // From 2000 m upward the computed table no longer applies. The form switches
                    // to imposed snow, enables its fields and clears the three computed displays.
                    this.RadioButton2.Checked = true;
                    this.GroupBox3.Enabled = true;
                    this.NumericUpDown7.Focus();
                    this.NumericUpDown7.Select(0, 20);
                    this.TextBox4.Text = "";
                    this.TextBox5.Text = "";
                    this.TextBox6.Text = "";
                }
                else
                {
                    // Below 2000 m the three loads are recomputed from the current zone and
                    // altitude and shown with their unit, e.g. "60 Kg/m2".
                    this.qdo = DravaVia.Module1.Hypodo[18];
                    this.Alti = System.Convert.ToDouble(this.NumericUpDown6.Value);
                    this.CalNeige();
                    this.TextBox4.Text = (Microsoft.VisualBasic.CompilerServices.Conversions.ToString(this.Neige) + " Kg/m2");
                    this.TextBox5.Text = (Microsoft.VisualBasic.CompilerServices.Conversions.ToString(this.Neigext) + " Kg/m2");
                    this.TextBox6.Text = (Microsoft.VisualBasic.CompilerServices.Conversions.ToString(this.Naccid) + " Kg/m2");
                    this.Button10.Focus();
                }
            }
        }

        /// <summary>
        /// Same rule as the Enter handler, applied whenever the altitude changes, so the displayed
        /// loads always follow the current value.
        /// </summary>
        private void NumericUpDown6_ValueChanged(object sender, System.EventArgs e)
        {
            //si altitude superieure a 2000M
            if ((this.NumericUpDown6.Value >= 2000))
            {
                // Setting RadioButton2 here raises both CheckedChanged handlers, which enable the
                // imposed group as well.
                this.RadioButton2.Checked = true;
                this.GroupBox3.Enabled = true;
                this.NumericUpDown7.Focus();
                this.NumericUpDown7.Select(0, 20);
                this.TextBox4.Text = "";
                this.TextBox5.Text = "";
                this.TextBox6.Text = "";
            }
            else
            {
                //Calculs des charges neige en fonction de la zone et de l'altitude
                this.qdo = DravaVia.Module1.Hypodo[18];
                this.Alti = System.Convert.ToDouble(this.NumericUpDown6.Value);
                this.CalNeige();
                this.TextBox4.Text = (Microsoft.VisualBasic.CompilerServices.Conversions.ToString(this.Neige) + " Kg/m2");
                this.TextBox5.Text = (Microsoft.VisualBasic.CompilerServices.Conversions.ToString(this.Neigext) + " Kg/m2");
                this.TextBox6.Text = (Microsoft.VisualBasic.CompilerServices.Conversions.ToString(this.Naccid) + " Kg/m2");
                this.Button10.Focus();
            }
        }

        private void NumericUpDown7_KeyPress(object sender, System.Windows.Forms.KeyPressEventArgs e)
        {
            int KeyAscii = Microsoft.VisualBasic.Strings.Asc(e.KeyChar);
            if ((KeyAscii == 13))
            {
                this.NumericUpDown8.Focus();
                this.NumericUpDown8.Select(0, 20);
            }
        }
        private void NumericUpDown8_KeyPress(object sender, System.Windows.Forms.KeyPressEventArgs e)
        {
            int KeyAscii = Microsoft.VisualBasic.Strings.Asc(e.KeyChar);
            if ((KeyAscii == 13))
            {
                this.Button10.Focus();
            }
        }

        /// <summary>
        /// "Non" checked: loads are computed if the altitude allows it, otherwise the handler
        /// switches back to "Oui". "Non" unchecked: the imposed fields are enabled and focused.
        /// </summary>
        private void RadioButton1_CheckedChanged(object sender, System.EventArgs e)
        {
            if ((this.RadioButton1.Checked == true))
            {
                //  si  superieure a 2000M
                if ((this.NumericUpDown6.Value >= 2000))
                {
                    // Checking "Oui" from inside this handler unchecks "Non", which re-enters the
                    // radio handlers in their else branch before this branch finishes.
                    this.RadioButton2.Checked = true;
                    this.GroupBox3.Enabled = true;
                    this.NumericUpDown7.Focus();
                    this.NumericUpDown7.Select(0, 20);
                    this.TextBox4.Text = "";
                    this.TextBox5.Text = "";
                    this.TextBox6.Text = "";
                }
                else
                {
                    // The imposed inputs are disabled while computed snow is in use.
                    this.GroupBox3.Enabled = false;
                    this.qdo = DravaVia.Module1.Hypodo[18];
                    this.Alti = System.Convert.ToDouble(this.NumericUpDown6.Value);
                    this.CalNeige();
                    this.TextBox4.Text = (Microsoft.VisualBasic.CompilerServices.Conversions.ToString(this.Neige) + " Kg/m2");
                    this.TextBox5.Text = (Microsoft.VisualBasic.CompilerServices.Conversions.ToString(this.Neigext) + " Kg/m2");
                    this.TextBox6.Text = (Microsoft.VisualBasic.CompilerServices.Conversions.ToString(this.Naccid) + " Kg/m2");
                    this.Button10.Focus();
                }
            }
            else
            {
                // Imposed mode: the user types the normal and extreme loads, which Button2_Click
                // then checks against the computed ones.
                this.GroupBox3.Enabled = true;
                this.NumericUpDown7.Focus();
                this.NumericUpDown7.Select(0, 20);
            }
        }

        /// <summary>
        /// Also tests RadioButton1, so it makes the same decision as RadioButton1_CheckedChanged
        /// for any state of the pair.
        /// </summary>
        private void RadioButton2_CheckedChanged(object sender, System.EventArgs e)
        {
            if ((this.RadioButton1.Checked == true))
            {
                //si  superieure a 2000M
                if ((this.NumericUpDown6.Value >= 2000))
                {
                    this.RadioButton2.Checked = true;
                    this.GroupBox3.Enabled = true;
                    this.NumericUpDown7.Focus();
                    this.NumericUpDown7.Select(0, 20);
                    this.TextBox4.Text = "";
                    this.TextBox5.Text = "";
                    this.TextBox6.Text = "";
                }
                else
                {
                    this.GroupBox3.Enabled = false;
                    this.qdo = DravaVia.Module1.Hypodo[18];
                    this.Alti = System.Convert.ToDouble(this.NumericUpDown6.Value);
                    this.CalNeige();
                    this.TextBox4.Text = (Microsoft.VisualBasic.CompilerServices.Conversions.ToString(this.Neige) + " Kg/m2");
                    this.TextBox5.Text = (Microsoft.VisualBasic.CompilerServices.Conversions.ToString(this.Neigext) + " Kg/m2");
                    this.TextBox6.Text = (Microsoft.VisualBasic.CompilerServices.Conversions.ToString(this.Naccid) + " Kg/m2");
                    this.Button10.Focus();
                }
            }
            else
            {
                // When "Oui" is the checked button, the imposed fields are enabled and the normal
                // load gets focus.
                this.GroupBox3.Enabled = true;
                this.NumericUpDown7.Focus();
                this.NumericUpDown7.Select(0, 20);
            }
        }
        /// <summary>
        /// ShowDialog blocks until the wind map closes. The zone the map leaves in Hypodo[24] is
        /// shown in Label70.
        /// </summary>
        private void Button10_Click(object sender, System.EventArgs e)
        {
            DravaVia.CarteVent CarteV = new DravaVia.CarteVent();
            CarteV.ShowDialog();
            this.Label70.Text = DravaVia.Module1.Hypodo[24];
            this.NumericUpDown42.Focus();
            this.NumericUpDown42.Select(0, 20);
            // The site-coefficient help is shown after focus moves to that field.
            this.AideDO2 = "Aide_isical_site.bmp";
            this.Aide();

        }

        /// <summary>
        /// The site coefficient is the last field of the chain: Enter hides the help and hands over
        /// to Verification.
        /// </summary>
        private void NumericUpDown42_KeyPress(object sender, System.Windows.Forms.KeyPressEventArgs e)
        {
            int KeyAscii = Microsoft.VisualBasic.Strings.Asc(e.KeyChar);
            if ((KeyAscii == 13))
            {
                this.PictureBox68.Visible = false;
                this.Button2.Enabled = true;
                this.Button2.Focus();
            }
        }

        /// <summary>
        /// Loads the picture named by AideDO2, places it flush against the top-right corner of the
        /// client area and shows it. If the file cannot be loaded, a message gives the file name
        /// and the picture box is left as it was.
        /// </summary>
        private void Aide()
        {
            try
            {
                // The path is the install folder plus "\aide\" plus the file name, with every
                // backslash then turned into a forward slash.
                this.PictureBox68.Image = System.Drawing.Image.FromFile((DravaVia.Module1.dossinstal + ("\\aide\\" + this.AideDO2)).Replace("\\", "/"));
                this.XpixOB2 = this.PictureBox68.Size.Width;
                this.YpixOB2 = this.PictureBox68.Size.Height;
                this.XpixOB3 = this.ClientSize.Width;
                // Example: a client width of 1056 and a picture 300 wide give x = 756, so the
                // right edges line up.
                this.PobLX2 = (this.XpixOB3 - this.XpixOB2);
                this.PobLY2 = 0;
                this.PictureBox68.Location = new System.Drawing.Point(this.PobLX2, this.PobLY2);
                this.PictureBox68.Visible = true;
            }
            catch (System.Exception e)
            {
                // Records the exception in the Visual Basic error state and clears it after the
                // message box.
                Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(e);
                Microsoft.VisualBasic.Interaction.MsgBox(("Image '" + (this.AideDO2 + "' de l\'aide non trouvée ")), Microsoft.VisualBasic.MsgBoxStyle.OkOnly, null);
                Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
            }
            // The mouse pointer is moved to a fixed screen point on every call, whether or not the
            // image was found.
            System.Windows.Forms.Cursor.Position = new System.Drawing.Point(300, 200);
        }

        /// <summary>
        /// Hovering dismisses the help. The next call to Aide shows it again.
        /// </summary>
        private void PictureBox68_MouseHover(object sender, System.EventArgs e)
        {
            this.PictureBox68.Visible = false;
        }
    }

}
