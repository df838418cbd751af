/*
 * Collects the load hypotheses for a building in this form: span, roofing and frame weights, a
 * snow zone with altitude, a wind region and the roof slopes. It then computes snow and wind
 * values and writes everything into the shared Module1.Hypodo string array. The Enter key moves
 * focus from field to field, and some steps also call Aide with a help image name. The roof slope
 * handlers fill the fields mu1G, mu1D and mu2N. Button2 reads those fields, checks that the form
 * is complete and writes the results. The form reports how it closed through Module1.ChargesFait,
 * so the caller must read it after the form closes.
 */
using System;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
	public partial class ChargesEC : Form
	{
		/// <summary>
		/// Runs when the form is activated and resets the layout each time. In seismic mode, the
		/// seismic altitude is copied into the altitude field and the building dimensions are
		/// unlocked. At a seismic altitude of 1000 or less, GroupBox7 is also disabled, because
		/// snow and wind are not used there.
		/// </summary>
		private void ChargesEC_activate(object sender, EventArgs e)
		{
			GroupBox7.Enabled = true;
			GroupBox8.Visible = true;
			PictureBox1.Visible = false;
			NumericUpDown8.Enabled = false;
			if (Module1.SismiqEnCours == 1)
			{
				NumericUpDown6.Value = new decimal(Module1.AltiSismiq);
				GroupBox8.Visible = false;
				PictureBox1.Location = new Point(296, 384);
				PictureBox1.Visible = true;
				NumericUpDown8.Enabled = true;
				if (Module1.AltiSismiq <= 1000)
				{
					GroupBox7.Enabled = false;
				}
			}
			if (Module1.MacroCHAencours == 1)
			{
				Button4.Visible = false;
			}
			else
			{
				Button4.Visible = true;
			}
			// Starts at -1. It changes only when Button5 (-11) or Button3 (1) closes the form, so
			// the caller can tell a cancel from a confirmed entry.
			Module1.ChargesFait = -1;
			// CompareString treats null as an empty string, so this is true when neither a snow
			// zone nor a wind region has been chosen yet. In that case the form starts at the span
			// field with the action buttons locked.
			if (Operators.CompareString(Module1.Hypodo[18], null, false) == 0 & Operators.CompareString(Module1.Hypodo[24], null, false) == 0)
			{
				NumericUpDown2.Focus();
				NumericUpDown2.Select(0, 20);
				Button2.Enabled = false;
				Button1.Enabled = false;
				Button3.Enabled = false;
				Label17.Text = "?";
				Label70.Text = "?";
			}
		}

		/// <summary>
		/// Closes the form without confirming, and sets the result code to -11.
		/// </summary>
		private void Button5_Click(object sender, EventArgs e)
		{
			Module1.ChargesFait = -11;
			base.Close();
		}

		/// <summary>
		/// Confirms the entry and closes the form. Button3 is enabled only after Button2 has passed
		/// all its checks.
		/// </summary>
		private void Button3_Click(object sender, EventArgs e)
		{
			Module1.ChargesFait = 1;
			base.Close();
		}

		/// <summary>
		/// Unlocks the form for editing: it goes back to the span field and disables the validate
		/// and confirm buttons until Button2 runs again.
		/// </summary>
		private void Button1_Click(object sender, EventArgs e)
		{
			PictureBox68.Visible = false;
			NumericUpDown2.Focus();
			NumericUpDown2.Select(0, 20);
			Button2.Enabled = false;
			Button1.Enabled = false;
			Button3.Enabled = false;
		}

		/// <summary>
		/// Validates the inputs and stores them in Hypodo. Any failed check shows a message and
		/// leaves Button3 disabled. Button1 is re-enabled on every path, so the user can always
		/// start editing again.
		/// </summary>
		private void Button2_Click(object sender, EventArgs e)
		{
			// The span is entered in millimetres and stored in metres, so 6000 is stored as 6. A
			// value outside 1 to 20 m only shows a warning and does not stop the save.
			Module1.Hypodo[29] = Conversions.ToString(NumericUpDown2.Value / 1000m);
			if (Conversion.Val(Module1.Hypodo[29]) < 1.0 | Conversion.Val(Module1.Hypodo[29]) > 20.0)
			{
				Interaction.MsgBox("Verifier la longueur de travée", MsgBoxStyle.OkOnly, null);
			}
			Module1.Hypodo[30] = Conversions.ToString(NumericUpDown3.Value);
			Module1.Hypodo[11] = TextBox2.Text;
			Module1.Hypodo[12] = Conversions.ToString(NumericUpDown4.Value);
			if (Conversions.ToDouble(Module1.Hypodo[12]) == 0.0)
			{
				Interaction.MsgBox("Il n'y a pas de poids de couverture !", MsgBoxStyle.OkOnly, null);
			}
			else
			{
				Module1.Hypodo[13] = Conversions.ToString(NumericUpDown10.Value);
				if (Conversions.ToDouble(Module1.Hypodo[13]) == 0.0)
				{
					Interaction.MsgBox("Il n'y a pas de poids d'ossature !", MsgBoxStyle.OkOnly, null);
				}
				else
				{
					Module1.Hypodo[14] = TextBox3.Text;
					Module1.Hypodo[15] = Conversions.ToString(NumericUpDown5.Value);
					Module1.Hypodo[16] = TextBox1.Text;
					Module1.Hypodo[17] = Conversions.ToString(NumericUpDown1.Value);
					bool valide = true;
					// Seismic mode at 1000 m or less skips snow and wind entirely and forces the
					// structural coefficient in Hypodo[67] to "1".
					if (Module1.SismiqEnCours == 1 & Module1.AltiSismiq <= 1000)
					{
						hEC = Convert.ToDouble(NumericUpDown8.Value);
						dEC = Convert.ToDouble(NumericUpDown9.Value);
						bEC = Convert.ToDouble(NumericUpDown11.Value);
						Module1.Hypodo[67] = "1";
					}
					else if (Operators.CompareString(Module1.Hypodo[18], "", false) == 0)
					{
						Interaction.MsgBox("Il n'y a pas de neige !", MsgBoxStyle.OkOnly, null);
						valide = false;
					}
					else if (mu1G == -1.0)
					{
						Interaction.MsgBox("Le groupe des Versants n'a pas été rempli !", MsgBoxStyle.OkOnly, null);
						valide = false;
					}
					else
					{
						Module1.Hypodo[19] = Conversions.ToString(NumericUpDown6.Value);
						Alti = Convert.ToDouble(NumericUpDown6.Value);
						qdo = Module1.Hypodo[18];
						// CalNeige reads the fields qdo and Alti, so both must be set before it is
						// called.
						CalNeige();
						Module1.Hypodo[20] = Conversions.ToString(Sk0);
						Module1.Hypodo[21] = Conversions.ToString(Sk);
						Module1.Hypodo[22] = Conversions.ToString(Sad);
						Module1.Hypodo[23] = Conversions.ToString(1);
						Module1.Hypodo[25] = Conversions.ToString(1);
						Module1.Hypodo[71] = Conversions.ToString(Module1.TypVersant);
						Module1.Hypodo[72] = Conversions.ToString(AgVG);
						Module1.Hypodo[73] = Conversions.ToString(mu1G);
						Module1.Hypodo[74] = Conversions.ToString(AgVD);
						Module1.Hypodo[75] = Conversions.ToString(mu1D);
						Module1.Hypodo[76] = Conversions.ToString(mu2N);
						Module1.Hypodo[77] = Conversions.ToString(Hacro);
						Module1.Hypodo[78] = Conversions.ToString(Lacro);
						Module1.Hypodo[79] = Conversions.ToString(mu2A);
						Module1.Hypodo[80] = Conversions.ToString(AntiGliss);
						Module1.Hypodo[81] = Conversions.ToString(NoueCentre);
						Module1.Hypodo[82] = Conversions.ToString(DebToit);
						Module1.Hypodo[83] = Conversions.ToString(SeToit);
						// Seismic mode above 1000 m keeps the snow results but skips the wind step
						// and sets the coefficient to "1".
						if (Module1.SismiqEnCours == 1)
						{
							hEC = Convert.ToDouble(NumericUpDown8.Value);
							dEC = Convert.ToDouble(NumericUpDown9.Value);
							bEC = Convert.ToDouble(NumericUpDown11.Value);
							Module1.Hypodo[67] = "1";
						}
						else if (Operators.CompareString(Module1.Hypodo[24], "", false) == 0)
						{
							Interaction.MsgBox("Il n'y a pas de vent !", MsgBoxStyle.OkOnly, null);
							valide = false;
						}
						else
						{
							qdo = Module1.Hypodo[24];
							Z = Convert.ToDouble(NumericUpDown7.Value);
							// CalVent uses the current value of the Cez field. Qpz is only as
							// valid as whatever set Cez before this call.
							CalVent();
							Module1.Hypodo[31] = Conversions.ToString(Vb);
							Module1.Hypodo[32] = Conversions.ToString(CrZ);
							Module1.Hypodo[33] = Conversions.ToString(1);
							Module1.Hypodo[34] = Conversions.ToString(Z);
							Module1.Hypodo[35] = Terrain;
							Module1.Hypodo[36] = Conversions.ToString(Qb);
							// An empty Label44 is taken to mean that no Cez coefficient has been
							// determined, and it blocks the save.
							if (Operators.CompareString(Label44.Text, "", false) == 0)
							{
								Interaction.MsgBox("Il n'y a pas de coefficient Cez !", MsgBoxStyle.OkOnly, null);
								valide = false;
							}
							else
							{
								Module1.Hypodo[37] = Conversions.ToString(Cez);
								Module1.Hypodo[38] = Conversions.ToString(Qpz);
								Module1.Hypodo[39] = Conversions.ToString(Zo);
								Module1.Hypodo[40] = Conversions.ToString(Zmin);
								Module1.Hypodo[67] = Conversions.ToString(NumericUpDown16.Value);
								hEC = Convert.ToDouble(NumericUpDown8.Value);
								dEC = Convert.ToDouble(NumericUpDown9.Value);
								bEC = Convert.ToDouble(NumericUpDown11.Value);
								// On the full wind path all three building dimensions must be
								// non-zero. The seismic paths skip this check.
								if (hEC == 0.0 | dEC == 0.0 | bEC == 0.0)
								{
									Interaction.MsgBox("Il y a des dimensions du bâtiment nulles", MsgBoxStyle.OkOnly, null);
									valide = false;
								}
							}
						}
					}
					if (valide)
					{
						Module1.Hypodo[61] = Conversions.ToString(hEC);
						Module1.Hypodo[62] = Conversions.ToString(dEC);
						Module1.Hypodo[63] = Conversions.ToString(bEC);
						// Any structural coefficient other than exactly "1" is accepted, but the
						// user is shown its value.
						if (Operators.CompareString(Module1.Hypodo[67], "1", false) != 0)
						{
							Interaction.MsgBox("Nous notons que vous avez mis un Coeff. STRUCTURAL égal à " + Module1.Hypodo[67], MsgBoxStyle.OkOnly, null);
						}
						Button3.Enabled = true;
						Button3.Focus();
					}
				}
			}
			Button1.Enabled = true;
		}

		/// <summary>
		/// Sets the basic wind speed from the region code in qdo, then computes Qb and Qpz. The
		/// codes are compared as text with Conversions.ToString(1.0) through
		/// Conversions.ToString(5.0). A code that matches none of them leaves Vb0 as it was set by
		/// the previous call.
		/// </summary>
		private void CalVent()
		{
			string text = qdo;
			if (Operators.CompareString(text, Conversions.ToString(1.0), false) == 0)
			{
				Vb0 = 22.0;
			}
			else if (Operators.CompareString(text, Conversions.ToString(2.0), false) == 0)
			{
				Vb0 = 24.0;
			}
			else if (Operators.CompareString(text, Conversions.ToString(3.0), false) == 0)
			{
				Vb0 = 26.0;
			}
			else if (Operators.CompareString(text, Conversions.ToString(4.0), false) == 0)
			{
				Vb0 = 28.0;
			}
			else if (Operators.CompareString(text, Conversions.ToString(5.0), false) == 0)
			{
				// VbDom is kept between calls. The user is asked for it only while it is still 0,
				// and later calls reuse the value already entered.
				if (VbDom == 0.0)
				{
					// The loop asks again when the entry is 0, outside 10–40 m/s, or cannot be
					// converted to a number. It exits only with a value in that range.
					while (true)
					{
						try
						{
							VbDom = Conversions.ToDouble(Interaction.InputBox("Guadeloupe=36, Guyane=17, Martinique=32, Réunion=34 m/s : ", "Département DOM : ", Conversions.ToString(VbDom), -1, -1));
							if (VbDom == 0.0)
							{
								continue;
							}
							if (VbDom < 10.0 | VbDom > 40.0)
							{
								Interaction.MsgBox(" de 10 à 40 m/s ", MsgBoxStyle.OkOnly, null);
								continue;
							}
						}
						catch (Exception ex)
						{
							ProjectData.SetProjectError(ex);
							ProjectData.ClearProjectError();
							continue;
						}
						break;
					}
				}
				Vb0 = VbDom;
			}
			Vb = Vb0;
			Rho = 1.225;
			// Qb is computed from Vb with the fixed density value 1.225 and then divided by 10.
			// For example, Vb = 24 gives 0.5 × 1.225 × 576 / 10 = 35.28.
			Qb = 0.5 * Rho * Math.Pow(Vb, 2.0) / 10.0;
			// Qpz is Cez times Qb, rounded to one decimal place.
			Qpz = Math.Round(Cez * Qb, 1);
		}

		/// <summary>
		/// Sets Sk0 and Sad from the zone code in qdo, then adds an altitude increase that depends
		/// on Alti to get Sk. A code outside the listed zones leaves Sk0 and Sad as they were set
		/// by the previous call.
		/// </summary>
		private void CalNeige()
		{
			string text = qdo;
			if (Operators.CompareString(text, "A1", false) == 0)
			{
				Sk0 = 45.0;
				Sad = 0.0;
			}
			else if (Operators.CompareString(text, "A2", false) == 0)
			{
				Sk0 = 45.0;
				Sad = 100.0;
			}
			else if (Operators.CompareString(text, "B1", false) == 0)
			{
				Sk0 = 55.0;
				Sad = 100.0;
			}
			else if (Operators.CompareString(text, "B2", false) == 0)
			{
				Sk0 = 55.0;
				Sad = 135.0;
			}
			else if (Operators.CompareString(text, "C1", false) == 0)
			{
				Sk0 = 65.0;
				Sad = 0.0;
			}
			else if (Operators.CompareString(text, "C2", false) == 0)
			{
				Sk0 = 65.0;
				Sad = 135.0;
			}
			else if (Operators.CompareString(text, "D", false) == 0)
			{
				Sk0 = 90.0;
				Sad = 180.0;
			}
			else if (Operators.CompareString(text, "E", false) == 0)
			{
				Sk0 = 140.0;
				Sad = 0.0;
			}
			// The altitude bands meet without a jump. At 500, the first formula gives DeltaS1 =
			// 0.1 × 500 − 20 = 30, and the next band gives 0.15 × 500 − 45 = 30. Above 2000, no
			// band matches and the DeltaS values from the previous call are kept.
			if (Alti <= 200.0)
			{
				DeltaS1 = 0.0;
				DeltaS2 = 0.0;
			}
			if (Alti > 200.0 & Alti <= 500.0)
			{
				DeltaS1 = 0.1 * Alti - 20.0;
				DeltaS2 = 0.15 * Alti - 30.0;
			}
			if (Alti > 500.0 & Alti <= 1000.0)
			{
				DeltaS1 = 0.15 * Alti - 45.0;
				DeltaS2 = 0.35 * Alti - 130.0;
			}
			if (Alti > 1000.0 & Alti <= 2000.0)
			{
				DeltaS1 = 0.35 * Alti - 245.0;
				DeltaS2 = 0.7 * Alti - 480.0;
			}
			// Zone E uses the steeper DeltaS2 curve. For example, B1 at 400 m gives Sk = 55 + (0.1
			// × 400 − 20) = 75.
			if (Operators.CompareString(qdo, "E", false) == 0)
			{
				Sk = Sk0 + DeltaS2;
			}
			else
			{
				Sk = Sk0 + DeltaS1;
			}
			Sk = Math.Round(Sk, 0);
		}

		/// <summary>
		/// Each KeyPress handler reacts only to Enter (character code 13) and moves focus to the
		/// next input field.
		/// </summary>
		private void NumericUpDown2_KeyPress(object sender, KeyPressEventArgs e)
		{
			int num = Strings.Asc(e.KeyChar);
			if (num == 13)
			{
				AideDO2 = "Aide_isical_conti.bmp";
				Aide();
				NumericUpDown3.Focus();
				NumericUpDown3.Select(0, 20);
			}
		}

		private void Button6_Click(object sender, EventArgs e)
		{
			AideDO2 = "Aide_isical_conti.bmp";
			Aide();
			NumericUpDown3.Focus();
			NumericUpDown3.Select(0, 20);
		}

		private void NumericUpDown3_KeyPress(object sender, KeyPressEventArgs e)
		{
			int num = Strings.Asc(e.KeyChar);
			if (num == 13)
			{
				PictureBox68.Visible = false;
				AideDO2 = "Aide_isical_poidscou.bmp";
				Aide();
				TextBox2.Focus();
				AideDO2 = "Aide_isical_poidscou.bmp";
				Aide();
			}
		}

		private void Button7_Click(object sender, EventArgs e)
		{
			AideDO2 = "Aide_isical_poidscou.bmp";
			Aide();
			TextBox2.Focus();
		}

		private void TextBox2_KeyPress(object sender, KeyPressEventArgs e)
		{
			int num = Strings.Asc(e.KeyChar);
			if (num == 13)
			{
				NumericUpDown4.Focus();
				NumericUpDown4.Select(0, 20);
			}
		}

		private void NumericUpDown4_KeyPress(object sender, KeyPressEventArgs e)
		{
			int num = Strings.Asc(e.KeyChar);
			if (num == 13)
			{
				PictureBox68.Visible = false;
				AideDO2 = "Aide_isical_poidsoss.bmp";
				Aide();
				NumericUpDown10.Focus();
				NumericUpDown10.Select(0, 20);
			}
		}

		private void Button9_Click(object sender, EventArgs e)
		{
			AideDO2 = "Aide_isical_poidsoss.bmp";
			Aide();
			NumericUpDown10.Focus();
			NumericUpDown10.Select(0, 20);
		}

		private void NumericUpDown10_KeyPress(object sender, KeyPressEventArgs e)
		{
			int num = Strings.Asc(e.KeyChar);
			if (num == 13)
			{
				PictureBox68.Visible = false;
				TextBox3.Focus();
			}
		}

		private void TextBox3_KeyPress(object sender, KeyPressEventArgs e)
		{
			int num = Strings.Asc(e.KeyChar);
			if (num == 13)
			{
				PictureBox68.Visible = false;
				NumericUpDown5.Focus();
				NumericUpDown5.Select(0, 20);
			}
		}

		private void NumericUpDown5_KeyPress(object sender, KeyPressEventArgs e)
		{
			int num = Strings.Asc(e.KeyChar);
			if (num == 13)
			{
				TextBox1.Focus();
			}
		}

		private void TextBox1_KeyPress(object sender, KeyPressEventArgs e)
		{
			int num = Strings.Asc(e.KeyChar);
			if (num == 13)
			{
				NumericUpDown1.Focus();
				NumericUpDown1.Select(0, 20);
			}
		}

		/// <summary>
		/// Enter on the last weight field chooses the next step. In low-altitude seismic mode it
		/// skips snow and goes to the building height with a default of 10. Otherwise it clears the
		/// whole slope group and sets mu1G back to -1, so Button2 will refuse the form until the
		/// slopes are entered again.
		/// </summary>
		private void NumericUpDown1_KeyPress(object sender, KeyPressEventArgs e)
		{
			int num = Strings.Asc(e.KeyChar);
			if (num == 13)
			{
				if (Module1.SismiqEnCours == 1 && Module1.AltiSismiq <= 1000)
				{
					NumericUpDown8.Value = 10m;
					NumericUpDown8.Focus();
					NumericUpDown8.Select(0, 20);
				}
				else
				{
					Button8.Focus();
					NumericUpDown12.Value = decimal.Zero;
					NumericUpDown13.Value = decimal.Zero;
					NumericUpDown14.Value = decimal.Zero;
					NumericUpDown13.Visible = true;
					NumericUpDown14.Visible = true;
					CheckBox1.Checked = false;
					CheckBox2.Checked = false;
					CheckBox3.Checked = false;
					CheckBox1.Enabled = false;
					CheckBox2.Enabled = false;
					CheckBox3.Enabled = false;
					TextBox16.Text = "";
					TextBox17.Text = "";
					TextBox18.Text = "";
					TextBox19.Text = "";
					TextBox20.Text = "";
					TextBox17.Visible = true;
					TextBox18.Visible = true;
					TextBox19.Visible = true;
					TextBox20.Visible = true;
					Label39.Visible = true;
					Label36.Visible = true;
					Label38.Visible = true;
					Label37.Visible = true;
					Label40.Visible = true;
					Label41.Visible = true;
					GroupBox11.Text = "1 versant / 2 versants / versants multiples";
					GroupBox11.Enabled = false;
					AgVG = 0.0;
					AgVD = 0.0;
					mu1G = -1.0;
					mu1D = 0.0;
					AgN = 0.0;
					mu2N = 0.0;
					mu2A = 0.0;
					Hacro = 0.0;
					Lacro = 0.0;
					AntiGliss = 0.0;
					NoueCentre = 0.0;
					DebToit = 0.0;
					SeToit = 0.0;
					// The slope type is read only while its selector is visible. Otherwise
					// Module1.TypVersant keeps its previous value, and GB11 uses that value to lay
					// out the group.
					if (NumericUpDown15.Visible)
					{
						Module1.TypVersant = Convert.ToDouble(NumericUpDown15.Value);
					}
				}
			}
		}

		/// <summary>
		/// Opens CarteNeige as a modal dialog. After it closes, the form shows the current value of
		/// Hypodo[18] and moves to the altitude field.
		/// </summary>
		private void Button8_Click(object sender, EventArgs e)
		{
			CarteNeige carteNeige = new CarteNeige();
			carteNeige.ShowDialog();
			Label17.Text = Module1.Hypodo[18];
			NumericUpDown6.Focus();
			NumericUpDown6.Select(0, 20);
		}

		private void NumericUpDown6_KeyPress(object sender, KeyPressEventArgs e)
		{
			int num = Strings.Asc(e.KeyChar);
			if (num == 13)
			{
				qdo = Module1.Hypodo[18];
				Alti = Convert.ToDouble(NumericUpDown6.Value);
				// Shows a warning when seismic mode is active and the altitude typed here is 1000
				// m or less. The snow values are still computed.
				if (Module1.SismiqEnCours == 1 && Alti <= 1000.0)
				{
					Interaction.MsgBox("IL Y A UN PROBLEME entre l'altitude sismique demandée >1000m et celle que vous venez de définir ! ", MsgBoxStyle.OkOnly, null);
				}
				CalNeige();
				TextBox4.Text = Conversions.ToString(Sk0) + " Kg/m2";
				Label11.Text = "Neige à + " + Conversions.ToString(Alti) + " m  (Sk)";
				TextBox5.Text = Conversions.ToString(Sk) + " Kg/m2";
				TextBox6.Text = Conversions.ToString(Sad) + " Kg/m2";
				GB11();
				AideDO2 = "EIsical_AngleVersant.bmp";
				Aide();
			}
		}

		private void Button11_Click(object sender, EventArgs e)
		{
			AideDO2 = "EIsical_AngleVersant.bmp";
			Aide();
			NumericUpDown12.Focus();
			NumericUpDown12.Select(0, 20);
		}

		/// <summary>
		/// Recomputes the snow values each time the altitude changes. Because GB11 runs at the end,
		/// every change also moves focus to the first slope-angle field.
		/// </summary>
		private void NumericUpDown6_ValueChanged(object sender, EventArgs e)
		{
			qdo = Module1.Hypodo[18];
			Alti = Convert.ToDouble(NumericUpDown6.Value);
			CalNeige();
			TextBox4.Text = Conversions.ToString(Sk0) + " Kg/m2";
			Label11.Text = "Neige à + " + Conversions.ToString(Alti) + " m  (Sk)";
			TextBox5.Text = Conversions.ToString(Sk) + " Kg/m2";
			TextBox6.Text = Conversions.ToString(Sad) + " Kg/m2";
			GB11();
		}

		/// <summary>
		/// Lays out the slope group from TypVersant. The rounded value gives the number of slopes
		/// (1, 2 or 3). A type with a decimal part, such as 1.1 or 2.1, rounds to the same number
		/// but keeps the NumericUpDown14 row visible, while the whole number hides that row.
		/// </summary>
		private void GB11()
		{
			GroupBox11.Text = Module1.Hypodo[70];
			if (Math.Round(Module1.TypVersant, 0) == 1.0)
			{
				Label34.Text = "Angle du versant en °";
				NumericUpDown13.Visible = false;
				Label39.Visible = false;
				TextBox19.Visible = false;
				TextBox18.Visible = false;
				Label38.Visible = false;
				Label37.Visible = false;
				if (Module1.TypVersant == 1.0)
				{
					NumericUpDown14.Visible = false;
					Label36.Visible = false;
					TextBox17.Visible = false;
					TextBox20.Visible = false;
					Label40.Visible = false;
					Label41.Visible = false;
				}
			}
			if (Math.Round(Module1.TypVersant, 0) == 2.0)
			{
				Label34.Text = "Angle versant gauche °";
				Label39.Text = "Angle versant droite °";
				TextBox18.Visible = false;
				Label37.Visible = false;
				if (Module1.TypVersant == 2.0)
				{
					NumericUpDown14.Visible = false;
					Label36.Visible = false;
					TextBox17.Visible = false;
					TextBox20.Visible = false;
					Label40.Visible = false;
					Label41.Visible = false;
				}
			}
			if (Math.Round(Module1.TypVersant, 0) == 3.0)
			{
				Label34.Text = "Angle versant gauche °";
				Label39.Text = "Angle versant droite °";
				if (Module1.TypVersant == 3.0)
				{
					NumericUpDown14.Visible = false;
					Label36.Visible = false;
					TextBox17.Visible = false;
					TextBox20.Visible = false;
					Label40.Visible = false;
					Label41.Visible = false;
				}
			}
			GroupBox11.Enabled = true;
			NumericUpDown12.Focus();
			NumericUpDown12.Select(0, 20);
		}

		/// <summary>
		/// Converts the left slope angle into mu1G. It is 0.8 up to 30°, falls in a straight line
		/// to 0 at 60°, and is 0 beyond that. For example, 45° gives 0.8 × 15 / 30 = 0.4. At
		/// exactly 30° or 60°, both branches that apply give the same value.
		/// </summary>
		private void NumericUpDown12_KeyPress(object sender, KeyPressEventArgs e)
		{
			int num = Strings.Asc(e.KeyChar);
			if (num == 13)
			{
				AgVG = Convert.ToDouble(NumericUpDown12.Value);
				if (Math.Round(Module1.TypVersant, 0) == 1.0 | Math.Round(Module1.TypVersant, 0) == 2.0 | Math.Round(Module1.TypVersant, 0) == 3.0)
				{
					// A slope under 5° only triggers the two warning messages. The angle is still
					// accepted and used.
					if (Math.Abs(AgVG) < 5.0)
					{
						Interaction.MsgBox("Normalement pour ce type de bâtiment l'angle du versant doit être de 5° minimum ...", MsgBoxStyle.OkOnly, null);
						Interaction.MsgBox("... sinon on vous dira plus loin que le bâtiment sera considéré comme type 'TERRASSE'", MsgBoxStyle.OkOnly, null);
					}
				}
				if (AgVG <= 30.0)
				{
					mu1G = 0.8;
				}
				if (AgVG >= 30.0 & AgVG <= 60.0)
				{
					mu1G = Math.Round(0.8 * (60.0 - AgVG) / 30.0, 2);
				}
				if (AgVG >= 60.0)
				{
					mu1G = 0.0;
				}
				if (Math.Round(Module1.TypVersant, 0) == 1.0)
				{
					TextBox16.Text = Conversions.ToString(mu1G);
					if (Module1.TypVersant == 1.0)
					{
						PictureBox68.Visible = false;
						if (Module1.SismiqEnCours == 1)
						{
							NumericUpDown8.Value = 10m;
							NumericUpDown8.Focus();
							NumericUpDown8.Select(0, 20);
						}
						else
						{
							Button10.Focus();
						}
					}
					if (Module1.TypVersant == 1.1)
					{
						NumericUpDown14.Focus();
						NumericUpDown14.Select(0, 20);
					}
				}
				// For two or three slopes, the right-slope field is pre-filled with the left angle
				// before focus moves to it.
				if (Math.Round(Module1.TypVersant, 0) == 2.0 | Math.Round(Module1.TypVersant, 0) == 3.0)
				{
					TextBox16.Text = Conversions.ToString(mu1G);
					NumericUpDown13.Value = new decimal(AgVG);
					NumericUpDown13.Focus();
					NumericUpDown13.Select(0, 20);
					return;
				}
			}
		}

		/// <summary>
		/// Computes mu1D from the right slope angle, using the same curve as mu1G. For three slopes
		/// it also computes mu2N from the mean of the two angles. That value rises from 0.8 at 0°
		/// to 1.6 at 30°: for example, a mean of 15° gives 0.8 + 0.8 × 15 / 30 = 1.2.
		/// </summary>
		private void NumericUpDown13_KeyPress(object sender, KeyPressEventArgs e)
		{
			int num = Strings.Asc(e.KeyChar);
			if (num == 13)
			{
				AgVD = Convert.ToDouble(NumericUpDown13.Value);
				if (AgVD <= 30.0)
				{
					mu1D = 0.8;
				}
				if (AgVD >= 30.0 & AgVD <= 60.0)
				{
					mu1D = Math.Round(0.8 * (60.0 - AgVD) / 30.0, 2);
				}
				if (AgVD >= 60.0)
				{
					mu1D = 0.0;
				}
				TextBox19.Text = Conversions.ToString(mu1D);
				if (Math.Round(Module1.TypVersant, 0) == 3.0)
				{
					AgN = (AgVG + AgVD) / 2.0;
					if (AgN <= 30.0)
					{
						mu2N = Math.Round(0.8 + 0.8 * AgN / 30.0, 2);
					}
					if (AgN >= 30.0 & AgN <= 60.0)
					{
						mu2N = 1.6;
					}
					if (AgN >= 60.0)
					{
						mu2N = 0.0;
					}
					TextBox18.Text = Conversions.ToString(mu2N);
				}
				// Types 2.1 and 3.1 go on to the NumericUpDown14 row. Other types go to Button10,
				// or in seismic mode to the building height with a default of 10.
				if (Module1.TypVersant == 2.1 | Module1.TypVersant == 3.1)
				{
					NumericUpDown14.Focus();
					NumericUpDown14.Select(0, 20);
				}
				else
				{
					PictureBox68.Visible = false;
					Button10.Focus();
					if (Module1.SismiqEnCours == 1)
					{
						NumericUpDown8.Value = 10m;
						NumericUpDown8.Focus();
						NumericUpDown8.Select(0, 20);
						return;
					}
				}
			}
		}
	}
}
