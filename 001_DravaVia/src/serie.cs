/*
 * Runs a 30-day trial countdown and a serial-number registration for the application in one
 * dialog. Each time the form is activated, serie_Load reads a first-use date and a last-recorded
 * date from a marker file, or creates that file on first use. It then stores the days left in
 * Module1.ResteDemo and shows the status in TextBox8. Expiry, or a clock earlier than the last
 * recorded date, lowers the shared Module1 feature flags and limits. Button2 carries on in trial
 * mode and rewrites the marker file. Button1 matches the typed serial against
 * Module1.toutlesnumeros and writes the registration files.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.IO;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace DravaVia
{
	/// <summary>
	/// Hidden TextBox6, TextBox7 and TextBox9 only display the read dates. TextBox8 carries the
	/// message the user sees.
	/// </summary>
	public class serie : Form
	{
		public serie()
		{
			// Activated, not Load, drives the trial check, so it runs again whenever the form
			// regains focus and re-reads the marker file each time.
			base.Activated += new EventHandler(this.serie_Load);
			base.Load += new EventHandler(this.serie_Load_1);
			// Every instance is recorded in the static weak-reference list before the controls are
			// built.
			serie.__ENCAddToList(this);
			// dt2 is fixed at construction, so all later comparisons, and the date Button2 saves,
			// use the time the dialog was created rather than the time of the click.
			this.dt2 = DateAndTime.Now;
			this.myCal = System.Globalization.CultureInfo.InvariantCulture.Calendar;
			this.InitializeComponent();
		}

		/// <summary>
		/// Weak references let forms be collected while still listed. The lock guards the shared
		/// static list.
		/// </summary>
		[DebuggerNonUserCode]
		private static void __ENCAddToList(object value)
		{
			List<WeakReference> obj = serie.__ENCList;
			checked
			{
				lock (obj)
				{
					// Dead entries are compacted only when the list is full. This keeps Add from
					// forcing growth while collected forms still hold slots.
					if (serie.__ENCList.Count == serie.__ENCList.Capacity)
					{
						int j = 0;
						int num = 0;
						int num2 = serie.__ENCList.Count - 1;
						int num3 = num;
						int num4;
						// Live references slide down to index j in order. For example, entries
						// [alive, dead, alive] become [alive, alive] with j = 2.
						for (;;)
						{
							num = num3;
							num4 = num2;
							if (num > num4)
							{
								break;
							}
							WeakReference weakReference = serie.__ENCList[num];
							if (weakReference.IsAlive)
							{
								bool flag = num3 != j;
								if (flag)
								{
									serie.__ENCList[j] = serie.__ENCList[num3];
								}
								j++;
							}
							num3++;
						}
						serie.__ENCList.RemoveRange(j, serie.__ENCList.Count - j);
						// Shrinking Capacity to Count means the next full-list check triggers
						// again once the list is full at its smaller size.
						serie.__ENCList.Capacity = serie.__ENCList.Count;
					}
					serie.__ENCList.Add(new WeakReference(RuntimeHelpers.GetObjectValue(value)));
				}
			}
		}

		protected override void Dispose(bool disposing)
		{
			bool flag = disposing;
			if (flag)
			{
				if (this.components != null)
				{
					this.components.Dispose();
				}
			}
			base.Dispose(disposing);
		}

		internal virtual TextBox TextBox1
		{
			[DebuggerNonUserCode]
			get
			{
				return this._TextBox1;
			}
			// Each event-carrying setter unhooks the handler from the old control before hooking
			// the new one. Assigning the control in InitializeComponent is therefore what wires
			// its event.
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				KeyPressEventHandler value2 = new KeyPressEventHandler(this.textbox1_KeyPress);
				bool flag = this._TextBox1 != null;
				if (flag)
				{
					this._TextBox1.KeyPress -= value2;
				}
				this._TextBox1 = value;
				flag = (this._TextBox1 != null);
				if (flag)
				{
					this._TextBox1.KeyPress += value2;
				}
			}
		}

		internal virtual Label Label1
		{
			[DebuggerNonUserCode]
			get
			{
				return this._Label1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				this._Label1 = value;
			}
		}

		internal virtual TextBox TextBox2
		{
			[DebuggerNonUserCode]
			get
			{
				return this._TextBox2;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				this._TextBox2 = value;
			}
		}

		internal virtual Label Label2
		{
			[DebuggerNonUserCode]
			get
			{
				return this._Label2;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				this._Label2 = value;
			}
		}

		internal virtual Button Button1
		{
			[DebuggerNonUserCode]
			get
			{
				return this._Button1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				EventHandler value2 = new EventHandler(this.Button1_Click);
				bool flag = this._Button1 != null;
				if (flag)
				{
					this._Button1.Click -= value2;
				}
				this._Button1 = value;
				flag = (this._Button1 != null);
				if (flag)
				{
					this._Button1.Click += value2;
				}
			}
		}

		internal virtual Panel Panel2
		{
			[DebuggerNonUserCode]
			get
			{
				return this._Panel2;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				this._Panel2 = value;
			}
		}

		internal virtual TextBox TextBox3
		{
			[DebuggerNonUserCode]
			get
			{
				return this._TextBox3;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				KeyPressEventHandler value2 = new KeyPressEventHandler(this.textbox3_KeyPress);
				bool flag = this._TextBox3 != null;
				if (flag)
				{
					this._TextBox3.KeyPress -= value2;
				}
				this._TextBox3 = value;
				flag = (this._TextBox3 != null);
				if (flag)
				{
					this._TextBox3.KeyPress += value2;
				}
			}
		}

		internal virtual TextBox TextBox4
		{
			[DebuggerNonUserCode]
			get
			{
				return this._TextBox4;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				KeyPressEventHandler value2 = new KeyPressEventHandler(this.textbox4_KeyPress);
				bool flag = this._TextBox4 != null;
				if (flag)
				{
					this._TextBox4.KeyPress -= value2;
				}
				this._TextBox4 = value;
				flag = (this._TextBox4 != null);
				if (flag)
				{
					this._TextBox4.KeyPress += value2;
				}
			}
		}

		internal virtual TextBox TextBox5
		{
			[DebuggerNonUserCode]
			get
			{
				return this._TextBox5;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				KeyPressEventHandler value2 = new KeyPressEventHandler(this.textbox5_KeyPress);
				bool flag = this._TextBox5 != null;
				if (flag)
				{
					this._TextBox5.KeyPress -= value2;
				}
				this._TextBox5 = value;
				flag = (this._TextBox5 != null);
				if (flag)
				{
					this._TextBox5.KeyPress += value2;
				}
			}
		}

		internal virtual GroupBox GroupBox1
		{
			[DebuggerNonUserCode]
			get
			{
				return this._GroupBox1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				this._GroupBox1 = value;
			}
		}

		internal virtual GroupBox GroupBox2
		{
			[DebuggerNonUserCode]
			get
			{
				return this._GroupBox2;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				this._GroupBox2 = value;
			}
		}

		internal virtual Button Button2
		{
			[DebuggerNonUserCode]
			get
			{
				return this._Button2;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				EventHandler value2 = new EventHandler(this.Button2_Click);
				bool flag = this._Button2 != null;
				if (flag)
				{
					this._Button2.Click -= value2;
				}
				this._Button2 = value;
				flag = (this._Button2 != null);
				if (flag)
				{
					this._Button2.Click += value2;
				}
			}
		}

		internal virtual TextBox TextBox6
		{
			[DebuggerNonUserCode]
			get
			{
				return this._TextBox6;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				this._TextBox6 = value;
			}
		}

		internal virtual TextBox TextBox7
		{
			[DebuggerNonUserCode]
			get
			{
				return this._TextBox7;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				this._TextBox7 = value;
			}
		}

		internal virtual TextBox TextBox8
		{
			[DebuggerNonUserCode]
			get
			{
				return this._TextBox8;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				this._TextBox8 = value;
			}
		}

		internal virtual TextBox TextBox9
		{
			[DebuggerNonUserCode]
			get
			{
				return this._TextBox9;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode]
			set
			{
				this._TextBox9 = value;
			}
		}

		/// <summary>
		/// Builds two group boxes on a docked panel. The upper box holds the trial status and
		/// continue button. The lower box holds the four serial boxes, the company-name box and the
		/// register button.
		/// </summary>
		[DebuggerStepThrough]
		private void InitializeComponent()
		{
			ComponentResourceManager componentResourceManager = new ComponentResourceManager(typeof(serie));
			this.TextBox1 = new TextBox();
			this.Label1 = new Label();
			this.TextBox2 = new TextBox();
			this.Label2 = new Label();
			this.Button1 = new Button();
			this.Panel2 = new Panel();
			this.GroupBox2 = new GroupBox();
			this.TextBox9 = new TextBox();
			this.TextBox8 = new TextBox();
			this.TextBox7 = new TextBox();
			this.TextBox6 = new TextBox();
			this.Button2 = new Button();
			this.GroupBox1 = new GroupBox();
			this.TextBox4 = new TextBox();
			this.TextBox3 = new TextBox();
			this.TextBox5 = new TextBox();
			this.Panel2.SuspendLayout();
			this.GroupBox2.SuspendLayout();
			this.GroupBox1.SuspendLayout();
			base.SuspendLayout();
			this.TextBox1.BackColor = Color.Khaki;
			this.TextBox1.Location = new Point(32, 40);
			this.TextBox1.Name = "TextBox1";
			this.TextBox1.Size = new Size(64, 21);
			this.TextBox1.TabIndex = 0;
			this.Label1.ImeMode = ImeMode.NoControl;
			this.Label1.Location = new Point(32, 24);
			this.Label1.Name = "Label1";
			this.Label1.Size = new Size(136, 16);
			this.Label1.TabIndex = 1;
			this.Label1.Text = "Numéro de série :";
			this.TextBox2.BackColor = Color.Khaki;
			this.TextBox2.Location = new Point(32, 88);
			this.TextBox2.MaxLength = 60;
			this.TextBox2.Name = "TextBox2";
			this.TextBox2.Size = new Size(280, 21);
			this.TextBox2.TabIndex = 2;
			this.Label2.ImeMode = ImeMode.NoControl;
			this.Label2.Location = new Point(32, 72);
			this.Label2.Name = "Label2";
			this.Label2.Size = new Size(288, 16);
			this.Label2.TabIndex = 3;
			this.Label2.Text = "Nom Entreprise   Code postal   Ville";
			this.Button1.BackColor = SystemColors.Control;
			this.Button1.Font = new Font("Microsoft Sans Serif", 9.75f);
			this.Button1.ImeMode = ImeMode.NoControl;
			this.Button1.Location = new Point(136, 120);
			this.Button1.Name = "Button1";
			this.Button1.Size = new Size(80, 32);
			this.Button1.TabIndex = 4;
			this.Button1.Text = "Enregistrer";
			this.Button1.UseVisualStyleBackColor = false;
			this.Panel2.BackColor = Color.LightBlue;
			this.Panel2.Controls.Add(this.GroupBox2);
			this.Panel2.Controls.Add(this.GroupBox1);
			this.Panel2.Dock = DockStyle.Fill;
			this.Panel2.Font = new Font("Microsoft Sans Serif", 9f);
			this.Panel2.Location = new Point(0, 0);
			this.Panel2.Name = "Panel2";
			this.Panel2.Size = new Size(384, 334);
			this.Panel2.TabIndex = 6;
			this.GroupBox2.BackColor = Color.SkyBlue;
			this.GroupBox2.Controls.Add(this.TextBox9);
			this.GroupBox2.Controls.Add(this.TextBox8);
			this.GroupBox2.Controls.Add(this.TextBox7);
			this.GroupBox2.Controls.Add(this.TextBox6);
			this.GroupBox2.Controls.Add(this.Button2);
			this.GroupBox2.Location = new Point(16, 16);
			this.GroupBox2.Name = "GroupBox2";
			this.GroupBox2.Size = new Size(352, 136);
			this.GroupBox2.TabIndex = 9;
			this.GroupBox2.TabStop = false;
			this.GroupBox2.Text = "Version d'essai 30 jours";
			this.TextBox9.Location = new Point(184, 16);
			this.TextBox9.Name = "TextBox9";
			this.TextBox9.Size = new Size(160, 21);
			this.TextBox9.TabIndex = 4;
			this.TextBox9.Text = "TextBox9";
			this.TextBox9.Visible = false;
			this.TextBox8.BackColor = Color.Khaki;
			this.TextBox8.Location = new Point(56, 64);
			this.TextBox8.Name = "TextBox8";
			this.TextBox8.Size = new Size(248, 21);
			this.TextBox8.TabIndex = 3;
			this.TextBox8.Text = "TextBox8";
			this.TextBox8.TextAlign = HorizontalAlignment.Center;
			this.TextBox7.Location = new Point(184, 40);
			this.TextBox7.Name = "TextBox7";
			this.TextBox7.Size = new Size(160, 21);
			this.TextBox7.TabIndex = 2;
			this.TextBox7.Text = "TextBox7";
			this.TextBox7.Visible = false;
			this.TextBox6.Location = new Point(8, 24);
			this.TextBox6.Name = "TextBox6";
			this.TextBox6.Size = new Size(168, 21);
			this.TextBox6.TabIndex = 1;
			this.TextBox6.Text = "TextBox6";
			this.TextBox6.Visible = false;
			this.Button2.BackColor = SystemColors.Control;
			this.Button2.Font = new Font("Microsoft Sans Serif", 9.75f);
			this.Button2.ImeMode = ImeMode.NoControl;
			this.Button2.Location = new Point(88, 96);
			this.Button2.Name = "Button2";
			this.Button2.Size = new Size(184, 32);
			this.Button2.TabIndex = 0;
			this.Button2.Text = "Continuer en version d'essai";
			this.Button2.UseVisualStyleBackColor = false;
			this.GroupBox1.BackColor = Color.SkyBlue;
			this.GroupBox1.Controls.Add(this.TextBox4);
			this.GroupBox1.Controls.Add(this.TextBox3);
			this.GroupBox1.Controls.Add(this.TextBox1);
			this.GroupBox1.Controls.Add(this.Label1);
			this.GroupBox1.Controls.Add(this.TextBox2);
			this.GroupBox1.Controls.Add(this.Label2);
			this.GroupBox1.Controls.Add(this.Button1);
			this.GroupBox1.Controls.Add(this.TextBox5);
			this.GroupBox1.Location = new Point(16, 160);
			this.GroupBox1.Name = "GroupBox1";
			this.GroupBox1.Size = new Size(352, 160);
			this.GroupBox1.TabIndex = 8;
			this.GroupBox1.TabStop = false;
			this.GroupBox1.Text = "Enregistrement";
			this.TextBox4.BackColor = Color.Khaki;
			this.TextBox4.Location = new Point(176, 40);
			this.TextBox4.Name = "TextBox4";
			this.TextBox4.Size = new Size(64, 21);
			this.TextBox4.TabIndex = 6;
			this.TextBox3.BackColor = Color.Khaki;
			this.TextBox3.Location = new Point(104, 40);
			this.TextBox3.Name = "TextBox3";
			this.TextBox3.Size = new Size(64, 21);
			this.TextBox3.TabIndex = 5;
			this.TextBox5.BackColor = Color.Khaki;
			this.TextBox5.Location = new Point(248, 40);
			this.TextBox5.Name = "TextBox5";
			this.TextBox5.Size = new Size(64, 21);
			this.TextBox5.TabIndex = 7;
			this.AutoScaleBaseSize = new Size(5, 13);
			this.BackColor = SystemColors.ControlLight;
			this.BackgroundImage = (Image)componentResourceManager.GetObject("$this.BackgroundImage");
			this.ClientSize = new Size(384, 334);
			base.Controls.Add(this.Panel2);
			base.Icon = (Icon)componentResourceManager.GetObject("$this.Icon");
			base.MaximizeBox = false;
			base.MinimizeBox = false;
			base.Name = "serie";
			base.StartPosition = FormStartPosition.CenterScreen;
			this.Text = "Atomcad PRO  conditions d'utilisation :";
			this.Panel2.ResumeLayout(false);
			this.GroupBox2.ResumeLayout(false);
			this.GroupBox2.PerformLayout();
			this.GroupBox1.ResumeLayout(false);
			this.GroupBox1.PerformLayout();
			base.ResumeLayout(false);
		}

		private void serie_Load(object sender, EventArgs e)
		{
			this.Button2.Visible = true;
			// An existing file means the trial has already started. Otherwise the else branch
			// starts it now.
			bool flag = File.Exists("C:\\windows\\System32\\vy32ad.dl1");
			if (flag)
			{
				this.TextBox7.Text = Conversions.ToString(this.dt2) + "  " + Conversions.ToString(this.myCal.GetYear(this.dt2));
				StreamReader streamReader = new StreamReader("C:\\windows\\System32\\vy32ad.dl1");
				// Line one is the first-use date (dt1). Line two is the last recorded date (dt3).
				// A line that is not a date makes ToDate throw.
				this.dt1 = Conversions.ToDate(streamReader.ReadLine());
				this.dt3 = Conversions.ToDate(streamReader.ReadLine());
				this.TextBox6.Text = Conversions.ToString(this.dt1) + "  " + Conversions.ToString(this.myCal.GetYear(this.dt1));
				this.TextBox9.Text = Conversions.ToString(this.dt3) + "  " + Conversions.ToString(this.myCal.GetYear(this.dt3));
				streamReader.Close();
				// ReculDate is cleared each pass and set again only if the clock is behind the
				// recorded date.
				this.ReculDate = 0;
				// A current time earlier than the last saved date marks the clock as set back. No
				// days left are computed in that case.
				flag = (DateTime.Compare(this.dt2, this.dt3) < 0);
				if (flag)
				{
					this.TextBox8.Text = "Attention ! Date < " + Conversions.ToString(this.dt3);
					this.ReculDate = 1;
				}
				else
				{
					// The distance from 31 December of the previous year gives the day number
					// within the year. For example, 5 January gives 5.
					this.DayOfYearOri = Math.Abs(DateAndTime.DateDiff("d", this.dt1, DateAndTime.DateSerial(checked(DateAndTime.Year(this.dt1) - 1), 12, 31), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1));
					this.DayOfYearNow = Math.Abs(DateAndTime.DateDiff("d", this.dt2, DateAndTime.DateSerial(checked(DateAndTime.Year(this.dt2) - 1), 12, 31), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1));
					// Only the year change is handled, by treating the first-use day as 365 days
					// earlier. Ten days into the year after a start on day 354 gives 30 - (10 -
					// (354 - 365)) = 9.
					flag = (this.myCal.GetYear(this.dt1) < this.myCal.GetYear(this.dt2));
					if (flag)
					{
						Module1.ResteDemo = checked(30L - (this.DayOfYearNow - (this.DayOfYearOri - 365L)));
					}
					else
					{
						// In the same year, a start on day 100 with today on day 115 gives 30 - 15
						// = 15 days left.
						Module1.ResteDemo = checked(30L - (this.DayOfYearNow - this.DayOfYearOri));
					}
					// Zero or fewer days left hides the continue button and sets the reduced
					// feature flags and limits in Module1.
					flag = (Module1.ResteDemo < 1L);
					if (flag)
					{
						this.TextBox8.Text = " La période d'essai de 30 jours est terminée ";
						this.Button2.Visible = false;
						Module1.OKbase = 0;
						Module1.OKisical = 0;
						Module1.OKeurocode = 0;
						Module1.OKlaser = 0;
						Module1.LIMITcalepi = 10;
						Module1.LIMITtole = 1000;
						Module1.LIMITbarre = 500;
						Module1.LIMITob = 60;
						Module1.LIMITnoeud = 40;
					}
					else
					{
						this.TextBox8.Text = "Il reste " + Conversions.ToString(Module1.ResteDemo) + " jours d'utilisation";
					}
				}
			}
			else
			{
				// On first use the current time is written twice, as both first-use and
				// last-recorded date, to the System32 marker file and to a second file.
				StreamWriter streamWriter = new StreamWriter(File.Create("C:\\windows\\System32\\vy32ad.dl1"));
				DateTime value = DateAndTime.Now;
				streamWriter.WriteLine(value);
				streamWriter.WriteLine(value);
				streamWriter.Close();
				StreamWriter streamWriter2 = new StreamWriter(File.Create("C:\\windows\\atodem.dvy"));
				streamWriter2.WriteLine(value);
				streamWriter2.WriteLine(value);
				streamWriter2.Close();
				this.TextBox6.Text = Conversions.ToString(value);
				// 1000 marks a trial started in this session. Button2 checks for this value so it
				// does not rewrite the file it just created.
				Module1.ResteDemo = 1000L;
				this.TextBox8.Text = "Vous avez 30 jours d'utilisation";
				this.ReculDate = 0;
			}
		}

		private void Button2_Click(object sender, EventArgs e)
		{
			// A set-back clock forces the reduced flags and limits, but the dialog still closes
			// through the else branch below unless ResteDemo is under 1.
			bool flag = this.ReculDate == 1;
			if (flag)
			{
				Module1.OKbase = 0;
				Module1.OKisical = 0;
				Module1.OKeurocode = 0;
				Module1.OKlaser = 0;
				Module1.LIMITcalepi = 10;
				Module1.LIMITtole = 1000;
				Module1.LIMITbarre = 500;
				Module1.LIMITob = 60;
				Module1.LIMITnoeud = 40;
			}
			// Expired trials keep the dialog open with reduced limits. Only a positive count lets
			// the user through.
			flag = (Module1.ResteDemo < 1L);
			StreamWriter streamWriter;
			if (flag)
			{
				Module1.OKbase = 0;
				Module1.OKisical = 0;
				Module1.OKeurocode = 0;
				Module1.OKlaser = 0;
				Module1.LIMITcalepi = 10;
				Module1.LIMITtole = 1000;
				Module1.LIMITbarre = 500;
				Module1.LIMITob = 60;
				Module1.LIMITnoeud = 40;
			}
			else
			{
				// Rewriting the file keeps the first-use date and saves this session's creation
				// time as the new last-recorded date. The next run compares against that date.
				flag = (Module1.ResteDemo != 1000L);
				if (flag)
				{
					streamWriter = new StreamWriter("C:\\windows\\System32\\vy32ad.dl1");
					streamWriter.WriteLine(this.dt1);
					streamWriter.WriteLine(this.dt2);
					streamWriter.Close();
				}
				// NserieFait is set before the active form closes. InscriptionFaite stays false to
				// mark the trial path.
				Module1.NserieFait = true;
				Form.ActiveForm.Close();
				Module1.InscriptionFaite = false;
			}
		}

		private void Button1_Click(object sender, EventArgs e)
		{
			// The first serial box and the company name are required. The other three serial boxes
			// may be empty.
			bool flag = Operators.CompareString(this.TextBox1.Text, "", false) == 0;
			if (flag)
			{
				Interaction.MsgBox("Veuillez entrer un numéro de série", MsgBoxStyle.Critical | MsgBoxStyle.DefaultButton2, "Numéro de série -NORVEVEL-");
			}
			else
			{
				flag = (Operators.CompareString(this.TextBox2.Text, "", false) == 0);
				if (flag)
				{
					Interaction.MsgBox("Veuillez entrer le nom de votre entreprise", MsgBoxStyle.Critical | MsgBoxStyle.DefaultButton2, "Numéro de série -NORVEVEL-");
				}
				else
				{
					int num = 0;
					string expression = this.TextBox1.Text;
					string text = this.TextBox3.Text;
					string text2 = this.TextBox4.Text;
					string text3 = this.TextBox5.Text;
					// The four serial boxes are joined with hyphens. Parts "123", "456", "789" and
					// "012" give "123-456-789-012".
					string text4 = expression;
					expression = string.Concat(new string[]
					{
						text4,
						"-",
						text,
						"-",
						text2,
						"-",
						text3
					});
					num = 1;
					// The current Module1.numserie is compared first, then entries from index 1
					// are loaded one by one. On a match the loop exits with numserie holding the
					// matched entry.
					while (Operators.CompareString(Module1.numserie, expression, false) != 0)
					{
						Module1.numserie = Module1.toutlesnumeros[num];
						// The index-1500 entry is loaded but rejected before it is compared, so
						// only entries 1 to 1499 can match.
						flag = (num == 1500);
						if (flag)
						{
							Interaction.MsgBox("Numéro de série incorrect", MsgBoxStyle.Critical | MsgBoxStyle.DefaultButton2, "Numéro de série -NORVEVEL-");
							return;
						}
						num = checked(num + 1);
					}
					// The System32 file stores the joined serial and company name. The second file
					// stores a fixed string with the company name.
					StreamWriter streamWriter = new StreamWriter(File.Create("C:\\windows\\System32\\vy32as.dl1"));
					streamWriter.WriteLine(expression);
					streamWriter.WriteLine(this.TextBox2.Text);
					streamWriter.Close();
					StreamWriter streamWriter2 = new StreamWriter(File.Create("C:\\windows\\atoser.dvy"));
					streamWriter2.WriteLine("2535-4562-7812-6589");
					streamWriter2.WriteLine(this.TextBox2.Text);
					streamWriter2.Close();
					Interaction.MsgBox("Numéro de série correct", MsgBoxStyle.DefaultButton2, "Numéro de série -NORVEVEL-");
					// InscriptionFaite is set to true here, which is how this path differs from
					// the trial path in Button2_Click.
					Module1.NserieFait = true;
					Form.ActiveForm.Close();
					Module1.InscriptionFaite = true;
				}
			}
		}

		private void textbox1_KeyPress(object sender, KeyPressEventArgs e)
		{
			// Enter (code 13) never moves focus, so the user can press it without jumping boxes.
			int num = Strings.Asc(e.KeyChar);
			bool flag = num == 13;
			if (!flag)
			{
				// KeyPress fires before the character is inserted. Focus therefore jumps on the
				// keystroke made after three characters are already present.
				flag = (this.TextBox1.Text.Length == 3);
				if (flag)
				{
					this.TextBox3.Focus();
				}
			}
		}

		/// <summary>
		/// Same rule as TextBox1: three characters typed moves focus on to TextBox4.
		/// </summary>
		private void textbox3_KeyPress(object sender, KeyPressEventArgs e)
		{
			int num = Strings.Asc(e.KeyChar);
			bool flag = num == 13;
			if (!flag)
			{
				flag = (this.TextBox3.Text.Length == 3);
				if (flag)
				{
					this.TextBox4.Focus();
				}
			}
		}

		/// <summary>
		/// Same rule: three characters typed moves focus on to TextBox5.
		/// </summary>
		private void textbox4_KeyPress(object sender, KeyPressEventArgs e)
		{
			int num = Strings.Asc(e.KeyChar);
			bool flag = num == 13;
			if (!flag)
			{
				flag = (this.TextBox4.Text.Length == 3);
				if (flag)
				{
					this.TextBox5.Focus();
				}
			}
		}

		/// <summary>
		/// The last serial part hands focus to the company-name box, which ends the chain TextBox1,
		/// TextBox3, TextBox4, TextBox5, TextBox2.
		/// </summary>
		private void textbox5_KeyPress(object sender, KeyPressEventArgs e)
		{
			int num = Strings.Asc(e.KeyChar);
			bool flag = num == 13;
			if (!flag)
			{
				flag = (this.TextBox5.Text.Length == 3);
				if (flag)
				{
					this.TextBox2.Focus();
				}
			}
		}

		/// <summary>
		/// Wired to Load but empty. All startup work happens in serie_Load on activation.
		/// </summary>
		private void serie_Load_1(object sender, EventArgs e)
		{
		}

		private IContainer components;

		[AccessedThroughProperty("TextBox1")]
		private TextBox _TextBox1;

		[AccessedThroughProperty("Label1")]
		private Label _Label1;

		[AccessedThroughProperty("TextBox2")]
		private TextBox _TextBox2;

		[AccessedThroughProperty("Label2")]
		private Label _Label2;

		[AccessedThroughProperty("Button1")]
		private Button _Button1;

		[AccessedThroughProperty("Panel2")]
		private Panel _Panel2;

		[AccessedThroughProperty("TextBox3")]
		private TextBox _TextBox3;

		[AccessedThroughProperty("TextBox4")]
		private TextBox _TextBox4;

		[AccessedThroughProperty("TextBox5")]
		private TextBox _TextBox5;

		[AccessedThroughProperty("GroupBox1")]
		private GroupBox _GroupBox1;

		[AccessedThroughProperty("GroupBox2")]
		private GroupBox _GroupBox2;

		[AccessedThroughProperty("Button2")]
		private Button _Button2;

		[AccessedThroughProperty("TextBox6")]
		private TextBox _TextBox6;

		[AccessedThroughProperty("TextBox7")]
		private TextBox _TextBox7;

		[AccessedThroughProperty("TextBox8")]
		private TextBox _TextBox8;

		[AccessedThroughProperty("TextBox9")]
		private TextBox _TextBox9;

		/// <summary>
		/// Day numbers within their year for dt1 and dt2, computed in serie_Load. Both are valid
		/// only after the non-set-back branch runs.
		/// </summary>
		private long DayOfYearOri;

		private long DayOfYearNow;

		/// <summary>
		/// First-use date read from the marker file. Button2 writes it back unchanged.
		/// </summary>
		private DateTime dt1;

		/// <summary>
		/// Last recorded date. A current time earlier than this sets ReculDate.
		/// </summary>
		private DateTime dt3;

		private DateTime dt2;

		private System.Globalization.Calendar myCal;

		/// <summary>
		/// 1 when the clock was found behind the last recorded date, otherwise 0.
		/// </summary>
		private int ReculDate;

		private static List<WeakReference> __ENCList = new List<WeakReference>();
	}
}
