/*
 * Runs the event handlers that drive the structural calculation panels. They open or resume a
 * calculation, duplicate or wipe calculations, step through setup stages, run the calculation
 * chain and arm click modes for node and bar edits. The handlers share form fields: Nisical counts
 * stored calculations, Isical numbers the active one (0 means none), and IsicalEnCours marks an
 * open session. The flags SupportsFait, ArticFait, CaracFait, ChaFait and CombiFait record which
 * setup steps are done. Many handlers only set TypModif or TypSaisie and call Question, so the
 * actual edit happens on the next click in the drawing. Handlers that switch view set ModeIsi and
 * typdess together, as "2D"/"PLAN" or "3D"/"3D".
 */
using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
namespace DravaVia
{
	public partial class Form1 : Form
	{
		/// <summary>
		/// Opens Panel37 after two gates. If OKisical is 2 and the current time is past OKDATE, it
		/// stops with a message. If OKbase is 0, it refuses. Otherwise it clears measuring and
		/// editing modes, disables or hides buttons belonging to other tools, and picks one of
		/// three layouts from Nisical and Isical.
		/// </summary>
		private void Button277_Click(object sender, EventArgs e)
		{
			TypeBatV = "";
			TypeBatV1 = 0.0;
			this.RichTextBox2.Visible = false;
			bool flag = Module1.OKisical == 2;
			if (flag)
			{
				DateTime dt = DateTime.Now;
				// DateTime.Compare returns a positive value only when dt is strictly later, so the
				// exact instant of OKDATE still passes.
				flag = (DateTime.Compare(dt, Module1.OKDATE) > 0);
				if (flag)
				{
					Interaction.MsgBox("Le module 'ISICAL' version temporaire est périmé... vous avez dû recevoir un mot de passe vous permettant de télécharger la nouvelle version de 'AtomcadPRO'.", MsgBoxStyle.Critical, "ATOMCAD :");
					return;
				}
			}
			// flag is reused here. The expiry check above applies only when OKisical is 2, but
			// this check runs on every click.
			flag = (Module1.OKbase == 0);
			if (flag)
			{
				Interaction.MsgBox("Le module de calcul 'ISICAL' est retiré de la version FREE !", MsgBoxStyle.Critical, "Atomcad Standard :");
			}
			else
			{
				this.TypMesure = 0;
				this.TypModif = "";
				this.TypSaisie = "";
				this.StatusBarPanel1.Text = "";
				this.StatusBarPanel2.Text = "";
				this.regenere();
				this.IlyaDesModifs = 1;
				this.Panel37.Visible = true;
				this.PanneauDevant(this.Panel37, EventArgs.Empty);
				this.Button277.Enabled = false;
				this.panel37boutons();
				this.panel37labels();
				this.Button307.Enabled = false;
				this.Button414.Visible = false;
				this.Button415.Visible = false;
				this.Button416.Visible = false;
				this.Button487.Visible = false;
				this.Button312.Enabled = false;
				this.Button313.Enabled = false;
				this.Button314.Visible = false;
				this.Button370.Enabled = false;
				this.Button417.Enabled = false;
				this.GroupBox3.Enabled = false;
				this.Button410.Visible = false;
				this.Button411.Visible = false;
				this.Button412.Visible = false;
				// Three layouts are possible. With no calculation (Nisical 0) the panel offers
				// creation. With calculations but none active (Isical 0) it offers activate or
				// new. With an active one it opens the session.
				flag = (this.Nisical == 0);
				if (flag)
				{
					this.Label166.Text = "CREATION d'un premier calcul ISICAL ?";
					this.Button281.Text = "O K";
					this.Button281.Visible = true;
					this.Button279.Text = "FIN";
					this.Button279.Visible = true;
				}
				else
				{
					// Picks singular or plural wording. For example, Nisical 3 gives "3 calculs
					// ISICAL existent déjà, ", while Nisical 1 takes the singular branch.
					flag = (this.Nisical > 1);
					if (flag)
					{
						this.Qdo = Conversions.ToString(this.Nisical) + " calculs ISICAL existent déjà, ";
					}
					else
					{
						this.Qdo = Conversions.ToString(this.Nisical) + " calcul ISICAL existe déjà, ";
					}
					flag = (this.Isical == 0);
					if (flag)
					{
						this.Qdo += " aucun n'est actif ";
						this.Label166.Text = this.Qdo;
						this.Button298.Enabled = false;
						this.Button283.Text = "Activer";
						this.Button283.Visible = true;
						this.Button281.Text = "Nouveau Calcul";
						this.Button281.Visible = true;
						this.Button279.Text = "FIN";
						this.Button279.Visible = true;
						this.AideDO = "Aide_isical_activ_new.bmp";
						this.Aide();
					}
					else
					{
						// Label format example: Isical 2, Nisical 5 and Hypodo[1] "Hangar" give
						// "Calcul N° 2 / 5 - Hangar". Button370 and Button299 rebuild the label
						// the same way.
						this.Label166.Text = string.Concat(new string[]
						{
							"Calcul N° ",
							Conversions.ToString(this.Isical),
							" / ",
							Conversions.ToString(this.Nisical),
							" - ",
							Module1.Hypodo[1]
						});
						this.Button283.Text = "Activer autre calcul";
						this.Button283.Visible = true;
						this.Button282.Text = "Désactiver";
						this.Button282.Visible = true;
						this.Button370.Enabled = true;
						// The caption shows the number a copy would receive, so Nisical 4 gives
						// "Copier en N° 5". Inside checked, an int overflow at Nisical + 1 throws
						// instead of wrapping.
						this.Button370.Text = "Copier en N° " + Conversions.ToString(checked(this.Nisical + 1));
						// Button298 is offered only once CombiFait is 1. Otherwise "Continuer"
						// (Button280) resumes the unfinished setup steps.
						flag = (this.CombiFait == 1);
						if (flag)
						{
							this.Button298.Enabled = true;
						}
						else
						{
							this.Button280.Text = "Continuer";
							this.Button280.Visible = true;
							this.Button417.Enabled = true;
						}
						this.Button279.Text = "QUITTER";
						this.Button279.Visible = true;
						// IsicalEnCours is set to 1 only on this active-calculation path.
						// MenuItem89 checks this flag and refuses to wipe while a session is open.
						this.IsicalEnCours = 1;
						this.ModeIsi = "2D";
						this.typdess = "PLAN";
						this.regenere();
						this.MSJfait();
						this.AideDO = "Aide_isical_general.bmp";
						this.Aide();
					}
				}
			}
		}

