/*
 * Two click handlers. Button246 shows Panel35, passes it to PanneauDevant and disables five
 * buttons. Button270 runs selectionligne with selectBA set, then calls Question, sets TypModif to
 * QTRA and asks in the status bar for a click on a bar.
 */
using Microsoft.VisualBasic;
using System;
using System.Runtime.CompilerServices;
using System.Windows.Forms;


namespace DravaVia
{
	public partial class Form1 : Form
	{

		private void Button246_Click(object sender, EventArgs e)
		{
			this.Panel35.Visible = true;
			this.PanneauDevant(this.Panel35, EventArgs.Empty);
			this.Button269.Enabled = false;
			this.Button272.Enabled = false;
			this.Button273.Enabled = false;
			this.Button275.Enabled = false;
			this.Button276.Enabled = false;
		}

		private void Button270_Click(object sender, EventArgs e)
		{
			checked
			{
				// When Qtra is 1, it is cleared, Pex1 is decremented and regenere runs before the
				// new selection starts.
				if (this.Qtra == 1)
				{
					this.Qtra = 0;
					this.Pex1--;
					this.regenere();
				}
				// selectBA is 1 only while selectionligne runs and is back to 0 afterwards.
				this.selectBA = 1;
				this.selectionligne();
				this.selectBA = 0;
				this.Question();
				this.TypModif = "QTRA";
				this.StatusBarPanel1.Text = " Cliquer sur la BARRE à TESTER ???? ... ";
			}
		}
	}
}
