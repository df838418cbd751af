using System.Drawing;
using System.Drawing.Drawing2D;
using System.Diagnostics;

namespace DravaVia
{
	[global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated]
	public partial class Form1 : global::System.Windows.Forms.Form
	{
		//REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
		//Elle peut être modifiée en utilisant le Concepteur Windows Form.  
		//Ne la modifiez pas en utilisant l'éditeur de code.
		[global::System.Diagnostics.DebuggerStepThrough()]
		private void InitializeComponent()
		{
			this.PictureBox1 = new global::System.Windows.Forms.PictureBox();
			this.SuspendLayout();
			//
			//PictureBox1
			//
			this.PictureBox1.Anchor = ((System.Windows.Forms.AnchorStyles)(((((global::System.Windows.Forms.AnchorStyles.Top | global::System.Windows.Forms.AnchorStyles.Bottom)
			            | global::System.Windows.Forms.AnchorStyles.Left)
			            | global::System.Windows.Forms.AnchorStyles.Right))));
			this.PictureBox1.BackColor = global::System.Drawing.Color.Transparent;
			this.PictureBox1.Cursor = global::System.Windows.Forms.Cursors.Default;
			this.PictureBox1.ForeColor = global::System.Drawing.SystemColors.ControlText;
			this.PictureBox1.Location = new global::System.Drawing.Point(0, 0);
			this.PictureBox1.Name = "PictureBox1";
			this.PictureBox1.Size = new global::System.Drawing.Size(1423, 741);
			this.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize;
			this.PictureBox1.TabIndex = 8;
			this.PictureBox1.TabStop = false;
			//
			//Form1
			//
			this.AutoScaleDimensions = new System.Drawing.SizeF(6.0F, 13.0F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.BackColor = System.Drawing.Color.White;
			this.ClientSize = new global::System.Drawing.Size(1423, 741);
			this.ControlBox = false;
			this.Controls.Add(this.PictureBox1);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None;
			this.Location = new global::System.Drawing.Point(0, 0);
			this.Name = "Form1";
			this.ShowIcon = false;
			this.ShowInTaskbar = false;
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
			this.ResumeLayout(false);
			this.PerformLayout();
		}

		private global::System.Windows.Forms.PictureBox _PictureBox1;
	}
}