		/// <summary>
		/// Wipes all calculations, but only after two separate Yes answers. It stops early when
		/// Nisical is 0 and refuses while IsicalEnCours is 1. It zeroes Nisical, Isical and
		/// IsicalEnCours, empties ModeIsi, then calls regenere; no calculation arrays are cleared
		/// in this handler.
		/// </summary>
		private void MenuItem89_Click(object sender, EventArgs e)
		{
			bool flag = this.Nisical == 0;
			if (flag)
			{
				Interaction.MsgBox("Il n'y a pas de calculs ISICAL à effacer !", MsgBoxStyle.OkOnly, "  Efface TOUS les calculs ISICAL :");
				return;
			}
			// This count message appears before the open-session check, so it shows even when
			// deletion will then be refused.
			Interaction.MsgBox("Il existe " + Conversions.ToString(this.Nisical) + " calculs ISICAL /20, vous pouvez TOUT effacer pour recommencer une nouvelle série de calculs !", MsgBoxStyle.OkOnly, " Efface TOUS les calculs ISICAL :");
			flag = (this.IsicalEnCours == 1);
			if (flag)
			{
				Interaction.MsgBox("Il faut déjà fermer le programme de calcul ISICAL !", MsgBoxStyle.OkOnly, "  Efface TOUS les calculs ISICAL :");
			}
			else
			{
				this.Reponse = Interaction.MsgBox("CONFIRMER cette opération :", MsgBoxStyle.YesNo, " Efface TOUS les calculs ISICAL :");
				// Any No, at either prompt, ends with the "abandoned" message and changes nothing.
				if (this.Reponse == MsgBoxResult.Yes)
				{
					this.Reponse = Interaction.MsgBox("CONFIRMER UNE NOUVELLE FOI cette opération :", MsgBoxStyle.YesNo, " Efface TOUS les calculs ISICAL :");
					if (this.Reponse == MsgBoxResult.Yes)
					{
						this.IsicalEnCours = 0;
						this.ModeIsi = "";
						this.Nisical = 0;
						this.Isical = 0;
						this.regenere();
						Interaction.MsgBox("ENREGISTREZ votre projet sous un NOUVEAU NOM... et vous pourrez refaire de nouveaux calculs !", MsgBoxStyle.OkOnly, "  Efface TOUS les calculs ISICAL :");
					}
					else
					{
						Interaction.MsgBox("Opération abandonnée !", MsgBoxStyle.OkOnly, "  Efface TOUS les calculs ISICAL :");
					}
				}
				else
				{
					Interaction.MsgBox("Opération abandonnée !", MsgBoxStyle.OkOnly, "  Efface TOUS les calculs ISICAL :");
				}
			}
		}

		/// <summary>
		/// Duplicates the active calculation into a new slot. On Yes, Nisical grows by one and
		/// Isical points at it; for example, Isical 2 and Nisical 4 become 5 and 5.
		/// </summary>
		private void Button370_Click(object sender, EventArgs e)
		{
			this.PictureBox68.Visible = false;
			// DefaultButton2 makes No the default answer, so pressing Enter does not duplicate.
			this.Reponse = Interaction.MsgBox("CONFIRMER DUPLICATION de ce CALCUL N° " + Conversions.ToString(this.Isical) + " au N° " + Conversions.ToString(checked(this.Nisical + 1)), MsgBoxStyle.YesNo | MsgBoxStyle.DefaultButton2, "DUPLICATION de CALCULS :");
			bool flag = this.Reponse == MsgBoxResult.Yes;
			if (flag)
			{
				this.Nisical = checked(this.Nisical + 1);
				this.Isical = this.Nisical;
				// The input box is prefilled with the current reference. Cancelling it returns an
				// empty string, which then becomes the reference. stockeisical runs only after
				// Isical already names the new slot.
				Module1.Hypodo[1] = Interaction.InputBox("Nouvelle Référence de ce calcul N° " + Conversions.ToString(this.Isical), "Calcul N° " + Conversions.ToString(this.Isical), Module1.Hypodo[1], -1, -1);
				this.stockeisical();
				this.Label166.Text = string.Concat(new string[]
				{
					"Calcul N° ",
					Conversions.ToString(this.Isical),
					" / ",
					Conversions.ToString(this.Nisical),
					" - ",
					Module1.Hypodo[1]
				});
				// Disabled after one copy. Button277 re-enables it the next time the panel opens
				// with an active calculation.
				this.Button370.Enabled = false;
			}
		}

