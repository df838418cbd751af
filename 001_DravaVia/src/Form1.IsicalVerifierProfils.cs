/*
 * Checks the structure for coincident nodes and bars, then guides the 3D-to-2D base selection and
 * its confirmation. After that it handles load-case selection, opening section editing, and
 * rescaling stored loads when the span length or the purlin continuity coefficient changes. All
 * handlers share form fields: node coordinates in NN3d and NN1, bar end nodes in BB1, section
 * records in CR1 reached through TB1, and load records packed six values per entry in CH1.
 * Button314_Click disables Button313 and marks the geometry steps done. Handlers set TypSaisie or
 * TypModif so that the next click on the drawing is read as the matching input.
 */
using System;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Windows.Forms;

namespace DravaVia
{
	public partial class Form1 : System.Windows.Forms.Form
	{
		/// <summary>
		/// Set to 1, together with BarresFait and DirIsiFait, once the 2D conversion is accepted in
		/// Button314_Click; nothing here sets them back.
		/// </summary>
		private int NoeudsFait;
		private int BarresFait;
		private int DirIsiFait;
		/// <summary>
		/// Set to 1 when Button297_Click opens the section editing panel.
		/// </summary>
		private int ModiCarac;
		/// <summary>
		/// Stx0 and Stx1: when both differ from -1, a base line was already picked, so
		/// Button313_Click sets both back to -1 and redraws in 3D before asking again.
		/// </summary>
		private double Stx0;
		private double Stx1;
		/// <summary>
		/// Per-bar marker array indexed 1..B1i; Button297_Click clears it, so it must already hold
		/// at least B1i+1 entries.
		/// </summary>
		private double[] TB1modi;
		/// <summary>
		/// Dbois, Lbois and Hbois are filled by PipetteCarac for a timber section: height from CR1
		/// column 16, width from column 17, and Dbois derived from the weight.
		/// </summary>
		private double Dbois;
		private double Lbois;
		private double Hbois;
		private int TypAffi;
		private int AffiBetN;
		private double TraOri;
		/// <summary>
		/// Shared by the span and coefficient dialogs: the old value, the typed value, and their
		/// ratio CoeffTra, which multiplies the matching loads.
		/// </summary>
		private double TraNew;
		private double CoeffTra;

		/// <summary>
		/// Compares every pair of nodes j&lt;jj and then every pair of bars, showing one message
		/// per coincident pair; three identical nodes give three messages (1-2, 1-3, 2-3). Nothing
		/// is removed, and the base-line input starts in every case.
		/// </summary>
		private void Button313_Click(object sender, System.EventArgs e)
		{
			j = 1;
			while (j <= checked(N1i - 1))
			{
				jj = checked(j + 1);
				while (jj <= N1i)
				{
					// All three coordinates must match exactly, so nodes that differ only by
					// rounding are not reported.
					if (NN3d[jj, 1] == NN3d[j, 1] & NN3d[jj, 2] == NN3d[j, 2] & NN3d[jj, 3] == NN3d[j, 3])
						Interaction.MsgBox("Le Noeud " + Conversions.ToString(jj) + " se superpose au Noeud " + Conversions.ToString(j), MsgBoxStyle.OkOnly, "Atomcad");
					jj = checked(jj + 1);
				}
				j = checked(j + 1);
			}

			j = 1;
            while (j <= checked(B1i - 1))
			{
				jj = checked(j + 1);
                while (jj <= B1i)
				{
					if (BB1[jj, 1] == BB1[j, 1] & BB1[jj, 2] == BB1[j, 2])
                        Interaction.MsgBox("La Barre " + Conversions.ToString(jj) + " se superpose à la Barre " + Conversions.ToString(j), MsgBoxStyle.OkOnly, "Atomcad");
					jj = checked(jj + 1);
				}
				// The second pass catches the same bar stored in the opposite direction, e.g. 3→7
				// against 7→3; the first pass only catches the same order.
				jj = checked(j + 1);
                while (jj <= B1i)
				{
					if (BB1[jj, 1] == BB1[j, 2] & BB1[jj, 2] == BB1[j, 1])
                        Interaction.MsgBox("La Barre " + Conversions.ToString(jj) + " se superpose à la Barre " + Conversions.ToString(j), MsgBoxStyle.OkOnly, "Atomcad");
					jj = checked(jj + 1);
				}
				j = checked(j + 1);
			}

            AideDO = "Aide_isical_3D2D.bmp";
			Aide();

            Qdo = "CLIQUER 2 POINTS indiquant la base de la structure calculée en 2D !";
			Qdo = Qdo + "\r\n\nBien choisir une ligne de façon que tous les noeuds soient du même coté.";
			Qdo = Qdo + "\r\n( les points peuvent être des noeuds ou des points d'épures )";
			Interaction.MsgBox(Qdo, MsgBoxStyle.OkOnly, "Atomcad");
			// A base line was chosen before, so both points are cleared and the 3D view is
			// regenerated before the new pick.
			if (! (Stx0 == -1) & ! (Stx1 == -1))
			{
				Stx0 = -1;
				Stx1 = -1;
				typdess = "3D";
				ModeIsi = "3D";
				AffiBetN = 0;
				regenere();
				Question();
				// The next click on the drawing is read as the 2D origin; both branches set this
				// same mode.
				TypSaisie = "POSINOEUDISI0";
				StatusBarPanel1.Text = " Saisir le point qui sera le 0 en X,Y du calcul 2D... ";
				StatusBarPanel2.Text = "";
				Button314.Visible = false;
			}
			else
			{
				StatusBarPanel1.Text = " Saisir le point qui sera le 0 en X,Y du calcul 2D... ";
				StatusBarPanel2.Text = "";
				TypSaisie = "POSINOEUDISI0";
				Question();
			}
			return;

		}

