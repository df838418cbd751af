/*
 * Builds a fixed-size, centred window of three labels and an OK button in InitializeComponent,
 * then on Load swaps the placeholder text of Label2 for the version string. Clicking the button,
 * or pressing Enter since it is the accept button, closes the window.
 */
using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace DravaVia
{
    /// <summary>
    /// Presentation screen shown modally at the end of Form1_Load and by MenuItem98: the program
    /// name and the version Module1.NomVersion; Button1 closes it.
    /// </summary>
    public class Form4 : Form
    {
        // Form overrides dispose to clean up the component list.
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        public Form4()
        {
            // The version label is filled when the form loads, after InitializeComponent.
            Load += Form4_Load;
            InitializeComponent();
        }

        // required by the windows designer.
        private System.ComponentModel.IContainer components;

        internal virtual Label Label1 { get; set; }
        internal virtual Label Label2 { get; set; }
        internal virtual Label Label3 { get; set; }

        internal virtual Button Button1
        {
            [DebuggerNonUserCode()]
            get { return _Button1; }
            [DebuggerNonUserCode()]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // The same delegate is removed from the old button and added to the new one, so
                // replacing Button1 moves the Click handler instead of attaching it twice.
                EventHandler obj = Button1_Click;
                if (_Button1 != null)
                {
                    _Button1.Click -= obj;
                }
                _Button1 = value;
                if (_Button1 != null)
                {
                    _Button1.Click += obj;
                }
            }
        }
        private Button _Button1;

        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            Label1 = new Label();
            Label2 = new Label();
            Label3 = new Label();
            Button1 = new Button();
            SuspendLayout();
            // 
            // Label1
            // 
            Label1.Font = new Font("Lucida Console", 18f, FontStyle.Bold, GraphicsUnit.Point, (byte)0);
            Label1.ForeColor = Color.RoyalBlue;
            Label1.Location = new Point(16, 24);
            Label1.Name = "Label1";
            Label1.Size = new Size(368, 32);
            Label1.TabIndex = 0;
            Label1.Text = "DravaVia";
            Label1.TextAlign = ContentAlignment.MiddleCenter;
            // 
            // Label2
            // 
            Label2.Font = new Font("Microsoft Sans Serif", 12f, FontStyle.Regular, GraphicsUnit.Point, (byte)0);
            Label2.ForeColor = Color.Brown;
            Label2.Location = new Point(16, 64);
            Label2.Name = "Label2";
            Label2.Size = new Size(368, 24);
            Label2.TabIndex = 1;
            Label2.Text = "Version";
            Label2.TextAlign = ContentAlignment.MiddleCenter;
            // 
            // Label3
            // 
            Label3.Location = new Point(16, 96);
            Label3.Name = "Label3";
            Label3.Size = new Size(368, 40);
            Label3.TabIndex = 2;
            Label3.Text = "Modélisation 3D, débit, traçage et calcul" + "\r\n" + "des structures métalliques";
            Label3.TextAlign = ContentAlignment.MiddleCenter;
            // 
            // Button1
            // 
            Button1.Location = new Point(156, 148);
            Button1.Name = "Button1";
            Button1.Size = new Size(88, 24);
            Button1.TabIndex = 3;
            Button1.Text = "OK";
            // 
            // Form4
            // 
            AcceptButton = Button1;
            AutoScaleBaseSize = new Size(5, 13);
            ClientSize = new Size(400, 184);
            Controls.Add(Button1);
            Controls.Add(Label3);
            Controls.Add(Label2);
            Controls.Add(Label1);
            FormBorderStyle = FormBorderStyle.FixedSingle;
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "Form4";
            ShowInTaskbar = false;
            StartPosition = FormStartPosition.CenterScreen;
            Text = "Présentation";
            ResumeLayout(false);
        }

        private void Form4_Load(object sender, EventArgs e)
        {
            // If NomVersion is null, the concatenation still gives "Version ", since C# string +
            // treats null as empty.
            Label2.Text = "Version " + Module1.NomVersion;
        }

        private void Button1_Click(object sender, EventArgs e)
        {
            // Close ends the dialog, so ShowDialog returns to the code that opened this screen.
            Close();
        }
    }
}