		/// <summary>
		/// Leaves Panel37 for Panel43, labels the calculation type and finds the largest node
		/// coordinates.
		/// </summary>
		private void Button298_Click(object sender, EventArgs e)
		{
			this.PictureBox68.Visible = false;
			this.IlyaDesModifs = 1;
			this.Panel37.Visible = false;
			// Maximum is set before Value so the new value is never above the range. When C1i is
			// 0, both become 0.
			this.NumericUpDown93.Maximum = new decimal(this.C1i);
			this.NumericUpDown93.Value = new decimal(this.C1i);
			this.GroupBox94.Enabled = false;
			// TypCal 0, 1 and 2 set the label, with NumericUpDown98 at 0, 0 and 100. These are
			// independent ifs, so any other TypCal leaves both controls as they were.
			bool flag = this.TypCal == 0;
			checked
			{
				if (flag)
				{
					this.Label229.Text = "RDM classique";
					this.NumericUpDown98.Value = decimal.Zero;
				}
				flag = (this.TypCal == 1);
				if (flag)
				{
					this.Label229.Text = "CM66";
					this.NumericUpDown98.Value = decimal.Zero;
				}
				flag = (this.TypCal == 2);
				if (flag)
				{
					this.Label229.Text = "EUROCODE";
					this.NumericUpDown98.Value = new decimal(100);
				}
				this.RadioButton111.Checked = true;
				this.Label228.Text = "Calcul N° " + Conversions.ToString(this.Isical);
				this.TextBox18.Text = Module1.Hypodo[1];
				this.Panel43.Visible = true;
				this.PanneauDevant(this.Panel43, EventArgs.Empty);
				// Scans nodes 1..N1i for the largest NN2d column 1 and column 2 values. Both
				// maxima start at 0, so negative coordinates never lower them and N1i 0 leaves
				// both at 0. Example: nodes (0,0), (6000,3000) and (12000,0) give LgIsiHT 12000
				// and HtIsiHT 3000.
				this.LgIsiHT = 0.0;
				this.HtIsiHT = 0.0;
				int num = this.N1i;
				this.j = 1;
				while (this.j <= num)
				{
					flag = (this.NN2d[this.j, 1] > this.LgIsiHT);
					if (flag)
					{
						this.LgIsiHT = this.NN2d[this.j, 1];
					}
					flag = (this.NN2d[this.j, 2] > this.HtIsiHT);
					if (flag)
					{
						this.HtIsiHT = this.NN2d[this.j, 2];
					}
					this.j++;
				}
			}
		}

		/// <summary>
		/// Returns from Panel43 to Panel37 in 2D. TextBox18 is copied into Hypodo[1] before the
		/// label is built and stockeisical is called, so both use the edited reference.
		/// </summary>
		private void Button299_Click(object sender, EventArgs e)
		{
			this.ModeIsi = "2D";
			this.typdess = "PLAN";
			this.Panel37.Visible = true;
			this.Panel43.Visible = false;
			Module1.Hypodo[1] = this.TextBox18.Text;
			this.Label166.Text = string.Concat(new string[]
			{
				"Calcul N° ",
				Conversions.ToString(this.Isical),
				" / ",
				Conversions.ToString(this.Nisical),
				" - ",
				Module1.Hypodo[1]
			});
			this.stockeisical();
			this.TypAffi = 0;
			this.regenere();
		}

		private void Button322_Click(object sender, EventArgs e)
		{
			// CompareString with false is case-sensitive. Only exactly "2D" switches to 3D; any
			// other value, including "", switches to 2D.
			bool flag = Operators.CompareString(this.ModeIsi, "2D", false) == 0;
			if (flag)
			{
				this.ModeIsi = "3D";
				this.typdess = "3D";
			}
			else
			{
				this.ModeIsi = "2D";
				this.typdess = "PLAN";
			}
			this.regenere();
		}