		/// <summary>
		/// Confirms the 2D conversion, orients the bars, renumbers, stores the data, and switches
		/// the next clicks to picking supports. Answering No leaves everything unchanged.
		/// </summary>
		private void Button314_Click(object sender, System.EventArgs e)
		{


			AideDO = "Aide_isical_OKsuite.bmp";
			Aide();
            Reponse = Interaction.MsgBox("Conversion 2D bonne, mémorise et passe aux NOEUDS SUPPORTS : ", MsgBoxStyle.YesNo, "NOEUDS SUPPORTS :");
			if (Reponse == MsgBoxResult.No)
				return;
			// Each bar is reoriented so its start node number is the lower one: a bar 7→3 becomes
			// 3→7.
			i = 1;
			while (i <= B1i)
			{
				Ndep = checked((int)Math.Round(BB1[i, 1]));
				Nfin = checked((int)Math.Round(BB1[i, 2]));
				if (Ndep > Nfin)
				{
					BB1[i, 1] = Nfin;
					BB1[i, 2] = Ndep;
				}
				i = checked(i + 1);
			}

			Renum = 1;
            Renum_rdm();
			regenere();
			// AffiBetN is cleared between the two regenere calls, so the second redraw uses the
			// new setting.
			AffiBetN = 0;
			regenere();

			// Marks nodes, bars and direction as done, and disables the geometry buttons so the
			// converted model is not changed again from here.
			NoeudsFait = 1;
			BarresFait = 1;
			DirIsiFait = 1;
			Button307.Enabled = false;
			Button312.Enabled = false;
			Button313.Enabled = false;
			Button314.Visible = false;

			MSJfait();

			Button279.Text = "QUITTER";
			stockeisical();

			AideDO = "Aide_isical_supports.bmp";
			Aide();
			// Clicks on nodes are now read as supports.
			TypModif = "SUPPORTISI";
			StatusBarPanel1.Text = " Cliquer un NOEUD qui sera un SUPPORT FIXE ou GLISSANT ... ";
			StatusBarPanel2.Text = "";
			Question();
			return;
		}

