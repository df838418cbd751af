using System;
using System.Drawing;
using System.Windows.Forms;
using System.Drawing.Drawing2D;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.VisualBasic;
using System.Resources;
namespace DravaVia
{
	public partial class Form1 : System.Windows.Forms.Form
	{

    /// <summary>
    /// Colour table read by index: columns 1, 2 and 3 of a row go to Color.FromArgb as red, green
    /// and blue, so they must stay within 0 to 255. Row 0 is never read here, because an index of 0
    /// means no colour.
    /// </summary>
    double[,] rgbstand = new double[1557,4];

		/// <summary>
		/// Slots 1 to 8 are filled from MemDo columns 87 to 94; slot 1 is a flag, and slots 2 to 6
		/// and 8 are rgbstand indexes.
		/// </summary>
		double[] TypCalepi = new double[11];
		/// <summary>
		/// Slots 1 to 10 hold plan numbers read from MemDo columns 77 to 86; slot 0 is not used
		/// here.
		/// </summary>
		double[] ListePlan = new double[13];

		/// <summary>
		/// One row per stored view and one column per setting, all kept as text; rows 0 to 46 and
		/// columns 0 to 160 are valid. Row 41 also receives the print columns of the view being
		/// read.
		/// </summary>
		string[,] MemDo = new string[47,161];
		/// <summary>
		/// Records which view row LiMemDo last loaded.
		/// </summary>
		double VueRelue;

