/*
 * Handles the form's controls for sections ("tranches"), colour filters, projection, display
 * options and printing. Section limits and on/off flags are kept separately for each view type,
 * chosen by the shared typdess string ("PLAN", "LONG", "TRANS" or "3D"). Each toggle updates its
 * flag and button text, rebuilds the status text through Ntranche_sub, then calls regenere to
 * redraw. Point-pick modes go through DebutTranche, which saves and clears every flag, forces "3D"
 * and sets TypSaisie so a later click knows what to capture; RecupTranche puts the flags back.
 * Printing first captures the screen into srcBmp, which PrintDocument8_PrintPage then draws
 * rotated on the page.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using System.Drawing.Drawing2D;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
	public partial class Form1 : Form
	{
		/// <summary>
		/// Toggles the "hide one colour" filter. With CacheCoul at 0 it starts a pick: an active
		/// show-only filter (VoitCoul) is cleared and redrawn first, so the two filters are never
		/// both set from here. TypModif "PIPETC" then marks the next line click as the colour
		/// source. When a colour is already hidden, one click drops the filter, resets the button
		/// to "Rien" in grey and redraws.
		/// </summary>
		private void Button226_Click(object sender, EventArgs e)
		{
			if (this.CacheCoul == 0)
			{
				if (this.VoitCoul != 0)
				{
					this.VoitCoul = 0;
					this.regenere();
				}
				this.selectionligne();
				TypModif = "PIPETC";
				this.Question();
				this.StatusBarPanel1.Text = " Cliquer sur 1 LIGNE pour PRENDRE la COULEUR à CACHER ... ";
			}
			else
			{
				this.CacheCoul = 0;
				this.Button226.Text = "Rien";
				this.Button226.BackColor = Color.LightGray;
				this.regenere();
			}
		}

		/// <summary>
		/// Mirror of Button226_Click for the "show only this colour" filter. It clears CacheCoul
		/// before the pick and uses TypModif "PIPETV", so whichever filter was started last is the
		/// only one left set.
		/// </summary>
		private void Button227_Click(object sender, EventArgs e)
		{
			if (this.VoitCoul == 0)
			{
				if (this.CacheCoul != 0)
				{
					this.CacheCoul = 0;
					this.regenere();
				}
				this.selectionligne();
				TypModif = "PIPETV";
				this.Question();
				this.StatusBarPanel1.Text = " Cliquer sur 1 LIGNE pour PRENDRE la SEULE COULEUR à VOIR ... ";
			}
			else
			{
				this.VoitCoul = 0;
				this.Button227.Text = "Rien";
				this.Button227.BackColor = Color.LightGray;
				this.regenere();
			}
		}

		/// <summary>
		/// Opens or closes the section panel, with PanelTranche holding its state. Any zoom in
		/// zoomF8 is cleared first. On open, the controls are filled from the stored limits and
		/// GroupBox3 is disabled while the panel is shown. Closing here only hides the panel;
		/// Button65 is the close path that also redraws.
		/// </summary>
		private void Button61_Click(object sender, EventArgs e)
		{
			if (this.zoomF8 != 0.0)
			{
				this.EffaceZoomF();
			}
			if (this.PanelTranche == 0)
			{
				this.Button61_bis();
				this.Panel5.Visible = true;
				this.Tranche = Convert.ToInt32(this.NumericUpDown17.Value);
				this.PanelTranche = 1;
				this.GroupBox3.Enabled = false;
			}
			else
			{
				this.Panel5.Visible = false;
				this.PanelTranche = 0;
				this.GroupBox3.Enabled = true;
			}
		}

		/// <summary>
		/// All three group boxes are hidden first, then only the ones for the current typdess are
		/// shown. "3D" shows all three with the *3D fields, "PLAN" shows GroupBox10, "LONG"
		/// GroupBox11 and "TRANS" GroupBox12; any other value leaves them all hidden. A toggle
		/// button is made visible only when its flag is 1. With the flag at 0 its text becomes
		/// "Activer" but its visibility is left as it was. Setting a NumericUpDown Value outside
		/// its Minimum..Maximum throws ArgumentOutOfRangeException, so every stored limit must lie
		/// within its control's range.
		/// </summary>
		private void Button61_bis()
		{
			this.GroupBox10.Visible = false;
			this.GroupBox11.Visible = false;
			this.GroupBox12.Visible = false;
			if (Operators.CompareString(typdess, "3D", false) == 0)
			{
				this.GroupBox10.Visible = true;
				this.GroupBox11.Visible = true;
				this.GroupBox12.Visible = true;
				this.NumericUpDown10.Value = new decimal(this.Niveaub3D);
				this.NumericUpDown11.Value = new decimal(this.Niveauh3D);
				this.NumericUpDown12.Value = new decimal(this.Longbas3D);
				this.NumericUpDown13.Value = new decimal(this.Longhaut3D);
				this.NumericUpDown14.Value = new decimal(this.Largau3D);
				this.NumericUpDown16.Value = new decimal(this.Lardroi3D);
				if (this.TrancheV3D == 1)
				{
					this.Button67.Text = "Desactiver";
					this.Button67.Visible = true;
				}
				else
				{
					this.Button67.Text = "Activer";
				}
				if (this.TrancheH3D == 1)
				{
					this.Button70.Text = "Desactiver";
					this.Button70.Visible = true;
				}
				else
				{
					this.Button70.Text = "Activer";
				}
				if (this.TrancheT3D == 1)
				{
					this.Button73.Text = "Desactiver";
					this.Button73.Visible = true;
				}
				else
				{
					this.Button73.Text = "Activer";
				}
			}
			if (Operators.CompareString(typdess, "PLAN", false) == 0)
			{
				this.GroupBox10.Visible = true;
				this.NumericUpDown10.Value = new decimal(this.Niveaub);
				this.NumericUpDown11.Value = new decimal(this.Niveauh);
				if (this.TrancheV == 1)
				{
					this.Button67.Text = "Desactiver";
					this.Button67.Visible = true;
				}
				else
				{
					this.Button67.Text = "Activer";
				}
			}
			if (Operators.CompareString(typdess, "LONG", false) == 0)
			{
				this.GroupBox11.Visible = true;
				this.NumericUpDown12.Value = new decimal(this.Longbas);
				this.NumericUpDown13.Value = new decimal(this.Longhaut);
				if (this.TrancheH == 1)
				{
					this.Button70.Text = "Desactiver";
					this.Button70.Visible = true;
				}
				else
				{
					this.Button70.Text = "Activer";
				}
			}
			if (Operators.CompareString(typdess, "TRANS", false) == 0)
			{
				this.GroupBox12.Visible = true;
				this.NumericUpDown14.Value = new decimal(this.Largau);
				this.NumericUpDown16.Value = new decimal(this.Lardroi);
				if (this.TrancheT == 1)
				{
					this.Button73.Text = "Desactiver";
					this.Button73.Visible = true;
				}
				else
				{
					this.Button73.Text = "Activer";
				}
			}
		}

		/// <summary>
		/// Keeps Tranche in step with the spinner while the panel is open, as Button61_Click does
		/// on open.
		/// </summary>
		private void NumericUpDown17_ValueChanged(object sender, EventArgs e)
		{
			this.Tranche = Convert.ToInt32(this.NumericUpDown17.Value);
		}

		/// <summary>
		/// Rebuilds the section text in StatusBarPanel2. It is cleared first, so it stays empty
		/// when the current view has no active section or typdess matches none of the four values.
		/// For "3D", up to three parts are appended to NomTranche in the order V, L, T. Example:
		/// TrancheV3D=1 with limits 0 and 10 plus TrancheT3D=1 with 5 and 8 gives "  V 0 à 10  T 5
		/// à 8".
		/// </summary>
		private void Ntranche_sub()
		{
			this.StatusBarPanel2.Text = "";
			if (Operators.CompareString(typdess, "PLAN", false) == 0)
			{
				if (this.TrancheV == 1)
				{
					this.StatusBarPanel2.Text = string.Concat(new string[]
					{
						"Tranche V ",
						Conversions.ToString(this.Niveaub),
						" à ",
						Conversions.ToString(this.Niveauh)
					});
				}
			}
			if (Operators.CompareString(typdess, "LONG", false) == 0)
			{
				if (this.TrancheH == 1)
				{
					this.StatusBarPanel2.Text = string.Concat(new string[]
					{
						"Tranche L ",
						Conversions.ToString(this.Longbas),
						" à ",
						Conversions.ToString(this.Longhaut),
						" en cours ..."
					});
				}
			}
			if (Operators.CompareString(typdess, "TRANS", false) == 0)
			{
				if (this.TrancheT == 1)
				{
					this.StatusBarPanel2.Text = string.Concat(new string[]
					{
						"Tranche T ",
						Conversions.ToString(this.Largau),
						" à ",
						Conversions.ToString(this.Lardroi),
						" en cours ..."
					});
				}
			}
			if (Operators.CompareString(typdess, "3D", false) == 0)
			{
				this.NomTranche = "";
				if (this.TrancheV3D == 1)
				{
					this.NomTranche = string.Concat(new string[]
					{
						this.NomTranche,
						"  V ",
						Conversions.ToString(this.Niveaub3D),
						" à ",
						Conversions.ToString(this.Niveauh3D)
					});
				}
				if (this.TrancheH3D == 1)
				{
					this.NomTranche = string.Concat(new string[]
					{
						this.NomTranche,
						"  L ",
						Conversions.ToString(this.Longbas3D),
						" à ",
						Conversions.ToString(this.Longhaut3D)
					});
				}
				if (this.TrancheT3D == 1)
				{
					this.NomTranche = string.Concat(new string[]
					{
						this.NomTranche,
						"  T ",
						Conversions.ToString(this.Largau3D),
						" à ",
						Conversions.ToString(this.Lardroi3D)
					});
				}
				this.StatusBarPanel2.Text = this.NomTranche;
			}
		}

		/// <summary>
		/// Closes the panel like the close branch of Button61_Click, and also refreshes the status
		/// text and redraws.
		/// </summary>
		private void Button65_Click(object sender, EventArgs e)
		{
			this.Panel5.Visible = false;
			this.GroupBox3.Enabled = true;
			this.PanelTranche = 0;
			this.Ntranche_sub();
			this.regenere();
		}

		/// <summary>
		/// Under "PLAN" this flips TrancheV. Under any other typdess, "LONG" and "TRANS" included,
		/// it flips TrancheV3D, so the button acts on the 3D flag outside the plan view. Button70
		/// and Button73 follow the same pattern for "LONG"/H and "TRANS"/T.
		/// </summary>
		private void Button67_Click(object sender, EventArgs e)
		{
			if (Operators.CompareString(typdess, "PLAN", false) == 0)
			{
				if (this.TrancheV == 1)
				{
					this.TrancheV = 0;
					this.Button67.Text = "Activer";
				}
				else
				{
					this.TrancheV = 1;
					this.Button67.Text = "Desactiver";
				}
			}
			else
			{
				if (this.TrancheV3D == 1)
				{
					this.TrancheV3D = 0;
					this.Button67.Text = "Activer";
				}
				else
				{
					this.TrancheV3D = 1;
					this.Button67.Text = "Desactiver";
				}
			}
			// The status text is rebuilt before the redraw, so both show the new flag.
			this.Ntranche_sub();
			this.regenere();
		}

		/// <summary>
		/// Same flip-and-redraw as Button67_Click: TrancheH in the "LONG" view, TrancheH3D in every
		/// other view.
		/// </summary>
		private void Button70_Click(object sender, EventArgs e)
		{
			if (Operators.CompareString(typdess, "LONG", false) == 0)
			{
				if (this.TrancheH == 1)
				{
					this.TrancheH = 0;
					this.Button70.Text = "Activer";
				}
				else
				{
					this.TrancheH = 1;
					this.Button70.Text = "Desactiver";
				}
			}
			else
			{
				if (this.TrancheH3D == 1)
				{
					this.TrancheH3D = 0;
					this.Button70.Text = "Activer";
				}
				else
				{
					this.TrancheH3D = 1;
					this.Button70.Text = "Desactiver";
				}
			}
			this.Ntranche_sub();
			this.regenere();
		}

		/// <summary>
		/// Same flip-and-redraw as Button67_Click: TrancheT in the "TRANS" view, TrancheT3D in
		/// every other view.
		/// </summary>
		private void Button73_Click(object sender, EventArgs e)
		{
			if (Operators.CompareString(typdess, "TRANS", false) == 0)
			{
				if (this.TrancheT == 1)
				{
					this.TrancheT = 0;
					this.Button73.Text = "Activer";
				}
				else
				{
					this.TrancheT = 1;
					this.Button73.Text = "Desactiver";
				}
			}
			else
			{
				if (this.TrancheT3D == 1)
				{
					this.TrancheT3D = 0;
					this.Button73.Text = "Activer";
				}
				else
				{
					this.TrancheT3D = 1;
					this.Button73.Text = "Desactiver";
				}
			}
			this.Ntranche_sub();
			this.regenere();
		}

		/// <summary>
		/// Prepares a point pick. It closes the panel, copies the six section flags into their *ori
		/// fields, zeroes them, keeps the current view in typdessori and switches to "3D". The
		/// redraw then shows the 3D view with no section applied. It must run before RecupTranche,
		/// which otherwise restores whatever the *ori fields held before.
		/// </summary>
		private void DebutTranche()
		{
			this.Panel5.Visible = false;
			this.GroupBox3.Enabled = true;
			this.PanelTranche = 0;
			this.TrancheVori = this.TrancheV;
			this.TrancheHori = this.TrancheH;
			this.TrancheTori = this.TrancheT;
			this.TrancheV3Dori = this.TrancheV3D;
			this.TrancheH3Dori = this.TrancheH3D;
			this.TrancheT3Dori = this.TrancheT3D;
			this.TrancheV = 0;
			this.TrancheH = 0;
			this.TrancheT = 0;
			this.TrancheV3D = 0;
			this.TrancheH3D = 0;
			this.TrancheT3D = 0;
			this.typdessori = typdess;
			typdess = "3D";
			this.regenere();
		}

		/// <summary>
		/// Restores only the six flags saved by DebutTranche. typdess is left unchanged here, and
		/// its earlier value stays in typdessori.
		/// </summary>
		private void RecupTranche()
		{
			this.TrancheV = this.TrancheVori;
			this.TrancheH = this.TrancheHori;
			this.TrancheT = this.TrancheTori;
			this.TrancheV3D = this.TrancheV3Dori;
			this.TrancheH3D = this.TrancheH3Dori;
			this.TrancheT3D = this.TrancheT3Dori;
		}

		/// <summary>
		/// Each of these six buttons starts a pick the same way. DebutTranche runs first, then a
		/// TypSaisie code (TR1P, TR1L, TR1T, TR2P, TR2L or TR2T) tells the click handling which
		/// section point is expected, and StatusBarPanel1 shows the matching prompt.
		/// </summary>
		private void Button63_Click(object sender, EventArgs e)
		{
			this.DebutTranche();
			TypSaisie = "TR1P";
			this.StatusBarPanel1.Text = " Cliquer sur POINT de TRANCHE en PLAN ... ";
		}

		private void Button69_Click(object sender, EventArgs e)
		{
			this.DebutTranche();
			TypSaisie = "TR1L";
			this.StatusBarPanel1.Text = " Cliquer sur POINT de TRANCHE LONGITUDINALE ... ";
		}

		private void Button72_Click(object sender, EventArgs e)
		{
			this.DebutTranche();
			TypSaisie = "TR1T";
			this.StatusBarPanel1.Text = " Cliquer sur POINT de TRANCHE TRANSVERSALE ... ";
		}

		private void Button64_Click(object sender, EventArgs e)
		{
			this.DebutTranche();
			TypSaisie = "TR2P";
			this.StatusBarPanel1.Text = " Cliquer sur POINT de NIVEAU BAS ... ";
		}

		private void Button68_Click(object sender, EventArgs e)
		{
			this.DebutTranche();
			TypSaisie = "TR2L";
			this.StatusBarPanel1.Text = " Cliquer sur POINT le PLUS PRET en TRANCHE LONGITUDINALE ... ";
		}

		private void Button71_Click(object sender, EventArgs e)
		{
			this.DebutTranche();
			TypSaisie = "TR2T";
			this.StatusBarPanel1.Text = " Cliquer sur POINT le PLUS PRET en TRANCHE TRANSVERSALE ... ";
		}

		/// <summary>
		/// Full reset of sections and colour filters. It clears all six flags, hides the three
		/// toggle buttons, zeroes both the 2D and 3D limits along with their spinners, and returns
		/// both colour buttons to "Rien" in grey. A single redraw comes at the end. Setting the
		/// spinners to 0m requires 0 to lie within each control's range.
		/// </summary>
		private void Button66_Click(object sender, EventArgs e)
		{
			this.TrancheV = 0;
			this.TrancheH = 0;
			this.TrancheT = 0;
			this.TrancheV3D = 0;
			this.TrancheH3D = 0;
			this.TrancheT3D = 0;
			this.Button67.Visible = false;
			this.Button70.Visible = false;
			this.Button73.Visible = false;
			this.Niveaub = 0;
			this.Niveauh = 0;
			this.Longbas = 0;
			this.Longhaut = 0;
			this.Largau = 0;
			this.Lardroi = 0;
			this.Niveaub3D = 0;
			this.Niveauh3D = 0;
			this.Longbas3D = 0;
			this.Longhaut3D = 0;
			this.Largau3D = 0;
			this.Lardroi3D = 0;
			this.NumericUpDown10.Value = 0m;
			this.NumericUpDown11.Value = 0m;
			this.NumericUpDown12.Value = 0m;
			this.NumericUpDown13.Value = 0m;
			this.NumericUpDown14.Value = 0m;
			this.NumericUpDown16.Value = 0m;
			this.CacheCoul = 0;
			this.Button226.Text = "Rien";
			this.Button226.BackColor = Color.LightGray;
			this.VoitCoul = 0;
			this.Button227.Text = "Rien";
			this.Button227.BackColor = Color.LightGray;
			this.regenere();
		}

		/// <summary>
		/// Sets conique to 0 and redraws with regeneretout.
		/// </summary>
		private void Button244_Click(object sender, EventArgs e)
		{
			this.conique = 0;
			this.regeneretout();
		}

		/// <summary>
		/// conique was just set to 1, so the first half of the test always holds and B28 runs only
		/// when typdess is "3D". Convert.ToInt32 on a decimal rounds to the nearest integer, with
		/// halves going to even, so 2.5 becomes 2. The four values are read before B28 and
		/// regeneretout use them.
		/// </summary>
		private void Button245_Click(object sender, EventArgs e)
		{
			this.conique = 1;
			Doeil = Convert.ToInt32(this.NumericUpDown67.Value);
			Hoeil = Convert.ToInt32(this.NumericUpDown68.Value);
			Aoeil = Convert.ToInt32(this.NumericUpDown69.Value);
			Rott = Convert.ToInt32(this.NumericUpDown70.Value);
			if (this.conique == 1 & Operators.CompareString(typdess, "3D", false) == 0)
			{
				this.B28();
			}
			this.regeneretout();
		}

		/// <summary>
		/// Enter (character 13) moves focus along the chain 67 → 68 → 69 → 70 → Button245.
		/// Select(0, 10) highlights the text already there so typing replaces it.
		/// </summary>
		private void NumericUpDown67_KeyPress(object sender, KeyPressEventArgs e)
		{
			if (Strings.Asc(e.KeyChar) == 13)
			{
				this.NumericUpDown68.Focus();
				this.NumericUpDown68.Select(0, 10);
			}
		}

		private void NumericUpDown68_KeyPress(object sender, KeyPressEventArgs e)
		{
			if (Strings.Asc(e.KeyChar) == 13)
			{
				this.NumericUpDown69.Focus();
				this.NumericUpDown69.Select(0, 10);
			}
		}

		private void NumericUpDown69_KeyPress(object sender, KeyPressEventArgs e)
		{
			if (Strings.Asc(e.KeyChar) == 13)
			{
				this.NumericUpDown70.Focus();
				this.NumericUpDown70.Select(0, 10);
			}
		}

		private void NumericUpDown70_KeyPress(object sender, KeyPressEventArgs e)
		{
			if (Strings.Asc(e.KeyChar) == 13)
			{
				this.Button245.Focus();
			}
		}

		/// <summary>
		/// Shows or hides Panel6, with PanelParam holding the current state.
		/// </summary>
		private void Button74_Click(object sender, EventArgs e)
		{
			if (this.PanelParam == 0)
			{
				this.Panel6.Visible = true;
				this.PanelParam = 1;
			}
			else
			{
				this.Panel6.Visible = false;
				this.PanelParam = 0;
			}
		}

		/// <summary>
		/// These three radio buttons set the points/lines display: RadioButton1 gives both,
		/// RadioButton2 lines only, RadioButton61 neither. CheckedChanged fires on the button being
		/// unchecked as well, so a switch calls regenere twice. Only the handler of the newly
		/// checked button writes the flags.
		/// </summary>
		private void RadioButton1_CheckedChanged(object sender, EventArgs e)
		{
			bool @checked = this.RadioButton1.Checked;
			if (@checked)
			{
				this.PointsVus = 1;
				this.LignesVues = 1;
			}
			this.regenere();
		}

		private void RadioButton2_CheckedChanged(object sender, EventArgs e)
		{
			bool @checked = this.RadioButton2.Checked;
			if (@checked)
			{
				this.PointsVus = 0;
				this.LignesVues = 1;
			}
			this.regenere();
		}

		private void RadioButton61_CheckedChanged(object sender, EventArgs e)
		{
			bool @checked = this.RadioButton61.Checked;
			if (@checked)
			{
				this.PointsVus = 0;
				this.LignesVues = 0;
			}
			this.regenere();
		}

		/// <summary>
		/// Pairs such as 10/9, 18/17, 73/72, 14/13 and 11/12 set the same field from both sides, so
		/// whichever handler runs last writes the same value. Example: checking RadioButton9
		/// unchecks RadioButton10, and both handlers then give Cote3dVu=0. This holds only while
		/// each pair is alone in its group, since unchecking one otherwise writes the opposite
		/// value.
		/// </summary>
		private void RadioButton10_CheckedChanged(object sender, EventArgs e)
		{
			bool @checked = this.RadioButton10.Checked;
			if (@checked)
			{
				this.Cote3dVu = 1;
			}
			else
			{
				this.Cote3dVu = 0;
			}
			this.regenere();
		}

		private void RadioButton9_CheckedChanged(object sender, EventArgs e)
		{
			bool @checked = this.RadioButton9.Checked;
			if (@checked)
			{
				this.Cote3dVu = 0;
			}
			else
			{
				this.Cote3dVu = 1;
			}
			this.regenere();
		}

		private void RadioButton18_CheckedChanged(object sender, EventArgs e)
		{
			bool @checked = this.RadioButton18.Checked;
			if (@checked)
			{
				this.CotaVue3Dpasvu = 1;
			}
			else
			{
				this.CotaVue3Dpasvu = 0;
			}
			this.regenere();
		}

		private void RadioButton17_CheckedChanged(object sender, EventArgs e)
		{
			bool @checked = this.RadioButton17.Checked;
			if (@checked)
			{
				this.CotaVue3Dpasvu = 0;
			}
			else
			{
				this.CotaVue3Dpasvu = 1;
			}
			this.regenere();
		}

		private void RadioButton73_CheckedChanged(object sender, EventArgs e)
		{
			bool @checked = this.RadioButton73.Checked;
			if (@checked)
			{
				this.PasPointi = 0;
			}
			else
			{
				this.PasPointi = 1;
			}
			this.regenere();
		}

		private void RadioButton72_CheckedChanged(object sender, EventArgs e)
		{
			bool @checked = this.RadioButton72.Checked;
			if (@checked)
			{
				this.PasPointi = 1;
			}
			else
			{
				this.PasPointi = 0;
			}
			this.regenere();
		}

		private void RadioButton14_CheckedChanged(object sender, EventArgs e)
		{
			bool @checked = this.RadioButton14.Checked;
			if (@checked)
			{
				this.Edge1 = 0;
			}
			else
			{
				this.Edge1 = 1;
			}
			this.regenere();
		}

		private void RadioButton13_CheckedChanged(object sender, EventArgs e)
		{
			bool @checked = this.RadioButton13.Checked;
			if (@checked)
			{
				this.Edge1 = 1;
			}
			else
			{
				this.Edge1 = 0;
			}
			this.regenere();
		}

		private void RadioButton11_CheckedChanged(object sender, EventArgs e)
		{
			bool @checked = this.RadioButton11.Checked;
			if (@checked)
			{
				this.Edge2 = 0;
			}
			else
			{
				this.Edge2 = 1;
			}
			this.regenere();
		}

		private void RadioButton12_CheckedChanged(object sender, EventArgs e)
		{
			bool @checked = this.RadioButton12.Checked;
			if (@checked)
			{
				this.Edge2 = 1;
			}
			else
			{
				this.Edge2 = 0;
			}
			this.regenere();
		}

		/// <summary>
		/// PexFilaire takes 1, 2 or 0 from RadioButton41, 42 and 58. CheckBox24 is shown only for
		/// 2. PexVisu is reset to 0 for 1 and 0 and left unchanged for 2.
		/// </summary>
		private void RadioButton41_CheckedChanged(object sender, EventArgs e)
		{
			bool @checked = this.RadioButton41.Checked;
			if (@checked)
			{
				this.PexFilaire = 1;
				this.CheckBox24.Visible = false;
				this.PexVisu = 0;
			}
			this.regenere();
		}

		private void RadioButton42_CheckedChanged(object sender, EventArgs e)
		{
			bool @checked = this.RadioButton42.Checked;
			if (@checked)
			{
				this.PexFilaire = 2;
				this.CheckBox24.Visible = true;
			}
			this.regenere();
		}

		private void RadioButton58_CheckedChanged(object sender, EventArgs e)
		{
			bool @checked = this.RadioButton58.Checked;
			if (@checked)
			{
				this.PexFilaire = 0;
				this.CheckBox24.Visible = false;
				this.PexVisu = 0;
			}
			this.regenere();
		}

		/// <summary>
		/// AffiRepBa takes 0 to 4 from five radio buttons. Each handler redraws even when its
		/// button is being unchecked.
		/// </summary>
		private void RadioButton78_CheckedChanged(object sender, EventArgs e)
		{
			bool @checked = this.RadioButton78.Checked;
			if (@checked)
			{
				this.AffiRepBa = 0;
			}
			this.regenere();
		}

		private void RadioButton79_CheckedChanged(object sender, EventArgs e)
		{
			bool @checked = this.RadioButton79.Checked;
			if (@checked)
			{
				this.AffiRepBa = 1;
			}
			this.regenere();
		}

		private void RadioButton91_CheckedChanged(object sender, EventArgs e)
		{
			bool @checked = this.RadioButton91.Checked;
			if (@checked)
			{
				this.AffiRepBa = 2;
			}
			this.regenere();
		}

		private void RadioButton92_CheckedChanged(object sender, EventArgs e)
		{
			bool @checked = this.RadioButton92.Checked;
			if (@checked)
			{
				this.AffiRepBa = 3;
			}
			this.regenere();
		}

		private void RadioButton93_CheckedChanged(object sender, EventArgs e)
		{
			bool @checked = this.RadioButton93.Checked;
			if (@checked)
			{
				this.AffiRepBa = 4;
			}
			this.regenere();
		}

		/// <summary>
		/// Re-reads the radio buttons into Edge1, Edge2 and PexFilaire without redrawing.
		/// CheckBox24 and PexVisu are not touched here. When none of 41, 42 or 58 is checked,
		/// PexFilaire keeps its old value.
		/// </summary>
		private void rafraichiparam()
		{
			bool @checked = this.RadioButton14.Checked;
			if (@checked)
			{
				this.Edge1 = 0;
			}
			else
			{
				this.Edge1 = 1;
			}
			@checked = this.RadioButton11.Checked;
			if (@checked)
			{
				this.Edge2 = 0;
			}
			else
			{
				this.Edge2 = 1;
			}
			@checked = this.RadioButton41.Checked;
			if (@checked)
			{
				this.PexFilaire = 1;
			}
			@checked = this.RadioButton42.Checked;
			if (@checked)
			{
				this.PexFilaire = 2;
			}
			@checked = this.RadioButton58.Checked;
			if (@checked)
			{
				this.PexFilaire = 0;
			}
		}

		/// <summary>
		/// Sets the flags directly and checks the matching radio buttons. A Checked change raises
		/// CheckedChanged, so any real change here also triggers regenere through those handlers.
		/// </summary>
		private void AffichePointsLignes()
		{
			this.PointsVus = 1;
			this.LignesVues = 1;
			this.RadioButton1.Checked = true;
			this.RadioButton2.Checked = false;
			this.RadioButton61.Checked = false;
		}

		/// <summary>
		/// Forces the PexFilaire 1 mode and its radio button, with the same handler side effects as
		/// AffichePointsLignes.
		/// </summary>
		private void AfficheBarre()
		{
			this.PexFilaire = 1;
			this.RadioButton41.Checked = true;
			this.RadioButton42.Checked = false;
			this.RadioButton58.Checked = false;
		}

		/// <summary>
		/// The screen is captured into srcBmp before the dialog opens, so even a cancelled dialog
		/// leaves the capture on the clipboard. Printing happens only on OK, in portrait.
		/// </summary>
		private void Button157_Click(object sender, EventArgs e)
		{
			this.GstoreIsiEcran3();
			PrintDialog printDialog = new PrintDialog();
			printDialog.Document = this.PrintDocument8;
			DialogResult dialogResult = printDialog.ShowDialog();
			if (dialogResult == DialogResult.OK)
			{
				this.PrintDocument8.DefaultPageSettings.Landscape = false;
				this.PrintDocument8.Print();
			}
		}

		/// <summary>
		/// Both flags are raised before the first regenere so the captured frame is drawn in that
		/// mode. The capture rectangle spans from 0,0 to three pixels short of Xtotpix and Ytotpix.
		/// GStore fills srcBmp, which is copied to the clipboard. Afterwards the flags are lowered
		/// and a second regenere restores the normal screen.
		/// </summary>
		private void GstoreIsiEcran3()
		{
			CouFondIsi = 1;
			EcranIsi = 1;
			GsX1 = 0;
			GsY1 = 0;
			GsX2 = checked(Module1.Xtotpix - 3);
			GsY2 = checked(Module1.Ytotpix - 3);
			this.regenere();
			this.GStore();
			Clipboard.SetDataObject(this.srcBmp);
			CouFondIsi = 0;
			EcranIsi = 0;
			this.regenere();
		}

		/// <summary>
		/// Draws a page frame (750 by 1050 at 20,60) and a 20-high header strip split at 200 and
		/// 500 of width, holding the title and the current date, in the page's default units. The
		/// origin is then moved to the bottom-left corner (20,1110) and rotated -90°, so the
		/// image's width runs up the page. The last two transforms undo the first two in reverse
		/// order.
		/// </summary>
		private void PrintDocument8_PrintPage(object sender, System.Drawing.Printing.PrintPageEventArgs e)
		{
			Pen p = new Pen(Color.Black, 1f);
			DateTime now = DateTime.Now;
			e.Graphics.DrawRectangle(p, 20, 60, 750, 1050);
			e.Graphics.DrawRectangle(p, 20, 25, 750, 20);
			e.Graphics.DrawRectangle(p, 20, 25, 200, 20);
			e.Graphics.DrawRectangle(p, 20, 25, 500, 20);
			Qdo = "ATOMCAD + ISICAL v." + Module1.NomVersion;
			e.Graphics.DrawString(Qdo, new Font("Arial", 8f), Brushes.Black, 45f, 30f);
			e.Graphics.DrawString("Le " + Conversions.ToString(now), new Font("Arial", 9f), Brushes.Black, 545f, 28f);
			e.Graphics.TranslateTransform(20f, 1110f);
			e.Graphics.RotateTransform(-90f);
			// The image height y1p comes from the height-to-width ratio, capped at 630. Example:
			// 1200×600 gives q 0.5 and 1050×0.5 = 525. 1000×800 gives q 0.8, above 0.7, so 630 is
			// used instead of 840 and the image is squeezed to fit.
			this.q = (double)Module1.Ytotpix / (double)Module1.Xtotpix;
			if (this.q > 0.7)
			{
				this.y1p = 630;
			}
			else
			{
				this.y1p = checked((int)Math.Round(unchecked(1050.0 * ((double)Module1.Ytotpix / (double)Module1.Xtotpix))));
			}
			e.Graphics.DrawImage(this.srcBmp, 1, 1, 1051, this.y1p);
			e.Graphics.RotateTransform(90f);
			e.Graphics.TranslateTransform(-20f, -1110f);
		}

		/// <summary>
		/// The first branch runs only when MemImprime is 1, no frame is shown (Cadre 0) and
		/// MemVueImpr is non-zero. It saves the screen mapping, clears the display, reloads the
		/// stored print layout and sets Cadre to 1. RatioBase uses Xtotpix as it stands after
		/// LiMemImprime, over the saved width; 1600 over 800 gives 2.0. Otherwise the click toggles
		/// Panel7. Opening it with no stored layout and no frame disables Button77 and Button422
		/// and saves the mapping.
		/// </summary>
		private void Button76_Click(object sender, EventArgs e)
		{
			if (this.zoomF8 != 0.0)
			{
				this.EffaceZoomF();
			}
			Ncompo = 0.0;
			if (this.MemImprime == 1.0 && this.Cadre == 0.0 && this.MemVueImpr != 0.0)
			{
				this.StockEcranOri();
				this.efface();
				this.LiMemImprime();
				VisuDoc1 = 0;
				this.Cadre = 1.0;
				this.Button77.Enabled = true;
				this.Button422.Enabled = true;
				this.ZoomTxt2 = this.RatioImprime * this.RatioEcri;
				this.RatioBase = (double)Module1.Xtotpix / (double)this.Xtotpixori;
				this.regenere();
			}
			else
			{
				if (this.PanelPrint == 0)
				{
					this.Panel7.Visible = true;
					this.PanelPrint = 1;
					if (this.MemImprime == 0.0 && this.Cadre == 0.0)
					{
						this.Button77.Enabled = false;
						this.Button422.Enabled = false;
						this.StockEcranOri();
					}
					else
					{
						this.Button77.Enabled = true;
						this.Button422.Enabled = true;
					}
				}
				else
				{
					this.Panel7.Visible = false;
					this.PanelPrint = 0;
				}
			}
		}

		/// <summary>
		/// Snapshot of the screen-to-mm mapping: Xtotmm, the two pixel totals, and for each suffix
		/// P, Q, L, T and S its rapix value and its Xg/Xd/Yh/Yb bounds. LiEcranOri writes these
		/// back. StockEcranVisu and LiEcranVisu use a separate *visu slot, so two mappings can be
		/// held at once. Each restore must follow its matching store, or it writes back whatever
		/// that slot last held.
		/// </summary>
		private void StockEcranOri()
		{
			this.Xtotmmori = Xtotmm;
			this.Xtotpixori = Module1.Xtotpix;
			this.Ytotpixori = Module1.Ytotpix;
			this.rapixPori = this.rapixP;
			this.rapixLori = this.rapixL;
			this.rapixTori = this.rapixT;
			this.rapixSori = this.rapixS;
			this.rapixQori = this.rapixQ;
			this.XgmmPori = this.XgmmP;
			this.XdmmPori = this.XdmmP;
			this.YhmmPori = this.YhmmP;
			this.YbmmPori = this.YbmmP;
			this.XgmmQori = this.XgmmQ;
			this.XdmmQori = this.XdmmQ;
			this.YhmmQori = this.YhmmQ;
			this.YbmmQori = this.YbmmQ;
			this.XgmmLori = this.XgmmL;
			this.XdmmLori = this.XdmmL;
			this.YhmmLori = this.YhmmL;
			this.YbmmLori = this.YbmmL;
			this.XgmmTori = this.XgmmT;
			this.XdmmTori = this.XdmmT;
			this.YhmmTori = this.YhmmT;
			this.YbmmTori = this.YbmmT;
			this.XgmmSori = this.XgmmS;
			this.XdmmSori = this.XdmmS;
			this.YhmmSori = this.YhmmS;
			this.YbmmSori = this.YbmmS;
		}

		private void StockEcranVisu()
		{
			this.Xtotmmvisu = Xtotmm;
			this.Xtotpixvisu = Module1.Xtotpix;
			this.Ytotpixvisu = Module1.Ytotpix;
			this.rapixPvisu = this.rapixP;
			this.rapixLvisu = this.rapixL;
			this.rapixTvisu = this.rapixT;
			this.rapixSvisu = this.rapixS;
			this.rapixQvisu = this.rapixQ;
			this.XgmmPvisu = this.XgmmP;
			this.XdmmPvisu = this.XdmmP;
			this.YhmmPvisu = this.YhmmP;
			this.YbmmPvisu = this.YbmmP;
			this.XgmmQvisu = this.XgmmQ;
			this.XdmmQvisu = this.XdmmQ;
			this.YhmmQvisu = this.YhmmQ;
			this.YbmmQvisu = this.YbmmQ;
			this.XgmmLvisu = this.XgmmL;
			this.XdmmLvisu = this.XdmmL;
			this.YhmmLvisu = this.YhmmL;
			this.YbmmLvisu = this.YbmmL;
			this.XgmmTvisu = this.XgmmT;
			this.XdmmTvisu = this.XdmmT;
			this.YhmmTvisu = this.YhmmT;
			this.YbmmTvisu = this.YbmmT;
			this.XgmmSvisu = this.XgmmS;
			this.XdmmSvisu = this.XdmmS;
			this.YhmmSvisu = this.YhmmS;
			this.YbmmSvisu = this.YbmmS;
		}

		private void LiEcranOri()
		{
			// Module1's pixel totals are shared globals, so restoring them here affects all code
			// that reads Module1.
			Xtotmm = this.Xtotmmori;
			Module1.Xtotpix = this.Xtotpixori;
			Module1.Ytotpix = this.Ytotpixori;
			this.rapixP = this.rapixPori;
			this.rapixL = this.rapixLori;
			this.rapixT = this.rapixTori;
			this.rapixS = this.rapixSori;
			this.rapixQ = this.rapixQori;
			this.XgmmP = this.XgmmPori;
			this.XdmmP = this.XdmmPori;
			this.YhmmP = this.YhmmPori;
			this.YbmmP = this.YbmmPori;
			this.XgmmQ = this.XgmmQori;
			this.XdmmQ = this.XdmmQori;
			this.YhmmQ = this.YhmmQori;
			this.YbmmQ = this.YbmmQori;
			this.XgmmL = this.XgmmLori;
			this.XdmmL = this.XdmmLori;
			this.YhmmL = this.YhmmLori;
			this.YbmmL = this.YbmmLori;
			this.XgmmT = this.XgmmTori;
			this.XdmmT = this.XdmmTori;
			this.YhmmT = this.YhmmTori;
			this.YbmmT = this.YbmmTori;
			this.XgmmS = this.XgmmSori;
			this.XdmmS = this.XdmmSori;
			this.YhmmS = this.YhmmSori;
			this.YbmmS = this.YbmmSori;
		}

		private void LiEcranVisu()
		{
			Xtotmm = this.Xtotmmvisu;
			Module1.Xtotpix = this.Xtotpixvisu;
			Module1.Ytotpix = this.Ytotpixvisu;
			this.rapixP = this.rapixPvisu;
			this.rapixL = this.rapixLvisu;
			this.rapixT = this.rapixTvisu;
			this.rapixS = this.rapixSvisu;
			this.rapixQ = this.rapixQvisu;
			this.XgmmP = this.XgmmPvisu;
			this.XdmmP = this.XdmmPvisu;
			this.YhmmP = this.YhmmPvisu;
			this.YbmmP = this.YbmmPvisu;
			this.XgmmQ = this.XgmmQvisu;
			this.XdmmQ = this.XdmmQvisu;
			this.YhmmQ = this.YhmmQvisu;
			this.YbmmQ = this.YbmmQvisu;
			this.XgmmL = this.XgmmLvisu;
			this.XdmmL = this.XdmmLvisu;
			this.YhmmL = this.YhmmLvisu;
			this.YbmmL = this.YbmmLvisu;
			this.XgmmT = this.XgmmTvisu;
			this.XdmmT = this.XdmmTvisu;
			this.YhmmT = this.YhmmTvisu;
			this.YbmmT = this.YbmmTvisu;
			this.XgmmS = this.XgmmSvisu;
			this.XdmmS = this.XdmmSvisu;
			this.YhmmS = this.YhmmSvisu;
			this.YbmmS = this.YbmmSvisu;
		}

		/// <summary>
		/// Sets the help image name in AideDO, then calls Aide.
		/// </summary>
		private void Button504_Click(object sender, EventArgs e)
		{
			AideDO = "AideImprime.bmp";
			this.Aide();
		}

		/// <summary>
		/// Print options only record a setting, with no redraw. This pair sets PrintCouleur from
		/// both sides, as the display radio pairs do.
		/// </summary>
		private void RadioButton3_CheckedChanged(object sender, EventArgs e)
		{
			bool @checked = this.RadioButton3.Checked;
			if (@checked)
			{
				this.PrintCouleur = 0.0;
			}
			else
			{
				this.PrintCouleur = 1.0;
			}
		}

		private void RadioButton4_CheckedChanged(object sender, EventArgs e)
		{
			bool @checked = this.RadioButton4.Checked;
			if (@checked)
			{
				this.PrintCouleur = 1.0;
			}
			else
			{
				this.PrintCouleur = 0.0;
			}
		}

		/// <summary>
		/// The A4 and A3 handlers act only when their button becomes checked.
		/// </summary>
		private void RadioButton6_CheckedChanged(object sender, EventArgs e)
		{
			bool @checked = this.RadioButton6.Checked;
			if (@checked)
			{
				this.FormatPrint = "A4";
			}
		}

		private void RadioButton5_CheckedChanged(object sender, EventArgs e)
		{
			bool @checked = this.RadioButton5.Checked;
			if (@checked)
			{
				this.FormatPrint = "A3";
			}
		}

		/// <summary>
		/// When Module1.OKbase is 0, a blocking message is shown and the choice is reverted to A4.
		/// Checking RadioButton6 runs its own handler, which also sets "A4", and unchecks this
		/// button, whose handler then does nothing. The same pattern applies to A1 and A0.
		/// </summary>
		private void RadioButton19_CheckedChanged(object sender, EventArgs e)
		{
			bool @checked = this.RadioButton19.Checked;
			if (@checked)
			{
				if (Module1.OKbase == 0)
				{
					Interaction.MsgBox("Format A2 à A0 uniquement avec version 'Atomcad PRO' !", MsgBoxStyle.Critical, "ATOMCAD :");
					this.RadioButton6.Checked = true;
					this.FormatPrint = "A4";
				}
				else
				{
					this.FormatPrint = "A2";
				}
			}
		}

		private void RadioButton20_CheckedChanged(object sender, EventArgs e)
		{
			bool @checked = this.RadioButton20.Checked;
			if (@checked)
			{
				if (Module1.OKbase == 0)
				{
					Interaction.MsgBox("Format A2 à A0 uniquement avec version 'Atomcad PRO !", MsgBoxStyle.Critical, "ATOMCAD :");
					this.RadioButton6.Checked = true;
					this.FormatPrint = "A4";
				}
				else
				{
					this.FormatPrint = "A1";
				}
			}
		}

		private void RadioButton21_CheckedChanged(object sender, EventArgs e)
		{
			bool @checked = this.RadioButton21.Checked;
			if (@checked)
			{
				if (Module1.OKbase == 0)
				{
					Interaction.MsgBox("Format A2 à A0 uniquement avec version 'Atomcad PRO !", MsgBoxStyle.Critical, "ATOMCAD :");
					this.RadioButton6.Checked = true;
					this.FormatPrint = "A4";
				}
				else
				{
					this.FormatPrint = "A0";
				}
			}
		}

		/// <summary>
		/// GrillePrint is set from both buttons of the pair, so it stays 1 exactly when
		/// RadioButton7 is checked.
		/// </summary>
		private void RadioButton8_CheckedChanged(object sender, EventArgs e)
		{
			bool @checked = this.RadioButton8.Checked;
			if (@checked)
			{
				this.GrillePrint = 0;
			}
			else
			{
				this.GrillePrint = 1;
			}
		}

		private void RadioButton7_CheckedChanged(object sender, EventArgs e)
		{
			bool @checked = this.RadioButton7.Checked;
			if (@checked)
			{
				this.GrillePrint = 1;
			}
			else
			{
				this.GrillePrint = 0;
			}
		}
	}
}
