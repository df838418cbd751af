/*
 * Shows the seismic zone map as a dialog with five zone buttons and one information button. Each
 * button field is reached through a property whose setter moves the Click handler from the old
 * button to the new one. The assignments in InitializeComponent are therefore what attach
 * Button1_Click to Button7_Click, so the constructor must call it before any click can be handled.
 * A zone click leaves its result only in Module1's shared fields and never sets DialogResult, so
 * the caller reads Module1 once the form has closed.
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
	/// Modal picker for the seismic zone. Choosing a zone writes it to Module1.RegSis (1 to 5) and
	/// its name to Module1.RegSisDo, sets Module1.ChargesFait to 2 for Form1_activate and closes
	/// the form.
	/// </summary>
	public class CarteSismique : System.Windows.Forms.Form
	{
		/// <summary>
		/// Nothing in this class assigns components, so it stays null and the check in Dispose
		/// skips it.
		/// </summary>
		private System.ComponentModel.IContainer components;
		
		//Form remplace la méthode Dispose pour nettoyer la liste des composants.
		protected override void Dispose(bool disposing)
		{
			// Managed parts are released only on a Dispose() call, where disposing is true, and
			// not from the finalizer; base.Dispose runs in both cases.
			if (disposing) {
				if (components != null) {
					components.Dispose();
				}
			}
			base.Dispose(disposing);
		}
		/// <summary>
		/// Designer-built layout: the map is the background image, Button1 to Button5 are the zone
		/// pickers and Button7 opens the information window.
		/// </summary>
		[System.Diagnostics.DebuggerStepThrough()]
		private void InitializeComponent()
		{
			var resources = new System.Resources.ResourceManager(typeof(CarteSismique));
			Button1 = new System.Windows.Forms.Button();
			Button2 = new System.Windows.Forms.Button();
			Button3 = new System.Windows.Forms.Button();
			Button4 = new System.Windows.Forms.Button();
			Button5 = new System.Windows.Forms.Button();
			Button7 = new System.Windows.Forms.Button();
			this.SuspendLayout();
			//
			//Button1
			//
			this.Button1.BackColor = System.Drawing.Color.FromArgb(255, 255, 192);
			this.Button1.Cursor = System.Windows.Forms.Cursors.Hand;
			this.Button1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
			this.Button1.Location = new System.Drawing.Point(24, 272);
			this.Button1.Name = "Button1";
			this.Button1.Size = new System.Drawing.Size(112, 24);
			this.Button1.TabIndex = 0;
			this.Button1.Text = "1  très faible";
			//
			//Button2
			//
			this.Button2.BackColor = System.Drawing.Color.Yellow;
			this.Button2.Cursor = System.Windows.Forms.Cursors.Hand;
			this.Button2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
			this.Button2.Location = new System.Drawing.Point(24, 300);
			this.Button2.Name = "Button2";
			this.Button2.Size = new System.Drawing.Size(112, 24);
			this.Button2.TabIndex = 1;
			this.Button2.Text = "2  faible";
			//
			//Button3
			//
			this.Button3.BackColor = System.Drawing.Color.Orange;
			this.Button3.Cursor = System.Windows.Forms.Cursors.Hand;
			this.Button3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
			this.Button3.Location = new System.Drawing.Point(24, 328);
			this.Button3.Name = "Button3";
			this.Button3.Size = new System.Drawing.Size(112, 24);
			this.Button3.TabIndex = 2;
			this.Button3.Text = "3  modérée";
			//
			//Button4
			//
			this.Button4.BackColor = System.Drawing.Color.LightCoral;
			this.Button4.Cursor = System.Windows.Forms.Cursors.Hand;
			this.Button4.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
			this.Button4.Location = new System.Drawing.Point(24, 356);
			this.Button4.Name = "Button4";
			this.Button4.Size = new System.Drawing.Size(112, 24);
			this.Button4.TabIndex = 3;
			this.Button4.Text = "4  moyenne";
			//
			//Button5
			//
			this.Button5.BackColor = System.Drawing.Color.Firebrick;
			this.Button5.Cursor = System.Windows.Forms.Cursors.Hand;
			this.Button5.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
			this.Button5.Location = new System.Drawing.Point(24, 384);
			this.Button5.Name = "Button5";
			this.Button5.Size = new System.Drawing.Size(112, 24);
			this.Button5.TabIndex = 4;
			this.Button5.Text = "5  forte";
			//
			//Button7
			//
			this.Button7.BackColor = System.Drawing.Color.Transparent;
			this.Button7.Cursor = System.Windows.Forms.Cursors.Hand;
			this.Button7.Location = new System.Drawing.Point(26, 523);
			this.Button7.Name = "Button7";
			this.Button7.Size = new System.Drawing.Size(114, 24);
			this.Button7.TabIndex = 6;
			this.Button7.Text = "Informations";
			//
			//CarteSismique
			//
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.BackgroundImage = (System.Drawing.Image)resources.GetObject("$this.BackgroundImage");
			this.ClientSize = new System.Drawing.Size(602, 576);
			this.ControlBox = false;
			this.Controls.Add(this.Button7);
			this.Controls.Add(this.Button5);
			this.Controls.Add(this.Button4);
			this.Controls.Add(this.Button3);
			this.Controls.Add(this.Button2);
			this.Controls.Add(this.Button1);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
			this.Icon = (System.Drawing.Icon)resources.GetObject("$this.Icon");
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "CarteSismique";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Text = "Carte Sismique  Zonage 2011";
			this.ResumeLayout(false);
		}
		internal virtual System.Windows.Forms.Button Button1
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _Button1; }
			// Synchronized locks the form instance for the whole setter, so two concurrent sets
			// cannot interleave the unhook and hook steps.
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				// The same handler is removed from the old button and added to the new one.
				// Assigning another button moves the handler, and assigning null only detaches it.
				System.EventHandler obj = Button1_Click;
				if (_Button1 != null) {
					_Button1.Click -= obj;
				}
				_Button1 = value;
				if (_Button1 != null) {
					_Button1.Click += obj;
				}
			}
		}
		private System.Windows.Forms.Button _Button1;
		
		internal virtual System.Windows.Forms.Button Button2
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _Button2; }
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				System.EventHandler obj = Button2_Click;
				if (_Button2 != null) {
					_Button2.Click -= obj;
				}
				_Button2 = value;
				if (_Button2 != null) {
					_Button2.Click += obj;
				}
			}
		}
		private System.Windows.Forms.Button _Button2;
		
		internal virtual System.Windows.Forms.Button Button3
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _Button3; }
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				System.EventHandler obj = Button3_Click;
				if (_Button3 != null) {
					_Button3.Click -= obj;
				}
				_Button3 = value;
				if (_Button3 != null) {
					_Button3.Click += obj;
				}
			}
		}
		private System.Windows.Forms.Button _Button3;
		
		internal virtual System.Windows.Forms.Button Button4
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _Button4; }
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				System.EventHandler obj = Button4_Click;
				if (_Button4 != null) {
					_Button4.Click -= obj;
				}
				_Button4 = value;
				if (_Button4 != null) {
					_Button4.Click += obj;
				}
			}
		}
		private System.Windows.Forms.Button _Button4;
		
		internal virtual System.Windows.Forms.Button Button5
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _Button5; }
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				System.EventHandler obj = Button5_Click;
				if (_Button5 != null) {
					_Button5.Click -= obj;
				}
				_Button5 = value;
				if (_Button5 != null) {
					_Button5.Click += obj;
				}
			}
		}
		private System.Windows.Forms.Button _Button5;
		
		internal virtual System.Windows.Forms.Button Button7
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _Button7; }
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				System.EventHandler obj = Button7_Click;
				if (_Button7 != null) {
					_Button7.Click -= obj;
				}
				_Button7 = value;
				if (_Button7 != null) {
					_Button7.Click += obj;
				}
			}
		}
		private System.Windows.Forms.Button _Button7;
		
		public CarteSismique()
		{
			InitializeComponent();
		}
		
		/// <summary>
		/// Each zone button writes the zone number and name, then sets ChargesFait to 2 so that
		/// Form1_activate fills Label267, AgrSis and Label269 once the dialog closes.
		/// </summary>
		private void Button1_Click(object sender, System.EventArgs e)
		{
			// All three shared fields are written before Close, so they already hold the choice
			// when ShowDialog returns to the caller.
			Module1.RegSis = 1;
			Module1.RegSisDo = "très faible";
			Module1.ChargesFait = 2;
			Close();
		}
		private void Button2_Click(object sender, System.EventArgs e)
		{
			Module1.RegSis = 2;
			Module1.RegSisDo = "faible";
			Module1.ChargesFait = 2;
			Close();
		}
		private void Button3_Click(object sender, System.EventArgs e)
		{
			Module1.RegSis = 3;
			Module1.RegSisDo = "modérée";
			Module1.ChargesFait = 2;
			Close();
		}
		private void Button4_Click(object sender, System.EventArgs e)
		{
			Module1.RegSis = 4;
			Module1.RegSisDo = "moyenne";
			Module1.ChargesFait = 2;
			Close();
		}
		private void Button5_Click(object sender, System.EventArgs e)
		{
			// This form only ever stores values 1 to 5 in RegSis, matching the number shown on
			// each button.
			Module1.RegSis = 5;
			Module1.RegSisDo = "forte";
			Module1.ChargesFait = 2;
			Close();
		}
		
		/// <summary>
		/// Opens the information window modally; the seismic map stays open afterwards.
		/// </summary>
		private void Button7_Click(object sender, System.EventArgs e)
		{
			// A new Informations window is built on each click, and ShowDialog blocks until it
			// closes. Module1 is left untouched, so the map still waits for a zone choice
			// afterwards.
			Informations f = new Informations();
			f.ShowDialog();
		}
	}
}