		/// <summary>
		/// Reacts only to Enter (code 13): it reads the load case number and opens the panel
		/// showing that case's label Ccdo[Ncc].
		/// </summary>
		private void NumericUpDown93_KeyPress(object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			int cc;
			cc = Strings.Asc(e.KeyChar);
			if (cc == 13)
			{

				TypAffi = 0;

				Ncc = Convert.ToInt32(NumericUpDown93.Value);
				// Case 0 is ignored, and the panels stay as they were.
				if (Ncc == 0)
					return;

				Panel43.Visible = false;
				GroupBox94.Enabled = false;

				Button296.Visible = false;
				Label192.Visible = false;
				NumericUpDown74.Visible = false;
				Label193.Visible = false;

				Label190.Text = "Cas de charges N° " + Conversions.ToString(Ncc);
				TextBox17.Text = Ccdo[Ncc];
				Button410.Visible = true;
				Button411.Visible = true;
				Button412.Visible = true;
				Panel39.Visible = true;

				NomCasCharges();
				Label302.Text = NomCcDo;

				// In TypCal 0 (manual loading) the case label can be edited; in TypCal 1 it is
				// locked. Other values leave both controls as they were.
				if (TypCal == 0)
				{
					Label227.Visible = true;
					TextBox17.Enabled = true;
					TextBox17.Select();
				}
				if (TypCal == 1)
				{
					Label227.Visible = false;
					TextBox17.Enabled = false;
				}

				regenere();
			}
		}

		/// <summary>
		/// Opens the section editing panel, hides the load groups, and clears the per-bar markers
		/// for bars 1..B1i before redrawing.
		/// </summary>
		private void Button297_Click(object sender, System.EventArgs e)
		{
			TypAffi = 0;
			Panel43.Visible = false;
			GroupBox94.Enabled = false;

			GroupBox93.Visible = false;
			Button286.Enabled = false;
			Button413.Enabled = false;

			Panel38.Visible = true;
			ModiCarac = 1;
			j = 1;
			while (j <= B1i)
			{
				TB1modi[j] = 0;
				j = checked(j + 1);
			}
			regenere();
			NumericUpDown77.Focus();
			NumericUpDown77.Select(0, 20);

			AideDO = "Aide_isical_profils.bmp";
			Aide();

		}

		/// <summary>
		/// Changes the span length and, after confirmation, rescales the matching distributed loads
		/// by the ratio new/old.
		/// </summary>
		private void Button408_Click(object sender, System.EventArgs e)
		{
			bool saisieOk;

            if (TypCal == 0)
			{
				Interaction.MsgBox("Chargement fait en mode manuel... il n'y a pas de travée à modifier.", MsgBoxStyle.OkOnly, "Atomcad");
				return;
			}

            // A stored span of 0 stops here, before any panel is hidden, and this also keeps
            // CoeffTra from dividing by zero.
            if (Conversions.ToDouble(Module1.Hypodo[29]) == 0)
				return;

			TypAffi = 0;
			Panel43.Visible = false;
			GroupBox94.Enabled = false;

			AideDO = "Aide_isical_lgtravee.bmp";
			Aide();
            // Hypodo[29] holds the span divided by 1000 relative to the millimetres entered: "6"
            // gives TraOri 6000, and TraNew/1000 is written back.
            TraOri = Conversions.ToDouble(Module1.Hypodo[29]) * 1000;

            try {
				// Non-numeric input throws and lands in the catch, which restores the panel; 0
				// means leave. Values outside 100..30000 are refused.
				TraNew = Conversions.ToDouble(Interaction.InputBox("Ancienne travée Lg. " + Conversions.ToString(TraOri) + " , ENTRER la NOUVELLE LONGUEUR (0 pour sortir) : ", "Changer la longueur de la travée ", Conversions.ToString(0), -1, -1));
				saisieOk = TraNew != 0;
				if (saisieOk & (TraNew < 100 | TraNew > 30000))
				{
					Interaction.MsgBox(" de 100 à 30000 mm ", MsgBoxStyle.OkOnly, "Atomcad");
					saisieOk = false;
				}

            }
			catch (Exception)
			{
				PictureBox68.Visible = false;
				Panel43.Visible = true;
				return;
			}

			if (!saisieOk)
			{
				PictureBox68.Visible = false;
				Panel43.Visible = true;
				return;
			}

            Reponse = Interaction.MsgBox("CONFIRMATION pour RECALCULER TOUTES LES CHARGES avec cette travée Lg. " + Conversions.ToString(TraNew), MsgBoxStyle.YesNo | MsgBoxStyle.DefaultButton2, "RECALCUL des CHARGES pour travée de " + Conversions.ToString(TraOri) + " à " + Conversions.ToString(TraNew) + " :");
			if (Reponse == MsgBoxResult.Yes)
			{
				// Example: span 6000 changed to 7500 gives CoeffTra 1.25, so a load value of 150
				// becomes 187.5, which Math.Round to even turns into 188.
				CoeffTra = TraNew / TraOri;

				// CH1 stores each of the C4i loads as six values at q+1..q+6: q+1 indexes the case
				// in Ccdo, q+2 is a type code, q+3 is a bar number, and q+4 is the value that gets
				// scaled.
				q = 0;
				j = 1;
				while (j <= C4i)
				{
					Qdo = Ccdo[checked((int)Math.Round(CH1[checked((int)Math.Round(q + 1))]))];
					Q1do = Conversions.ToString(Qdo[0]);
					// Only loads in the case named "PERMAN." or in cases whose label starts with N
					// or V, and only types 8, 9 or 10, are scaled.
					if (Operators.CompareString(Qdo, "PERMAN.", false) == 0 | Operators.CompareString(Q1do, "N", false) == 0 | Operators.CompareString(Q1do, "V", false) == 0)
						if (CH1[checked((int)Math.Round(q + 2))] == 8 | CH1[checked((int)Math.Round(q + 2))] == 9 | CH1[checked((int)Math.Round(q + 2))] == 10)
							CH1[checked((int)Math.Round(q + 4))] = Math.Round(CH1[checked((int)Math.Round(q + 4))] * CoeffTra, 0);
					q = q + 6;
					j = checked(j + 1);
				}

                Module1.Hypodo[29] = Conversions.ToString(TraNew / 1000);
				stockeisical();
			}
			PictureBox68.Visible = false;
			Panel43.Visible = true;
			return;

		}