		/// <summary>
		/// Runs the calculation chain K_rdm, B37, B37c, then Tendue45023. The button shows "...en
		/// cours" and stays disabled until the chain returns.
		/// </summary>
		private void Button300_Click(object sender, EventArgs e)
		{
			this.Button300.Text = "...en cours";
			this.Button300.Enabled = false;
			this.K_rdm();
			this.B37();
			this.B37c();
			this.Tendue45023();
			// The exact comparison means B37 and B37c run a second time only when Tendu is exactly
			// 1.0 after Tendue45023.
			bool flag = this.Tendu == 1.0;
			checked
			{
				if (flag)
				{
					this.B37();
					this.B37c();
				}
				// Column 2 of TEN is zeroed for bars 1..B1i after the run. Column 1 is kept,
				// whereas Button302 clears both columns.
				int num = this.B1i;
				this.j = 1;
				while (this.j <= num)
				{
					this.TEN[this.j, 2] = 0.0;
					this.j++;
				}
				this.RadioButton111.Checked = true;
				this.GroupBox94.Enabled = true;
				this.Button300.Enabled = true;
				this.Button300.Text = "CALCULS";
				flag = (Module1.SismiqEnCours == 1);
				if (flag)
				{
					this.Label327.Visible = true;
				}
				else
				{
					this.Label327.Visible = false;
				}
			}
		}

		/// <summary>
		/// Clears loads and combinations, keeping nodes, bars, supports and sections. CheckBox52
		/// decides whether Ana is also cleared, and the prompt wording follows it. C3i and S1i are
		/// not reset here, unlike Button302.
		/// </summary>
		private void Button303_Click(object sender, EventArgs e)
		{
			bool flag = !this.CheckBox52.Checked;
			if (flag)
			{
				this.Reponse = Interaction.MsgBox("CONFIRMER EFFACEMENT de TOUTES les charges et combinaisons SAUF tableaux d'analyses : ", MsgBoxStyle.YesNo | MsgBoxStyle.DefaultButton2, "CHARGES et COMBINAISONS :");
			}
			else
			{
				this.Reponse = Interaction.MsgBox("CONFIRMER EFFACEMENT de TOUTES les charges et combinaisons PLUS tableaux d'analyses : ", MsgBoxStyle.YesNo | MsgBoxStyle.DefaultButton2, "CHARGES et COMBINAISONS :");
			}
			flag = (this.Reponse == MsgBoxResult.Yes);
			if (flag)
			{
				this.TypAffi = 0;
				this.Panel43.Visible = false;
				this.CombiFait = 0;
				this.ChaFait = 0;
				this.C1i = 0;
				this.C4i = 0;
				this.C2i = 0;
				this.C5i = 0;
				// The arrays are cleared from index 1 up to fixed bounds: CH1 to 4800 and CB1/CbE
				// to 10000. Index 0 is never touched. do-while always runs the body at least once.
				this.j = 1;
				checked
				{
					do
					{
						this.CH1[this.j] = 0.0;
						this.j++;
					}
					while (this.j <= 4800);
					this.j = 1;
					do
					{
						this.jj = 1;
						do
						{
							this.CB1[this.j, this.jj] = 0.0;
							this.jj++;
						}
						while (this.jj <= 3);
						this.CbE[this.j] = 0.0;
						this.j++;
					}
					while (this.j <= 10000);
					flag = this.CheckBox52.Checked;
					if (flag)
					{
						// Ana is cleared only when the box is checked, covering 10 × 50 × 40 =
						// 20000 entries.
						this.j = 1;
						do
						{
							this.jj = 1;
							do
							{
								this.jjj = 1;
								do
								{
									this.Ana[this.j, this.jj, this.jjj] = 0.0;
									this.jjj++;
								}
								while (this.jjj <= 40);
								this.jj++;
							}
							while (this.jj <= 50);
							this.j++;
						}
						while (this.j <= 10);
					}
					// Cs (10 × 12) and Ccdo (30 strings) are cleared whatever the checkbox says.
					this.j = 1;
					do
					{
						this.jj = 1;
						do
						{
							this.Cs[this.j, this.jj] = 0.0;
							this.jj++;
						}
						while (this.jj <= 12);
						this.j++;
					}
					while (this.j <= 10);
					this.j = 1;
					do
					{
						this.Ccdo[this.j] = "";
						this.j++;
					}
					while (this.j <= 30);
					// stockeisical is called only after every array is cleared. Button298 is then
					// disabled because CombiFait is now 0, matching the rule in Button277.
					this.stockeisical();
					this.Button298.Enabled = false;
					this.Button280.Text = "Continuer";
					this.Button280.Visible = true;
					this.Button279.Text = "QUITTER";
					this.Button279.Visible = true;
					this.Button417.Enabled = true;
					this.Panel37.Visible = true;
					this.IsicalEnCours = 1;
					this.ModeIsi = "2D";
					this.typdess = "PLAN";
					this.Plancot = 0;
					this.AffiBetN = 0;
					this.regenere();
					this.MSJfait();
				}
			}
		}

