/*
 * Builds a borderless, fixed-position window filled by a picture box that shows a background image
 * loaded from the form's resources, plus a hidden "Fermer" button. Each new instance is recorded
 * as a weak reference in a shared static list before its controls are created.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using System.Runtime.CompilerServices;
using System.Diagnostics;
namespace DravaVia
{
	public class Form3 : Form
	{
		private IContainer components;
		[AccessedThroughProperty("PictureBox1")]
		private PictureBox _PictureBox1;
		[AccessedThroughProperty("Button1")]
		private Button _Button1;
		/// <summary>
		/// Shared by all instances and used as the lock object, so registrations from several
		/// threads are serialized.
		/// </summary>
		private static List<WeakReference> __ENCList = new List<WeakReference>();
		[DebuggerNonUserCode()]
		private static void __ENCAddToList(object value)
		{
			int idx;
			int upper;
			WeakReference existing;
			lock (__ENCList) {
				// Pruning runs only when the list is full. Live entries slide to the front in
				// order, and dead ones are dropped.
				if (__ENCList.Count == __ENCList.Capacity) {
					idx = 0;
					upper = __ENCList.Count - 1;
					int i = 0;
					while (i <= upper) {
						existing = __ENCList[i];
						if (existing.IsAlive) {
							if (i != idx) {
								__ENCList[idx] = __ENCList[i];
							}
							idx += 1;
						}
						// Advances i by one; the Max result is discarded.
						System.Math.Max(System.Threading.Interlocked.Increment(ref i), i - 1);
					}
					__ENCList.RemoveRange(idx, __ENCList.Count - idx);
					// Example: four slots with two dead gives two entries and a capacity of two,
					// so the Add below grows the list again.
					__ENCList.Capacity = __ENCList.Count;
				}
				__ENCList.Add(new WeakReference(RuntimeHelpers.GetObjectValue(value)));
			}
		}
		public Form3()
		{
			// Registration happens before InitializeComponent, so the instance is listed even if
			// building its controls throws.
			__ENCAddToList(this);
			InitializeComponent();
		}
		//Form overrides dispose to clean up the component list.
		protected override void Dispose(bool disposing)
		{
			// Only the container is released here; the base call disposes the form itself.
			if (disposing) {
				if (components != null) {
					components.Dispose();
				}
			}
			base.Dispose(disposing);
		}
		internal virtual PictureBox PictureBox1 {
			[DebuggerNonUserCode()]
			get { return _PictureBox1; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set { _PictureBox1 = value; }
		}
		internal virtual Button Button1 {
			[DebuggerNonUserCode()]
			get { return _Button1; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set { _Button1 = value; }
		}
		//Required by the Windows Form Designer
		//Do not modify it using the code editor.
		[DebuggerStepThrough()]
		private void InitializeComponent()
		{
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(Form3));
			this.PictureBox1 = new PictureBox();
			this.Button1 = new Button();
			this.SuspendLayout();
			//
			//PictureBox1
			//
			this.PictureBox1.BackColor = Color.Transparent;
			this.PictureBox1.BackgroundImage = (Image)resources.GetObject("PictureBox1.BackgroundImage");
			this.PictureBox1.Cursor = Cursors.Cross;
			this.PictureBox1.Location = new Point(0, 0);
			this.PictureBox1.Name = "PictureBox1";
			this.PictureBox1.Size = new Size(248, 224);
			this.PictureBox1.TabIndex = 0;
			this.PictureBox1.TabStop = false;
			//
			//Button1
			//
			this.Button1.Location = new Point(56, 32);
			this.Button1.Name = "Button1";
			this.Button1.TabIndex = 1;
			this.Button1.Text = "Fermer";
			this.Button1.Visible = false;
			//
			//Form3
			//
			this.AutoScaleBaseSize = new Size(5, 13);
			this.BackColor = SystemColors.ControlDark;
			this.ClientSize = new Size(292, 266);
			this.Controls.Add(this.Button1);
			this.Controls.Add(this.PictureBox1);
			this.FormBorderStyle = FormBorderStyle.None;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "Form3";
			this.StartPosition = FormStartPosition.Manual;
			this.TransparencyKey = Color.Transparent;
			this.ResumeLayout(false);
		}
	}
}