		/// <summary>
		/// Changes the purlin continuity coefficient, checked to lie between 0.75 and 1.25, and
		/// rescales the matching load values by the ratio new/old.
		/// </summary>
		private void Button409_Click(object sender, System.EventArgs e)
		{
			bool saisieOk;

            if (TypCal == 0)
			{
				Interaction.MsgBox("Chargement fait en mode manuel... il n'y a pas de coefficient de continuité à modifier.", MsgBoxStyle.OkOnly, "Atomcad");
				return;
			}

            if (Conversions.ToDouble(Module1.Hypodo[30]) == 0)
				return;

			TypAffi = 0;
			Panel43.Visible = false;
			GroupBox94.Enabled = false;
			AideDO = "Aide_isical_coeffpanne.bmp";
			Aide();

            TraOri = Conversions.ToDouble(Module1.Hypodo[30]);

			try
			{
				TraNew = Conversions.ToDouble(Interaction.InputBox("Ancien coefficient de continuité pannes = " + Conversions.ToString(TraOri) + " , ENTRER le NOUVEAU COEFFICIENT                   (0 pour sortir) : ", "Changer le Coefficient de continuité pannes ", Conversions.ToString(0), -1, -1));
				saisieOk = TraNew != 0;
				if (saisieOk & (TraNew < 0.75 | TraNew > 1.25))
				{
					Interaction.MsgBox(" de 0.75 à 1.25 ", MsgBoxStyle.OkOnly, "Atomcad");
					saisieOk = false;
				}
			}
			catch (Exception)
			{

				PictureBox68.Visible = false;
				Panel43.Visible = true;

				return;
			}

			if (!saisieOk)
			{
				PictureBox68.Visible = false;
				Panel43.Visible = true;
				return;
			}

            Reponse = Interaction.MsgBox("CONFIRMATION pour RECALCULER LES CHARGES TOITURE avec COEFFICIENT = " + Conversions.ToString(TraNew), MsgBoxStyle.YesNo | MsgBoxStyle.DefaultButton2, "RECALCUL des CHARGES pour COEFFICIENT " + Conversions.ToString(TraNew) + " à la place de " + Conversions.ToString(TraOri) + " :");
			if (Reponse == MsgBoxResult.Yes)
			{
				// Loads are scaled by a ratio rather than set to a value, so successive changes
				// compose: 1.0→1.25 multiplies by 1.25, then 1.25→1.1 by 0.88, giving 1.1 overall.
				CoeffTra = TraNew / TraOri;

				q = 0;
				j = 1;
                while (j <= C4i)
				{
					Qdo = Ccdo[checked((int)Math.Round(CH1[checked((int)Math.Round(q + 1))]))];
					Q1do = Conversions.ToString(Qdo[0]);
					// Qisi is the load's bar, whose two end nodes are compared in NN1 column 2
					// below.
					Qisi = CH1[checked((int)Math.Round(q + 3))];
					// Only types 9 and 10, in the same cases as the span change, and only on bars
					// whose two end nodes differ in NN1 column 2, are rescaled.
					if (Operators.CompareString(Qdo, "PERMAN.", false) == 0 | Operators.CompareString(Q1do, "N", false) == 0 | Operators.CompareString(Q1do, "V", false) == 0)
						if (CH1[checked((int)Math.Round(q + 2))] == 9 | CH1[checked((int)Math.Round(q + 2))] == 10)
							if (NN1[checked((int)Math.Round(BB1[checked((int)Math.Round(Qisi)), 1])), 2] != NN1[checked((int)Math.Round(BB1[checked((int)Math.Round(Qisi)), 2])), 2])
								CH1[checked((int)Math.Round(q + 4))] = Math.Round(CH1[checked((int)Math.Round(q + 4))] * CoeffTra, 0);
					q = q + 6;
					j = checked(j + 1);
				}

                Module1.Hypodo[30] = Conversions.ToString(TraNew);
				stockeisical();
			}
			PictureBox68.Visible = false;
			Panel43.Visible = true;
			return;

		}

