/*
 * Shows a fixed-size window whose background image carries small transparent hotspot buttons and a
 * column of coloured code buttons. Hovering a hotspot sets the shared tooltip's text for that
 * button. Clicking one of the eight code buttons writes its code into slot 18 of the shared
 * Module1.Hypodo array and closes the window. The Informations button opens another dialog on top
 * without closing this one. Every button property attaches its event handler in its own setter, so
 * InitializeComponent only has to assign the buttons for their handlers to be attached.
 */
using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
namespace DravaVia
{
	public class CarteNeige : System.Windows.Forms.Form
	{
		/// <summary>
		/// Owns the ToolTip, which InitializeComponent creates with this container, so disposing
		/// the container also disposes the tooltip.
		/// </summary>
		private System.ComponentModel.IContainer components;
		
		//Form remplace la méthode Dispose pour nettoyer la liste des composants.
		protected override void Dispose(bool disposing)
		{
			// Managed resources are released only on an explicit Dispose (disposing true); a
			// finalizer-driven call skips the container.
			if (disposing) {
				if (components != null) {
					components.Dispose();
				}
			}
			// The base Form disposes the child controls in its Controls collection, so the buttons
			// and label need no separate handling here.
			base.Dispose(disposing);
		}
		/// <summary>
		/// Builds the whole window. Assigning each button through its property also attaches that
		/// button's Click or MouseHover handler. The ToolTip sets AutomaticDelay first, because
		/// setting it resets the other three delays; the later explicit values then override it,
		/// giving a 1 ms initial delay and a 5 s display time. Hotspots are 16x16 transparent
		/// buttons at fixed pixel positions over the background image, inside a 602x576 client area
		/// that cannot be resized, maximized or minimized. The title bar has no control box. The
		/// l57 label gets a fixed tooltip text here, while the hotspot buttons get theirs only when
		/// hovered. SuspendLayout and ResumeLayout(false) batch the changes without forcing an
		/// immediate layout pass.
		/// </summary>
		[System.Diagnostics.DebuggerStepThrough()]
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			var resources = new System.Resources.ResourceManager(typeof(CarteNeige));
			Button1 = new System.Windows.Forms.Button();
			Button2 = new System.Windows.Forms.Button();
			Button3 = new System.Windows.Forms.Button();
			Button4 = new System.Windows.Forms.Button();
			Button5 = new System.Windows.Forms.Button();
			Button6 = new System.Windows.Forms.Button();
			Button7 = new System.Windows.Forms.Button();
			this.l57 = new System.Windows.Forms.Label();
			this.ToolTip1 = new System.Windows.Forms.ToolTip(this.components);
			this.b01 = new System.Windows.Forms.Button();
			this.B71 = new System.Windows.Forms.Button();
			this.B57 = new System.Windows.Forms.Button();
			this.B54 = new System.Windows.Forms.Button();
			this.B88 = new System.Windows.Forms.Button();
			this.B81 = new System.Windows.Forms.Button();
			this.B31 = new System.Windows.Forms.Button();
			this.B34 = new System.Windows.Forms.Button();
			this.B11 = new System.Windows.Forms.Button();
			this.B83 = new System.Windows.Forms.Button();
			this.b09 = new System.Windows.Forms.Button();
			this.B66 = new System.Windows.Forms.Button();
			Button8 = new System.Windows.Forms.Button();
			Button9 = new System.Windows.Forms.Button();
			this.B67 = new System.Windows.Forms.Button();
			this.B70 = new System.Windows.Forms.Button();
			this.B25 = new System.Windows.Forms.Button();
			this.B39 = new System.Windows.Forms.Button();
			this.B59 = new System.Windows.Forms.Button();
			this.B02 = new System.Windows.Forms.Button();
			this.B08 = new System.Windows.Forms.Button();
			this.B55 = new System.Windows.Forms.Button();
			this.B74 = new System.Windows.Forms.Button();
			this.B73 = new System.Windows.Forms.Button();
			this.B06 = new System.Windows.Forms.Button();
			this.SuspendLayout();
			//
			//Button1
			//
			this.Button1.BackColor = System.Drawing.Color.FromArgb(255, 255, 192);
			this.Button1.Cursor = System.Windows.Forms.Cursors.Hand;
			this.Button1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
			this.Button1.Location = new System.Drawing.Point(64, 272);
			this.Button1.Name = "Button1";
			this.Button1.Size = new System.Drawing.Size(43, 20);
			this.Button1.TabIndex = 0;
			this.Button1.Text = "A1";
			//
			//Button2
			//
			this.Button2.BackColor = System.Drawing.Color.Yellow;
			this.Button2.Cursor = System.Windows.Forms.Cursors.Hand;
			this.Button2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
			this.Button2.Location = new System.Drawing.Point(64, 296);
			this.Button2.Name = "Button2";
			this.Button2.Size = new System.Drawing.Size(43, 20);
			this.Button2.TabIndex = 1;
			this.Button2.Text = "A2";
			//
			//Button3
			//
			this.Button3.BackColor = System.Drawing.Color.Orange;
			this.Button3.Cursor = System.Windows.Forms.Cursors.Hand;
			this.Button3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
			this.Button3.Location = new System.Drawing.Point(64, 320);
			this.Button3.Name = "Button3";
			this.Button3.Size = new System.Drawing.Size(43, 20);
			this.Button3.TabIndex = 2;
			this.Button3.Text = "B1";
			//
			//Button4
			//
			this.Button4.BackColor = System.Drawing.Color.Chocolate;
			this.Button4.Cursor = System.Windows.Forms.Cursors.Hand;
			this.Button4.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
			this.Button4.Location = new System.Drawing.Point(64, 344);
			this.Button4.Name = "Button4";
			this.Button4.Size = new System.Drawing.Size(43, 20);
			this.Button4.TabIndex = 3;
			this.Button4.Text = "B2";
			//
			//Button5
			//
			this.Button5.BackColor = System.Drawing.Color.LightCoral;
			this.Button5.Cursor = System.Windows.Forms.Cursors.Hand;
			this.Button5.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
			this.Button5.Location = new System.Drawing.Point(64, 368);
			this.Button5.Name = "Button5";
			this.Button5.Size = new System.Drawing.Size(43, 20);
			this.Button5.TabIndex = 4;
			this.Button5.Text = "C1";
			//
			//Button6
			//
			this.Button6.BackColor = System.Drawing.Color.Firebrick;
			this.Button6.Cursor = System.Windows.Forms.Cursors.Hand;
			this.Button6.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
			this.Button6.Location = new System.Drawing.Point(64, 392);
			this.Button6.Name = "Button6";
			this.Button6.Size = new System.Drawing.Size(43, 20);
			this.Button6.TabIndex = 5;
			this.Button6.Text = "C2";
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
			//l57
			//
			this.l57.BackColor = System.Drawing.Color.Transparent;
			this.l57.Location = new System.Drawing.Point(485, 131);
			this.l57.Name = "l57";
			this.l57.Size = new System.Drawing.Size(16, 16);
			this.l57.TabIndex = 7;
			this.ToolTip1.SetToolTip(this.l57, "2A pour : Albestroff, Behren les Forbach, Bitche, Chateau Salins, \\\\n Dieuze, Fénétrange, Forbach, Freyming-Merlebach, Grostenquin, Lorquin, Phalsbourg, Réchicourt le Chateau, Rohrbach les Bitche, St Avold (tous cantons), Sarralbe, Sarrebourg, Sarreguemines, Sarreguemines-Campagne, Stiring-Wendel, Vic sur Seille, Volmuster||1A pour tous les autres cantons");
			//
			//ToolTip1
			//
			this.ToolTip1.AutomaticDelay = 1;
			this.ToolTip1.AutoPopDelay = 5000;
			this.ToolTip1.InitialDelay = 1;
			this.ToolTip1.ReshowDelay = 0;
			//
			//b01
			//
			this.b01.BackColor = System.Drawing.Color.Transparent;
			this.b01.Cursor = System.Windows.Forms.Cursors.Hand;
			this.b01.Location = new System.Drawing.Point(436, 305);
			this.b01.Name = "b01";
			this.b01.Size = new System.Drawing.Size(16, 16);
			this.b01.TabIndex = 12;
			//
			//B71
			//
			this.B71.BackColor = System.Drawing.Color.Transparent;
			this.B71.Cursor = System.Windows.Forms.Cursors.Hand;
			this.B71.Location = new System.Drawing.Point(410, 272);
			this.B71.Name = "B71";
			this.B71.Size = new System.Drawing.Size(16, 16);
			this.B71.TabIndex = 8;
			//
			//B57
			//
			this.B57.BackColor = System.Drawing.Color.Transparent;
			this.B57.Cursor = System.Windows.Forms.Cursors.Hand;
			this.B57.Location = new System.Drawing.Point(485, 130);
			this.B57.Name = "B57";
			this.B57.Size = new System.Drawing.Size(16, 16);
			this.B57.TabIndex = 9;
			//
			//B54
			//
			this.B54.BackColor = System.Drawing.Color.Transparent;
			this.B54.Cursor = System.Windows.Forms.Cursors.Hand;
			this.B54.Location = new System.Drawing.Point(470, 154);
			this.B54.Name = "B54";
			this.B54.Size = new System.Drawing.Size(16, 16);
			this.B54.TabIndex = 10;
			//
			//B88
			//
			this.B88.BackColor = System.Drawing.Color.Transparent;
			this.B88.Cursor = System.Windows.Forms.Cursors.Hand;
			this.B88.Location = new System.Drawing.Point(478, 179);
			this.B88.Name = "B88";
			this.B88.Size = new System.Drawing.Size(16, 16);
			this.B88.TabIndex = 11;
			//
			//B81
			//
			this.B81.BackColor = System.Drawing.Color.Transparent;
			this.B81.Cursor = System.Windows.Forms.Cursors.Hand;
			this.B81.Location = new System.Drawing.Point(311, 445);
			this.B81.Name = "B81";
			this.B81.Size = new System.Drawing.Size(16, 16);
			this.B81.TabIndex = 13;
			//
			//B31
			//
			this.B31.BackColor = System.Drawing.Color.Transparent;
			this.B31.Cursor = System.Windows.Forms.Cursors.Hand;
			this.B31.Location = new System.Drawing.Point(279, 462);
			this.B31.Name = "B31";
			this.B31.Size = new System.Drawing.Size(16, 16);
			this.B31.TabIndex = 14;
			//
			//B34
			//
			this.B34.BackColor = System.Drawing.Color.Transparent;
			this.B34.Cursor = System.Windows.Forms.Cursors.Hand;
			this.B34.Location = new System.Drawing.Point(367, 459);
			this.B34.Name = "B34";
			this.B34.Size = new System.Drawing.Size(16, 16);
			this.B34.TabIndex = 15;
			//
			//B11
			//
			this.B11.BackColor = System.Drawing.Color.Transparent;
			this.B11.Cursor = System.Windows.Forms.Cursors.Hand;
			this.B11.Location = new System.Drawing.Point(324, 487);
			this.B11.Name = "B11";
			this.B11.Size = new System.Drawing.Size(16, 16);
			this.B11.TabIndex = 16;
			//
			//B83
			//
			this.B83.BackColor = System.Drawing.Color.Transparent;
			this.B83.Cursor = System.Windows.Forms.Cursors.Hand;
			this.B83.Location = new System.Drawing.Point(491, 463);
			this.B83.Name = "B83";
			this.B83.Size = new System.Drawing.Size(16, 16);
			this.B83.TabIndex = 17;
			//
			//b09
			//
			this.b09.BackColor = System.Drawing.Color.Transparent;
			this.b09.Cursor = System.Windows.Forms.Cursors.Hand;
			this.b09.Location = new System.Drawing.Point(282, 497);
			this.b09.Name = "b09";
			this.b09.Size = new System.Drawing.Size(16, 16);
			this.b09.TabIndex = 18;
			//
			//B66
			//
			this.B66.BackColor = System.Drawing.Color.Transparent;
			this.B66.Cursor = System.Windows.Forms.Cursors.Hand;
			this.B66.Location = new System.Drawing.Point(331, 516);
			this.B66.Name = "B66";
			this.B66.Size = new System.Drawing.Size(16, 16);
			this.B66.TabIndex = 19;
			//
			//Button8
			//
			this.Button8.BackColor = System.Drawing.Color.CornflowerBlue;
			this.Button8.Cursor = System.Windows.Forms.Cursors.Hand;
			this.Button8.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
			this.Button8.Location = new System.Drawing.Point(64, 416);
			this.Button8.Name = "Button8";
			this.Button8.Size = new System.Drawing.Size(43, 20);
			this.Button8.TabIndex = 20;
			this.Button8.Text = "D";
			//
			//Button9
			//
			this.Button9.BackColor = System.Drawing.Color.RoyalBlue;
			this.Button9.Cursor = System.Windows.Forms.Cursors.Hand;
			this.Button9.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
			this.Button9.Location = new System.Drawing.Point(64, 440);
			this.Button9.Name = "Button9";
			this.Button9.Size = new System.Drawing.Size(43, 20);
			this.Button9.TabIndex = 21;
			this.Button9.Text = "E";
			//
			//B67
			//
			this.B67.BackColor = System.Drawing.Color.Transparent;
			this.B67.Cursor = System.Windows.Forms.Cursors.Hand;
			this.B67.Location = new System.Drawing.Point(525, 150);
			this.B67.Name = "B67";
			this.B67.Size = new System.Drawing.Size(16, 16);
			this.B67.TabIndex = 22;
			//
			//B70
			//
			this.B70.BackColor = System.Drawing.Color.Transparent;
			this.B70.Cursor = System.Windows.Forms.Cursors.Hand;
			this.B70.Location = new System.Drawing.Point(474, 208);
			this.B70.Name = "B70";
			this.B70.Size = new System.Drawing.Size(16, 16);
			this.B70.TabIndex = 23;
			//
			//B25
			//
			this.B25.BackColor = System.Drawing.Color.Transparent;
			this.B25.Cursor = System.Windows.Forms.Cursors.Hand;
			this.B25.Location = new System.Drawing.Point(478, 238);
			this.B25.Name = "B25";
			this.B25.Size = new System.Drawing.Size(16, 16);
			this.B25.TabIndex = 24;
			//
			//B39
			//
			this.B39.BackColor = System.Drawing.Color.Transparent;
			this.B39.Cursor = System.Windows.Forms.Cursors.Hand;
			this.B39.Location = new System.Drawing.Point(460, 266);
			this.B39.Name = "B39";
			this.B39.Size = new System.Drawing.Size(16, 16);
			this.B39.TabIndex = 25;
			//
			//B59
			//
			this.B59.BackColor = System.Drawing.Color.Transparent;
			this.B59.Cursor = System.Windows.Forms.Cursors.Hand;
			this.B59.Location = new System.Drawing.Point(363, 61);
			this.B59.Name = "B59";
			this.B59.Size = new System.Drawing.Size(16, 16);
			this.B59.TabIndex = 26;
			//
			//B02
			//
			this.B02.BackColor = System.Drawing.Color.Transparent;
			this.B02.Cursor = System.Windows.Forms.Cursors.Hand;
			this.B02.Location = new System.Drawing.Point(368, 96);
			this.B02.Name = "B02";
			this.B02.Size = new System.Drawing.Size(16, 16);
			this.B02.TabIndex = 27;
			//
			//B08
			//
			this.B08.BackColor = System.Drawing.Color.Transparent;
			this.B08.Cursor = System.Windows.Forms.Cursors.Hand;
			this.B08.Location = new System.Drawing.Point(406, 99);
			this.B08.Name = "B08";
			this.B08.Size = new System.Drawing.Size(16, 16);
			this.B08.TabIndex = 28;
			//
			//B55
			//
			this.B55.BackColor = System.Drawing.Color.Transparent;
			this.B55.Cursor = System.Windows.Forms.Cursors.Hand;
			this.B55.Location = new System.Drawing.Point(438, 134);
			this.B55.Name = "B55";
			this.B55.Size = new System.Drawing.Size(16, 16);
			this.B55.TabIndex = 29;
			//
			//B74
			//
			this.B74.BackColor = System.Drawing.Color.Transparent;
			this.B74.Cursor = System.Windows.Forms.Cursors.Hand;
			this.B74.Location = new System.Drawing.Point(496, 302);
			this.B74.Name = "B74";
			this.B74.Size = new System.Drawing.Size(16, 16);
			this.B74.TabIndex = 30;
			//
			//B73
			//
			this.B73.BackColor = System.Drawing.Color.Transparent;
			this.B73.Cursor = System.Windows.Forms.Cursors.Hand;
			this.B73.Location = new System.Drawing.Point(496, 338);
			this.B73.Name = "B73";
			this.B73.Size = new System.Drawing.Size(16, 16);
			this.B73.TabIndex = 31;
			//
			//B06
			//
			this.B06.BackColor = System.Drawing.Color.Transparent;
			this.B06.Cursor = System.Windows.Forms.Cursors.Hand;
			this.B06.Location = new System.Drawing.Point(532, 425);
			this.B06.Name = "B06";
			this.B06.Size = new System.Drawing.Size(16, 16);
			this.B06.TabIndex = 32;
			//
			//CarteNeige
			//
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.BackgroundImage = (System.Drawing.Image)resources.GetObject("$this.BackgroundImage");
			this.ClientSize = new System.Drawing.Size(602, 576);
			this.ControlBox = false;
			this.Controls.Add(this.B06);
			this.Controls.Add(this.B73);
			this.Controls.Add(this.B74);
			this.Controls.Add(this.B55);
			this.Controls.Add(this.B08);
			this.Controls.Add(this.B02);
			this.Controls.Add(this.B59);
			this.Controls.Add(this.B39);
			this.Controls.Add(this.B25);
			this.Controls.Add(this.B70);
			this.Controls.Add(this.B67);
			this.Controls.Add(this.Button9);
			this.Controls.Add(this.Button8);
			this.Controls.Add(this.B66);
			this.Controls.Add(this.b09);
			this.Controls.Add(this.B83);
			this.Controls.Add(this.B11);
			this.Controls.Add(this.B34);
			this.Controls.Add(this.B31);
			this.Controls.Add(this.B81);
			this.Controls.Add(this.b01);
			this.Controls.Add(this.B88);
			this.Controls.Add(this.B54);
			this.Controls.Add(this.B57);
			this.Controls.Add(this.B71);
			this.Controls.Add(this.l57);
			this.Controls.Add(this.Button7);
			this.Controls.Add(this.Button6);
			this.Controls.Add(this.Button5);
			this.Controls.Add(this.Button4);
			this.Controls.Add(this.Button3);
			this.Controls.Add(this.Button2);
			this.Controls.Add(this.Button1);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
			this.Icon = (System.Drawing.Icon)resources.GetObject("$this.Icon");
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "CarteNeige";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Text = "Carte Neige NV65 Fév.2009";
			this.ResumeLayout(false);
		}
		/// <summary>
		/// Wraps the A1 button so that swapping the instance moves the Click subscription with it.
		/// The setter is synchronized on this form instance.
		/// </summary>
		internal virtual System.Windows.Forms.Button Button1
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _Button1; }
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				// A new delegate is built on each call, but it compares equal to the earlier one
				// (same target, same method), so the -= below really removes the old subscription.
				System.EventHandler obj = Button1_Click;
				// Detaching from the previous button first means a reassigned button no longer
				// triggers Button1_Click, and assigning the same button twice does not subscribe
				// it twice.
				if (_Button1 != null) {
					_Button1.Click -= obj;
				}
				_Button1 = value;
				// A null assignment just clears the field and attaches nothing.
				if (_Button1 != null) {
					_Button1.Click += obj;
				}
			}
		}
		private System.Windows.Forms.Button _Button1;
		
		/// <summary>
		/// Same attach-on-set pattern as Button1, wired to Button2_Click, which stores A2.
		/// </summary>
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
		
		/// <summary>
		/// Same pattern for the B1 code button.
		/// </summary>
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
		
		/// <summary>
		/// Same pattern for the C1 code button.
		/// </summary>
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
		
		internal virtual System.Windows.Forms.Button Button6
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _Button6; }
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				System.EventHandler obj = Button6_Click;
				if (_Button6 != null) {
					_Button6.Click -= obj;
				}
				_Button6 = value;
				if (_Button6 != null) {
					_Button6.Click += obj;
				}
			}
		}
		private System.Windows.Forms.Button _Button6;
		
		/// <summary>
		/// Wired to Button7_Click, the only code-column button that does not write a code or close
		/// the form.
		/// </summary>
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
		
		/// <summary>
		/// Plain property with no event handler; the label's tooltip text is fixed once in
		/// InitializeComponent rather than on hover.
		/// </summary>
		internal virtual System.Windows.Forms.Label l57
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _l57; }
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set { _l57 = value; }
		}
		private System.Windows.Forms.Label _l57;
		
		/// <summary>
		/// Single tooltip shared by every hotspot; each hover handler calls SetToolTip with its own
		/// button, so texts are stored per control, not overwritten globally.
		/// </summary>
		internal virtual System.Windows.Forms.ToolTip ToolTip1
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _ToolTip1; }
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set { _ToolTip1 = value; }
		}
		private System.Windows.Forms.ToolTip _ToolTip1;
		
		/// <summary>
		/// Hotspot button; its setter attaches MouseHover rather than Click, so clicking a hotspot
		/// does nothing in this form.
		/// </summary>
		internal virtual System.Windows.Forms.Button b01
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _b01; }
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				System.EventHandler obj = b01_MouseHover;
				if (_b01 != null) {
					_b01.MouseHover -= obj;
				}
				_b01 = value;
				if (_b01 != null) {
					_b01.MouseHover += obj;
				}
			}
		}
		private System.Windows.Forms.Button _b01;
		
		internal virtual System.Windows.Forms.Button B71
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _B71; }
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				System.EventHandler obj = B71_MouseHover;
				if (_B71 != null) {
					_B71.MouseHover -= obj;
				}
				_B71 = value;
				if (_B71 != null) {
					_B71.MouseHover += obj;
				}
			}
		}
		private System.Windows.Forms.Button _B71;
		
		internal virtual System.Windows.Forms.Button B57
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _B57; }
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				System.EventHandler obj = B57_MouseHover;
				if (_B57 != null) {
					_B57.MouseHover -= obj;
				}
				_B57 = value;
				if (_B57 != null) {
					_B57.MouseHover += obj;
				}
			}
		}
		private System.Windows.Forms.Button _B57;
		
		internal virtual System.Windows.Forms.Button B54
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _B54; }
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				System.EventHandler obj = B54_MouseHover;
				if (_B54 != null) {
					_B54.MouseHover -= obj;
				}
				_B54 = value;
				if (_B54 != null) {
					_B54.MouseHover += obj;
				}
			}
		}
		private System.Windows.Forms.Button _B54;
		
		internal virtual System.Windows.Forms.Button B88
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _B88; }
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				System.EventHandler obj = B88_MouseHover;
				if (_B88 != null) {
					_B88.MouseHover -= obj;
				}
				_B88 = value;
				if (_B88 != null) {
					_B88.MouseHover += obj;
				}
			}
		}
		private System.Windows.Forms.Button _B88;
		
		internal virtual System.Windows.Forms.Button B81
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _B81; }
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				System.EventHandler obj = B81_MouseHover;
				if (_B81 != null) {
					_B81.MouseHover -= obj;
				}
				_B81 = value;
				if (_B81 != null) {
					_B81.MouseHover += obj;
				}
			}
		}
		private System.Windows.Forms.Button _B81;
		
		internal virtual System.Windows.Forms.Button B31
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _B31; }
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				System.EventHandler obj = B31_MouseHover;
				if (_B31 != null) {
					_B31.MouseHover -= obj;
				}
				_B31 = value;
				if (_B31 != null) {
					_B31.MouseHover += obj;
				}
			}
		}
		private System.Windows.Forms.Button _B31;
		
		internal virtual System.Windows.Forms.Button B34
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _B34; }
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				System.EventHandler obj = B34_MouseHover;
				if (_B34 != null) {
					_B34.MouseHover -= obj;
				}
				_B34 = value;
				if (_B34 != null) {
					_B34.MouseHover += obj;
				}
			}
		}
		private System.Windows.Forms.Button _B34;
		
		internal virtual System.Windows.Forms.Button B11
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _B11; }
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				System.EventHandler obj = B11_MouseHover;
				if (_B11 != null) {
					_B11.MouseHover -= obj;
				}
				_B11 = value;
				if (_B11 != null) {
					_B11.MouseHover += obj;
				}
			}
		}
		private System.Windows.Forms.Button _B11;
		
		internal virtual System.Windows.Forms.Button B83
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _B83; }
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				System.EventHandler obj = B83_MouseHover;
				if (_B83 != null) {
					_B83.MouseHover -= obj;
				}
				_B83 = value;
				if (_B83 != null) {
					_B83.MouseHover += obj;
				}
			}
		}
		private System.Windows.Forms.Button _B83;
		
		internal virtual System.Windows.Forms.Button b09
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _b09; }
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				System.EventHandler obj = b09_MouseHover;
				if (_b09 != null) {
					_b09.MouseHover -= obj;
				}
				_b09 = value;
				if (_b09 != null) {
					_b09.MouseHover += obj;
				}
			}
		}
		private System.Windows.Forms.Button _b09;
		
		internal virtual System.Windows.Forms.Button B66
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _B66; }
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				System.EventHandler obj = B66_MouseHover;
				if (_B66 != null) {
					_B66.MouseHover -= obj;
				}
				_B66 = value;
				if (_B66 != null) {
					_B66.MouseHover += obj;
				}
			}
		}
		private System.Windows.Forms.Button _B66;
		
		/// <summary>
		/// Same Click pattern, for the D code button.
		/// </summary>
		internal virtual System.Windows.Forms.Button Button8
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _Button8; }
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				System.EventHandler obj = Button8_Click;
				if (_Button8 != null) {
					_Button8.Click -= obj;
				}
				_Button8 = value;
				if (_Button8 != null) {
					_Button8.Click += obj;
				}
			}
		}
		private System.Windows.Forms.Button _Button8;
		
		/// <summary>
		/// Same Click pattern, for the E code button.
		/// </summary>
		internal virtual System.Windows.Forms.Button Button9
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _Button9; }
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				System.EventHandler obj = Button9_Click;
				if (_Button9 != null) {
					_Button9.Click -= obj;
				}
				_Button9 = value;
				if (_Button9 != null) {
					_Button9.Click += obj;
				}
			}
		}
		private System.Windows.Forms.Button _Button9;
		
		internal virtual System.Windows.Forms.Button B67
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _B67; }
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				System.EventHandler obj = B67_MouseHover;
				if (_B67 != null) {
					_B67.MouseHover -= obj;
				}
				_B67 = value;
				if (_B67 != null) {
					_B67.MouseHover += obj;
				}
			}
		}
		private System.Windows.Forms.Button _B67;
		
		internal virtual System.Windows.Forms.Button B70
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _B70; }
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				System.EventHandler obj = B70_MouseHover;
				if (_B70 != null) {
					_B70.MouseHover -= obj;
				}
				_B70 = value;
				if (_B70 != null) {
					_B70.MouseHover += obj;
				}
			}
		}
		private System.Windows.Forms.Button _B70;
		
		internal virtual System.Windows.Forms.Button B25
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _B25; }
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				System.EventHandler obj = B25_MouseHover;
				if (_B25 != null) {
					_B25.MouseHover -= obj;
				}
				_B25 = value;
				if (_B25 != null) {
					_B25.MouseHover += obj;
				}
			}
		}
		private System.Windows.Forms.Button _B25;
		
		internal virtual System.Windows.Forms.Button B39
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _B39; }
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				System.EventHandler obj = B39_MouseHover;
				if (_B39 != null) {
					_B39.MouseHover -= obj;
				}
				_B39 = value;
				if (_B39 != null) {
					_B39.MouseHover += obj;
				}
			}
		}
		private System.Windows.Forms.Button _B39;
		
		internal virtual System.Windows.Forms.Button B59
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _B59; }
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				System.EventHandler obj = B59_MouseHover;
				if (_B59 != null) {
					_B59.MouseHover -= obj;
				}
				_B59 = value;
				if (_B59 != null) {
					_B59.MouseHover += obj;
				}
			}
		}
		private System.Windows.Forms.Button _B59;
		
		/// <summary>
		/// The handler is named b02_MouseHover, in lower case, while the property is B02. The
		/// setter is what ties them together, so renaming either side must keep this line in step.
		/// </summary>
		internal virtual System.Windows.Forms.Button B02
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _B02; }
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				System.EventHandler obj = b02_MouseHover;
				if (_B02 != null) {
					_B02.MouseHover -= obj;
				}
				_B02 = value;
				if (_B02 != null) {
					_B02.MouseHover += obj;
				}
			}
		}
		private System.Windows.Forms.Button _B02;
		
		internal virtual System.Windows.Forms.Button B08
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _B08; }
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				System.EventHandler obj = b08_MouseHover;
				if (_B08 != null) {
					_B08.MouseHover -= obj;
				}
				_B08 = value;
				if (_B08 != null) {
					_B08.MouseHover += obj;
				}
			}
		}
		private System.Windows.Forms.Button _B08;
		
		internal virtual System.Windows.Forms.Button B55
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _B55; }
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				System.EventHandler obj = b55_MouseHover;
				if (_B55 != null) {
					_B55.MouseHover -= obj;
				}
				_B55 = value;
				if (_B55 != null) {
					_B55.MouseHover += obj;
				}
			}
		}
		private System.Windows.Forms.Button _B55;
		
		internal virtual System.Windows.Forms.Button B74
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _B74; }
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				System.EventHandler obj = B74_MouseHover;
				if (_B74 != null) {
					_B74.MouseHover -= obj;
				}
				_B74 = value;
				if (_B74 != null) {
					_B74.MouseHover += obj;
				}
			}
		}
		private System.Windows.Forms.Button _B74;
		
		internal virtual System.Windows.Forms.Button B73
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _B73; }
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				System.EventHandler obj = B73_MouseHover;
				if (_B73 != null) {
					_B73.MouseHover -= obj;
				}
				_B73 = value;
				if (_B73 != null) {
					_B73.MouseHover += obj;
				}
			}
		}
		private System.Windows.Forms.Button _B73;
		
		/// <summary>
		/// Hooks b06_MouseHover; like B02, B08 and B55, the handler's case differs from the
		/// property name.
		/// </summary>
		internal virtual System.Windows.Forms.Button B06
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _B06; }
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				System.EventHandler obj = b06_MouseHover;
				if (_B06 != null) {
					_B06.MouseHover -= obj;
				}
				_B06 = value;
				if (_B06 != null) {
					_B06.MouseHover += obj;
				}
			}
		}
		private System.Windows.Forms.Button _B06;
		
		/// <summary>
		/// Static list shared across all instances, holding weak references to each constructed
		/// form. It is written only by __ENCAddToList and is never read elsewhere in this class.
		/// </summary>
		private static System.Collections.Generic.List<System.WeakReference> __ENCList = new System.Collections.Generic.List<System.WeakReference>();
		[System.Diagnostics.DebuggerNonUserCode()]
		private static void __ENCAddToList(object value)
		{
			// Arithmetic in this block is checked, so an index overflow throws instead of
			// wrapping.
			checked {
				System.Collections.Generic.List<System.WeakReference> obj = __ENCList;
				// Locks on the list itself, since the static list can be reached from any thread
				// that builds a form.
				lock (obj) {
					// Compaction runs only when the next Add would grow the backing array. On the
					// very first call Count and Capacity are both 0, so the loop does nothing and
					// Add allocates the initial capacity.
					if (__ENCList.Count == __ENCList.Capacity) {
						// num is the write position for the next live reference, and i scans every
						// entry. Live entries slide down to fill the gaps left by collected ones,
						// keeping their order.
						int num = 0;
						int num2 = __ENCList.Count - 1;
						int i = 0;
						while (i <= num2) {
							if (__ENCList[i].IsAlive) {
								if (i != num) {
									__ENCList[num] = __ENCList[i];
								}
								num++;
							}
							i++;
						}
						// Drops the tail left after compaction. For example, with Count 4 and two
						// live entries, num ends at 2 and entries 2 and 3 are removed.
						__ENCList.RemoveRange(num, __ENCList.Count - num);
						// Shrinks capacity to the surviving count. In the example above it becomes
						// 2, so Add then grows it to 4, and compaction happens again only when
						// that fills up.
						__ENCList.Capacity = __ENCList.Count;
					}
					// GetObjectValue returns reference types unchanged, so the form itself is
					// tracked weakly and does not stay alive because of this list.
					__ENCList.Add(new System.WeakReference(RuntimeHelpers.GetObjectValue(value)));
				}
			}
		}
		
		/// <summary>
		/// Registers the instance before building controls; InitializeComponent must run before any
		/// handler can fire, because the handlers use fields it sets.
		/// </summary>
		public CarteNeige()
		{
			__ENCAddToList(this);
			InitializeComponent();
		}
		
		/// <summary>
		/// Each code button follows the same two steps: store its code, then close.
		/// </summary>
		private void Button1_Click(object sender, System.EventArgs e)
		{
			// The form never reads slot 18 back; it only leaves the chosen code in the shared
			// array. With the control box hidden, the title bar offers no close button, so these
			// eight buttons are the form's own way out.
			Module1.Hypodo[18] = "A1";
			// Close after storing, so the code is in place by the time the form is closed.
			Close();
		}
		private void Button2_Click(object sender, System.EventArgs e)
		{
			Module1.Hypodo[18] = "A2";
			Close();
		}
		private void Button3_Click(object sender, System.EventArgs e)
		{
			Module1.Hypodo[18] = "B1";
			Close();
		}
		private void Button4_Click(object sender, System.EventArgs e)
		{
			Module1.Hypodo[18] = "B2";
			Close();
		}
		private void Button5_Click(object sender, System.EventArgs e)
		{
			Module1.Hypodo[18] = "C1";
			Close();
		}
		private void Button6_Click(object sender, System.EventArgs e)
		{
			Module1.Hypodo[18] = "C2";
			Close();
		}
		
		/// <summary>
		/// The D and E buttons use the same slot as the A to C codes, so whichever button is
		/// clicked last decides the value.
		/// </summary>
		private void Button8_Click(object sender, System.EventArgs e)
		{
			Module1.Hypodo[18] = "D";
			Close();
		}
		private void Button9_Click(object sender, System.EventArgs e)
		{
			Module1.Hypodo[18] = "E";
			Close();
		}
		
		/// <summary>
		/// Opens the Informations window; ShowDialog blocks until that window closes, and this form
		/// stays open with Hypodo untouched.
		/// </summary>
		private void Button7_Click(object sender, System.EventArgs e)
		{
			Informations f = new Informations();
			f.ShowDialog();
		}
		
		/// <summary>
		/// Sets the tooltip while the pointer is already resting on the hotspot, so the text is
		/// attached on the first hover and reused by the ToolTip afterwards.
		/// </summary>
		private void b01_MouseHover(object sender, System.EventArgs e)
		{
			// Texts list which code applies to which cantons, with a default code for the rest.
			// Lines are separated with CR LF, and a doubled separator leaves a blank line between
			// groups.
			ToolTip1.SetToolTip(b01, "A2 pour Bâgé le chatel, Bourg en bresse (tous cantons), Chalamont, Chatillon sur Chalaronne, " + "\r\n" + "Coligny, Meximieux, Miribel, Montluel, Montrevel en Bresse, Péronnas," + "\r\n" + " Pont d\'Ain, Pont de Vaux, pont de Veyle, Reyrieux, St Trivier de Courtes, " + "\r\n" + "St Trivier sur Moignans, Thoissey, Trévoux, Villars les Dombes, Viriat" + "\r\n" + "\r\n" + "C2  pour tous les autres cantons");
		}
		/// <summary>
		/// Same hover pattern; it passes the B02 field, not the sender, so the text always lands on
		/// that one button.
		/// </summary>
		private void b02_MouseHover(object sender, System.EventArgs e)
		{
			ToolTip1.SetToolTip(B02, "C1 pour Aubenton, la Capelle, Hirson" + "\r\n" + "\r\n" + "A1 pour les autres cantons");
		}
		private void b06_MouseHover(object sender, System.EventArgs e)
		{
			ToolTip1.SetToolTip(B06, "C1 pour Breil sur Roya, Guillaumes, Lantosque, Puget-Théniers, Roquebillière, St Etienne de Tinée" + "\r\n" + "St Martin-Vésuble, St Sauveur sur Tinée, Sospel, Tende, Villars sur Var" + "\r\n" + "\r\n" + "A2 pour les autres cantons");
		}
		private void b08_MouseHover(object sender, System.EventArgs e)
		{
			ToolTip1.SetToolTip(B08, "A1 pour Asfeld, Attigny, Buzancy, Château-Porcien, Chesne, Grandpré, Juniville" + "\r\n" + "Machault, Monthois, Novion-Porcien, Rethel, Tourteron, Vouziers" + "\r\n" + "\r\n" + "C1 pour les autres cantons");
		}
		private void b09_MouseHover(object sender, System.EventArgs e)
		{
			ToolTip1.SetToolTip(b09, "C2 pour Ax les Thermes, Les Cabannes, Lavelanet, mirepoix, Quérigut" + "\r\n" + "\r\n" + "A2A pour les autres cantons");
		}
		private void B11_MouseHover(object sender, System.EventArgs e)
		{
			ToolTip1.SetToolTip(B11, "C2 pour : Belpech, Castelnaudary (tous cantons), Fanjeaux, Salles sur l\'Hers" + "\r\n" + "\r\n" + "D pour les autres cantons");
		}
		private void B25_MouseHover(object sender, System.EventArgs e)
		{
			// This text has three groups (two named code groups plus the default) instead of the
			// usual two.
			ToolTip1.SetToolTip(B25, "B1 pour : Audeux, Besançon, Boussières, Marchaux" + "\r\n" + "\r\n" + "E  pour Maîche, Montbenoit, Morteau, Perrefontaine les Vrans, Russey, St Hippolyre" + "\r\n" + "\r\n" + "C1 pour les autres cantons");
		}
		private void B31_MouseHover(object sender, System.EventArgs e)
		{
			ToolTip1.SetToolTip(B31, "C2 pour Revel" + "\r\n" + "\r\n" + "A2 pour tous les autres cantons");
		}
		private void B34_MouseHover(object sender, System.EventArgs e)
		{
			ToolTip1.SetToolTip(B34, "C2 pour Béziers (tous cantons), Capestang, Olonzac, " + "\r\n" + "St Chinian, St Pons de Thormières" + "\r\n" + "\r\n" + "B2 pour tous les autres cantons");
		}
		private void B39_MouseHover(object sender, System.EventArgs e)
		{
			ToolTip1.SetToolTip(B39, "B1 pour Chaussin, Chemin, Dampierre, Dole, Gendrey, Montbarrey" + "\r\n" + "Montmirey le Château, Rochefort sur Nenon" + "\r\n" + "\r\n" + "C1 pour tous les autres cantons");
		}
		private void B54_MouseHover(object sender, System.EventArgs e)
		{
			// Three groups again: two specific code lists and a default for all other cantons.
			ToolTip1.SetToolTip(B54, "B1 pour Arracourt, Baccarat, Bayon, Blâmont, Gerbéviller, Haroué, Lunéville" + "\r\n" + "\r\n" + "C1 pour Badonviller, Cirey sur Vezouze" + "\r\n" + "\r\n" + "A1 pour tous les autres cantons");
		}
		private void b55_MouseHover(object sender, System.EventArgs e)
		{
			ToolTip1.SetToolTip(B55, "C1 pour Montmédy, Stenay" + "\r\n" + "\r\n" + "A1 pour les autres cantons");
		}
		private void B57_MouseHover(object sender, System.EventArgs e)
		{
			// This text is set on hover for B57, separately from the fixed tooltip that
			// InitializeComponent gives the l57 label at nearly the same position.
			ToolTip1.SetToolTip(B57, "B1 pour : Albestroff, Behren les Forbach, Chateau Salins, Dieuze, Fénétrange, Forbach" + "\r\n" + "Freyming Merlebach, Grostenquin, Réchicourt le Chateau, Rohrbach les Bitche, St Avold (tous cantons), Sarralbe, " + "\r\n" + "Sarreguemines, Sarreguemines-Campagne, Stiring-Wendel, Vic sur Seille, Volmuster" + "\r\n" + "\r\n" + "C1 pour Bitche, Lorquin, Phalsbourg, Sarrebourg" + "\r\n" + "\r\n" + "A1 pour tous les autres cantons");
		}
		private void B59_MouseHover(object sender, System.EventArgs e)
		{
			ToolTip1.SetToolTip(B59, "C1 pour Avesnes sur Helpe, Hautmont, Maubeuge, Trélon, Solre le Château" + "\r\n" + "\r\n" + "A1 pour tous les autres cantons");
		}
		private void B66_MouseHover(object sender, System.EventArgs e)
		{
			ToolTip1.SetToolTip(B66, "C2 pour Mont Louis, Olette, Saillegouse" + "\r\n" + "\r\n" + "D pour tous les autres cantons");
		}
		private void B67_MouseHover(object sender, System.EventArgs e)
		{
			ToolTip1.SetToolTip(B67, "B1 pour Drulingen, Sarre-Union" + "\r\n" + "\r\n" + "C1 pour tous les autres cantons");
		}
		private void B70_MouseHover(object sender, System.EventArgs e)
		{
			ToolTip1.SetToolTip(B70, "C1 pour Champagney, Faucogney et la Mer, Héricourt, Lure, Mélisey, Villersexel" + "\r\n" + "\r\n" + "B1 pour tous les autres cantons");
		}
		private void B71_MouseHover(object sender, System.EventArgs e)
		{
			ToolTip1.SetToolTip(B71, "B1 pour Beaurepaire en Bresse, Cuiseaux, Cuisery, " + "\r\n" + "Louhans, Montpont en Bresse, Montret, Pierre de Bresse," + "\r\n" + " St Germain du Bois, Tournus" + "\r\n" + "\r\n" + "A2 pour tous les autres cantons");
		}
		private void B73_MouseHover(object sender, System.EventArgs e)
		{
			ToolTip1.SetToolTip(B73, "E pour Aiguebelle, Aime, Albertville, Beaufort, Bourg st Maurice, Bozel" + "\r\n" + "Châtelard, Chambre, Chamoux sur Gelon, Grésy sur Isère" + "\r\n" + "Lanslebourg-Mont-Cenis, Modane, Moutiers, St Jean de Maurienne" + "\r\n" + "St Michel de Maurienne, St Pierre d\'Albigny, Rochette, Ugine" + "\r\n" + "\r\n" + "C2 pour tous les autres cantons");
		}
		private void B74_MouseHover(object sender, System.EventArgs e)
		{
			ToolTip1.SetToolTip(B74, "C2 pour Alby sur Chéran, Annemasse, Boëge, Cruseilles, Frangy, Douvaine, Reignier" + "\r\n" + "Rumilly, St Julien en Genevois, Seyssel" + "\r\n" + "\r\n" + "E pour tous les autres cantons");
		}
		private void B81_MouseHover(object sender, System.EventArgs e)
		{
			ToolTip1.SetToolTip(B81, "C2 pour Dourgne, Labruguière, Mazamet (tous cantons), St Amans-Soult" + "\r\n" + "\r\n" + "A2 pour tous les autres cantons");
		}
		private void B83_MouseHover(object sender, System.EventArgs e)
		{
			ToolTip1.SetToolTip(B83, "C2 pour : Barjols, Besse sur Issole, Brignoles, Cotignac, Fréjus, Grimaud, Lorgues Luc" + "\r\n" + "Muy, St Maximin la Ste Baume, St Raphael, St Tropez" + "\r\n" + "\r\n" + "A2 pour tous les autres cantons");
		}
		private void B88_MouseHover(object sender, System.EventArgs e)
		{
			// Last hotspot handler; like the others, it depends on ToolTip1 having been created in
			// InitializeComponent before any hover event can occur.
			ToolTip1.SetToolTip(B88, "A1 pour : Bulgnéville, Châtenois, Coussey, Lamarche, Mirecourt, Neufchâteau, Vittel" + "\r\n" + "\r\n" + "B1 pour Bains les Bains, Bruyères, Charmes, Châtel sur Moselle, Darney, Dompaire, Epinal" + "\r\n" + "Monthureux sur Saône, Plombières les Bains, Rambervillers, Remiremont, Xertigny" + "\r\n" + "\r\n" + "C1 pour tous les autres cantons");
		}
	}
}