		/// <summary>
		/// Clears everything except nodes and bars. All five step flags and the counters S1i,
		/// C1i–C5i are zeroed, so the next "Continuer" restarts at the support step. Ana, Cs,
		/// Plancot and AffiBetN are left as they were.
		/// </summary>
		private void Button302_Click(object sender, EventArgs e)
		{
			this.Reponse = Interaction.MsgBox("EFFACER TOUT SAUF Noeuds et Barres : ", MsgBoxStyle.YesNo | MsgBoxStyle.DefaultButton2, "Effacement :");
			bool flag = this.Reponse == MsgBoxResult.Yes;
			if (flag)
			{
				this.TypAffi = 0;
				this.Panel43.Visible = false;
				this.S1i = 0;
				this.C3i = 0;
				this.C1i = 0;
				this.C4i = 0;
				this.C2i = 0;
				this.C5i = 0;
				this.SupportsFait = 0;
				this.ArticFait = 0;
				this.CaracFait = 0;
				this.ChaFait = 0;
				this.CombiFait = 0;
				this.j = 1;
				checked
				{
					// DN1 entries 1..200 are reset to 1000.0, not zero.
					do
					{
						this.DN1[this.j, 1] = 1000.0;
						this.DN1[this.j, 2] = 1000.0;
						this.j++;
					}
					while (this.j <= 200);
					this.j = 1;
					// For indices 1..300, TEN is zeroed, AR1 is set to 1.0 in both columns and TB1
					// is zeroed.
					do
					{
						this.TEN[this.j, 1] = 0.0;
						this.TEN[this.j, 2] = 0.0;
						this.AR1[this.j, 1] = 1.0;
						this.AR1[this.j, 2] = 1.0;
						this.TB1[this.j] = 0.0;
						this.j++;
					}
					while (this.j <= 300);
					this.j = 1;
					do
					{
						this.NS1[this.j] = 0.0;
						this.j++;
					}
					while (this.j <= 30);
					// CR1 covers 100 rows by 30 columns. The load and combination arrays below use
					// the same bounds as Button303.
					this.j = 1;
					do
					{
						this.jj = 1;
						do
						{
							this.CR1[this.j, this.jj] = 0.0;
							this.jj++;
						}
						while (this.jj <= 30);
						this.j++;
					}
					while (this.j <= 100);
					this.j = 1;
					do
					{
						this.CH1[this.j] = 0.0;
						this.j++;
					}
					while (this.j <= 4800);
					this.j = 1;
					do
					{
						this.jj = 1;
						do
						{
							this.CB1[this.j, this.jj] = 0.0;
							this.jj++;
						}
						while (this.jj <= 3);
						this.CbE[this.j] = 0.0;
						this.j++;
					}
					while (this.j <= 10000);
					this.j = 1;
					do
					{
						this.Ccdo[this.j] = "";
						this.j++;
					}
					while (this.j <= 30);
					this.stockeisical();
					this.Button298.Enabled = false;
					this.Button280.Text = "Continuer";
					this.Button280.Visible = true;
					this.Button279.Text = "QUITTER";
					this.Button279.Visible = true;
					this.Panel37.Visible = true;
					this.IsicalEnCours = 1;
					this.ModeIsi = "2D";
					this.typdess = "PLAN";
					this.regenere();
					this.MSJfait();
				}
			}
		}

		/// <summary>
		/// Leaves Panel43 for the articulation panel Panel44. It clears the status bar and calls
		/// Question without arming any TypModif.
		/// </summary>
		private void Button304_Click(object sender, EventArgs e)
		{
			this.AideDO = "Aide_isical_artic.bmp";
			this.Aide();
			this.Panel43.Visible = false;
			this.GroupBox94.Enabled = false;
			this.TypAffi = 0;
			this.regenere();
			this.Panel44.Visible = true;
			this.StatusBarPanel2.Text = "";
			this.StatusBarPanel1.Text = "";
			this.Question();
		}

		/// <summary>
		/// Buttons 311, 310 and 309 set StyleArtic to 1, 2 and 3 and change the prompt. All three
		/// arm the same TypModif "ARTICISI", so StyleArtic is the only state that differs between
		/// them.
		/// </summary>
		private void Button311_Click(object sender, EventArgs e)
		{
			this.StyleArtic = 1;
			this.StatusBarPanel1.Text = " Cliquer une BARRE à ARTICULER ou ENCASTRER ... ";
			this.TypModif = "ARTICISI";
			this.Question();
		}

		private void Button310_Click(object sender, EventArgs e)
		{
			this.StyleArtic = 2;
			this.StatusBarPanel1.Text = " Cliquer une BARRE à ARTICULER au 2 BOUTS ... ";
			this.TypModif = "ARTICISI";
			this.Question();
		}

		private void Button309_Click(object sender, EventArgs e)
		{
			this.StyleArtic = 3;
			this.StatusBarPanel1.Text = " Cliquer une BARRE à ENCASTRER au 2 BOUTS ... ";
			this.TypModif = "ARTICISI";
			this.Question();
		}

		/// <summary>
		/// Ends articulation editing by clearing TypModif and Qec1. If CaracFait is already 1, it
		/// returns to Panel43 and calls stockeisical. Otherwise it marks ArticFait done and moves
		/// on to the section step in Panel38.
		/// </summary>
		private void Button308_Click(object sender, EventArgs e)
		{
			this.StatusBarPanel2.Text = "";
			this.StatusBarPanel1.Text = "";
			this.TypModif = "";
			this.Qec1 = 0;
			this.regenere();
			bool flag = this.CaracFait == 1;
			if (flag)
			{
				this.Panel43.Visible = true;
				this.Panel44.Visible = false;
				this.stockeisical();
				this.PictureBox68.Visible = false;
			}
			else
			{
				this.ArticFait = 1;
				this.MSJfait();
				this.Panel44.Visible = false;
				this.Panel38.Visible = true;
				this.Button286.Enabled = false;
				this.Button413.Enabled = false;
				this.NumericUpDown77.Focus();
				// Focuses NumericUpDown77 and selects its text from position 0, up to 20
				// characters, so typing replaces the old value.
				this.NumericUpDown77.Select(0, 20);
				this.AideDO = "Aide_isical_profils.bmp";
				this.Aide();
			}
		}