		/// <summary>
		/// Sets the click mode so that the next bar picked shows its section through PipetteCarac.
		/// </summary>
		private void Button402_Click(object sender, System.EventArgs e)
		{

			PictureBox68.Visible = false;
			Question();
			TypModif = "PIPETBARREISI";
			StatusBarPanel1.Text = " Cliquer sur une BARRE pour en retrouver le PROFIL ...";
			StatusBarPanel2.Text = "";

		}

		/// <summary>
		/// Loads into the edit controls the section of bar q, which must be set before the call.
		/// CR1 column 7 selects the form: 1 table profile, 0 typed values, 2 and 3 dimensions.
		/// </summary>
		private void PipetteCarac()
		{
            // A bar with section index 0 has no section, so the controls are left unchanged.
            if (TB1[checked((int)Math.Round(q))] == 0)
				return;
            QC3 = checked((int)Math.Round(TB1[checked((int)Math.Round(q))]));

			// Every option group is hidden first, so only the group for the matching type is
			// shown; a type outside 0..3 leaves all of them hidden.
			CheckBox45.Checked = false;
			CheckBox50.Checked = false;
			CheckBox51.Checked = false;
			CheckBox46.Checked = false;
			GroupBox88.Visible = false;
			GroupBox89.Visible = false;
			GroupBox90.Visible = false;
			GroupBox91.Visible = false;
			GroupBox92.Enabled = false;
			Label208.Visible = false;
			NumericUpDown91.Visible = false;

			// Assigning a value outside a NumericUpDown's Minimum..Maximum throws
			// ArgumentOutOfRangeException.
			NumericUpDown75.Value = checked((decimal)CR1[QC3, 1]);
			NumericUpDown77.Value = checked((decimal)CR1[QC3, 12]);

			if (CR1[QC3, 7] == 1)
			{
                CheckBox45.Checked = true;
				GroupBox88.Visible = true;
				NumericUpDown76.Value = checked((decimal)CR1[QC3, 5]);

                // CR1 column 5 indexes TableauDeStruct, which supplies the profile name and,
                // below, its height.
                NomProfil = Module1.TableauDeStruct[checked((int)Math.Round(CR1[QC3, 5]))].nom;
				TextBox16.Text = NomProfil;

				NumericUpDown75.Value = checked((decimal)CR1[QC3, 1]);
				NumericUpDown77.Value = checked((decimal)CR1[QC3, 12]);

				// Column 8 equal to 1 or 2 enables RadioButton108 instead of 105. With 2,
				// RadioButton108 is checked; with 1, the choice between 103 and 104 comes from
				// comparing column 2 with column 10.
				if (CR1[QC3, 8] == 1 | CR1[QC3, 8] == 2)
				{
					RadioButton105.Enabled = false;
					RadioButton108.Enabled = true;
					RadioButton108.Checked = false;

					if (CR1[QC3, 8] == 2)
						RadioButton108.Checked = true;
					else
					{
						if (CR1[QC3, 2] > CR1[QC3, 10])
							RadioButton103.Checked = true;
						else
						{
							RadioButton104.Checked = true;
						}
					}
				}
				else
				{
					RadioButton105.Enabled = true;
					RadioButton108.Enabled = false;
					if (CR1[QC3, 13] == 1)
						RadioButton104.Checked = true;
					else
					{
						RadioButton103.Checked = true;
						// A nonzero column 6 selects RadioButton105. When column 14 equals the
						// table height, RadioButton106 is checked; otherwise RadioButton107 is
						// checked and the stored value is shown for editing.
						if (CR1[QC3, 6] != 0)
						{
                            Htpex = Module1.TableauDeStruct[checked((int)Math.Round(CR1[QC3, 5]))].hauteur;
							RadioButton105.Checked = true;
							GroupBox92.Enabled = true;
							if (CR1[QC3, 14] == Htpex)
								RadioButton106.Checked = true;
							else
							{
								RadioButton107.Checked = true;
								Label208.Visible = true;
								NumericUpDown91.Visible = true;
								NumericUpDown91.Value = checked((decimal)CR1[QC3, 14]);
							}
						}
					}
				}

				NumericUpDown76.Focus();
				NumericUpDown76.Select(0, 20);

			}

			// Type 0 copies the typed section values from columns 2, 3, 4, 9, 10 and 11.
			if (CR1[QC3, 7] == 0)
			{
                CheckBox50.Checked = true;
				GroupBox89.Visible = true;

				NumericUpDown75.Value = checked((decimal)CR1[QC3, 1]);
				NumericUpDown77.Value = checked((decimal)CR1[QC3, 12]);
				NumericUpDown78.Value = checked((decimal)CR1[QC3, 2]);
				NumericUpDown82.Value = checked((decimal)CR1[QC3, 3]);
				NumericUpDown79.Value = checked((decimal)CR1[QC3, 4]);
				NumericUpDown83.Value = checked((decimal)CR1[QC3, 9]);
				NumericUpDown80.Value = checked((decimal)CR1[QC3, 10]);
				NumericUpDown81.Value = checked((decimal)CR1[QC3, 11]);
			}

			// Type 2 reads its four dimensions from columns 16 to 19.
			if (CR1[QC3, 7] == 2)
			{
                CheckBox51.Checked = true;
				GroupBox91.Visible = true;

				NumericUpDown75.Value = checked((decimal)CR1[QC3, 1]);
				NumericUpDown77.Value = checked((decimal)CR1[QC3, 12]);
				NumericUpDown87.Value = checked((decimal)CR1[QC3, 16]);
				NumericUpDown88.Value = checked((decimal)CR1[QC3, 17]);
				NumericUpDown89.Value = checked((decimal)CR1[QC3, 18]);
				NumericUpDown90.Value = checked((decimal)CR1[QC3, 19]);
			}

			if (CR1[QC3, 7] == 3)
			{
                CheckBox46.Checked = true;
				GroupBox90.Visible = true;

				NumericUpDown84.Value = checked((decimal)CR1[QC3, 16]);
				NumericUpDown85.Value = checked((decimal)CR1[QC3, 17]);
				Hbois = CR1[QC3, 16];
				Lbois = CR1[QC3, 17];
				Poids = CR1[QC3, 9];
                // The density is the weight divided by the section area in thousandths: height
                // 200, width 100 and weight 10 give 10/(0.1×0.2) = 500.
                Dbois = Poids / ((Lbois / 1000) * (Hbois / 1000));
				NumericUpDown86.Value = checked((decimal)System.Math.Round(Dbois, 0));
			}
		}
	}
}