		/// <summary>
		/// Every read uses the row Math.Round(MemVue), which rounds halves to even, so MemVue 2.5
		/// reads row 2 and 3.5 reads row 4. A result outside 0 to 46 makes the first array access
		/// throw.
		/// </summary>
		private void LiMemDo()
		{

			//vue actuelle en memoire
			VueRelue = MemVue;
			typdess = MemDo[(int) (Math.Round(MemVue)), 1];
			Xtotmm = Conversions.ToDouble(MemDo[(int) (Math.Round(MemVue)), 2]);
			
			TextBox3.Text = Conversions.ToString(Xtotmm);
			
			//if is plan
			if (String.CompareOrdinal(typdess, "PLAN") == 0)
			{
				// Columns 3 to 7 have the same layout for every view type; typdess only chooses
				// which field set receives them, and the other sets keep their earlier values. A
				// type other than the five tested strings loads none of them.
				rapixP = Conversions.ToDouble(MemDo[(int) (Math.Round(MemVue)), 3]);
				XgmmP = Conversions.ToDouble(MemDo[(int) (Math.Round(MemVue)), 4]);
				XdmmP = Conversions.ToDouble(MemDo[(int) (Math.Round(MemVue)), 5]);
				YhmmP = Conversions.ToDouble(MemDo[(int) (Math.Round(MemVue)), 6]);
				YbmmP = Conversions.ToDouble(MemDo[(int) (Math.Round(MemVue)), 7]);
			}
			
			//if is long
			if (String.CompareOrdinal(typdess, "LONG") == 0)
			{
				rapixL = Conversions.ToDouble(MemDo[(int) (Math.Round(MemVue)), 3]);
				XgmmL = Conversions.ToDouble(MemDo[(int) (Math.Round(MemVue)), 4]);
				XdmmL = Conversions.ToDouble(MemDo[(int) (Math.Round(MemVue)), 5]);
				YhmmL = Conversions.ToDouble(MemDo[(int) (Math.Round(MemVue)), 6]);
				YbmmL = Conversions.ToDouble(MemDo[(int) (Math.Round(MemVue)), 7]);
			}
			
			//if is trans
			if (String.CompareOrdinal(typdess, "TRANS") == 0)
			{
				rapixT = Conversions.ToDouble(MemDo[(int) (Math.Round(MemVue)), 3]);
				XgmmT = Conversions.ToDouble(MemDo[(int) (Math.Round(MemVue)), 4]);
				XdmmT = Conversions.ToDouble(MemDo[(int) (Math.Round(MemVue)), 5]);
				YhmmT = Conversions.ToDouble(MemDo[(int) (Math.Round(MemVue)), 6]);
				YbmmT = Conversions.ToDouble(MemDo[(int) (Math.Round(MemVue)), 7]);
			}
			
			//if is qq
			if (String.CompareOrdinal(typdess, "QQ") == 0)
			{
				rapixQ = Conversions.ToDouble(MemDo[(int) (Math.Round(MemVue)), 3]);
				XgmmQ = Conversions.ToDouble(MemDo[(int) (Math.Round(MemVue)), 4]);
				XdmmQ = Conversions.ToDouble(MemDo[(int) (Math.Round(MemVue)), 5]);
				YhmmQ = Conversions.ToDouble(MemDo[(int) (Math.Round(MemVue)), 6]);
				YbmmQ = Conversions.ToDouble(MemDo[(int) (Math.Round(MemVue)), 7]);
				// Only QQ views also carry three points of three coordinates each, read from
				// columns 141 to 149 in x, y, z order.
				QQ1x = Conversions.ToDouble(MemDo[(int) (Math.Round(MemVue)), 141]);
				QQ1y = Conversions.ToDouble(MemDo[(int) (Math.Round(MemVue)), 142]);
				QQ1z = Conversions.ToDouble(MemDo[(int) (Math.Round(MemVue)), 143]);
				QQ2x = Conversions.ToDouble(MemDo[(int) (Math.Round(MemVue)), 144]);
				QQ2y = Conversions.ToDouble(MemDo[(int) (Math.Round(MemVue)), 145]);
				QQ2z = Conversions.ToDouble(MemDo[(int) (Math.Round(MemVue)), 146]);
				QQ3x = Conversions.ToDouble(MemDo[(int) (Math.Round(MemVue)), 147]);
				QQ3y = Conversions.ToDouble(MemDo[(int) (Math.Round(MemVue)), 148]);
				QQ3z = Conversions.ToDouble(MemDo[(int) (Math.Round(MemVue)), 149]);
			}
			
			//if is 3D
			if (String.CompareOrdinal(typdess, "3D") == 0)
			{
				rapixS = Conversions.ToDouble(MemDo[(int) (Math.Round(MemVue)), 3]);
				XgmmS = Conversions.ToDouble(MemDo[(int) (Math.Round(MemVue)), 4]);
				XdmmS = Conversions.ToDouble(MemDo[(int) (Math.Round(MemVue)), 5]);
				YhmmS = Conversions.ToDouble(MemDo[(int) (Math.Round(MemVue)), 6]);
				YbmmS = Conversions.ToDouble(MemDo[(int) (Math.Round(MemVue)), 7]);
			}

			//conical data
			conique = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 9])));
			// The eye settings in columns 10 to 13 load only for a 3D view with conique equal to
			// 1. Assigning a NumericUpDown a value outside its Minimum and Maximum throws, so
			// stored values must fit those bounds; B28 runs after all four controls are set.
			if (conique == 1 & String.CompareOrdinal(typdess, "3D") == 0)
			{
				Doeil = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 10])));
				Hoeil = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 11])));
				Aoeil = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 12])));
				Rott = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 13])));
				NumericUpDown67.Value = Doeil;
				NumericUpDown68.Value = Hoeil;
				NumericUpDown69.Value = Aoeil;
				NumericUpDown70.Value = Rott;
				B28();
			}
			
			//grid data
			grid = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 15])));
			NumericUpDown1.Value = grid;
			
			//points
			PointsVus = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 16])));
			LignesVues = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 24])));
			if (PointsVus == 1 & LignesVues == 1)
				RadioButton1.Checked = true;
			if (PointsVus == 0 & LignesVues == 1)
				RadioButton2.Checked = true;
			if (PointsVus == 0 & LignesVues == 0)
				RadioButton61.Checked = true;
			
			//Edges
			Edge2 = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 17])));
			// Any nonzero value counts as set, so 2 checks RadioButton12 just as 1 does; the same
			// holds for Edge1, Cote3dVu and PasPointi below.
			if (Edge2 == 0)
				RadioButton11.Checked = true;
			else
				RadioButton12.Checked = true;
			Edge1 = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 18])));
			if (Edge1 == 0)
				RadioButton14.Checked = true;
			else
				RadioButton13.Checked = true;
			
			//View3D
			Cote3dVu = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 19])));
			if (Cote3dVu == 1)
				RadioButton10.Checked = true;
			else
				RadioButton9.Checked = true;
			//3D axis
			CotaVue3Dpasvu = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 20])));
			if (CotaVue3Dpasvu == 1)
				RadioButton18.Checked = true;
			else
				RadioButton17.Checked = true;
			
			//Projection
			PexFilaire = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 21])));
			// A value other than 0, 1 or 2 leaves the current projection button unchanged;
			// likewise a background value above 4 selects nothing below.
			if (PexFilaire == 0)
				RadioButton58.Checked = true;
			if (PexFilaire == 1)
				RadioButton41.Checked = true;
			if (PexFilaire == 2)
				RadioButton42.Checked = true;
			
			//Pointillized line
			PasPointi = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 22])));
			if (PasPointi == 0)
				RadioButton73.Checked = true;
			else
				RadioButton72.Checked = true;
			
			//Background display
			AffiRepBa = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 23])));
			if (AffiRepBa == 0)
				RadioButton78.Checked = true;
			if (AffiRepBa == 1)
				RadioButton79.Checked = true;
			if (AffiRepBa == 2)
				RadioButton91.Checked = true;
			if (AffiRepBa == 3)
				RadioButton92.Checked = true;
			if (AffiRepBa == 4)
				RadioButton93.Checked = true;
			
			//Full display
			FullPex = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 25])));
			// Backslashes in the path are turned into forward slashes before Image.FromFile, which
			// throws if the bitmap file is absent.
			if (FullPex == 1)
				Button262.Image = Image.FromFile((Module1.dossinstal + "\\aide\\vb_full1.bmp").Replace("\\", "/"));
			else
				Button262.Image = Image.FromFile((Module1.dossinstal + "\\aide\\vb_full0.bmp").Replace("\\", "/"));
			
			//Cliping window
			Cliping = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 28])));
			// When Cliping is not 1, the eight clip fields keep whatever they held before this
			// call. Pixel corners are rounded to integers, while the millimetre corners from
			// columns 33 to 36 keep their fractions.
			if (Cliping == 1)
			{
				cliX1 = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 29])));
				cliY1 = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 30])));
				cliX2 = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 31])));
				cliY2 = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 32])));
				cliX1mm = Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 33]);
				cliY1mm = Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 34]);
				cliX2mm = Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 35]);
				cliY2mm = Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 36]);
			}
			
			//cutting window data
			Tranche = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 40])));
			// Only Tranche is shown in a control; the other cut values go straight into fields,
			// and Button61_bis is called once all of them, including the 3D ones, are in place.
			NumericUpDown17.Value = Tranche;
			TrancheV = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 41])));
			Niveaub = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 42])));
			Niveauh = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 43])));
			TrancheH = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 44])));
			Longbas = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 45])));
			Longhaut = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 46])));
			TrancheT = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 47])));
			Largau = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 48])));
			Lardroi = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 49])));
			TrancheV3D = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 50])));
			// The 3D columns are not read in order: TrancheH3D and TrancheT3D come from 51 and 52,
			// while levels and lengths come from 53 to 58.
			Niveaub3D = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 53])));
			Niveauh3D = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 54])));
			TrancheH3D = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 51])));
			Longbas3D = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 55])));
			Longhaut3D = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 56])));
			TrancheT3D = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 52])));
			Largau3D = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 57])));
			Lardroi3D = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 58])));
			Button61_bis();
			
			//graphic links
			CacheCoul = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 59])));
			VoitCoul = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 60])));
			// A colour index of 0 shows the text Rien on a light grey button; any other index
			// paints the button from that rgbstand row, so index 5 uses rgbstand[5,1] to
			// rgbstand[5,3]. rb1 to rb3 are reused by both swatches.
			if (CacheCoul == 0)
			{
				Button226.Text = "Rien";
				Button226.BackColor = Color.LightGray;
			}
			else
			{
				rb1 = (int) (Math.Round(rgbstand[CacheCoul, 1]));
				rb2 = (int) (Math.Round(rgbstand[CacheCoul, 2]));
				rb3 = (int) (Math.Round(rgbstand[CacheCoul, 3]));
				Button226.BackColor = Color.FromArgb(rb1, rb2, rb3);
				Button226.Text = "";
			}
			if (VoitCoul == 0)
			{
				Button227.Text = "Rien";
				Button227.BackColor = Color.LightGray;
			}
			else
			{
				rb1 = (int) (Math.Round(rgbstand[VoitCoul, 1]));
				rb2 = (int) (Math.Round(rgbstand[VoitCoul, 2]));
				rb3 = (int) (Math.Round(rgbstand[VoitCoul, 3]));
				Button227.BackColor = Color.FromArgb(rb1, rb2, rb3);
				Button227.Text = "";
			}
			
			Plancot = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 65])));
			// liCo3s is called only after Plancot has been set from column 65.
			liCo3s();
			//envoi

			FullPex = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 68])));
			// Column 68 is read into FullPex after column 25, so both FullPex and the button image
			// end up following column 68.
			if (FullPex == 1)
				Button262.Image = Image.FromFile((Module1.dossinstal + "\\aide\\vb_full1.bmp").Replace("\\", "/"));
			else
				Button262.Image = Image.FromFile((Module1.dossinstal + "\\aide\\vb_full0.bmp").Replace("\\", "/"));
			if (Conversions.ToDouble(MemDo[(int) (Math.Round(MemVue)), 69]) == 1)
				CheckBox24.Checked = true;
			else
				CheckBox24.Checked = false;
			if (Conversions.ToDouble(MemDo[(int) (Math.Round(MemVue)), 70]) == 1)
				CheckBox26.Checked = true;
			else
				CheckBox26.Checked = false;
			
			//Repere Calepinage
			VueCalepi = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 73])));
			if (VueCalepi == 1)
			{
				SelecPlan = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 74])));
				ListePlan1 = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 76])));
				// The selection is applied only when the count from column 76 is nonzero; a count
				// above 10 is capped so ListePlan indexes and columns stay within 77 to 86, so a
				// stored 14 reads just 10 plans.
				if (ListePlan1 != 0)
				{
					if (ListePlan1 > 10)
						ListePlan1 = 10;
					for (i = 1; i <= ListePlan1; i++)
						ListePlan[i] = Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 76 + i]);
					for (i = 1; i <= 8; i++)
						TypCalepi[i] = Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 86 + i]);
					// Each nonzero colour slot checks its box and paints its picture box from the
					// rgbstand row of that rounded index; a zero slot only clears the box and
					// leaves the picture colour as it was.
					if (TypCalepi[1] == 1) CheckBox8.Checked = true; else CheckBox8.Checked = false;
					if (TypCalepi[2] == 0) CheckBox9.Checked = false; else { CheckBox9.Checked = true; RR = (int) (Math.Round(rgbstand[(int) (Math.Round(TypCalepi[2])), 1])); VV = (int) (Math.Round(rgbstand[(int) (Math.Round(TypCalepi[2])), 2])); BB = (int) (Math.Round(rgbstand[(int) (Math.Round(TypCalepi[2])), 3])); PictureBox61.BackColor = Color.FromArgb(RR, VV, BB);}
					if (TypCalepi[3] == 0) CheckBox10.Checked = false; else { CheckBox10.Checked = true; RR = (int) (Math.Round(rgbstand[(int) (Math.Round(TypCalepi[3])), 1])); VV = (int) (Math.Round(rgbstand[(int) (Math.Round(TypCalepi[3])), 2])); BB = (int) (Math.Round(rgbstand[(int) (Math.Round(TypCalepi[3])), 3])); PictureBox62.BackColor = Color.FromArgb(RR, VV, BB);}
					if (TypCalepi[4] == 0) CheckBox16.Checked = false; else { CheckBox16.Checked = true; RR = (int) (Math.Round(rgbstand[(int) (Math.Round(TypCalepi[4])), 1])); VV = (int) (Math.Round(rgbstand[(int) (Math.Round(TypCalepi[4])), 2])); BB = (int) (Math.Round(rgbstand[(int) (Math.Round(TypCalepi[4])), 3])); PictureBox63.BackColor = Color.FromArgb(RR, VV, BB);}
					if (TypCalepi[5] == 0) CheckBox17.Checked = false; else { CheckBox17.Checked = true; RR = (int) (Math.Round(rgbstand[(int) (Math.Round(TypCalepi[5])), 1])); VV = (int) (Math.Round(rgbstand[(int) (Math.Round(TypCalepi[5])), 2])); BB = (int) (Math.Round(rgbstand[(int) (Math.Round(TypCalepi[5])), 3])); PictureBox64.BackColor = Color.FromArgb(RR, VV, BB);}
					if (TypCalepi[6] == 0) CheckBox18.Checked = false; else { CheckBox18.Checked = true; RR = (int) (Math.Round(rgbstand[(int) (Math.Round(TypCalepi[6])), 1])); VV = (int) (Math.Round(rgbstand[(int) (Math.Round(TypCalepi[6])), 2])); BB = (int) (Math.Round(rgbstand[(int) (Math.Round(TypCalepi[6])), 3])); PictureBox65.BackColor = Color.FromArgb(RR, VV, BB);}
					if (TypCalepi[8] == 0) CheckBox19.Checked = false; else { CheckBox19.Checked = true; RR = (int) (Math.Round(rgbstand[(int) (Math.Round(TypCalepi[8])), 1])); VV = (int) (Math.Round(rgbstand[(int) (Math.Round(TypCalepi[8])), 2])); BB = (int) (Math.Round(rgbstand[(int) (Math.Round(TypCalepi[8])), 3])); PictureBox66.BackColor = Color.FromArgb(RR, VV, BB);}
					
					OssaBardVu = (int) (Math.Round(Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 95])));
					if (OssaBardVu == 0)
						RadioButton81.Checked = true;
					else
						RadioButton80.Checked = true;
					
					// The button and labels then show the selection as active, and Label124 lists
					// the plans, so plans 3 and 7 give "Plans : 3- 7- ". SelecPlan is forced to 1
					// whatever column 74 held.
					Button229.Visible = true;
					Button229.Text = "Desactiver";
					Label68.Text = "Une sélection existe, ACTIVE";
					Qdo = "Plans : ";
					for (i = 1; i <= ListePlan1; i++)
						Qdo = Qdo + Conversions.ToString(ListePlan[i]) + "- ";
					Label124.Text = Qdo;
					SelecPlan = 1;
				}
			}
			
			//grille de rendu
			MemImprime = Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 100]);
			// Print settings are restored only when column 100 is 1. A zero in column 105 marks
			// the set as unusable: a message asks for the settings to be redone and MemImprime is
			// reset to 0.
			if (MemImprime == 1)
			{
				
				//Evite le bug déclenché par le Cheeta3D
				if (Conversion.Val(MemDo[(int) (Math.Round(MemVue)), 105]) == 0)
				{
					Interaction.MsgBox("BUG concernant les paramètres d'impression qui ne sont pas reconnus... les refaire !", MsgBoxStyle.Information, "Dorvivel");
					MemImprime = 0;
				}
				else
				{
					// Otherwise columns 101 to 133 of the current row are copied into row 41, and
					// MemVueImpr records which view they came from. When the current row is itself
					// 41, the copy changes nothing.
					for (i = 101; i <= 133; i++)
						MemDo[41, i] = MemDo[(int) (Math.Round(MemVue)), i];
					MemVueImpr = MemVue;
				}
			}
		}
	}
}
