/*
 * Event handlers for a Form1 structural-calculation mode driven by Isical, Nisical and
 * IsicalEnCours. Buttons create a new calculation, activate one by number, quit it, or abandon it.
 * Other buttons put the form into a click-to-pick state by setting TypModif or TypSaisie and
 * calling Question(). Node coordinates live in NN3d, with N1i as the count. SR281 wipes every
 * per-calculation array before a new calculation starts. TLP compacts NN3d after batch node
 * imports. Most handlers end with regenere() so the drawing reflects the changed flags.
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
		/// The node cap applies in two cases: OKbase 0, or OKbase 2 with OKisical 0. Both checks
		/// reject when N1i has already reached LIMITnoeud, so with a limit of 50 the click that
		/// would make node 51 is refused before any pick mode is entered.
		/// </summary>
		private void Button421_Click(object sender, EventArgs e)
		{
			if (Module1.OKbase == 0)
			{
				if (N1i >= Module1.LIMITnoeud)
				{
					Interaction.MsgBox(Conversions.ToString(Module1.LIMITnoeud) + "  Noeuds maxi pour version STANDARD", MsgBoxStyle.OkOnly, "Dorvivel");
					return;
				}
			}
			if (Module1.OKbase == 2 & Module1.OKisical == 0)
			{
				if (N1i >= Module1.LIMITnoeud)
				{
					Interaction.MsgBox(Conversions.ToString(Module1.LIMITnoeud) + "  Noeuds maxi pour ISICAL à l'essai", MsgBoxStyle.OkOnly, "Dorvivel");
					return;
				}
			}
			StatusBarPanel1.Text = " Cliquer la BARRE où il faut RAJOUTER un NOEUD ... ";
			TypModif = "INSERNOEUD";
			Question();
			// ModiAvantCha is set to 1 here and to 2 in Button470_Click for the same pick action.
			// Button474_Click resets it to 0 and SR281 clears it.
			ModiAvantCha = 1;
		}

		/// <summary>
		/// This runs the same node-insertion pick as Button421_Click but skips the node-limit
		/// checks.
		/// </summary>
		private void Button470_Click(object sender, EventArgs e)
		{
			StatusBarPanel1.Text = " Cliquer la BARRE où il faut RAJOUTER un NOEUD ... ";
			TypModif = "INSERNOEUD";
			Question();
			ModiAvantCha = 2;
		}

		private void Button474_Click(object sender, EventArgs e)
		{
			ModiAvantCha = 0;
			PictureBox68.Visible = false;
			Panel59.Visible = false;
			Label240.Text = "Distribution des CHARGES Eurocodes";
			// TypVersantV is the roof type used for wind, derived from TypVersant and the angle in
			// Hypodo[72]. Example: TypVersant 1.1 with an angle of "3" gives 2.1. TypVersant 3.0
			// gives 2.0 whatever the angle. Any other type is copied unchanged.
			Module1.TypVersant = Conversion.Val(Module1.Hypodo[71]);
			TypVersantV = Module1.TypVersant;
			if (Module1.TypVersant == 1.0 | Module1.TypVersant == 1.1)
			{
				// Both bounds are strict, so an angle of exactly 5 or -5 keeps the one-slope type.
				if (Conversion.Val(Module1.Hypodo[72]) < 5.0 && Conversion.Val(Module1.Hypodo[72]) > -5.0)
				{
					Interaction.MsgBox("BATIMENT 1 VERSANT : Angle versant < 5° , la toiture sera traitée en tant que TOITURE TERRASSE (pour le VENT) !", MsgBoxStyle.OkOnly, "Dorvivel");
					if (Module1.TypVersant == 1.0)
					{
						TypVersantV = 2.0;
					}
					if (Module1.TypVersant == 1.1)
					{
						TypVersantV = 2.1;
					}
				}
			}
			if (Module1.TypVersant == 3.0 | Module1.TypVersant == 3.1)
			{
				if (Conversion.Val(Module1.Hypodo[72]) < 5.0 && Conversion.Val(Module1.Hypodo[72]) > -5.0)
				{
					Interaction.MsgBox("BATIMENT MULTIVERSANT : Angle versants < 5° , la toiture sera traitée en tant que TOITURE TERRASSE (pour le VENT) !", MsgBoxStyle.OkOnly, "Dorvivel");
				}
				// Negative angles of -5 or less show neither message, but the type is still mapped
				// to 2.x below.
				if (Conversion.Val(Module1.Hypodo[72]) >= 5.0)
				{
					Interaction.MsgBox("BATIMENT MULTIVERSANT : Angle versants >= 5° , PROVISOIREMENT le bâtiment sera traité comme un DEUX VERSANTS (pour le VENT) !", MsgBoxStyle.OkOnly, "Dorvivel");
				}
				if (Module1.TypVersant == 3.0)
				{
					TypVersantV = 2.0;
				}
				if (Module1.TypVersant == 3.1)
				{
					TypVersantV = 2.1;
				}
			}
			GroupBox104.Enabled = true;
			Panel48.Visible = true;
			// The help image is shown only when exactly one load case exists and its label is
			// exactly "PERMAN.".
			if (Ncc == 1 && Operators.CompareString(Ccdo[Ncc], "PERMAN.", false) == 0)
			{
				AideDO = "EIsical_Perma.bmp";
				Aide();
			}
			// The previous rech value is kept in rechsos before the mode switches to 12.
			rechsos = rech;
			rech = 12;
			PictureBox1.Cursor = new Cursor("Cur12.cur");
		}

		private void Button419_Click(object sender, EventArgs e)
		{
			AideDO = "Aide_isical_rajoutbarre.bmp";
			Aide();
			StatusBarPanel1.Text = " Cliquer DEBUT d'une BARRE à rajouter ... ";
			TypModif = "RAJBARRE";
			Question();
			ModiAvantCha = 1;
		}

		private void Button418_Click(object sender, EventArgs e)
		{
			StatusBarPanel1.Text = " Cliquer la BARRE à ENLEVER ... ";
			TypModif = "OTEBARREISI";
			Question();
			ModiAvantCha = 1;
		}

		private void Button282_Click(object sender, EventArgs e)
		{
			GroupBox3.Enabled = true;
			Button277.Enabled = true;
			Panel37.Visible = false;
			IsicalEnCours = 0;
			ModeIsi = "";
			Isical = 0;
			TypSaisie = "";
			StatusBarPanel1.Text = "";
			StatusBarPanel2.Text = "";
			typdess = "3D";
			Qec1 = 0;
			regenere();
			PictureBox68.Visible = false;
		}

		private void Button283_Click(object sender, EventArgs e)
		{
			// Setting Maximum and Value here can raise NumericUpDown92_ValueChanged, which loads
			// calculation Nisical as soon as the panel opens.
			AffiBetN = 0;
			Panel37.Visible = false;
			Panel42.Visible = true;
			PanneauDevant(Panel42, EventArgs.Empty);
			Button298.Enabled = false;
			Button315.Enabled = false;
			Label167.Text = "";
			Label224.Text = "N° du CALCUL à ACTIVER (1 à " + Conversions.ToString(Nisical) + ")";
			NumericUpDown92.Maximum = Nisical;
			NumericUpDown92.Value = Nisical;
			NumericUpDown92.Focus();
			NumericUpDown92.Select(0, 10);
			AideDO = "Aide_isical_activNo.bmp";
			Aide();
		}

		/// <summary>
		/// Pressing Enter (character code 13) re-activates the number shown. This also covers the
		/// case where the value did not change, which ValueChanged would not see.
		/// </summary>
		private void NumericUpDown92_KeyPress(object sender, KeyPressEventArgs e)
		{
			int num = Strings.Asc(e.KeyChar);
			if (num == 13)
			{
				Isical = Convert.ToInt32(NumericUpDown92.Value);
				relireisical();
				IsicalEnCours = 1;
				ModeIsi = "3D";
				typdess = "3D";
				regenere();
				if (TypCal == 0)
				{
					Qdo = "(MANUEL)";
				}
				if (TypCal == 1)
				{
					Qdo = "(CM66)";
				}
				if (TypCal == 2)
				{
					if (Module1.SismiqEnCours == 1)
					{
						Qdo = "(EUROCODE sismique)";
					}
					else
					{
						Qdo = "(EUROCODE)";
					}
				}
				Label167.Text = "N° " + Conversions.ToString(Isical) + " - " + Module1.Hypodo[1] + " - " + Qdo;
				Button315.Enabled = true;
				NumericUpDown92.Focus();
				NumericUpDown92.Select(0, 10);
			}
		}

		/// <summary>
		/// The Nisical guard keeps relireisical from running when no calculation exists yet.
		/// </summary>
		private void NumericUpDown92_ValueChanged(object sender, EventArgs e)
		{
			if (Nisical != 0)
			{
				Isical = Convert.ToInt32(NumericUpDown92.Value);
				relireisical();
				IsicalEnCours = 1;
				ModeIsi = "3D";
				typdess = "3D";
				regenere();
				if (TypCal == 0)
				{
					Qdo = "(MANUEL)";
				}
				if (TypCal == 1)
				{
					Qdo = "(CM66)";
				}
				if (TypCal == 2)
				{
					if (Module1.SismiqEnCours == 1)
					{
						Qdo = "(EUROCODE sismique)";
					}
					else
					{
						Qdo = "(EUROCODE)";
					}
				}
				Label167.Text = "N° " + Conversions.ToString(Isical) + " - " + Module1.Hypodo[1] + " - " + Qdo;
				Button315.Enabled = true;
				NumericUpDown92.Focus();
				NumericUpDown92.Select(0, 10);
			}
		}

		private void Button315_Click(object sender, EventArgs e)
		{
			AideDO = "Aide_isical_general.bmp";
			Aide();
			Panel42.Visible = false;
			Label166.Text = "Calcul N° " + Conversions.ToString(Isical) + " / " + Conversions.ToString(Nisical) + " - " + Module1.Hypodo[1];
			Button283.Text = "Activer autre calcul";
			Button283.Visible = true;
			Button282.Text = "Désactiver";
			Button282.Visible = true;
			Button281.Visible = false;
			Button370.Enabled = true;
			// The checked addition throws OverflowException instead of wrapping if Nisical is
			// int.MaxValue.
			Button370.Text = "Copier en N° " + Conversions.ToString(checked(Nisical + 1));
			// Once combinations are done (CombiFait 1), the Button298 path is enabled and
			// Button417 is disabled. Otherwise "Continuer" resumes the input sequence.
			if (CombiFait == 1)
			{
				Button298.Enabled = true;
				Button417.Enabled = false;
			}
			else
			{
				Button280.Text = "Continuer";
				Button280.Visible = true;
				Button417.Enabled = true;
			}
			// The "QUITTER" caption is what makes Button279_Click call stockeisical.
			// Button281_Click sets "ABANDON" instead.
			Button279.Text = "QUITTER";
			Button279.Visible = true;
			IsicalEnCours = 1;
			ModeIsi = "2D";
			typdess = "PLAN";
			Plancot = 0;
			// A nonzero NcotaIsi means this calculation already has a dimensioning plan attached.
			// That plan becomes current and the plan buttons switch to their edit captions.
			if (NcotaIsi != 0)
			{
				Plancot = NcotaIsi;
				liCo3s();
				Qdo = Conversions.ToString(Nplancot) + " PLANS de COTATION EXISTENT DEJA : ";
				Qdo = Qdo + " dont N° " + Conversions.ToString(Plancot) + " en cours... ";
				Label34.Text = Qdo;
				Button120.Text = "Associer autre Plan";
				Button120.Visible = true;
				Button121.Text = "Dissocier";
				Button121.Visible = true;
				Button122.Visible = false;
				Button123.Text = "Modifier Continuer";
				Button123.Visible = true;
				Button124.Text = "FIN";
				Button124.Visible = true;
			}
			regenere();
			Panel37.Visible = true;
			MSJfait();
		}

		private void Button278_Click(object sender, EventArgs e)
		{
			// Question() is called before TypModif is set here, the reverse of the order in the
			// node and bar insertion handlers.
			Question();
			TypModif = "RECHBARREISI";
			StatusBarPanel1.Text = " Cliquer sur une BARRE ...";
			StatusBarPanel2.Text = "";
		}

		private void Button284_Click(object sender, EventArgs e)
		{
			Question();
			TypModif = "RECHNOEUDISI";
			StatusBarPanel1.Text = " Cliquer sur un NOEUD ...";
			StatusBarPanel2.Text = "";
		}

		/// <summary>
		/// FlXY picks the displacement study. Button368 sets 1, Button369 sets 2, and Button480
		/// sets 3, the differential case that starts from a first node.
		/// </summary>
		private void Button368_Click(object sender, EventArgs e)
		{
			FlXY = 1;
			Question();
			TypModif = "RATIOFLECHE";
			StatusBarPanel1.Text = " Cliquer le NOEUD pour en étudier le RATIO DEPLACEMENT...";
			StatusBarPanel2.Text = "";
			Panel43.Visible = false;
		}

		private void Button480_Click(object sender, EventArgs e)
		{
			FlXY = 3;
			Question();
			TypModif = "RATIOFLECHE";
			StatusBarPanel1.Text = " Cliquer le 1er NOEUD pour un DEPLACEMENT DIFFERENTIEL...";
			StatusBarPanel2.Text = "";
			Panel43.Visible = false;
		}

		private void Button369_Click(object sender, EventArgs e)
		{
			FlXY = 2;
			Question();
			TypModif = "RATIOFLECHE";
			StatusBarPanel1.Text = " Cliquer le NOEUD pour en étudier le RATIO DEPLACEMENT...";
			StatusBarPanel2.Text = "";
			Panel43.Visible = false;
		}

		/// <summary>
		/// CheckBox49 and CheckBox63 mirror each other. Setting the partner fires its handler once,
		/// which finds this box already in the matching state. WinForms raises CheckedChanged only
		/// on an actual change, so the exchange stops there, but regenere runs twice.
		/// </summary>
		private void CheckBox49_CheckedChanged(object sender, EventArgs e)
		{
			if (CheckBox49.Checked)
			{
				CheckBox63.Checked = true;
				AffiProfils = 1;
			}
			else
			{
				CheckBox63.Checked = false;
				AffiProfils = 0;
			}
			regenere();
		}

		private void CheckBox63_CheckedChanged(object sender, EventArgs e)
		{
			if (CheckBox63.Checked)
			{
				CheckBox49.Checked = true;
				AffiProfils = 1;
			}
			else
			{
				CheckBox49.Checked = false;
				AffiProfils = 0;
			}
			regenere();
		}

		private void CheckBox61_CheckedChanged(object sender, EventArgs e)
		{
			if (CheckBox61.Checked)
			{
				DecaBA = 1.0;
			}
			else
			{
				DecaBA = 0.0;
			}
			regenere();
		}

		/// <summary>
		/// When the menu flips CheckBox61, that box's handler also runs and sets DecaBA to the same
		/// value and redraws.
		/// </summary>
		private void MenuItem87_Click(object sender, EventArgs e)
		{
			if (DecaBA == 0.0)
			{
				DecaBA = 1.0;
				CheckBox61.Checked = true;
			}
			else
			{
				DecaBA = 0.0;
				CheckBox61.Checked = false;
			}
			regenere();
		}

		private void CheckBox56_CheckedChanged(object sender, EventArgs e)
		{
			if (CheckBox56.Checked)
			{
				IsiTraitFin = 1;
				CheckBox57.Checked = true;
			}
			else
			{
				IsiTraitFin = 0;
				CheckBox57.Checked = false;
			}
			regenere();
		}

		private void CheckBox57_CheckedChanged(object sender, EventArgs e)
		{
			if (CheckBox57.Checked)
			{
				IsiTraitFin = 1;
				CheckBox56.Checked = true;
			}
			else
			{
				IsiTraitFin = 0;
				CheckBox56.Checked = false;
			}
			regenere();
		}

		private void MenuItem90_Click(object sender, EventArgs e)
		{
			if (IsiTraitFin == 0)
			{
				IsiTraitFin = 1;
				CheckBox56.Checked = true;
				CheckBox57.Checked = true;
			}
			else
			{
				IsiTraitFin = 0;
				CheckBox56.Checked = false;
				CheckBox57.Checked = false;
			}
			regenere();
		}

		/// <summary>
		/// AffiBetN cycles 0, 3, 2, 1, 0. Any other value is left unchanged and only redraws.
		/// </summary>
		private void Button306_Click(object sender, EventArgs e)
		{
			if (AffiBetN == 0)
			{
				AffiBetN = 3;
			}
			else if (AffiBetN == 3)
			{
				AffiBetN = 2;
			}
			else if (AffiBetN == 2)
			{
				AffiBetN = 1;
			}
			else if (AffiBetN == 1)
			{
				AffiBetN = 0;
			}
			regenere();
		}

		private void Button279_Click(object sender, EventArgs e)
		{
			PictureBox68.Visible = false;
			GroupBox3.Enabled = true;
			Button277.Enabled = true;
			Panel37.Visible = false;
			IsicalEnCours = 0;
			ModeIsi = "";
			// The button caption decides the outcome. "ABANDON" undoes the Nisical increment made
			// by Button281_Click, so the new calculation number is given back. "QUITTER" saves the
			// active calculation.
			if (Operators.CompareString(Button279.Text, "ABANDON", false) == 0)
			{
				Nisical = checked(Nisical - 1);
				Isical = 0;
			}
			if (Operators.CompareString(Button279.Text, "QUITTER", false) == 0)
			{
				stockeisical();
			}
			Module1.SismiqEnCours = 0;
			TypSaisie = "";
			TypModif = "";
			StatusBarPanel1.Text = "";
			StatusBarPanel2.Text = "";
			typdess = "3D";
			Qec1 = 0;
			regenere();
		}

		/// <summary>
		/// A new calculation takes the next number: with Nisical at 4, both Nisical and Isical
		/// become 5.
		/// </summary>
		private void Button281_Click(object sender, EventArgs e)
		{
			if (Operators.CompareString(typdess, "3D", false) != 0)
			{
				typdess = "3D";
				regenere();
			}
			IlyaDesModifs = 1;
			panel37labels();
			Button298.Enabled = false;
			Button279.Text = "ABANDON";
			Button281.Visible = false;
			Button283.Visible = false;
			Button417.Enabled = false;
			IsicalEnCours = 1;
			AffiBetN = 0;
			ModeIsi = "3D";
			Nisical = checked(Nisical + 1);
			Isical = Nisical;
			Label166.Text = "Calcul N° " + Conversions.ToString(Isical);
			// SR281 clears Hypodo, including Hypodo[1], so the reference prompt must come after it
			// or the typed text would be wiped.
			SR281();
			AideDO = "Aide_isical_new.bmp";
			Aide();
			Module1.Hypodo[1] = Interaction.InputBox("Référence de ce calcul N° " + Conversions.ToString(Isical), "Calcul N° " + Conversions.ToString(Isical), "", -1, -1);
			Label166.Text = "Calcul N° " + Conversions.ToString(Isical) + " / " + Conversions.ToString(Nisical) + " - " + Module1.Hypodo[1];
			AideDO = "Aide_isical_noeuds3D.bmp";
			Aide();
			Button307.Enabled = true;
			Button312.Enabled = true;
			Button313.Enabled = true;
			Button307.Focus();
		}

		/// <summary>
		/// The loops run from index 1, so index 0 of every array is never touched. Most arrays are
		/// zeroed, but DN1 gets 1000.0, AR1 gets 1.0 and Stx0/Stx1 get -1.0. Every progress flag
		/// (NoeudsFait to CombiFait) returns to 0, so the input steps start over.
		/// </summary>
		private void SR281()
		{
			N1i = 0;
			B1i = 0;
			S1i = 0;
			C3i = 0;
			C1i = 0;
			C4i = 0;
			C2i = 0;
			C5i = 0;
			NoeudsFait = 0;
			BarresFait = 0;
			DirIsiFait = 0;
			SupportsFait = 0;
			ArticFait = 0;
			CaracFait = 0;
			ChaFait = 0;
			CombiFait = 0;
			ModiAvantCha = 0;
			Stx0 = -1.0;
			Stx1 = -1.0;
			for (j = 1; j <= 200; j++)
			{
				DN1[j, 1] = 1000.0;
				DN1[j, 2] = 1000.0;
				NN1[j, 1] = 0.0;
				NN1[j, 2] = 0.0;
			}
			for (j = 1; j <= 300; j++)
			{
				BB1[j, 1] = 0.0;
				BB1[j, 2] = 0.0;
				TEN[j, 1] = 0.0;
				TEN[j, 2] = 0.0;
				AR1[j, 1] = 1.0;
				AR1[j, 2] = 1.0;
				TB1[j] = 0.0;
			}
			for (j = 1; j <= 30; j++)
			{
				NS1[j] = 0.0;
			}
			for (j = 1; j <= 100; j++)
			{
				for (jj = 1; jj <= 30; jj++)
				{
					CR1[j, jj] = 0.0;
				}
			}
			for (j = 1; j <= 4800; j++)
			{
				CH1[j] = 0.0;
			}
			for (j = 1; j <= 10000; j++)
			{
				for (jj = 1; jj <= 3; jj++)
				{
					CB1[j, jj] = 0.0;
				}
				CbE[j] = 0.0;
			}
			for (j = 1; j <= 10; j++)
			{
				for (jj = 1; jj <= 50; jj++)
				{
					for (jjj = 1; jjj <= 40; jjj++)
					{
						Ana[j, jj, jjj] = 0.0;
					}
				}
			}
			NcotaIsi = 0;
			Plancot = 0;
			for (j = 1; j <= 20; j++)
			{
				GeoIsi[j] = 0.0;
			}
			for (j = 1; j <= 10; j++)
			{
				for (jj = 1; jj <= 12; jj++)
				{
					Cs[j, jj] = 0.0;
				}
			}
			for (j = 1; j <= 30; j++)
			{
				Ccdo[j] = "";
			}
			for (j = 1; j <= 100; j++)
			{
				Module1.Hypodo[j] = "";
			}
		}

		private void Button307_Click(object sender, EventArgs e)
		{
			// Only the OKbase 0 limit is checked here. Button421_Click also checks the OKbase 2
			// case.
			if (Module1.OKbase == 0 && N1i >= Module1.LIMITnoeud)
			{
				Interaction.MsgBox(Conversions.ToString(Module1.LIMITnoeud) + "  Noeuds maxi pour version STANDARD", MsgBoxStyle.OkOnly, "Dorvivel");
				return;
			}
			typdess = "3D";
			ModeIsi = "3D";
			AffiBetN = 0;
			regenere();
			StatusBarPanel1.Text = "";
			StatusBarPanel2.Text = "";
			Label169.Text = Conversions.ToString(N1i);
			Label169.Visible = true;
			Button314.Visible = false;
			Question();
			TypSaisie = "NOEUDISI";
			// The status text numbers the node to be created as N1i + 1.
			StatusBarPanel1.Text = " Cliquer 1 POINT pour créer un NOEUD de CALCUL  N° " + Conversions.ToString(checked(N1i + 1));
		}

		/// <summary>
		/// Every point in axy whose X, rounded to 3 decimals, equals node 1's X is appended to
		/// NN3d. Button415 does the same on Y and Button416 on Z. Node 1 itself can be appended
		/// again this way, and TLP then removes such repeats.
		/// </summary>
		private void Button414_Click(object sender, EventArgs e)
		{
			for (i = 1; i <= axy1; i++)
			{
				if (Math.Round(axy[i, 3], 3) == NN3d[1, 1])
				{
					N1i = checked(N1i + 1);
					NN3d[N1i, 1] = Math.Round(axy[i, 3], 3);
					NN3d[N1i, 2] = Math.Round(axy[i, 4], 3);
					NN3d[N1i, 3] = Math.Round(axy[i, 5], 3);
				}
			}
			TLP();
		}

		private void Button415_Click(object sender, EventArgs e)
		{
			for (i = 1; i <= axy1; i++)
			{
				if (Math.Round(axy[i, 4], 3) == NN3d[1, 2])
				{
					N1i = checked(N1i + 1);
					NN3d[N1i, 1] = Math.Round(axy[i, 3], 3);
					NN3d[N1i, 2] = Math.Round(axy[i, 4], 3);
					NN3d[N1i, 3] = Math.Round(axy[i, 5], 3);
				}
			}
			TLP();
		}

		private void Button416_Click(object sender, EventArgs e)
		{
			for (i = 1; i <= axy1; i++)
			{
				if (Math.Round(axy[i, 5], 3) == NN3d[1, 3])
				{
					N1i = checked(N1i + 1);
					NN3d[N1i, 1] = Math.Round(axy[i, 3], 3);
					NN3d[N1i, 2] = Math.Round(axy[i, 4], 3);
					NN3d[N1i, 3] = Math.Round(axy[i, 5], 3);
				}
			}
			TLP();
		}

		private void Button487_Click(object sender, EventArgs e)
		{
			while (true)
			{
				Zcvh = AltiNoeud;
				Qdo = "Donnez l'altitude du système de contreventements TOITURE en Mm (ou 0)";
				try
				{
					Zcvh = Conversions.ToDouble(Interaction.InputBox(Qdo, " Contreventements TOITURE rabattus :", Conversions.ToString(Zcvh), -1, -1));
					if (Zcvh == 0.0)
					{
						return;
					}
				}
				catch (Exception)
				{
					continue;
				}
				break;
			}
			// NN3dSOS keeps the current coordinates so that a "No" answer can restore them after
			// every node has been flattened to altitude Zcvh.
			for (i = 1; i <= N1i; i++)
			{
				NN3dSOS[i, 1] = NN3d[i, 1];
				NN3dSOS[i, 2] = NN3d[i, 2];
				NN3dSOS[i, 3] = NN3d[i, 3];
			}
			for (i = 1; i <= N1i; i++)
			{
				NN3d[i, 3] = Zcvh;
			}
			regenere();
			Reponse = Interaction.MsgBox("Transformation CORRECTE ?", MsgBoxStyle.YesNo, "Fonction pour contreventements toitures :");
			if (Reponse == MsgBoxResult.Yes)
			{
				// On "Yes", each node is appended to epu as a new row with all 13 columns zeroed
				// first. Only X, Y and Z are then filled. Calling this twice appends the nodes
				// twice.
				for (i = 1; i <= N1i; i++)
				{
					epu1 = checked(epu1 + 1);
					for (j = 1; j <= 13; j++)
					{
						epu[epu1, j] = 0.0;
					}
					epu[epu1, 1] = NN3d[i, 1];
					epu[epu1, 2] = NN3d[i, 2];
					epu[epu1, 3] = NN3d[i, 3];
					epu[epu1, 7] = 0.0;
				}
				regenere();
			}
			else
			{
				for (i = 1; i <= N1i; i++)
				{
					NN3d[i, 1] = NN3dSOS[i, 1];
					NN3d[i, 2] = NN3dSOS[i, 2];
					NN3d[i, 3] = NN3dSOS[i, 3];
				}
				regenere();
			}
		}

		/// <summary>
		/// Only the first exact X/Y/Z match is removed per pass. The later copy is deleted by
		/// shifting the following rows down one place and decrementing N1i. The scan then restarts,
		/// because fin and the indices no longer match the shortened list. For example, nodes A, B,
		/// A become A, B after one removal and one clean pass.
		/// </summary>
		private void TLP()
		{
			bool doublon;
			do
			{
				doublon = false;
				int fin = N1i;
				for (j = 1; j <= fin; j++)
				{
					x = NN3d[j, 1];
					y = NN3d[j, 2];
					z = NN3d[j, 3];
					// jj is cast to short, so the inner scan assumes node counts stay within the
					// short range.
					for (jj = (short)(j + 1); jj <= fin; jj++)
					{
						if (NN3d[jj, 1] == x && NN3d[jj, 2] == y && NN3d[jj, 3] == z)
						{
							for (jjj = jj; jjj <= N1i - 1; jjj++)
							{
								NN3d[jjj, 1] = NN3d[checked(jjj + 1), 1];
								NN3d[jjj, 2] = NN3d[checked(jjj + 1), 2];
								NN3d[jjj, 3] = NN3d[checked(jjj + 1), 3];
							}
							N1i = checked(N1i - 1);
							doublon = true;
							break;
						}
					}
					if (doublon)
					{
						break;
					}
				}
			}
			while (doublon);
			Qec1 = 0;
			TypSaisie = "";
			StatusBarPanel1.Text = "";
			regenere();
			Label169.Text = Conversions.ToString(N1i);
			Button307.Focus();
			Button414.Visible = false;
			Button415.Visible = false;
			Button416.Visible = false;
		}

		private void Button312_Click(object sender, EventArgs e)
		{
			AideDO = "Aide_isical_barres3D.bmp";
			Aide();
			typdess = "3D";
			ModeIsi = "3D";
			AffiBetN = 0;
			regenere();
			StatusBarPanel1.Text = "";
			StatusBarPanel2.Text = "";
			Label171.Text = Conversions.ToString(B1i);
			Label171.Visible = true;
			Button314.Visible = false;
			// The prompt numbers the bar being started as B1i + 1.
			StatusBarPanel1.Text = " Saisir point DEPART de la BARRE N° " + Conversions.ToString(checked(B1i + 1));
			TypSaisie = "BARREISI";
			Question();
		}
	}
}
