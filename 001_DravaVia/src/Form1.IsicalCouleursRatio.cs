/*
 * Drives the print options panel for the coloured ratio view and renders the views that printing
 * uses. Button323_Click opens the options panel and adapts the filter label to the calculation
 * type. Button327_Click copies the chosen options into form fields, then previews or prints
 * PrintDocument6. Button325_Click closes the panel without printing. GstoreIsi renders a 3D view
 * and then a plan view, keeping the 3D bitmap in BMP1.
 */
namespace DravaVia
{
	using System;
	using System.Drawing;
	using System.Drawing.Drawing2D;
	using System.Drawing.Printing;
	using System.Drawing.Text;
	using System.Resources;
	using System.Runtime.CompilerServices;
	using System.Windows.Forms;
	using Microsoft.VisualBasic;
	using Microsoft.VisualBasic.CompilerServices;
	using System.Runtime.Versioning;
	public partial class Form1 : Form
	{
		/// <summary>
		/// Only indices 1 to 4 are written, so the array needs at least five elements before
		/// Button327_Click runs.
		/// </summary>
		private double[] Afi;
		private int ListCalc;
		private int PrintEcriList;
		private void Button323_Click(object sender, EventArgs e)
		{
			this.Panel43.Visible = false;
			// TypCal 2 puts the filter on a percentage scale, which Button327_Click converts by
			// dividing by 100.
			if (this.TypCal == 2)
			{
				this.RadioButton117.Enabled = false;
				this.Label234.Text = "Eurocode : filtre de 0 à 100%";
			}
			else
			{
				this.RadioButton117.Enabled = true;
				this.Label234.Text = "CM66 : filtre en Kg/mm²";
			}
			this.Panel45.Visible = true;
		}
		private void Button327_Click(object sender, EventArgs e)
		{
			PrintPreviewDialog printPreviewDialog;
			DialogResult dialogResult;
			PrintDialog printDialog;
			DialogResult dialogResult2;
			if (this.RadioButton116.Checked)
			{
				this.ListCalc = 0;
			}
			else
			{
				this.ListCalc = 1;
				// The loop uses the shared field i as its counter, so i is left at 5 afterwards.
				this.i = 1;
				while (this.i <= 4)
				{
					this.Afi[this.i] = 1.0;
					checked
					{
						this.i++;
					}
				}
				if (this.RadioButton118.Checked)
				{
					this.Afi[1] = 0.0;
					this.Afi[3] = 0.0;
					if (this.RadioButton113.Checked)
					{
						this.Afi[2] = System.Convert.ToDouble(this.NumericUpDown97.Value);
					}
					if (this.RadioButton114.Checked)
					{
						this.Afi[4] = System.Convert.ToDouble(this.NumericUpDown98.Value);
						if (this.TypCal == 2)
						{
							// The percentage becomes a fraction, so an entry of 80 gives 0.8.
							this.Afi[4] /= 100.0;
						}
						// A zero filter falls back to 1.0, the same as the default.
						if (this.Afi[4] == 0.0)
						{
							this.Afi[4] = 1.0;
						}
					}
				}
			}
			if (this.RadioButton128.Checked)
			{
				this.PrintCouleur2 = 1.0;
			}
			else
			{
				this.PrintCouleur2 = 0.0;
			}
			if (this.RadioButton132.Checked)
			{
				this.PrintEcriList = 0;
			}
			else
			{
				this.PrintEcriList = 1;
			}
			if (this.RadioButton119.Checked)
			{
				// The page counters are reset here before the preview. On the print path they are
				// reset only after OK, so cancelling leaves them as they were.
				this.Page = 1;
				this.Reprendre = 0;
				this.Rp = 0;
				this.PrintDocument6.DefaultPageSettings.Landscape = false;
				printPreviewDialog = new PrintPreviewDialog();
				printPreviewDialog.Height = 1030;
				printPreviewDialog.Width = 750;
				printPreviewDialog.StartPosition = FormStartPosition.Manual;
				printPreviewDialog.Document = this.PrintDocument6;
				dialogResult = printPreviewDialog.ShowDialog();
			}
			else
			{
				printDialog = new PrintDialog();
				printDialog.Document = this.PrintDocument6;
				dialogResult2 = printDialog.ShowDialog();
				if (dialogResult2 == DialogResult.OK)
				{
					this.Page = 1;
					this.Reprendre = 0;
					this.Rp = 0;
					this.PrintDocument6.DefaultPageSettings.Landscape = false;
					this.PrintDocument6.Print();
				}
			}
			this.Panel45.Visible = false;
			this.Panel43.Visible = true;
			this.Ncc = 0;
		}
		private void Button325_Click(object sender, EventArgs e)
		{
			this.Panel45.Visible = false;
			this.Panel43.Visible = true;
		}
		private void GstoreIsi()
		{
			this.TypAffi = 0;
			this.RadioButton111.Checked = true;
			this.Panel45.Visible = false;
			this.q = 0.6013513513513513;
			this.CouFondIsi = 1;
			this.GsX1 = 50;
			// 50 * q is about 30.07, which rounds to 30, so the top margin is 30 pixels while the
			// side margins are 50.
			this.GsY1 = checked((int)Math.Round(50.0 * this.q));
			this.GsX2 = checked(Module1.Xtotpix - 50);
			this.GsY2 = checked((int)Math.Round((double)Module1.Ytotpix - 50.0 * this.q));
			this.ModeIsi = "3D";
			this.typdess = "3D";
			this.regenere();
			this.GStore();
			// The 3D result is captured before the plan view is rendered.
			this.BMP1 = this.srcBmp;
			this.ModeIsi = "2D";
			this.typdess = "PLAN";
			this.regenere();
			this.GStore();
			this.CouFondIsi = 0;
			this.regenere();
			this.Panel45.Visible = true;
		}
	}
}