		/// <summary>
		/// Arms support editing ("SUPPORTISI") from Panel43. Button280 arms the same mode when
		/// SupportsFait is 0.
		/// </summary>
		private void Button305_Click(object sender, EventArgs e)
		{
			this.AideDO = "Aide_isical_supports.bmp";
			this.Aide();
			this.Panel43.Visible = false;
			this.GroupBox94.Enabled = false;
			this.TypAffi = 0;
			this.regenere();
			this.TypModif = "SUPPORTISI";
			this.StatusBarPanel1.Text = " Cliquer le NOEUD SUPPORT à CREER ou MODIFIER ... ";
			this.StatusBarPanel2.Text = "";
			this.Question();
		}

		/// <summary>
		/// Works only in 2D. It opens Panel13 in one of three layouts: no plan yet (Nplancot 0),
		/// plans but none on this view (Plancot 0), or plan Plancot in use.
		/// </summary>
		private void Button337_Click(object sender, EventArgs e)
		{
			bool flag = Operators.CompareString(this.ModeIsi, "3D", false) == 0;
			checked
			{
				if (flag)
				{
					Interaction.MsgBox("Uniquement sur vue 2D", MsgBoxStyle.OkOnly, "Atomcad");
				}
				else
				{
					this.Panel43.Visible = false;
					this.CotaIsiEnCours = 1;
					this.panel13boutons();
					flag = (this.Nplancot == 0);
					if (flag)
					{
						this.Label34.Text = "CREATION d'un PLAN de COTATION N° 1 pour CETTE VUE ?";
						this.Button120.Text = "O K";
						this.Button120.Visible = true;
						this.Button122.Text = "FIN";
						this.Button122.Visible = true;
						this.Button124.Text = "";
						this.Button124.Visible = true;
					}
					else
					{
						this.Qdo = Conversions.ToString(this.Nplancot) + " PLANS de COTATION EXISTENT DEJA : ";
						flag = (this.Plancot == 0);
						if (flag)
						{
							this.Qdo += " aucun n'est associé à la vue en cours ";
							this.Label34.Text = this.Qdo;
							this.Button120.Text = "Associer";
							this.Button120.Visible = true;
							this.Button121.Text = "";
							this.Button121.Visible = true;
							this.Button122.Text = "Nouveau";
							this.Button122.Visible = true;
							this.Button124.Text = "FIN";
							this.Button124.Visible = true;
						}
						else
						{
							this.Qdo = this.Qdo + " dont N° " + Conversions.ToString(this.Plancot) + " en cours... ";
							this.Label34.Text = this.Qdo;
							this.Button120.Text = "Associer autre Plan";
							this.Button120.Visible = true;
							this.Button121.Text = "Dissocier";
							this.Button121.Visible = true;
							this.Button123.Text = "Modifier Continuer";
							this.Button123.Visible = true;
							this.Button124.Text = "FIN";
							this.Button124.Visible = true;
						}
					}
					this.Panel13.Visible = true;
				}
			}
		}

		/// <summary>
		/// Works only in 3D. It reads a slide distance into Qgliss, prefilled with the last value.
		/// A zero, an empty answer from Cancel, or unparsable text each send the user back to
		/// Panel43 without arming "GLISSNOEUD".
		/// </summary>
		private void Button326_Click(object sender, EventArgs e)
		{
			bool flag = Operators.CompareString(this.ModeIsi, "2D", false) == 0;
			if (flag)
			{
				Interaction.MsgBox("Uniquement sur vue 3D", MsgBoxStyle.OkOnly, "Atomcad");
			}
			else
			{
				this.Panel43.Visible = false;
				this.AideDO = "Aide_isical_glissnoeud.bmp";
				this.Aide();
				try
				{
					this.Qgliss = Conversions.ToDouble(Interaction.InputBox("Valeur du GLISSEMENT en Mm : ", "GLISSEMENT d'un NOEUD le long de sa barre", Conversions.ToString(this.Qgliss), -1, -1));
					flag = (this.Qgliss == 0.0);
					if (flag)
					{
						this.Panel43.Visible = true;
						this.PictureBox68.Visible = false;
						return;
					}
				}
				catch (Exception ex)
				{
					// SetProjectError and ClearProjectError record and then clear the VB runtime
					// error state around the early return.
					ProjectData.SetProjectError(ex);
					this.Panel43.Visible = true;
					this.PictureBox68.Visible = false;
					ProjectData.ClearProjectError();
					return;
				}
				this.GroupBox94.Enabled = false;
				this.StatusBarPanel1.Text = " Cliquer une BARRE concernée par un NOEUD à GLISSER ... ";
				this.TypModif = "GLISSNOEUD";
				this.Question();
			}
		}

