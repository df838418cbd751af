/*
 * Lays out the crossed bracing of a roof bay and runs the view-memory panel. SRplaceCROIXTOIT
 * derives two slope endpoints from the Macro values and the bay limits XpotD/XpotA. It hands them
 * to SRmacroAxe and SRbarreUNIV through shared fields, redraws, then asks for another bay number
 * and repeats there. The menu handlers clear the bar selection and set the click mode in TypModif.
 * The Button handlers store, step through and clear numbered views using NmemVue as the count and
 * MemVue as the current slot. PosiVuesSimu replays the views listed in one MemCo row.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace DravaVia
{
    public partial class Form1 : Form
		{
			/// <summary>
			/// Endpoints of one roof bracing line, with the cv fields forming the two corners that
			/// both diagonals share. The rest of SRplaceCROIXTOIT reads them after the shared
			/// x1..z2 fields have been overwritten.
			/// </summary>
			private double x1cv;
			private double y1cv;
			private double z1cv;
			private double x2cv;
			private double y2cv;
			private double z2cv;
			private string TypSelecBa;
			private int VisuDoc1;
			private int Xtotpixori;
			private double RatioImprime;
			private double RatioEcri;
			private double ZoomTxt2;
			private double RatioBase;
			private int Icompo;
			private MsgBoxResult Reponse;
			private double Cadre;
			private double LL;
			private double Agg;
			private double Aggg;
			private double K;
			private int TypMesure;
			private string TypModif;
			private int No;
			private int Sb1;
			private int selectBA;
			/// <summary>
			/// Selection flags for bars, indexed from 1 to 100 by the menu handlers, which leave
			/// index 0 untouched.
			/// </summary>
			private double[] SelecBarre;
			private double AgpexCr;
			/// <summary>
			/// Current view slot, where 0 means no view is current; NmemVue counts the views
			/// stored, at most 40.
			/// </summary>
			private double MemVue;
			private double NmemVue;
			private double MemImprime;
			private double MemVueImpr;
			private double NtotCompo;
			private double Ncompo;
			/// <summary>
			/// One composition per row, indexed by Ncompo: column 41 holds how many views it uses
			/// and columns 1 to that count hold the view numbers.
			/// </summary>
			private double[,] MemCo;
			private double NmemCo;
			/// <summary>
			/// 0 during the first regenere of a composition replay and 1 for the following ones.
			/// </summary>
			private double PassCompo;
			private double RepCo;
		/// <summary>
		/// Runs once for the bay selected by SRselecTRAVEE, then again for each bay number the user
		/// types, until they enter 0 or cancel.
		/// </summary>
		private void SRplaceCROIXTOIT()
		{
			this.SRselecTRAVEE();
			
			for (;;)
			{
				this.GammeCoul = 7;
				this.Teinte8 = 222;
				this.Teinte9 = 214;
				this.Teinte11 = 6;
				// Colour and pattern settings are reapplied on every pass, so each repeated bay is
				// drawn with the same style.
				this.Repdo = this.RepCroix;
				this.CodeProfil = checked((int)Math.Round(this.Macro[151]));
				// MacroType 1 runs both this block and the one below, drawing a cross on each
				// side. Types 2, 3 and 5 run only this block, and type 4 runs only the next one.
				// Any other type draws nothing but still redraws and prompts.
				if (this.MacroType == 1.0 || this.MacroType == 2.0 || this.MacroType == 3.0 || this.MacroType == 5.0)
				{
					if (this.MacroType == 1.0)
					{
						// For type 1 the slope covers half of Macro[1]. For example, Macro[1]=10,
						// Macro[4]=5 and Macro[3]=3 give L=5 and Agg=atan(0.4).
						this.L = this.Macro[1] / 2.0;
					}
					else
					{
						this.L = this.Macro[1];
					}
					this.Agg = Math.Atan((this.Macro[4] - this.Macro[3]) / this.L);
					// Ag is the plan angle across the bay: the difference between the two
					// distances Macro[156] and Macro[155] over the bay length XpotA-XpotD.
					this.Ag = Math.Atan((this.Macro[156] - this.Macro[155]) / (this.XpotA - this.XpotD));
					this.x1cv = this.XpotD;
					// Type 2 with Macro[99]=1 moves both points back by Macro[94] in y. It lowers
					// them by Macro[94]·tan(Agg) so they stay on the same slope.
					if (this.MacroType == 2.0 & this.Macro[99] == 1.0)
					{
						// The point lies Macro[155] down the slope from height Macro[4]: its
						// horizontal part is subtracted from y and its vertical part from z.
						this.y1cv = this.Macro[13] + this.L - this.Macro[155] * Math.Cos(this.Agg) - this.Macro[94];
						this.z1cv = this.Macro[4] - this.Macro[155] * Math.Sin(this.Agg) - this.Macro[94] * Math.Tan(this.Agg);
					}
					else
					{
						this.y1cv = this.Macro[13] + this.L - this.Macro[155] * Math.Cos(this.Agg);
						this.z1cv = this.Macro[4] - this.Macro[155] * Math.Sin(this.Agg);
					}
					this.x2cv = this.XpotA;
					if (this.MacroType == 2.0 & this.Macro[99] == 1.0)
					{
						this.y2cv = this.Macro[13] + this.L - this.Macro[156] * Math.Cos(this.Agg) - this.Macro[94];
						this.z2cv = this.Macro[4] - this.Macro[156] * Math.Sin(this.Agg) - this.Macro[94] * Math.Tan(this.Agg);
					}
					else
					{
						this.y2cv = this.Macro[13] + this.L - this.Macro[156] * Math.Cos(this.Agg);
						this.z2cv = this.Macro[4] - this.Macro[156] * Math.Sin(this.Agg);
					}
					this.LL = Math.Sqrt(Math.Pow(this.x2cv - this.x1cv, 2.0) + Math.Pow(this.y2cv - this.y1cv, 2.0) + Math.Pow(this.z2cv - this.z1cv, 2.0));
					// Aggg is the true slope of the diagonal between the two endpoints. If both
					// points coincide, LL is 0 and the division yields NaN.
					this.Aggg = Math.Asin((this.z1cv - this.z2cv) / this.LL);
					// The expression evaluates left to right, so a non-zero Macro[153] cancels and
					// the argument reduces to Sin(Aggg)·Tan(Ag).
					this.AgpexCr = Math.Asin(this.Macro[153] * Math.Sin(this.Aggg) / this.Macro[153] * Math.Tan(this.Ag));
					// q is read by SRmacroAxe along with x1..z2, so these must be set before each
					// of the two calls.
					this.q = 222.0;
					this.x1 = this.x1cv;
					this.y1 = this.y1cv;
					this.z1 = this.z1cv;
					this.x2 = this.x2cv;
					this.y2 = this.y2cv;
					this.z2 = this.z2cv;
					// The first axis runs corner to corner. The second swaps the y and z values of
					// its ends to draw the other diagonal of the cross.
					this.SRmacroAxe();
					this.x1 = this.x1cv;
					this.y1 = this.y2cv;
					this.z1 = this.z2cv;
					this.x2 = this.x2cv;
					this.y2 = this.y1cv;
					this.z2 = this.z1cv;
					this.SRmacroAxe();
					// The first bar follows the whole first diagonal, shortened by Macro[153] at
					// both ends and shifted sideways by half of Macro[152].
					this.x10 = this.x1cv + this.Macro[153] * Math.Cos(this.Ag);
					this.y10 = this.y1cv - this.Macro[153] * Math.Sin(this.Ag) * Math.Cos(this.Agg);
					this.z10 = this.z1cv - this.Macro[153] * Math.Sin(this.Aggg);
					this.x20 = this.x2cv - this.Macro[153] * Math.Cos(this.Ag);
					this.y20 = this.y2cv + this.Macro[153] * Math.Sin(this.Ag) * Math.Cos(this.Agg);
					this.z20 = this.z2cv + this.Macro[153] * Math.Sin(this.Aggg);
					this.CodeForme = 6;
					this.Agpex = this.AgpexCr;
					this.DecaAxial = 0.0;
					this.DecaLateral = this.Macro[152] / 2.0;
					this.SRbarreUNIV();
					// The second diagonal is split into two bars that stop Macro[154] short of the
					// midpoint on either side. This leaves a gap where it crosses the first bar.
					this.x10 = this.x1cv + this.Macro[153] * Math.Cos(this.Ag);
					this.y10 = this.y2cv + this.Macro[153] * Math.Sin(this.Ag) * Math.Cos(this.Agg);
					this.z10 = this.z2cv + this.Macro[153] * Math.Sin(this.Aggg);
					this.x20 = (this.x1cv + this.x2cv) / 2.0 - this.Macro[154] * Math.Cos(this.Ag);
					this.y20 = (this.y1cv + this.y2cv) / 2.0 - this.Macro[154] * Math.Sin(this.Ag) * Math.Cos(this.Agg);
					this.z20 = (this.z1cv + this.z2cv) / 2.0 - this.Macro[154] * Math.Sin(this.Aggg);
					this.CodeForme = 5;
					this.Agpex = this.AgpexCr;
					this.DecaAxial = 0.0;
					this.DecaLateral = -this.Macro[152] / 2.0;
					this.SRbarreUNIV();
					this.x20 = this.x2cv - this.Macro[153] * Math.Cos(this.Ag);
					this.y20 = this.y1cv - this.Macro[153] * Math.Sin(this.Ag) * Math.Cos(this.Agg);
					this.z20 = this.z1cv - this.Macro[153] * Math.Sin(this.Aggg);
					this.x10 = (this.x1cv + this.x2cv) / 2.0 + this.Macro[154] * Math.Cos(this.Ag);
					this.y10 = (this.y1cv + this.y2cv) / 2.0 + this.Macro[154] * Math.Sin(this.Ag) * Math.Cos(this.Agg);
					this.z10 = (this.z1cv + this.z2cv) / 2.0 + this.Macro[154] * Math.Sin(this.Aggg);
					// DecaAxial and DecaLateral are not set again, so this half reuses the
					// opposite side shift given to the previous bar.
					this.CodeForme = 5;
					this.Agpex = this.AgpexCr;
					this.SRbarreUNIV();
				}
				if (this.MacroType == 1.0 || this.MacroType == 4.0)
				{
					if (this.MacroType == 1.0)
					{
						this.L = this.Macro[1] / 2.0;
					}
					else
					{
						this.L = this.Macro[1];
					}
					this.Agg = Math.Atan((this.Macro[4] - this.Macro[3]) / this.L);
					this.Ag = Math.Atan((this.Macro[156] - this.Macro[155]) / (this.XpotA - this.XpotD));
					this.x1cv = this.XpotD;
					this.z1cv = this.Macro[4] - this.Macro[155] * Math.Sin(this.Agg);
					this.x2cv = this.XpotA;
					this.z2cv = this.Macro[4] - this.Macro[156] * Math.Sin(this.Agg);
					if (this.MacroType == 1.0)
					{
						// Type 1 mirrors the first block, adding the horizontal offset past the
						// ridge at Macro[13]+L. Type 4 measures from Macro[13] alone.
						this.y1cv = this.Macro[13] + this.L + this.Macro[155] * Math.Cos(this.Agg);
						this.y2cv = this.Macro[13] + this.L + this.Macro[156] * Math.Cos(this.Agg);
					}
					else
					{
						this.y1cv = this.Macro[13] + this.Macro[155] * Math.Cos(this.Agg);
						this.y2cv = this.Macro[13] + this.Macro[156] * Math.Cos(this.Agg);
					}
					this.LL = Math.Sqrt(Math.Pow(this.x2cv - this.x1cv, 2.0) + Math.Pow(this.y2cv - this.y1cv, 2.0) + Math.Pow(this.z2cv - this.z1cv, 2.0));
					this.Aggg = Math.Asin((this.z1cv - this.z2cv) / this.LL);
					this.AgpexCr = Math.Asin(this.Macro[153] * Math.Sin(this.Aggg) / this.Macro[153] * Math.Tan(this.Ag));
					this.q = 222.0;
					this.x1 = this.x1cv;
					this.y1 = this.y1cv;
					this.z1 = this.z1cv;
					this.x2 = this.x2cv;
					this.y2 = this.y2cv;
					this.z2 = this.z2cv;
					this.SRmacroAxe();
					this.x1 = this.x1cv;
					this.y1 = this.y2cv;
					this.z1 = this.z2cv;
					this.x2 = this.x2cv;
					this.y2 = this.y1cv;
					this.z2 = this.z1cv;
					this.SRmacroAxe();
					// The y offsets carry the opposite sign to the first block because the y axis
					// of this side runs the other way.
					this.x10 = this.x1cv + this.Macro[153] * Math.Cos(this.Ag);
					this.y10 = this.y1cv + this.Macro[153] * Math.Sin(this.Ag) * Math.Cos(this.Agg);
					this.z10 = this.z1cv - this.Macro[153] * Math.Sin(this.Aggg);
					this.x20 = this.x2cv - this.Macro[153] * Math.Cos(this.Ag);
					this.y20 = this.y2cv - this.Macro[153] * Math.Sin(this.Ag) * Math.Cos(this.Agg);
					this.z20 = this.z2cv + this.Macro[153] * Math.Sin(this.Aggg);
					this.CodeForme = 5;
					this.Agpex = this.AgpexCr;
					this.DecaAxial = 0.0;
					this.DecaLateral = -this.Macro[152] / 2.0;
					this.SRbarreUNIV();
					this.x10 = this.x1cv + this.Macro[153] * Math.Cos(this.Ag);
					this.y10 = this.y2cv - this.Macro[153] * Math.Sin(this.Ag) * Math.Cos(this.Agg);
					this.z10 = this.z2cv + this.Macro[153] * Math.Sin(this.Aggg);
					this.x20 = (this.x1cv + this.x2cv) / 2.0 - this.Macro[154] * Math.Cos(this.Ag);
					this.y20 = (this.y1cv + this.y2cv) / 2.0 + this.Macro[154] * Math.Sin(this.Ag) * Math.Cos(this.Agg);
					this.z20 = (this.z1cv + this.z2cv) / 2.0 - this.Macro[154] * Math.Sin(this.Aggg);
					this.CodeForme = 6;
					this.Agpex = this.AgpexCr;
					this.DecaAxial = 0.0;
					this.DecaLateral = this.Macro[152] / 2.0;
					this.SRbarreUNIV();
					this.x20 = this.x2cv - this.Macro[153] * Math.Cos(this.Ag);
					this.y20 = this.y1cv + this.Macro[153] * Math.Sin(this.Ag) * Math.Cos(this.Agg);
					this.z20 = this.z1cv - this.Macro[153] * Math.Sin(this.Aggg);
					this.x10 = (this.x1cv + this.x2cv) / 2.0 + this.Macro[154] * Math.Cos(this.Ag);
					this.y10 = (this.y1cv + this.y2cv) / 2.0 - this.Macro[154] * Math.Sin(this.Ag) * Math.Cos(this.Agg);
					this.z10 = (this.z1cv + this.z2cv) / 2.0 + this.Macro[154] * Math.Sin(this.Aggg);
					this.CodeForme = 6;
					this.Agpex = this.AgpexCr;
					this.SRbarreUNIV();
				}
				// Everything placed for this bay is drawn before the user is asked for another
				// bay.
				this.regenere();
				this.MacroCOMP1 = 1.0;
				this.Ntra = 0.0;
				// The prompt repeats while the answer is non-zero and is out of range (above
				// Macro[9], negative or not whole). Button results 0 and 2 end the prompt with 0.
				do
				{
					Module1.MsStyle = Conversions.ToString(1);
					Module1.MsQuest = "IDEM dans quelle AUTRE N° de TRAVEE ? ( ou 0 ) ";
					Module1.MsBtResu = 0;
					Module1.MsInput = 0.0;
					DravaVia.My.MyProject.Forms.MyMsgBox.ShowDialog();
					if (Module1.MsBtResu == 0 | Module1.MsBtResu == 2)
					{
						this.Ntra = 0.0;
						break;
					}
					this.Ntra = Module1.MsInput;
				}
				while (this.Ntra != 0.0 && (this.Ntra > this.Macro[9] | this.Ntra < 0.0 | this.Ntra != Conversion.Int(this.Ntra)));
				// 0 ends the outer loop, and this is its only exit.
				if (this.Ntra == 0.0)
				{
					break;
				}
				// Bay 1 starts at the origin Macro[12], and its width is Macro1[1].
				if (this.Ntra == 1.0)
				{
					this.XpotD = this.Macro[12];
					this.XpotA = this.XpotD + this.Macro1[1];
				}
				else
				{
					// The last bay is measured back from the far end Macro[12]+Macro[11].
					if (this.Ntra == this.Macro[9])
					{
						this.XpotA = this.Macro[12] + this.Macro[11];
						this.XpotD = this.XpotA - this.Macro1[checked((int)Math.Round(this.Macro[9]))];
					}
					else
					{
						// Middle bays start after the sum of the previous widths. With
						// Macro[12]=0, widths 4, 5 and 6, and Ntra=3, XpotD becomes 9 and XpotA
						// becomes 15.
						this.XpotD = this.Macro[12];
						int num = checked((int)Math.Round(this.Ntra - 1.0));
						for (this.i = 1; this.i <= num; this.i = checked(this.i + 1))
						{
							this.XpotD += this.Macro1[this.i];
						}
						this.XpotA = this.XpotD + this.Macro1[checked((int)Math.Round(this.Ntra))];
					}
				}
			}
		}
		/// <summary>
		/// Differs from MenuItem80_Click only in TypSelecBa being "1" rather than "2". Both reset
		/// the selection and wait for a bar click in SELECBARRES mode.
		/// </summary>
		private void MenuItem79_Click(object sender, EventArgs e)
		{
			this.TypSelecBa = Conversions.ToString(1);
			this.AnnuReta();
			this.i = 1;
			do
			{
				this.SelecBarre[this.i] = 0.0;
				this.i = checked(this.i + 1);
			}
			while (this.i <= 100);
			this.Sb1 = 0;
			this.selectBA = 1;
			// selectBA is 1 only while selectionligne runs and is reset right after.
			this.selectionligne();
			this.selectBA = 0;
			this.Question();
			this.TypSaisie = "";
			this.TypModif = "SELECBARRES";
			this.StatusBarPanel1.Text = " Cliquer sur la BARRE à SELECTIONNER ... ";
		}
		private void MenuItem80_Click(object sender, EventArgs e)
		{
			this.TypSelecBa = Conversions.ToString(2);
			this.AnnuReta();
			this.i = 1;
			do
			{
				this.SelecBarre[this.i] = 0.0;
				this.i = checked(this.i + 1);
			}
			while (this.i <= 100);
			this.Sb1 = 0;
			this.selectBA = 1;
			this.selectionligne();
			this.selectBA = 0;
			this.Question();
			this.TypSaisie = "";
			this.TypModif = "SELECBARRES";
			this.StatusBarPanel1.Text = " Cliquer sur la BARRE à SELECTIONNER ... ";
		}
		/// <summary>
		/// Keeps the current SelecBarre contents and switches the next bar click to deletion.
		/// </summary>
		private void MenuItem81_Click(object sender, EventArgs e)
		{
			this.selectBA = 1;
			this.selectionligne();
			this.selectBA = 0;
			this.Question();
			this.TypSaisie = "";
			this.TypModif = "SUPPBA";
			this.StatusBarPanel1.Text = " Cliquer sur la BARRE à SUPPRIMER ... ";
		}
		private void Button456_Click(object sender, EventArgs e)
		{
			this.Button456bis();
		}
		/// <summary>
		/// Clears any measuring or editing mode and opens the view-memory panel. With no stored
		/// views only storing is available; otherwise rereading, restoring and clearing are
		/// offered. The previous and next buttons start disabled.
		/// </summary>
		private void Button456bis()
		{
			this.TypMesure = 0;
			this.TypModif = "";
			this.TypSaisie = "";
			this.StatusBarPanel1.Text = "";
			this.StatusBarPanel2.Text = "";
			this.Ncompo = 0.0;
			if (this.NmemVue == 0.0)
			{
				this.Label334.Text = "Création d'une 1ère vue à mémoriser ?";
				this.Button496.Enabled = false;
				this.Button495.Enabled = false;
				this.Button497.Enabled = false;
				this.Button457.Enabled = false;
				this.Button500.Visible = false;
			}
			else
			{
				this.Label334.Text = Conversions.ToString(this.NmemVue) + " vues mémorisées !";
				this.Button497.Text = "RELIRE    vue 1 à " + Conversions.ToString(this.NmemVue);
				this.Button496.Enabled = true;
				this.Button495.Enabled = false;
				this.Button497.Enabled = true;
				this.Button457.Enabled = false;
				this.Button496.Text = "Remémoriser de 1 à " + Conversions.ToString(this.NmemVue);
				this.Button500.Visible = true;
			}
			this.GroupBox3.Enabled = false;
			this.Panel62.Visible = true;
			this.Button493.Text = "QUITTER";
		}
		private void Button498_Click(object sender, EventArgs e)
		{
			// Storing is refused at 40 views, and the panel is closed without calling StockMemDo.
			if (this.NmemVue < 40.0)
			{
				this.NmemVue += 1.0;
				this.MemVue = this.NmemVue;
			}
			else
			{
				Interaction.MsgBox("Le maximum de 40 vues mémorisées est atteint !", MsgBoxStyle.Critical, "Dorvivel");
				this.Panel62.Visible = false;
				this.GroupBox3.Enabled = true;
				return;
			}
			// MemVue already equals the new count, so the view is stored in the next free slot.
			this.StockMemDo();
			if (this.MemImprime == 1.0)
			{
				this.Qdo = "AVEC paramètres d'impression.";
			}
			else
			{
				this.Qdo = "SANS paramètres d'impression.";
			}
			// After the first stored view the panel closes at once and MemVue returns to 0. Later
			// stores leave the panel open with an OK button.
			if (this.MemVue == 1.0)
			{
				this.Panel62.Visible = false;
				this.GroupBox3.Enabled = true;
				if (this.MemVue != 0.0)
				{
					this.StatusBarPanel1.Text = "Vue mémorisée N° " + Conversions.ToString(this.MemVue) + " / " + Conversions.ToString(this.NmemVue) + " en cours " + this.Qdo;
				}
				this.MemVue = 0.0;
			}
			else
			{
				this.Label334.Text = "Vue mémorisée N° " + Conversions.ToString(this.MemVue) + " / " + Conversions.ToString(this.NmemVue) + " en cours " + this.Qdo;
				this.Button493.Text = "O K";
			}
		}
		/// <summary>
		/// Previous is enabled only above slot 1 and next only below NmemVue. For example, MemVue=1
		/// with NmemVue=3 disables previous and enables next.
		/// </summary>
		private void enable495457()
		{
			if (this.MemVue > 1.0)
			{
				this.Button495.Enabled = true;
			}
			else
			{
				this.Button495.Enabled = false;
			}
			if (this.MemVue < this.NmemVue)
			{
				this.Button457.Enabled = true;
			}
			else
			{
				this.Button457.Enabled = false;
			}
		}
		/// <summary>
		/// No bound check is made here; the step stays within 1..NmemVue only because enable495457
		/// disables the button at slot 1.
		/// </summary>
		private void Button495_Click(object sender, EventArgs e)
		{
			this.MemVue -= 1.0;
			this.LiMemDo();
			if (this.MemImprime == 1.0)
			{
				this.Qdo = "AVEC paramètres d'impression.";
			}
			else
			{
				this.Qdo = "SANS paramètres d'impression.";
			}
			this.Label334.Text = "Vue relue N° " + Conversions.ToString(this.MemVue) + " / " + Conversions.ToString(this.NmemVue) + " en cours " + this.Qdo;
			this.StatusBarPanel1.Text = "Vue mémorisée N° " + Conversions.ToString(this.MemVue) + " / " + Conversions.ToString(this.NmemVue) + " en cours " + this.Qdo;
			this.Button493.Text = "O K";
			this.regenere();
			this.enable495457();
			this.Button495.Focus();
		}
		/// <summary>
		/// Moves to the next slot; at NmemVue the button is disabled by enable495457.
		/// </summary>
		private void Button457_Click(object sender, EventArgs e)
		{
			this.MemVue += 1.0;
			this.LiMemDo();
			if (this.MemImprime == 1.0)
			{
				this.Qdo = "AVEC paramètres d'impression.";
			}
			else
			{
				this.Qdo = "SANS paramètres d'impression.";
			}
			this.Label334.Text = "Vue relue N° " + Conversions.ToString(this.MemVue) + " / " + Conversions.ToString(this.NmemVue) + " en cours " + this.Qdo;
			this.StatusBarPanel1.Text = "Vue mémorisée N° " + Conversions.ToString(this.MemVue) + " / " + Conversions.ToString(this.NmemVue) + " en cours " + this.Qdo;
			this.Button493.Text = "O K";
			this.regenere();
			this.enable495457();
			this.Button457.Focus();
		}
		/// <summary>
		/// Closes the panel, reports the view in use if any, and sets MemVue back to 0.
		/// </summary>
		private void Button493_Click(object sender, EventArgs e)
		{
			this.Panel62.Visible = false;
			this.GroupBox3.Enabled = true;
			if (this.MemVue != 0.0)
			{
				if (this.MemImprime == 1.0)
				{
					this.Qdo = "AVEC paramètres d'impression.";
				}
				else
				{
					this.Qdo = "SANS paramètres d'impression.";
				}
				this.StatusBarPanel1.Text = "Vue mémorisée N° " + Conversions.ToString(this.MemVue) + " / " + Conversions.ToString(this.NmemVue) + " en cours " + this.Qdo;
			}
			this.MemVue = 0.0;
		}
		/// <summary>
		/// Needs two Yes answers, and the first prompt defaults to No. It only zeroes the view and
		/// composition counts and redraws everything.
		/// </summary>
		private void Button500_Click(object sender, EventArgs e)
		{
			this.Reponse = Interaction.MsgBox("Annuler toutes les mémoires et compositions ? ", MsgBoxStyle.DefaultButton2 | MsgBoxStyle.YesNo, "Annulation des mémoires");
			if (this.Reponse == MsgBoxResult.No)
			{
				return;
			}
			this.Reponse = Interaction.MsgBox("Confirmer UNE DERNIERE FOIS !", MsgBoxStyle.YesNo, "Annulation des mémoires");
			if (this.Reponse == MsgBoxResult.No)
			{
				return;
			}
			this.NmemVue = 0.0;
			this.MemVue = 0.0;
			this.NtotCompo = 0.0;
			this.Ncompo = 0.0;
			this.regeneretout();
			this.Panel62.Visible = false;
			this.GroupBox3.Enabled = true;
			this.StatusBarPanel1.Text = "";
		}
		private void Button506_Click(object sender, EventArgs e)
		{
			this.AideDO = "Aide_MemoCompo.bmp";
			this.Aide();
		}
		/// <summary>
		/// For the composition numbered Ncompo, each listed view is reread with its print settings
		/// and redrawn in order. RepCo stays 1 for the whole replay.
		/// </summary>
		private void PosiVuesSimu()
		{
			this.RepCo = 1.0;
			this.VisuDoc1 = 0;
			this.Cadre = 1.0;
			this.PassCompo = 0.0;
			this.NmemCo = this.MemCo[checked((int)Math.Round(this.Ncompo)), 41];
			int num = checked((int)Math.Round(this.NmemCo));
			this.Icompo = 1;
			while (this.Icompo <= num)
			{
				this.MemVue = this.MemCo[checked((int)Math.Round(this.Ncompo)), this.Icompo];
				this.MemVueImpr = this.MemCo[checked((int)Math.Round(this.Ncompo)), this.Icompo];
				this.LiMemDo();
				this.LiMemImprime();
				this.ZoomTxt2 = this.RatioImprime * this.RatioEcri;
				// The fields are cast to double, so a zero Xtotpixori gives an infinite ratio
				// rather than an exception.
				this.RatioBase = (double)Module1.Xtotpix / (double)this.Xtotpixori;
				this.regenere();
				// Set after the first regenere, so only the first view in the list is drawn with
				// PassCompo 0.
				this.PassCompo = 1.0;
				this.Icompo = checked(this.Icompo + 1);
			}
			this.PassCompo = 0.0;
			this.RepCo = 0.0;
		}
	}
}
