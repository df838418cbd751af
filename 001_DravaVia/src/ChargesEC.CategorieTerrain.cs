/*
 * Drives a keyboard-led wind and terrain entry form. Pressing Enter in each numeric box stores its
 * value in a form field and moves focus to the next input. Each terrain button sets a roughness
 * length Zo, a minimum height Zmin and a fallback coefficient CezProvi, then calls B433a437.
 * B433a437 computes the exposure coefficient Cez from the height in NumericUpDown7, calls CalVent
 * and shows wind speed and pressure. Aide loads a help bitmap from the install's aide folder and
 * places it at the form's top-right corner.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia;

public partial class ChargesEC : Form
{
	private void NumericUpDown14_KeyPress(object sender, KeyPressEventArgs e)
	{
		int num = Strings.Asc(e.KeyChar);
		// Key code 13 is Enter, and every other key is ignored here.
		if (num == 13)
		{
			Hacro = Convert.ToDouble(NumericUpDown14.Value);
			// Lacro is twice Hacro, clamped to the range 5 to 15. For example, Hacro 4 gives 8,
			// Hacro 1 gives 5 and Hacro 10 gives 15.
			if (Hacro * 2.0 < 5.0)
			{
				Lacro = 5.0;
			}
			else
			{
				Lacro = Hacro * 2.0;
			}
			if (Lacro > 15.0)
			{
				Lacro = 15.0;
			}
			// mu2A is 200·Hacro/Sk rounded to 2 decimals, with a floor of 0.8. Above 1.6 it is
			// capped at 1.6 when TypVersant is 2.1, at 2.0 when it is 1.1 or 3.1, and left
			// uncapped for any other TypVersant.
			mu2A = Math.Round(200.0 * Hacro / Sk, 2);
			if (mu2A < 0.8)
			{
				mu2A = 0.8;
			}
			if (mu2A > 1.6)
			{
				if (Module1.TypVersant == 2.1)
				{
					mu2A = 1.6;
				}
				if (Module1.TypVersant == 1.1 || Module1.TypVersant == 3.1)
				{
					if (mu2A > 2.0)
					{
						mu2A = 2.0;
					}
				}
			}
			TextBox17.Text = Conversions.ToString(mu2A);
			TextBox20.Text = Conversions.ToString(Lacro);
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
	}

	private void Button10_Click(object sender, EventArgs e)
	{
		CarteVent carteVent = new CarteVent();
		carteVent.ShowDialog();
		// Clears the previous terrain results and disables GroupBox3. It is enabled again only
		// after Enter is pressed in NumericUpDown7.
		Label274.Text = "?";
		TextBox14.Text = "";
		TextBox15.Text = "";
		GroupBox3.Enabled = false;
		Label70.Text = Module1.Hypodo[24];
		VbDom = 0.0;
		NumericUpDown7.Focus();
		NumericUpDown7.Select(0, 20);
	}

	private void NumericUpDown7_KeyPress(object sender, KeyPressEventArgs e)
	{
		int num = Strings.Asc(e.KeyChar);
		if (num == 13)
		{
			AideDO2 = "Draleria_vent_terrain.bmp";
			Aide();
			GroupBox3.Enabled = true;
			// The height just entered becomes the default for NumericUpDown8.
			NumericUpDown8.Value = NumericUpDown7.Value;
			Label274.Text = "";
			TextBox14.Text = "";
			TextBox15.Text = "";
			Label44.Text = "";
			Label45.Text = "";
			TextBox10.Text = "";
			TextBox11.Text = "";
			Label26.Text = "";
			Button435.Focus();
		}
	}

	private void Button431_Click(object sender, EventArgs e)
	{
		AideDO2 = "Draleria_vent_terrain.bmp";
		Aide();
	}

	private void Button4_Click(object sender, EventArgs e)
	{
		AideDO2 = "Draleria_vent_Cez.bmp";
		Aide();
	}

	private void Button433_Click(object sender, EventArgs e)
	{
		Terrain = "0";
		Zo = 0.005;
		Zmin = 1.0;
		CezProvi = 0.0;
		B433a437();
	}

	private void Button434_Click(object sender, EventArgs e)
	{
		Terrain = "2";
		Zo = 0.05;
		Zmin = 2.0;
		CezProvi = 0.0;
		B433a437();
	}

	private void Button435_Click(object sender, EventArgs e)
	{
		Terrain = "3a";
		Zo = 0.2;
		Zmin = 5.0;
		CezProvi = 1.41;
		B433a437();
	}

	private void Button436_Click(object sender, EventArgs e)
	{
		Terrain = "3b";
		Zo = 0.5;
		Zmin = 9.0;
		CezProvi = 1.35;
		B433a437();
	}

	private void Button437_Click(object sender, EventArgs e)
	{
		Terrain = "4";
		Zo = 1.0;
		Zmin = 15.0;
		CezProvi = 1.29;
		B433a437();
	}

	private void B433a437()
	{
		Label274.Text = Terrain;
		TextBox14.Text = Conversions.ToString(Zo);
		TextBox15.Text = Conversions.ToString(Zmin);
		Z = Convert.ToDouble(NumericUpDown7.Value);
		// Heights at or below Zmin use Zmin in the profile formula.
		if (Z <= Zmin)
		{
			Zcal = Zmin;
		}
		else
		{
			Zcal = Z;
		}
		// Worked example for terrain 2 (Zo 0.05) at Z 10: Kr = 0.19. CrZ = 0.19·ln(200) ≈ 1.007.
		// Cez = 1.013·(1 + 7·0.19/1.007) ≈ 2.35.
		Kr = 0.19 * Math.Pow(Zo / 0.05, 0.07);
		CrZ = Kr * Math.Log(Zcal / Zo);
		Cez = Math.Pow(CrZ, 2.0) * (1.0 + 7.0 * (Kr / CrZ));
		Cez = Math.Round(Cez, 2);
		// For terrains 3a, 3b and 4, a height at or below Zmin replaces the computed value with
		// CezProvi. Terrains 0 and 2 keep the computed value because their CezProvi is 0.
		if (Z <= Zmin && CezProvi != 0.0)
		{
			Cez = CezProvi;
		}
		Label44.Text = Conversions.ToString(Cez);
		Label45.Text = "CrZ=" + Conversions.ToString(Math.Round(CrZ, 2));
		PictureBox68.Visible = false;
		qdo = Module1.Hypodo[24];
		// Z is set back to the raw height, not Zcal, before CalVent runs.
		Z = Convert.ToDouble(NumericUpDown7.Value);
		CalVent();
		TextBox10.Text = Conversions.ToString(Vb) + " m/s";
		q = Math.Round(Vb * 3.6, 1);
		Label26.Text = "( " + Conversions.ToString(q) + " km/h )";
		// The displayed speed is sqrt(Qpz·16.3) m/s converted to km/h. For example, Qpz 100 gives
		// sqrt(1630) ≈ 40.4 m/s, which rounds to 145 km/h.
		q = Math.Round(Math.Sqrt(Qpz * 16.3) * 3.6, 0);
		TextBox11.Text = Conversions.ToString(Math.Round(Qpz, 0)) + " kg/m2  (" + Conversions.ToString(q) + " km/h)";
		NumericUpDown8.Value = NumericUpDown7.Value;
		hEC = Convert.ToDouble(NumericUpDown7.Value);
		NumericUpDown9.Focus();
		NumericUpDown9.Select(0, 20);
	}

	private void NumericUpDown8_KeyPress(object sender, KeyPressEventArgs e)
	{
		int num = Strings.Asc(e.KeyChar);
		if (num == 13)
		{
			hEC = Convert.ToDouble(NumericUpDown8.Value);
			NumericUpDown9.Focus();
			NumericUpDown9.Select(0, 20);
		}
	}

	private void NumericUpDown9_KeyPress(object sender, KeyPressEventArgs e)
	{
		int num = Strings.Asc(e.KeyChar);
		if (num == 13)
		{
			PictureBox68.Visible = false;
			dEC = Convert.ToDouble(NumericUpDown9.Value);
			NumericUpDown11.Focus();
			NumericUpDown11.Select(0, 20);
		}
	}

	private void NumericUpDown11_KeyPress(object sender, KeyPressEventArgs e)
	{
		int num = Strings.Asc(e.KeyChar);
		if (num == 13)
		{
			bEC = Convert.ToDouble(NumericUpDown11.Value);
			Button2.Enabled = true;
			Button2.Focus();
		}
	}

	private void NumericUpDown7_ValueChanged(object sender, EventArgs e)
	{
		NumericUpDown8.Value = NumericUpDown7.Value;
	}

	private void Aide()
	{
		Point location;
		try
		{
			PictureBox68.Image = Image.FromFile((Module1.dossinstal + "\\aide\\" + AideDO2).Replace("\\", "/"));
			XpixOB2 = PictureBox68.Size.Width;
			YpixOB2 = PictureBox68.Size.Height;
			XpixOB3 = base.ClientSize.Width;
			// A checked subtraction that overflows throws, and the catch below handles it like a
			// missing image.
			PobLX2 = checked(XpixOB3 - XpixOB2);
			PobLY2 = 0;
			PictureBox68.Location = new Point(PobLX2, PobLY2);
			PictureBox68.Visible = true;
		}
		catch (Exception obj)
		{
			ProjectData.SetProjectError(obj);
			// A failed load only shows a message, and the cursor move below still happens.
			Interaction.MsgBox("Image '" + AideDO2 + "' de l'aide non trouvée ");
			ProjectData.ClearProjectError();
		}
		location = new Point(300, 200);
		// Cursor.Position uses screen coordinates, so the cursor jumps to a fixed screen point
		// whether or not the image loaded.
		Cursor.Position = location;
	}

	private void PictureBox68_MouseHover(object sender, EventArgs e)
	{
		// Hovering hides every help image except the Cez one, which stays visible.
		if (Operators.CompareString(AideDO2, "Draleria_vent_Cez.bmp", TextCompare: false) != 0)
		{
			PictureBox68.Visible = false;
		}
	}
}