		/// <summary>
		/// Same input pattern as Button326, but for a vertical move ("DEPLANOEUD"). It has no 2D/3D
		/// check.
		/// </summary>
		private void Button329_Click(object sender, EventArgs e)
		{
			this.Panel43.Visible = false;
			this.AideDO = "Aide_isical_deplanoeud.bmp";
			this.Aide();
			try
			{
				this.Qgliss = Conversions.ToDouble(Interaction.InputBox("Valeur du DEPLACEMENT VERTICAL en Mm : ", "DEPLACEMENT d'un NOEUD VERTICALEMENT", Conversions.ToString(this.Qgliss), -1, -1));
				bool flag = this.Qgliss == 0.0;
				if (flag)
				{
					this.Panel43.Visible = true;
					this.PictureBox68.Visible = false;
					return;
				}
			}
			catch (Exception ex)
			{
				ProjectData.SetProjectError(ex);
				this.Panel43.Visible = true;
				this.PictureBox68.Visible = false;
				ProjectData.ClearProjectError();
				return;
			}
			this.GroupBox94.Enabled = false;
			this.StatusBarPanel1.Text = " Cliquer les NOEUDS à DEPLACER (VERTICALEMENT SEULEMENT) ... ";
			this.TypModif = "DEPLANOEUD";
			this.Question();
		}

		private void Button328_Click(object sender, EventArgs e)
		{
			checked
			{
				bool flag = Module1.OKbase == 0;
				if (flag)
				{
					// Refuses when N1i has reached LIMITnoeud. With LIMITnoeud 50, N1i 49 still
					// allows one insertion and N1i 50 stops.
					if (this.N1i >= Module1.LIMITnoeud)
					{
						Interaction.MsgBox(Conversions.ToString(Module1.LIMITnoeud) + "  Noeuds maxi pour version STANDARD", MsgBoxStyle.OkOnly, "Atomcad");
						return;
					}
				}
				// The non-short-circuit & evaluates both sides, giving the same result as && here.
				// The limit therefore applies when OKbase is 2 and OKisical is 0.
				flag = (Module1.OKbase == 2 & Module1.OKisical == 0);
				if (flag)
				{
					if (this.N1i >= Module1.LIMITnoeud)
					{
						Interaction.MsgBox(Conversions.ToString(Module1.LIMITnoeud) + "  Noeuds maxi pour ISICAL à l'essai", MsgBoxStyle.OkOnly, "Atomcad");
						return;
					}
				}
				this.AideDO = "Aide_isical_InsRaj.bmp";
				this.Aide();
				this.Panel43.Visible = false;
				this.GroupBox94.Enabled = false;
				this.StatusBarPanel1.Text = " Cliquer la BARRE où il faut RAJOUTER un NOEUD ... ";
				this.TypModif = "INSERNOEUD";
				this.Question();
			}
		}

		/// <summary>
		/// Switches to 3D only if the view is 2D and never switches back. It arms the creation of a
		/// free node through TypSaisie "NOEUDISI" and RajNoeud 1, not through TypModif. The prompt
		/// names the next node as N1i + 1, with no LIMITnoeud check here.
		/// </summary>
		private void Button468_Click(object sender, EventArgs e)
		{
			bool flag = Operators.CompareString(this.ModeIsi, "2D", false) == 0;
			checked
			{
				if (flag)
				{
					this.ModeIsi = "3D";
					this.typdess = "3D";
					this.regenere();
				}
				this.AideDO = "Aide_isical_InsRaj.bmp";
				this.Aide();
				this.RajNoeud = 1;
				this.Panel43.Visible = false;
				this.Question();
				this.TypSaisie = "NOEUDISI";
				this.StatusBarPanel1.Text = " Cliquer 1 POINT pour créer un NOEUD de CALCUL  N° " + Conversions.ToString(this.N1i + 1);
			}
		}

		/// <summary>
		/// Buttons 330, 331 and 332 each leave Panel43 and arm one bar edit: "RAJBARRE",
		/// "OTEBARREISI" or "BARRETENDUE".
		/// </summary>
		private void Button330_Click(object sender, EventArgs e)
		{
			this.Panel43.Visible = false;
			this.GroupBox94.Enabled = false;
			this.AideDO = "Aide_isical_rajoutbarre.bmp";
			this.Aide();
			this.StatusBarPanel1.Text = " Cliquer DEBUT d'une BARRE à rajouter ... ";
			this.TypModif = "RAJBARRE";
			this.Question();
		}

		private void Button331_Click(object sender, EventArgs e)
		{
			this.Panel43.Visible = false;
			this.GroupBox94.Enabled = false;
			this.StatusBarPanel1.Text = " Cliquer la BARRE à ENLEVER ... ";
			this.TypModif = "OTEBARREISI";
			this.Question();
		}

