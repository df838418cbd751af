/*
 * Builds a fixed-size, centred window holding one sunken label of explanatory text and a Fermer
 * button. The button, also the accept button so Enter works, closes the window. Nothing else is
 * wired, so the text stays as InitializeComponent writes it.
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
    /// Explanations about the regulatory maps (snow, wind, seismic), opened modally by Button7 of
    /// CarteNeige, CarteVent and CarteSismique; Button1 closes it.
    /// </summary>
    public class Informations : Form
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

        public Informations()
        {
            InitializeComponent();
        }

        // required by the windows designer.
        private System.ComponentModel.IContainer components;

        internal virtual Label Label1 { get; set; }

        internal virtual Button Button1
        {
            [DebuggerNonUserCode()]
            get { return _Button1; }
            [DebuggerNonUserCode()]
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Using one delegate for both removal and addition means reassigning Button1
                // unhooks the old button before hooking the new one, so a single click runs
                // Button1_Click only once.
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
            Button1 = new Button();
            SuspendLayout();
            // 
            // Label1
            // 
            Label1.BackColor = SystemColors.ControlLight;
            Label1.BorderStyle = BorderStyle.Fixed3D;
            Label1.Font = new Font("Microsoft Sans Serif", 9f, FontStyle.Regular, GraphicsUnit.Point, (byte)0);
            Label1.Location = new Point(8, 8);
            Label1.Name = "Label1";
            Label1.Size = new Size(488, 264);
            Label1.TabIndex = 0;
            Label1.Text = "Cartes réglementaires" + "\r\n" + "\r\n"
                + "Neige : régions A1, A2, B1, B2, C1, C2, D et E (NV65 révisées février 2009, NF EN 1991-1-3/NA)." + "\r\n"
                + "Vent : régions 1 à 5 (NV65 révisées février 2009, NF EN 1991-1-4/NA)." + "\r\n"
                + "Sismique : zones de sismicité 1 (très faible) à 5 (forte), zonage en vigueur depuis mai 2011." + "\r\n" + "\r\n"
                + "Cliquez sur le bouton de la région ou de la zone du lieu de construction : la valeur est reprise"
                + " dans les charges et la carte se ferme." + "\r\n" + "\r\n"
                + "Un département partagé entre plusieurs régions porte un petit bouton : laissez la souris dessus"
                + " pour lire la liste des cantons de chaque région." + "\r\n" + "\r\n"
                + "En cas de doute, retenez la région la plus défavorable.";
            // 
            // Button1
            // 
            Button1.Location = new Point(408, 280);
            Button1.Name = "Button1";
            Button1.Size = new Size(88, 24);
            Button1.TabIndex = 1;
            Button1.Text = "Fermer";
            // 
            // Informations
            // 
            AcceptButton = Button1;
            AutoScaleBaseSize = new Size(5, 13);
            ClientSize = new Size(504, 312);
            Controls.Add(Button1);
            Controls.Add(Label1);
            FormBorderStyle = FormBorderStyle.FixedSingle;
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "Informations";
            ShowInTaskbar = false;
            StartPosition = FormStartPosition.CenterScreen;
            Text = "Informations";
            ResumeLayout(false);
        }

        private void Button1_Click(object sender, EventArgs e)
        {
            // Close ends the modal loop and hands control back to the map window that opened this
            // one.
            Close();
        }
    }
}
