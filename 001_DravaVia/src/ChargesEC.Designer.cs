using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
	public partial class ChargesEC : global::System.Windows.Forms.Form
	{
		[global::System.Runtime.CompilerServices.AccessedThroughProperty("TextBox19")]
		private global::System.Windows.Forms.TextBox _TextBox19;

		[global::System.Runtime.CompilerServices.AccessedThroughProperty("Label39")]
		private global::System.Windows.Forms.Label _Label39;

		[global::System.Runtime.CompilerServices.AccessedThroughProperty("NumericUpDown13")]
		private global::System.Windows.Forms.NumericUpDown _NumericUpDown13;

		[global::System.Runtime.CompilerServices.AccessedThroughProperty("Label36")]
		private global::System.Windows.Forms.Label _Label36;

		[global::System.Runtime.CompilerServices.AccessedThroughProperty("NumericUpDown14")]
		private global::System.Windows.Forms.NumericUpDown _NumericUpDown14;

		[global::System.Runtime.CompilerServices.AccessedThroughProperty("Label40")]
		private global::System.Windows.Forms.Label _Label40;

		[global::System.Runtime.CompilerServices.AccessedThroughProperty("TextBox17")]
		private global::System.Windows.Forms.TextBox _TextBox17;

		[global::System.Runtime.CompilerServices.AccessedThroughProperty("Label41")]
		private global::System.Windows.Forms.Label _Label41;

		[global::System.Runtime.CompilerServices.AccessedThroughProperty("TextBox20")]
		private global::System.Windows.Forms.TextBox _TextBox20;

		[global::System.Runtime.CompilerServices.AccessedThroughProperty("CheckBox1")]
		private global::System.Windows.Forms.CheckBox _CheckBox1;

		[global::System.Runtime.CompilerServices.AccessedThroughProperty("Label42")]
		private global::System.Windows.Forms.Label _Label42;

		[global::System.Runtime.CompilerServices.AccessedThroughProperty("CheckBox2")]
		private global::System.Windows.Forms.CheckBox _CheckBox2;

		[global::System.Runtime.CompilerServices.AccessedThroughProperty("NumericUpDown15")]
		private global::System.Windows.Forms.NumericUpDown _NumericUpDown15;

		[global::System.Runtime.CompilerServices.AccessedThroughProperty("CheckBox3")]
		private global::System.Windows.Forms.CheckBox _CheckBox3;

		[global::System.Runtime.CompilerServices.AccessedThroughProperty("Label43")]
		private global::System.Windows.Forms.Label _Label43;

		[global::System.Runtime.CompilerServices.AccessedThroughProperty("Button431")]
		private global::System.Windows.Forms.Button _Button431;

		[global::System.Runtime.CompilerServices.AccessedThroughProperty("Button4")]
		private global::System.Windows.Forms.Button _Button4;

		[global::System.Runtime.CompilerServices.AccessedThroughProperty("Label44")]
		private global::System.Windows.Forms.Label _Label44;

		[global::System.Runtime.CompilerServices.AccessedThroughProperty("Label45")]
		private global::System.Windows.Forms.Label _Label45;

		[global::System.Runtime.CompilerServices.AccessedThroughProperty("Button5")]
		private global::System.Windows.Forms.Button _Button5;

		internal virtual global::System.Windows.Forms.TextBox TextBox19
		{
			[global::System.Diagnostics.DebuggerNonUserCode]
			get
			{
				return this._TextBox19;
			}
			[global::System.Diagnostics.DebuggerNonUserCode]
			[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				this._TextBox19 = value;
			}
		}

		internal virtual global::System.Windows.Forms.Label Label39
		{
			[global::System.Diagnostics.DebuggerNonUserCode]
			get
			{
				return this._Label39;
			}
			[global::System.Diagnostics.DebuggerNonUserCode]
			[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				this._Label39 = value;
			}
		}

		internal virtual global::System.Windows.Forms.NumericUpDown NumericUpDown13
		{
			[global::System.Diagnostics.DebuggerNonUserCode]
			get
			{
				return this._NumericUpDown13;
			}
			[global::System.Diagnostics.DebuggerNonUserCode]
			[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				global::System.Windows.Forms.KeyPressEventHandler eventHandler = new global::System.Windows.Forms.KeyPressEventHandler(this.NumericUpDown13_KeyPress);
				if (this._NumericUpDown13 != null)
				{
					this._NumericUpDown13.KeyPress -= eventHandler;
				}
				this._NumericUpDown13 = value;
				if (this._NumericUpDown13 != null)
				{
					this._NumericUpDown13.KeyPress += eventHandler;
				}
			}
		}

		internal virtual global::System.Windows.Forms.Label Label36
		{
			[global::System.Diagnostics.DebuggerNonUserCode]
			get
			{
				return this._Label36;
			}
			[global::System.Diagnostics.DebuggerNonUserCode]
			[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				this._Label36 = value;
			}
		}

		internal virtual global::System.Windows.Forms.NumericUpDown NumericUpDown14
		{
			[global::System.Diagnostics.DebuggerNonUserCode]
			get
			{
				return this._NumericUpDown14;
			}
			[global::System.Diagnostics.DebuggerNonUserCode]
			[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				global::System.Windows.Forms.KeyPressEventHandler eventHandler = new global::System.Windows.Forms.KeyPressEventHandler(this.NumericUpDown14_KeyPress);
				if (this._NumericUpDown14 != null)
				{
					this._NumericUpDown14.KeyPress -= eventHandler;
				}
				this._NumericUpDown14 = value;
				if (this._NumericUpDown14 != null)
				{
					this._NumericUpDown14.KeyPress += eventHandler;
				}
			}
		}

		internal virtual global::System.Windows.Forms.Label Label40
		{
			[global::System.Diagnostics.DebuggerNonUserCode]
			get
			{
				return this._Label40;
			}
			[global::System.Diagnostics.DebuggerNonUserCode]
			[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				this._Label40 = value;
			}
		}

		internal virtual global::System.Windows.Forms.TextBox TextBox17
		{
			[global::System.Diagnostics.DebuggerNonUserCode]
			get
			{
				return this._TextBox17;
			}
			[global::System.Diagnostics.DebuggerNonUserCode]
			[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				this._TextBox17 = value;
			}
		}

		internal virtual global::System.Windows.Forms.Label Label41
		{
			[global::System.Diagnostics.DebuggerNonUserCode]
			get
			{
				return this._Label41;
			}
			[global::System.Diagnostics.DebuggerNonUserCode]
			[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				this._Label41 = value;
			}
		}

		internal virtual global::System.Windows.Forms.TextBox TextBox20
		{
			[global::System.Diagnostics.DebuggerNonUserCode]
			get
			{
				return this._TextBox20;
			}
			[global::System.Diagnostics.DebuggerNonUserCode]
			[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				this._TextBox20 = value;
			}
		}

		internal virtual global::System.Windows.Forms.CheckBox CheckBox1
		{
			[global::System.Diagnostics.DebuggerNonUserCode]
			get
			{
				return this._CheckBox1;
			}
			[global::System.Diagnostics.DebuggerNonUserCode]
			[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				this._CheckBox1 = value;
			}
		}

		internal virtual global::System.Windows.Forms.Label Label42
		{
			[global::System.Diagnostics.DebuggerNonUserCode]
			get
			{
				return this._Label42;
			}
			[global::System.Diagnostics.DebuggerNonUserCode]
			[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				this._Label42 = value;
			}
		}

		internal virtual global::System.Windows.Forms.CheckBox CheckBox2
		{
			[global::System.Diagnostics.DebuggerNonUserCode]
			get
			{
				return this._CheckBox2;
			}
			[global::System.Diagnostics.DebuggerNonUserCode]
			[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				this._CheckBox2 = value;
			}
		}

		internal virtual global::System.Windows.Forms.NumericUpDown NumericUpDown15
		{
			[global::System.Diagnostics.DebuggerNonUserCode]
			get
			{
				return this._NumericUpDown15;
			}
			[global::System.Diagnostics.DebuggerNonUserCode]
			[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				this._NumericUpDown15 = value;
			}
		}

		internal virtual global::System.Windows.Forms.CheckBox CheckBox3
		{
			[global::System.Diagnostics.DebuggerNonUserCode]
			get
			{
				return this._CheckBox3;
			}
			[global::System.Diagnostics.DebuggerNonUserCode]
			[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				this._CheckBox3 = value;
			}
		}

		internal virtual global::System.Windows.Forms.Label Label43
		{
			[global::System.Diagnostics.DebuggerNonUserCode]
			get
			{
				return this._Label43;
			}
			[global::System.Diagnostics.DebuggerNonUserCode]
			[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				this._Label43 = value;
			}
		}

		internal virtual global::System.Windows.Forms.Button Button431
		{
			[global::System.Diagnostics.DebuggerNonUserCode]
			get
			{
				return this._Button431;
			}
			[global::System.Diagnostics.DebuggerNonUserCode]
			[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				global::System.EventHandler eventHandler = new global::System.EventHandler(this.Button431_Click);
				if (this._Button431 != null)
				{
					this._Button431.Click -= eventHandler;
				}
				this._Button431 = value;
				if (this._Button431 != null)
				{
					this._Button431.Click += eventHandler;
				}
			}
		}

		internal virtual global::System.Windows.Forms.Button Button4
		{
			[global::System.Diagnostics.DebuggerNonUserCode]
			get
			{
				return this._Button4;
			}
			[global::System.Diagnostics.DebuggerNonUserCode]
			[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				global::System.EventHandler eventHandler = new global::System.EventHandler(this.Button4_Click);
				if (this._Button4 != null)
				{
					this._Button4.Click -= eventHandler;
				}
				this._Button4 = value;
				if (this._Button4 != null)
				{
					this._Button4.Click += eventHandler;
				}
			}
		}

		internal virtual global::System.Windows.Forms.Label Label44
		{
			[global::System.Diagnostics.DebuggerNonUserCode]
			get
			{
				return this._Label44;
			}
			[global::System.Diagnostics.DebuggerNonUserCode]
			[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				this._Label44 = value;
			}
		}

		internal virtual global::System.Windows.Forms.Label Label45
		{
			[global::System.Diagnostics.DebuggerNonUserCode]
			get
			{
				return this._Label45;
			}
			[global::System.Diagnostics.DebuggerNonUserCode]
			[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				this._Label45 = value;
			}
		}

		internal virtual global::System.Windows.Forms.Button Button5
		{
			[global::System.Diagnostics.DebuggerNonUserCode]
			get
			{
				return this._Button5;
			}
			[global::System.Diagnostics.DebuggerNonUserCode]
			[global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				global::System.EventHandler eventHandler = new global::System.EventHandler(this.Button5_Click);
				if (this._Button5 != null)
				{
					this._Button5.Click -= eventHandler;
				}
				this._Button5 = value;
				if (this._Button5 != null)
				{
					this._Button5.Click += eventHandler;
				}
			}
		}
	}
}