		private void Button332_Click(object sender, EventArgs e)
		{
			this.Panel43.Visible = false;
			this.AideDO = "Aide_isical_barretendue.bmp";
			this.Aide();
			this.GroupBox94.Enabled = false;
			this.StatusBarPanel1.Text = " Cliquer les BARRES de Croix St André ... ";
			this.TypModif = "BARRETENDUE";
			this.Question();
		}

		/// <summary>
		/// Walks the step flags in a fixed order: SupportsFait, ArticFait, CaracFait, ChaFait, then
		/// CombiFait. It opens the first unfinished step. Example: with SupportsFait 1, ArticFait 1
		/// and CaracFait 0, Panel38 opens. When all five are 1, it only disables Button417 and
		/// hides PictureBox68.
		/// </summary>
		private void Button280_Click(object sender, EventArgs e)
		{
			this.Button417.Enabled = false;
			this.IlyaDesModifs = 1;
			this.PictureBox68.Visible = false;
			bool flag = this.SupportsFait == 0;
			if (flag)
			{
				this.TypModif = "SUPPORTISI";
				this.StatusBarPanel1.Text = " Cliquer un NOEUD qui sera un SUPPORT FIXE ou GLISSANT ... ";
				this.StatusBarPanel2.Text = "";
				this.Question();
			}
			else
			{
				flag = (this.ArticFait == 0);
				if (flag)
				{
					this.StatusBarPanel2.Text = "";
					this.StatusBarPanel1.Text = "";
					this.TypModif = "";
					this.Panel37.Visible = false;
					this.Panel44.Visible = true;
					this.PanneauDevant(this.Panel44, EventArgs.Empty);
					this.Question();
				}
				else
				{
					flag = (this.CaracFait == 0);
					if (flag)
					{
						this.StatusBarPanel2.Text = "";
						this.StatusBarPanel1.Text = "";
						this.TypModif = "";
						this.Panel37.Visible = false;
						this.Panel38.Visible = true;
						this.PanneauDevant(this.Panel38, EventArgs.Empty);
						this.Button286.Enabled = false;
						this.Button413.Enabled = false;
						// Qec1 is cleared before regenere, as in Button308 and Button423.
						this.Qec1 = 0;
						this.regenere();
					}
					else
					{
						flag = (this.ChaFait == 0);
						if (flag)
						{
							this.Panel37.Visible = false;
							this.Panel46.Visible = true;
							this.PanneauDevant(this.Panel46, EventArgs.Empty);
							this.AideDO = "Aide_isical_typecharges.bmp";
							this.Aide();
						}
						else
						{
							flag = (this.CombiFait == 0);
							if (flag)
							{
								this.Panel37.Visible = false;
								this.Panel41.Visible = true;
								this.PanneauDevant(this.Panel41, EventArgs.Empty);
							}
						}
					}
				}
			}
		}

		private void TextBox17_KeyPress(object sender, KeyPressEventArgs e)
		{
		}

		/// <summary>
		/// Opens Panel56. Button423 closes it, restoring Panel37 and clearing TypModif, Qec1 and
		/// ModiAvantCha.
		/// </summary>
		private void Button417_Click(object sender, EventArgs e)
		{
			this.Panel37.Visible = false;
			this.Panel56.Visible = true;
			this.PanneauDevant(this.Panel56, EventArgs.Empty);
			this.PictureBox68.Visible = false;
		}

		private void Button423_Click(object sender, EventArgs e)
		{
			this.Qec1 = 0;
			this.TypModif = "";
			this.StatusBarPanel2.Text = "";
			this.StatusBarPanel1.Text = "";
			this.regenere();
			this.Panel37.Visible = true;
			this.Panel56.Visible = false;
			this.PictureBox68.Visible = false;
			this.ModiAvantCha = 0;
		}

		/// <summary>
		/// Variant of Button326 reached from Panel56. It forces 3D itself and restores 2D when the
		/// value is zero, cancelled or unparsable. ModiAvantCha is set to 1 only once "GLISSNOEUD"
		/// is armed; Button423 clears it.
		/// </summary>
		private void Button420_Click(object sender, EventArgs e)
		{
			this.ModeIsi = "3D";
			this.typdess = "3D";
			this.regenere();
			this.AideDO = "Aide_isical_glissnoeud.bmp";
			this.Aide();
			try
			{
				this.Qgliss = Conversions.ToDouble(Interaction.InputBox("Valeur du GLISSEMENT en Mm : ", "GLISSEMENT d'un NOEUD le long de sa barre", Conversions.ToString(this.Qgliss), -1, -1));
				bool flag = this.Qgliss == 0.0;
				if (flag)
				{
					this.ModeIsi = "2D";
					this.typdess = "PLAN";
					this.regenere();
					this.PictureBox68.Visible = false;
					return;
				}
			}
			catch (Exception ex)
			{
				ProjectData.SetProjectError(ex);
				this.ModeIsi = "2D";
				this.typdess = "PLAN";
				this.regenere();
				this.PictureBox68.Visible = false;
				ProjectData.ClearProjectError();
				return;
			}
			this.StatusBarPanel1.Text = " Cliquer une BARRE concernée par un NOEUD à GLISSER ... ";
			this.TypModif = "GLISSNOEUD";
			this.Question();
			this.ModiAvantCha = 1;
		}
	}
}
