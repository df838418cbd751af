using System.Diagnostics;
using System.Runtime.CompilerServices;
using Microsoft.VisualBasic.CompilerServices;
namespace DravaVia
{
	[global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class MyMsgBox : System.Windows.Forms.Form
    {
		private System.ComponentModel.IContainer components;

		[DebuggerNonUserCode()]
		protected override void Dispose(bool disposing)
		{
			try
			{
				if (disposing && components != null)
				{
					components.Dispose();
				}
			}
			finally
			{
				base.Dispose(disposing);
			}
		}

		//NOTE: the following procedure is required by the Windows Form Designer
		//It can be modified using the Windows Form Designer.  
		//Do not modify it using the code editor.
		[DebuggerStepThrough()]
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(MyMsgBox));
			Button1 = new System.Windows.Forms.Button();
			Button2 = new System.Windows.Forms.Button();
			Button3 = new System.Windows.Forms.Button();
			Panel1 = new System.Windows.Forms.Panel();
			Label1 = new System.Windows.Forms.Label();
			Button4 = new System.Windows.Forms.Button();
			Button5 = new System.Windows.Forms.Button();
			Button6 = new System.Windows.Forms.Button();
			Button7 = new System.Windows.Forms.Button();
			NumericUpDown1 = new EditeurNombre();
			Button8 = new System.Windows.Forms.Button();
			Button9 = new System.Windows.Forms.Button();
			TextBox1 = new System.Windows.Forms.TextBox();
			Panel1.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)NumericUpDown1).BeginInit();
			this.SuspendLayout();
			//
			//Button1
			//
			Button1.BackColor = System.Drawing.SystemColors.ControlLightLight;
			resources.ApplyResources(Button1, "Button1");
			this.Button1.Name = "Button1";
			this.Button1.UseVisualStyleBackColor = false;
			//
			//Button2
			//
			Button2.BackColor = System.Drawing.SystemColors.ControlLightLight;
			resources.ApplyResources(Button2, "Button2");
			this.Button2.Name = "Button2";
			this.Button2.UseVisualStyleBackColor = false;
			//
			//Button3
			//
			Button3.BackColor = System.Drawing.SystemColors.ControlLightLight;
			resources.ApplyResources(Button3, "Button3");
			this.Button3.Name = "Button3";
			this.Button3.UseVisualStyleBackColor = false;
			//
			//Panel1
			//
			resources.ApplyResources(Panel1, "Panel1");
			Panel1.BackColor = System.Drawing.SystemColors.Window;
			Panel1.Controls.Add(Label1);
			Panel1.Name = "Panel1";
			//
			//Label1
			//
			resources.ApplyResources(Label1, "Label1");
			Label1.BackColor = System.Drawing.Color.Gainsboro;
			Label1.Name = "Label1";
			//
			//Button4
			//
			Button4.BackColor = System.Drawing.SystemColors.ControlLightLight;
			resources.ApplyResources(Button4, "Button4");
			this.Button4.Name = "Button4";
			this.Button4.UseVisualStyleBackColor = false;
			//
			//Button5
			//
			Button5.BackColor = System.Drawing.SystemColors.ControlLightLight;
			resources.ApplyResources(Button5, "Button5");
			this.Button5.Name = "Button5";
			this.Button5.UseVisualStyleBackColor = false;
			//
			//Button6
			//
			Button6.BackColor = System.Drawing.SystemColors.ControlLightLight;
			resources.ApplyResources(Button6, "Button6");
			this.Button6.Name = "Button6";
			this.Button6.UseVisualStyleBackColor = false;
			//
			//Button7
			//
			Button7.BackColor = System.Drawing.SystemColors.ControlLightLight;
			resources.ApplyResources(Button7, "Button7");
			this.Button7.Name = "Button7";
			this.Button7.UseVisualStyleBackColor = false;
			//
			//NumericUpDown1
			//
			resources.ApplyResources(NumericUpDown1, "NumericUpDown1");
            System.Windows.Forms.NumericUpDown argobj = NumericUpDown1;  // { 0, 0, 0, 0 }
			ulong argincrement = ((ulong)(0L));
			argobj.Increment = ((decimal)argincrement);
			System.Windows.Forms.NumericUpDown argobj1 = NumericUpDown1;  // { 200000, 0, 0, 0 }
			ulong argmaximum = ((ulong)(200000L));
			argobj1.Maximum = ((decimal)argmaximum);
			System.Windows.Forms.NumericUpDown argobj2 = NumericUpDown1;  // { 100000, 0, 0, -2147483648 }

			decimal argminimum = -100000M;
			argobj2.Minimum = argminimum;
			this.NumericUpDown1.Name = "NumericUpDown1";

			System.Windows.Forms.NumericUpDown argobj3 = NumericUpDown1;  // { 123456, 0, 0, 0 }
			ulong argvalue = ((ulong)(123456L));
			argobj3.Value = ((decimal)argvalue);
			//
			//Button8
			//
			Button8.BackColor = System.Drawing.SystemColors.ControlLightLight;
			resources.ApplyResources(Button8, "Button8");
			this.Button8.Name = "Button8";
			this.Button8.UseVisualStyleBackColor = false;
			//
			//Button9
			//
			Button9.BackColor = System.Drawing.SystemColors.ControlLightLight;
			resources.ApplyResources(Button9, "Button9");
			this.Button9.Name = "Button9";
			this.Button9.UseVisualStyleBackColor = false;
			//
			//TextBox1
			//
			resources.ApplyResources(TextBox1, "TextBox1");
			this.TextBox1.Name = "TextBox1";
			//
			//MyMsgBox
			//
			resources.ApplyResources(this, "$this");
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.BackColor = System.Drawing.SystemColors.ControlLight;
			this.ControlBox = false;
			this.Controls.Add(Button9);
			this.Controls.Add(Button8);
			this.Controls.Add(NumericUpDown1);
			this.Controls.Add(Button7);
			this.Controls.Add(Button6);
			this.Controls.Add(Button5);
			this.Controls.Add(Button4);
			this.Controls.Add(Panel1);
			this.Controls.Add(Button3);
			this.Controls.Add(Button2);
			this.Controls.Add(Button1);
			this.Controls.Add(TextBox1);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "MyMsgBox";
			this.ShowIcon = false;
			Panel1.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)NumericUpDown1).EndInit();
			this.ResumeLayout(false);
			this.PerformLayout();

		}
		
		private static System.Collections.Generic.List<System.WeakReference> __ENCList = new System.Collections.Generic.List<System.WeakReference>();
		[DebuggerNonUserCode()]
        public MyMsgBox()
        {
			Activated += new System.EventHandler(MyMsgBox_activate);
			// Under Mono a showing may raise no Activated (the one after Abandon > Oui): Shown lays each showing out too.
			Shown += new System.EventHandler(MyMsgBox_activate);
			__ENCAddToList(this);
			InitializeComponent();
        }
		[DebuggerNonUserCode()]
		private static void __ENCAddToList(object value)
		{
			lock (__ENCList)
			{
				checked
				{
                    if (__ENCList.Count == __ENCList.Capacity)
                    {
                        int I = 0;
                        int NewIndex = 0;
                        int UBound1 = __ENCList.Count - 1;
                        while (NewIndex <= UBound1)
                        {
                            System.WeakReference wr = __ENCList[NewIndex];
                            if ((wr.IsAlive == true))
                            {
                                if ((NewIndex != I))
                                    __ENCList[I] = __ENCList[NewIndex];
                                I++;
                            }
                            NewIndex = NewIndex + 1;
                        }
                        __ENCList.RemoveRange(I, __ENCList.Count - I);
                        __ENCList.Capacity = __ENCList.Count;
                    }
					__ENCList.Add(new System.WeakReference(RuntimeHelpers.GetObjectValue(value)));
				}
			}
		}			
		internal virtual System.Windows.Forms.Button Button1
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Button1;
			}
			[DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				System.EventHandler obj = Button1_Click;
				if (this._Button1 != null)
				{
					this._Button1.Click -= obj;
				}
				this._Button1 = value;
				if (this._Button1 != null)
				{
					this._Button1.Click += obj;
				}
			}
		}
		[AccessedThroughProperty("Button1")]
		private System.Windows.Forms.Button _Button1;
		
		internal virtual System.Windows.Forms.Button Button2
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Button2;
			}
			[DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				System.EventHandler obj = Button2_Click;
				if (this._Button2 != null)
				{
					this._Button2.Click -= obj;
				}
				this._Button2 = value;
				if (this._Button2 != null)
				{
					this._Button2.Click += obj;
				}
			}
		}
		[AccessedThroughProperty("Button2")]
		private System.Windows.Forms.Button _Button2;
		
		internal virtual System.Windows.Forms.Button Button3
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Button3;
			}
			[DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				System.EventHandler obj = Button3_Click;
				if (this._Button3 != null)
				{
					this._Button3.Click -= obj;
				}
				this._Button3 = value;
				if (this._Button3 != null)
				{
					this._Button3.Click += obj;
				}
			}
		}
		[AccessedThroughProperty("Button3")]
		private System.Windows.Forms.Button _Button3;
		
		internal virtual System.Windows.Forms.Panel Panel1
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Panel1;
			}
			[DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this._Panel1 = value;
			}
		}
		[AccessedThroughProperty("Panel1")]
		private System.Windows.Forms.Panel _Panel1;
		
		internal virtual System.Windows.Forms.Label Label1
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Label1;
			}
			[DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this._Label1 = value;
			}
		}
		[AccessedThroughProperty("Label1")]
		private System.Windows.Forms.Label _Label1;
		
		internal virtual System.Windows.Forms.Button Button4
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Button4;
			}
			[DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				System.EventHandler obj = Button4_Click;
				if (this._Button4 != null)
				{
					this._Button4.Click -= obj;
				}
				this._Button4 = value;
				if (this._Button4 != null)
				{
					this._Button4.Click += obj;
				}
			}
		}
		[AccessedThroughProperty("Button4")]
		private System.Windows.Forms.Button _Button4;
		
		internal virtual System.Windows.Forms.Button Button5
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Button5;
			}
			[DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				System.EventHandler obj = Button5_Click;
				if (this._Button5 != null)
				{
					this._Button5.Click -= obj;
				}
				this._Button5 = value;
				if (this._Button5 != null)
				{
					this._Button5.Click += obj;
				}
			}
		}
		[AccessedThroughProperty("Button5")]
		private System.Windows.Forms.Button _Button5;
		
		internal virtual System.Windows.Forms.Button Button6
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Button6;
			}
			[DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				System.EventHandler obj = Button6_Click;
				if (this._Button6 != null)
				{
					this._Button6.Click -= obj;
				}
				this._Button6 = value;
				if (this._Button6 != null)
				{
					this._Button6.Click += obj;
				}
			}
		}
		[AccessedThroughProperty("Button6")]
		private System.Windows.Forms.Button _Button6;
		
		internal virtual System.Windows.Forms.Button Button7
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Button7;
			}
			[DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				System.EventHandler obj = Button7_Click;
				if (this._Button7 != null)
				{
					this._Button7.Click -= obj;
				}
				this._Button7 = value;
				if (this._Button7 != null)
				{
					this._Button7.Click += obj;
				}
			}
		}
		[AccessedThroughProperty("Button7")]
		private System.Windows.Forms.Button _Button7;
		
		internal virtual System.Windows.Forms.NumericUpDown NumericUpDown1
		{
			[DebuggerNonUserCode()]
			get
			{
				return _NumericUpDown1;
			}
			[DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				System.Windows.Forms.KeyPressEventHandler obj = NumericUpDown1_KeyPress;
				if (this._NumericUpDown1 != null)
				{
					this._NumericUpDown1.KeyPress -= obj;
				}
				this._NumericUpDown1 = value;
				if (this._NumericUpDown1 != null)
				{
					this._NumericUpDown1.KeyPress += obj;
				}
			}
		}
		[AccessedThroughProperty("NumericUpDown1")]
		private System.Windows.Forms.NumericUpDown _NumericUpDown1;
		
		internal virtual System.Windows.Forms.Button Button8
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Button8;
			}
			[DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				System.EventHandler obj = Button8_Click;
				if (this._Button8 != null)
				{
					this._Button8.Click -= obj;
				}
				this._Button8 = value;
				if (this._Button8 != null)
				{
					this._Button8.Click += obj;
				}
			}
		}
		[AccessedThroughProperty("Button8")]
		private System.Windows.Forms.Button _Button8;
		
		internal virtual System.Windows.Forms.Button Button9
		{
			[DebuggerNonUserCode()]
			get
			{
				return _Button9;
			}
			[DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				System.EventHandler obj = Button9_Click;
				if (this._Button9 != null)
				{
					this._Button9.Click -= obj;
				}
				this._Button9 = value;
				if (this._Button9 != null)
				{
					this._Button9.Click += obj;
				}
			}
		}
		[AccessedThroughProperty("Button9")]
		private System.Windows.Forms.Button _Button9;
		
		internal virtual System.Windows.Forms.TextBox TextBox1
		{
			[DebuggerNonUserCode()]
			get
			{
				return _TextBox1;
			}
			[DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				System.Windows.Forms.KeyPressEventHandler obj = textbox1_KeyPress;
				if (this._TextBox1 != null)
				{
					this._TextBox1.KeyPress -= obj;
				}
				this._TextBox1 = value;
				if (this._TextBox1 != null)
				{
					this._TextBox1.KeyPress += obj;
				}
			}
		}
		[AccessedThroughProperty("TextBox1")]
		private System.Windows.Forms.TextBox _TextBox1;
	}
}
