/*
 * Builds and fills an about dialog that reports the application's version and the state of each
 * licensed module. The constructor subscribes the Load handler, records the new instance in a
 * static weak-reference list, and then creates and lays out every control. When the form loads,
 * Form2_Load reads static flags and limits from Module1 and overwrites the placeholder label
 * texts. It writes nothing back to Module1.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace DravaVia
{
    public class Form2 : Form
    {
        // Form overrides dispose to clean up the component list.
        protected override void Dispose(bool disposing)
        {
            // Disposing is true only when called from Dispose(), not from the finalizer, so
            // contained components are released once and only on the managed path.
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Weak references let every constructed Form2 be tracked without keeping closed forms
        /// alive. The list is shared by all instances.
        /// </summary>
        private static List<WeakReference> __ENCList = new List<WeakReference>();

        [DebuggerNonUserCode()]
        private static void __ENCAddToList(object value)
        {
            int i, count;
            WeakReference wr;

            // Locking the list serializes constructions on different threads so the compaction and
            // the Add cannot interleave.
            lock (__ENCList)
            {
                // The list is compacted only when it is full, shifting live references to the
                // front in order. For example, with capacity 4 holding 4 entries of which 2 are
                // dead, i ends at 2, the tail is removed, capacity drops to 2, and Add then grows
                // it. Checked arithmetic throws OverflowException rather than wrapping.
                if (__ENCList.Count == __ENCList.Capacity)
                {
                    // clean the list
                    i = 0;
                    count = checked(__ENCList.Count - 1);
                    for (int index = 0; index <= count; ++index)
                    {
                        wr = __ENCList[index];
                        if (wr.IsAlive == true)
                        {
                            if (index != i)
                                __ENCList[i] = __ENCList[index];
                            i = checked(i + 1);
                        }
                    }

                    // Everything from i onward is either dead or a duplicate left behind by the
                    // shifting above.
                    __ENCList.RemoveRange(i, checked(__ENCList.Count - i));
                    __ENCList.Capacity = __ENCList.Count; // set the capacity
                }

                __ENCList.Add(new WeakReference(RuntimeHelpers.GetObjectValue(value))); // add the new form
            }
        }

        /// <summary>
        /// Load is subscribed before InitializeComponent. It fires only when the form is first
        /// shown, after all labels exist.
        /// </summary>
        public Form2()
        {
            Load += Form2_Load;
            __ENCAddToList(this);
            
            InitializeComponent();
        }

        // required by the windows designer.
        private System.ComponentModel.IContainer components;

        // note. the following procedure is required by the windows form designer.
        // it can be modified using the windows form designer.
        // do not modify it using the code editor.
        internal virtual Panel Panel1 { get; set; }

        internal virtual Label Label10 { get; set; }
        internal virtual Label Label3 { get; set; }
        internal virtual PictureBox PictureBox1 { get; set; }
        internal virtual Panel Panel2 { get; set; }
        internal virtual Label Label1 { get; set; }
        internal virtual Label Label2 { get; set; }
        internal virtual Label Label8 { get; set; }
        internal virtual Label Label11 { get; set; }
        internal virtual Label Label12 { get; set; }
        internal virtual Label Label13 { get; set; }
        internal virtual Label Label14 { get; set; }
        internal virtual Label Label15 { get; set; }
        internal virtual Label Label16 { get; set; }
        internal virtual Label Label17 { get; set; }
        internal virtual Label Label18 { get; set; }
        internal virtual Label Label19 { get; set; }
        internal virtual Label Label20 { get; set; }
        internal virtual Label Label22 { get; set; }
        internal virtual Label Label23 { get; set; }
        internal virtual Label Label4 { get; set; }
        internal virtual Label Label5 { get; set; }
        internal virtual Label Label24 { get; set; }

        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof(Form2));
            Panel1 = new Panel();
            Label5 = new Label();
            Label4 = new Label();
            Label10 = new Label();
            Label3 = new Label();
            PictureBox1 = new PictureBox();
            Panel2 = new Panel();
            Label23 = new Label();
            Label24 = new Label();
            Label19 = new Label();
            Label18 = new Label();
            Label17 = new Label();
            Label16 = new Label();
            Label15 = new Label();
            Label14 = new Label();
            Label13 = new Label();
            Label12 = new Label();
            Label11 = new Label();
            Label8 = new Label();
            Label2 = new Label();
            Label1 = new Label();
            Label20 = new Label();
            Label22 = new Label();
            Panel1.SuspendLayout();
            ((ISupportInitialize)PictureBox1).BeginInit();
            Panel2.SuspendLayout();
            SuspendLayout();
            // 
            // Panel1
            // 
            Panel1.BackColor = Color.Silver;
            Panel1.BorderStyle = BorderStyle.Fixed3D;
            Panel1.Controls.Add(Label5);
            Panel1.Controls.Add(Label4);
            Panel1.Controls.Add(Label10);
            Panel1.Location = new Point(384, 176);
            Panel1.Name = "Panel1";
            Panel1.Size = new Size(192, 160);
            Panel1.TabIndex = 37;
            // 
            // Label5
            // 
            Label5.Font = new Font("Microsoft Sans Serif", 9.75f, FontStyle.Regular, GraphicsUnit.Point, (byte)0);
            Label5.ForeColor = Color.Blue;
            Label5.Location = new Point(16, 48);
            Label5.Name = "Label5";
            Label5.Size = new Size(152, 16);
            Label5.TabIndex = 40;
            Label5.Text = "www.softpartner.example";
            Label5.TextAlign = ContentAlignment.MiddleCenter;
            // 
            // Label4
            // 
            Label4.Font = new Font("Microsoft Sans Serif", 9.75f, FontStyle.Regular, GraphicsUnit.Point, (byte)0);
            Label4.ForeColor = Color.Blue;
            Label4.Location = new Point(16, 24);
            Label4.Name = "Label4";
            Label4.Size = new Size(152, 16);
            Label4.TabIndex = 39;
            Label4.Text = "www.cadvendor.example";
            Label4.TextAlign = ContentAlignment.MiddleCenter;
            // 
            // Label10
            // 
            Label10.Font = new Font("Microsoft Sans Serif", 9f, FontStyle.Regular, GraphicsUnit.Point, (byte)0);
            Label10.ForeColor = Color.Blue;
            Label10.Location = new Point(8, 80);
            Label10.Name = "Label10";
            Label10.Size = new Size(176, 24);
            Label10.TabIndex = 37;
            Label10.Text = "contact@cadvendor.example";
            Label10.TextAlign = ContentAlignment.MiddleCenter;
            // 
            // Label3
            // 
            Label3.BackColor = SystemColors.Control;
            Label3.Font = new Font("Lucida Console", 18f, FontStyle.Bold, GraphicsUnit.Point, (byte)0);
            Label3.ForeColor = Color.RoyalBlue;
            Label3.Location = new Point(120, 112);
            Label3.Name = "Label3";
            Label3.Size = new Size(136, 32);
            Label3.TabIndex = 38;
            Label3.Text = "Dorvivel";
            Label3.TextAlign = ContentAlignment.MiddleCenter;
            // 
            // PictureBox1
            // 
            PictureBox1.Image = (Image)resources.GetObject("PictureBox1.Image");
            PictureBox1.Location = new Point(96, 8);
            PictureBox1.Name = "PictureBox1";
            PictureBox1.Size = new Size(392, 88);
            PictureBox1.SizeMode = PictureBoxSizeMode.StretchImage;
            PictureBox1.TabIndex = 39;
            PictureBox1.TabStop = false;
            // 
            // Panel2
            // 
            Panel2.BackColor = SystemColors.ControlLight;
            Panel2.BorderStyle = BorderStyle.Fixed3D;
            Panel2.Controls.Add(Label23);
            Panel2.Controls.Add(Label24);
            Panel2.Controls.Add(Label19);
            Panel2.Controls.Add(Label18);
            Panel2.Controls.Add(Label17);
            Panel2.Controls.Add(Label16);
            Panel2.Controls.Add(Label15);
            Panel2.Controls.Add(Label14);
            Panel2.Controls.Add(Label13);
            Panel2.Controls.Add(Label12);
            Panel2.Controls.Add(Label11);
            Panel2.Controls.Add(Label8);
            Panel2.Location = new Point(16, 176);
            Panel2.Name = "Panel2";
            Panel2.Size = new Size(360, 160);
            Panel2.TabIndex = 40;
            // 
            // Label23
            // 
            Label23.BackColor = SystemColors.ControlLight;
            Label23.ForeColor = Color.Brown;
            Label23.Location = new Point(192, 8);
            Label23.Name = "Label23";
            Label23.Size = new Size(160, 20);
            Label23.TabIndex = 13;
            Label23.Text = "Label23";
            Label23.TextAlign = ContentAlignment.MiddleLeft;
            // 
            // Label24
            // 
            Label24.BackColor = SystemColors.ControlLight;
            Label24.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, (byte)0);
            Label24.ForeColor = SystemColors.ControlText;
            Label24.Location = new Point(8, 8);
            Label24.Name = "Label24";
            Label24.Size = new Size(184, 20);
            Label24.TabIndex = 12;
            Label24.Text = "Objets 3D :";
            Label24.TextAlign = ContentAlignment.MiddleLeft;
            // 
            // Label19
            // 
            Label19.BackColor = SystemColors.ControlLight;
            Label19.ForeColor = Color.Brown;
            Label19.Location = new Point(192, 32);
            Label19.Name = "Label19";
            Label19.Size = new Size(160, 20);
            Label19.TabIndex = 11;
            Label19.Text = "Label19";
            Label19.TextAlign = ContentAlignment.MiddleLeft;
            // 
            // Label18
            // 
            Label18.BackColor = SystemColors.ControlLight;
            Label18.Location = new Point(8, 32);
            Label18.Name = "Label18";
            Label18.Size = new Size(184, 20);
            Label18.TabIndex = 10;
            Label18.Text = "BARRES  modélise, débit, traçage";
            Label18.TextAlign = ContentAlignment.MiddleLeft;
            // 
            // Label17
            // 
            Label17.BackColor = SystemColors.ControlLight;
            Label17.ForeColor = Color.Brown;
            Label17.Location = new Point(192, 104);
            Label17.Name = "Label17";
            Label17.Size = new Size(160, 20);
            Label17.TabIndex = 9;
            Label17.Text = "Label17";
            Label17.TextAlign = ContentAlignment.MiddleLeft;
            // 
            // Label16
            // 
            Label16.BackColor = SystemColors.ControlLight;
            Label16.Location = new Point(8, 104);
            Label16.Name = "Label16";
            Label16.Size = new Size(184, 20);
            Label16.TabIndex = 8;
            Label16.Text = "ISICAL  EUROCODE + Sismique";
            Label16.TextAlign = ContentAlignment.MiddleLeft;
            // 
            // Label15
            // 
            Label15.BackColor = SystemColors.ControlLight;
            Label15.ForeColor = Color.Brown;
            Label15.Location = new Point(192, 80);
            Label15.Name = "Label15";
            Label15.Size = new Size(160, 20);
            Label15.TabIndex = 7;
            Label15.Text = "Label15";
            Label15.TextAlign = ContentAlignment.MiddleLeft;
            // 
            // Label14
            // 
            Label14.BackColor = SystemColors.ControlLight;
            Label14.Location = new Point(8, 80);
            Label14.Name = "Label14";
            Label14.Size = new Size(184, 20);
            Label14.TabIndex = 6;
            Label14.Text = "ISICAL  CM66";
            Label14.TextAlign = ContentAlignment.MiddleLeft;
            // 
            // Label13
            // 
            Label13.BackColor = SystemColors.ControlLight;
            Label13.ForeColor = Color.Brown;
            Label13.Location = new Point(192, 56);
            Label13.Name = "Label13";
            Label13.Size = new Size(160, 20);
            Label13.TabIndex = 5;
            Label13.Text = "Label13";
            Label13.TextAlign = ContentAlignment.MiddleLeft;
            // 
            // Label12
            // 
            Label12.BackColor = SystemColors.ControlLight;
            Label12.Location = new Point(8, 56);
            Label12.Name = "Label12";
            Label12.Size = new Size(184, 20);
            Label12.TabIndex = 4;
            Label12.Text = "Module Calepinage  : ";
            Label12.TextAlign = ContentAlignment.MiddleLeft;
            // 
            // Label11
            // 
            Label11.BackColor = SystemColors.ControlLight;
            Label11.ForeColor = Color.Brown;
            Label11.Location = new Point(192, 128);
            Label11.Name = "Label11";
            Label11.Size = new Size(160, 20);
            Label11.TabIndex = 3;
            Label11.Text = "Label11";
            Label11.TextAlign = ContentAlignment.MiddleLeft;
            // 
            // Label8
            // 
            Label8.BackColor = SystemColors.ControlLight;
            Label8.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, (byte)0);
            Label8.ForeColor = SystemColors.ControlText;
            Label8.Location = new Point(8, 128);
            Label8.Name = "Label8";
            Label8.Size = new Size(184, 20);
            Label8.TabIndex = 2;
            Label8.Text = "Module Stations laser  :";
            Label8.TextAlign = ContentAlignment.MiddleLeft;
            // 
            // Label2
            // 
            Label2.BackColor = SystemColors.Control;
            Label2.Location = new Point(272, 144);
            Label2.Name = "Label2";
            Label2.Size = new Size(280, 20);
            Label2.TabIndex = 1;
            Label2.Text = "Label2";
            Label2.TextAlign = ContentAlignment.MiddleLeft;
            // 
            // Label1
            // 
            Label1.BackColor = SystemColors.Control;
            Label1.Font = new Font("Lucida Console", 14.25f, FontStyle.Bold, GraphicsUnit.Point, (byte)0);
            Label1.ForeColor = Color.RoyalBlue;
            Label1.Location = new Point(120, 144);
            Label1.Name = "Label1";
            Label1.Size = new Size(136, 20);
            Label1.TabIndex = 0;
            Label1.Text = "PRO";
            Label1.TextAlign = ContentAlignment.MiddleCenter;
            // 
            // Label20
            // 
            Label20.BackColor = SystemColors.Control;
            Label20.Font = new Font("Microsoft Sans Serif", 18f, FontStyle.Regular, GraphicsUnit.Point, (byte)0);
            Label20.ForeColor = Color.Brown;
            Label20.Location = new Point(272, 112);
            Label20.Name = "Label20";
            Label20.Size = new Size(136, 32);
            Label20.TabIndex = 41;
            Label20.Text = "\"bêta\"";
            Label20.TextAlign = ContentAlignment.MiddleLeft;
            // 
            // Label22
            // 
            Label22.BackColor = SystemColors.Control;
            Label22.Font = new Font("Microsoft Sans Serif", 9.75f, FontStyle.Regular, GraphicsUnit.Point, (byte)0);
            Label22.ForeColor = Color.Blue;
            Label22.Location = new Point(416, 120);
            Label22.Name = "Label22";
            Label22.Size = new Size(104, 20);
            Label22.TabIndex = 42;
            Label22.Text = "Version écoles";
            Label22.TextAlign = ContentAlignment.MiddleLeft;
            Label22.Visible = false;
            // 
            // Form2
            // 
            AutoScaleBaseSize = new Size(5, 13);
            ClientSize = new Size(586, 344);
            Controls.Add(Label22);
            Controls.Add(Label20);
            Controls.Add(Panel2);
            Controls.Add(PictureBox1);
            Controls.Add(Label3);
            Controls.Add(Panel1);
            Controls.Add(Label1);
            Controls.Add(Label2);
            ForeColor = SystemColors.ControlText;
            FormBorderStyle = FormBorderStyle.FixedSingle;
            Icon = (Icon)resources.GetObject("$this.Icon");
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "Form2";
            StartPosition = FormStartPosition.CenterScreen;
            Text = "A propos de DORVIVEL";
            Panel1.ResumeLayout(false);
            ((ISupportInitialize)PictureBox1).EndInit();
            Panel2.ResumeLayout(false);
            ResumeLayout(false);
        }

        private void Form2_Load(object sender, EventArgs e)
        {
         

            // Concatenating with an empty string yields a string even when NomVersion is null.
            Label20.Text = "" + Module1.NomVersion;

            // An OKbase value outside 0 to 2 leaves the designer placeholder texts in place.
            if (Module1.OKbase == 0) { Label1.Text = "réduit"; Label2.Text = ""; }
            if (Module1.OKbase == 1) { Label1.Text = "évaluation"; Label2.Text = "Version complète avec message 'Version d'évaluation'"; }
            if (Module1.OKbase == 2) { Label1.Text = ""; if (Module1.InscriptionFaite == true) Label2.Text = "" ; else Label2.Text = "( Version non enregistrée )" ;}

            // A flag value other than 0, 1 or 2 leaves the placeholder text "Label11" visible.
            if (Module1.OKlaser == 0) Label11.Text = "NON";
            if (Module1.OKlaser == 1) Label11.Text = "PRESENT";
            if (Module1.OKlaser == 2) Label11.Text = "FULL temporaire";

            // With OKbase 0, LIMITcalepi 10 and LIMITtole 200, the text becomes "Limité à 10 plans
            // et 200 tôles".
            if (Module1.OKbase == 0) Label13.Text = "Limité à " + Module1.LIMITcalepi + " plans et " + Module1.LIMITtole + " tôles";
            if (Module1.OKbase == 2 | Module1.OKbase == 1)  Label13.Text = "FULL 50 plans et 5000 tôles" ;

            if (Module1.OKbase == 0) Label15.Text = "NON";
            if (Module1.OKisical == 1) Label15.Text = "PRESENT";
            if (Module1.OKisical == 2) Label15.Text = "FULL temporaire";

            if (Module1.OKeurocode == 0) Label17.Text = "NON";
            if (Module1.OKeurocode == 1) Label17.Text = "PRESENT";
            if (Module1.OKeurocode == 2) Label17.Text = "FULL temporaire";

            // In the reduced case the configured limit is shown against a fixed ceiling of 2500.
            // Modes 1 and 2 show the ceiling itself.
            if (Module1.OKbase == 0) Label19.Text = "Limité à " + Module1.LIMITbarre + " /2500 barres";
            if (Module1.OKbase == 2 | Module1.OKbase == 1)  Label19.Text = "FULL 2500 barres" ;

            if (Module1.OKbase == 0) Label23.Text = "Limité à " + Module1.LIMITob + " /300 objets";
            if (Module1.OKbase == 2 | Module1.OKbase == 1)  Label23.Text = "FULL 300 objets" ;
        }
    }
}
