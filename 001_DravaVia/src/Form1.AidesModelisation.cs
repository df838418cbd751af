/*
 * Lets the user add helper pieces to a frame model, held as rows of the Pex table. A radio button
 * per piece kind sets StyleBar, SensBar and PotOuPou, recaptions the two numeric inputs and the
 * start/end fields, and moves focus to Button252. The pick buttons set TypModif or TypSaisie and a
 * status-bar prompt, so the user's next click on the drawing supplies a member or point.
 * SRbutton256 builds a piece; Button257 withdraws the last one, and Button258 withdraws it and
 * rebuilds it. Button259 and EnchainePannes copy the rows listed in SerieBar into new rows with
 * new start and end coordinates.
 */
using System;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
namespace DravaVia
{
	public partial class Form1 : Form
	{









		/// <summary>
		/// Row count that Button257 restores into Pex1 when withdrawing a piece of style 8 or
		/// above; nothing in this file writes it.
		/// </summary>
		private int Pex1sos;


		/// <summary>
		/// StyleDep and StyleFin are zeroed by SRbt249 and by both clicks of Button259, together
		/// with the captions Label155 and Label156.
		/// </summary>
		private int StyleDep;

		private int StyleFin;

		/// <summary>
		/// Set by VerifEtRens; Button259 copies the series only when it is nonzero.
		/// </summary>
		private int ok;

		/// <summary>
		/// 2 for pieces laid along X or Y (styles 1 to 3 and 8 to 19), 1 for the upright styles 4
		/// to 7.
		/// </summary>
		private int PotOuPou;

		/// <summary>
		/// Cleared to 0 when Button250 closes Panel36.
		/// </summary>
		private int MenuPanel36;

		/// <summary>
		/// 1 when the piece's start and end are X values, 2 when they are Y values; the handlers
		/// for styles 4 to 7 leave it unchanged.
		/// </summary>
		private int SensBar;

		/// <summary>
		/// Piece kind set by the radio buttons: 1 for panne, 2 and 3 for lisse on the south/east or
		/// north/west side, 4 to 7 for montant, 8 to 11 fenetre, 12 to 15 porte, 16 and 17 porstab,
		/// 18 and 19 croixV.
		/// </summary>
		private int StyleBar;

		private int SaisirSuite;

		/// <summary>
		/// Number of valid entries in SerieBar; every radio handler clears it, and Button257 and
		/// Button258 lower it by one when they withdraw the last piece.
		/// </summary>
		private int SerieBar1;

		/// <summary>
		/// 0 before Button259's first click, 1 once that click has locked the panel for choosing a
		/// destination.
		/// </summary>
		private int Bt259;

		/// <summary>
		/// Set to 1 by Button258 just before it calls SRbutton256, and back to 0 by SRbt249.
		/// </summary>
		private int Bt258;


		/// <summary>
		/// 1-based list of Pex row numbers, stored as doubles and rounded when read, whose rows
		/// Button259 and EnchainePannes copy; SerieBar1 says how many entries count.
		/// </summary>
		private double[] SerieBar;

		/// <summary>
		/// Bx1, By1, Bx2 and By2 are the start and end coordinates Button259 writes into each copy:
		/// the X pair when SensBar is 1, the Y pair otherwise; this file never sets them.
		/// </summary>
		private double Bx1;

		private double By1;

		private double Bx2;

		private double By2;

		/// <summary>
		/// DepX and FinX are the X start and end given to every row EnchainePannes adds; it saves
		/// them into DepPa and FinPa afterwards.
		/// </summary>
		private double DepX;

		private double FinX;

		private double Posi;

		/// <summary>
		/// Zeroed by SRbt249; Button257 and Button258 subtract NumericUpDown72's value from it when
		/// the piece they withdraw is style 1.
		/// </summary>
		private double PosiPanne;

		private double DepPa;

		private double FinPa;

		/// <summary>
		/// Returns the panel to its first state. It clears every kind radio button and caption,
		/// zeroes the series and both numeric inputs, and re-enables the two choice groups. It
		/// disables Button256, 257, 258, 259 and 261, and puts Button259's text and Bt259 back for
		/// a first click.
		/// </summary>
		private void SRbt249()
		{
			Label155.Text = "";
			Label156.Text = "";
			StyleDep = 0;
			StyleFin = 0;
			SaisirSuite = 0;
			PosiPanne = 0.0;
			SerieBar1 = 0;
			MacroIndep = 0.0;
			RadioButton54.Checked = false;
			RadioButton142.Checked = false;
			RadioButton48.Checked = false;
			RadioButton53.Checked = false;
			RadioButton55.Checked = false;
			RadioButton56.Checked = false;
			RadioButton143.Checked = false;
			RadioButton144.Checked = false;
			RadioButton57.Checked = false;
			RadioButton60.Checked = false;
			RadioButton62.Checked = false;
			RadioButton71.Checked = false;
			RadioButton145.Checked = false;
			RadioButton146.Checked = false;
			RadioButton147.Checked = false;
			RadioButton148.Checked = false;
			RadioButton149.Checked = false;
			RadioButton150.Checked = false;
			RadioButton151.Checked = false;
			RadioButton152.Checked = false;
			RadioButton153.Checked = false;
			RadioButton154.Checked = false;
			RadioButton158.Checked = false;
			RadioButton159.Checked = false;
			GroupBox78.Enabled = true;
			GroupBox138.Enabled = true;
			// GroupBox127 stays disabled until a kind is chosen; every radio handler enables it.
			GroupBox127.Enabled = false;
			NumericUpDown71.Value = 0m;
			NumericUpDown71.Enabled = false;
			Label159.Text = "";
			NumericUpDown72.Value = 0m;
			NumericUpDown72.Enabled = false;
			Label160.Text = "";
			GroupBox77.Enabled = false;
			Button256.Text = "SAISIR cet élément";
			Button256.Enabled = false;
			Button257.Enabled = false;
			Button258.Enabled = false;
			Bt258 = 0;
			Button259.Text = "Dupliquer cette série";
			Button259.Enabled = false;
			Bt259 = 0;
			Button261.Enabled = false;
		}

		/// <summary>
		/// Styles 8 to 19 (windows, doors, portal frames, crosses): their dimensions are asked
		/// once the style is chosen, with MacroIndep 1, and SRbutton256 places the piece between
		/// the two members picked.
		/// </summary>
		private void SRdimAides()
		{
			MacroIndep = 1.0;
			// Example: StyleBar 13 fails the first test and passes StyleBar < 16, so SRdimPORTE
			// runs; 19 fails all three tests and reaches SRdimCROIXVER.
			if (StyleBar < 12) SRdimFENETRE();
			else if (StyleBar < 16) SRdimPORTE();
			else if (StyleBar < 18) SRdimPORSTAB();
			else SRdimCROIXVER();
			// These kinds leave NumericUpDown72 captionless and do not enable it, so Enter in it
			// may not be available to enable Button256; it is enabled here instead.
			Button256.Enabled = true;
		}

		/// <summary>
		/// Style 1 along X, with both numeric inputs enabled; the other handlers follow the same
		/// pattern with their own style, direction and captions.
		/// </summary>
		private void RadioButton54_CheckedChanged(object sender, EventArgs e)
		{
			// Only a newly checked button sets state; the button being unchecked raises this event
			// too and runs just the tail below.
			if (RadioButton54.Checked)
			{
				AideDO = "Aide_panne_L.bmp";
				Aide();
				StyleBar = 1;
				SensBar = 1;
				PotOuPou = 2;
				NumericUpDown71.Enabled = true;
				Label159.Text = "Haut panne / sur traverse";
				NumericUpDown72.Enabled = true;
				Label160.Text = "Posi panne / haut de pente";
				GroupBox127.Enabled = true;
				Label153.Text = "Départ X";
				Label158.Text = "Arrivée X";
			}
			// The tail runs on check and on uncheck, so changing kind drops any series in progress
			// and disables Button257, 259 and 261.
			SerieBar1 = 0;
			Button257.Enabled = false;
			Button259.Enabled = false;
			Button261.Enabled = false;
			Button252.Focus();
		}

		private void RadioButton142_CheckedChanged(object sender, EventArgs e)
		{
			if (RadioButton142.Checked)
			{
				// Style 1 along Y: start and end become Y values.
				AideDO = "Aide_panne_T.bmp";
				Aide();
				StyleBar = 1;
				SensBar = 2;
				PotOuPou = 2;
				NumericUpDown71.Enabled = true;
				Label159.Text = "Haut panne / sur traverse";
				NumericUpDown72.Enabled = true;
				Label160.Text = "Posi panne / haut de pente";
				GroupBox127.Enabled = true;
				Label153.Text = "Départ Y";
				Label158.Text = "Arrivée Y";
			}
			SerieBar1 = 0;
			Button257.Enabled = false;
			Button259.Enabled = false;
			Button261.Enabled = false;
			Button252.Focus();
		}

		private void RadioButton55_CheckedChanged(object sender, EventArgs e)
		{
			if (RadioButton55.Checked)
			{
				// Style 2 along X, positioned on the south side.
				AideDO = "Aide_lisse_L.bmp";
				Aide();
				StyleBar = 2;
				SensBar = 1;
				PotOuPou = 2;
				NumericUpDown71.Enabled = true;
				Label159.Text = "Position Y au SUD";
				NumericUpDown72.Enabled = true;
				Label160.Text = "Niveau lisse";
				GroupBox127.Enabled = true;
				Label153.Text = "Départ X";
				Label158.Text = "Arrivée X";
			}
			SerieBar1 = 0;
			Button257.Enabled = false;
			Button259.Enabled = false;
			Button261.Enabled = false;
			Button252.Focus();
		}

		private void RadioButton148_CheckedChanged(object sender, EventArgs e)
		{
			if (RadioButton148.Checked)
			{
				// Style 9 along X; NumericUpDown72 keeps its current enabled state with its
				// caption cleared, and SRdimAides runs last, after the captions are set.
				AideDO = "Aide_fenetre_L.bmp";
				Aide();
				StyleBar = 9;
				SensBar = 1;
				PotOuPou = 2;
				NumericUpDown71.Enabled = true;
				Label159.Text = "Position Y au SUD";
				Label160.Text = "";
				GroupBox127.Enabled = true;
				Label153.Text = "Départ X";
				Label158.Text = "Arrivée X";
				SRdimAides();
			}
			SerieBar1 = 0;
			Button257.Enabled = false;
			Button259.Enabled = false;
			Button261.Enabled = false;
			Button252.Focus();
		}

		private void RadioButton146_CheckedChanged(object sender, EventArgs e)
		{
			if (RadioButton146.Checked)
			{
				// Style 11 along Y, east side.
				AideDO = "Aide_fenetre_T.bmp";
				Aide();
				StyleBar = 11;
				SensBar = 2;
				PotOuPou = 2;
				NumericUpDown71.Enabled = true;
				Label159.Text = "Position X à l'EST";
				Label160.Text = "";
				GroupBox127.Enabled = true;
				Label153.Text = "Départ Y";
				Label158.Text = "Arrivée Y";
				SRdimAides();
			}
			SerieBar1 = 0;
			Button257.Enabled = false;
			Button259.Enabled = false;
			Button261.Enabled = false;
			Button252.Focus();
		}

		private void RadioButton149_CheckedChanged(object sender, EventArgs e)
		{
			if (RadioButton149.Checked)
			{
				// Style 13 along X, south side.
				AideDO = "Aide_porte_L.bmp";
				Aide();
				StyleBar = 13;
				SensBar = 1;
				PotOuPou = 2;
				NumericUpDown71.Enabled = true;
				Label159.Text = "Position Y au SUD";
				Label160.Text = "";
				GroupBox127.Enabled = true;
				Label153.Text = "Départ X";
				Label158.Text = "Arrivée X";
				SRdimAides();
			}
			SerieBar1 = 0;
			Button257.Enabled = false;
			Button259.Enabled = false;
			Button261.Enabled = false;
			Button252.Focus();
		}

		private void RadioButton151_CheckedChanged(object sender, EventArgs e)
		{
			if (RadioButton151.Checked)
			{
				// Style 15 along Y, east side.
				AideDO = "Aide_porte_T.bmp";
				Aide();
				StyleBar = 15;
				SensBar = 2;
				PotOuPou = 2;
				NumericUpDown71.Enabled = true;
				Label159.Text = "Position X à l'EST";
				Label160.Text = "";
				GroupBox127.Enabled = true;
				Label153.Text = "Départ Y";
				Label158.Text = "Arrivée Y";
				SRdimAides();
			}
			SerieBar1 = 0;
			Button257.Enabled = false;
			Button259.Enabled = false;
			Button261.Enabled = false;
			Button252.Focus();
		}

		private void RadioButton154_CheckedChanged(object sender, EventArgs e)
		{
			if (RadioButton154.Checked)
			{
				// Style 16 along X.
				AideDO = "Aide_porstab_L.bmp";
				Aide();
				StyleBar = 16;
				SensBar = 1;
				PotOuPou = 2;
				NumericUpDown71.Enabled = true;
				Label159.Text = "Position Y";
				Label160.Text = "";
				GroupBox127.Enabled = true;
				Label153.Text = "Départ X";
				Label158.Text = "Arrivée X";
				SRdimAides();
			}
			SerieBar1 = 0;
			Button257.Enabled = false;
			Button259.Enabled = false;
			Button261.Enabled = false;
			Button252.Focus();
		}

		private void RadioButton159_CheckedChanged(object sender, EventArgs e)
		{
			if (RadioButton159.Checked)
			{
				// Style 17 along Y.
				AideDO = "Aide_porstab_T.bmp";
				Aide();
				StyleBar = 17;
				SensBar = 2;
				PotOuPou = 2;
				NumericUpDown71.Enabled = true;
				Label159.Text = "Position X";
				Label160.Text = "";
				GroupBox127.Enabled = true;
				Label153.Text = "Départ Y";
				Label158.Text = "Arrivée Y";
				SRdimAides();
			}
			SerieBar1 = 0;
			Button257.Enabled = false;
			Button259.Enabled = false;
			Button261.Enabled = false;
			Button252.Focus();
		}

		private void RadioButton153_CheckedChanged(object sender, EventArgs e)
		{
			if (RadioButton153.Checked)
			{
				// Style 18 along X.
				AideDO = "Aide_croixV_L.bmp";
				Aide();
				StyleBar = 18;
				SensBar = 1;
				PotOuPou = 2;
				NumericUpDown71.Enabled = true;
				Label159.Text = "Position Y";
				Label160.Text = "";
				GroupBox127.Enabled = true;
				Label153.Text = "Départ X";
				Label158.Text = "Arrivée X";
				SRdimAides();
			}
			SerieBar1 = 0;
			Button257.Enabled = false;
			Button259.Enabled = false;
			Button261.Enabled = false;
			Button252.Focus();
		}

		private void RadioButton158_CheckedChanged(object sender, EventArgs e)
		{
			if (RadioButton158.Checked)
			{
				// Style 19 along Y.
				AideDO = "Aide_croixV_T.bmp";
				Aide();
				StyleBar = 19;
				SensBar = 2;
				PotOuPou = 2;
				NumericUpDown71.Enabled = true;
				Label159.Text = "Position X";
				Label160.Text = "";
				GroupBox127.Enabled = true;
				Label153.Text = "Départ Y";
				Label158.Text = "Arrivée Y";
				SRdimAides();
			}
			SerieBar1 = 0;
			Button257.Enabled = false;
			Button259.Enabled = false;
			Button261.Enabled = false;
			Button252.Focus();
		}

		private void RadioButton144_CheckedChanged(object sender, EventArgs e)
		{
			if (RadioButton144.Checked)
			{
				// Style 2 along Y, east side.
				AideDO = "Aide_lisse_T.bmp";
				Aide();
				StyleBar = 2;
				SensBar = 2;
				PotOuPou = 2;
				NumericUpDown71.Enabled = true;
				Label159.Text = "Position X à l'EST";
				NumericUpDown72.Enabled = true;
				Label160.Text = "Niveau lisse";
				GroupBox127.Enabled = true;
				Label153.Text = "Départ Y";
				Label158.Text = "Arrivée Y";
			}
			SerieBar1 = 0;
			Button257.Enabled = false;
			Button259.Enabled = false;
			Button261.Enabled = false;
			Button252.Focus();
		}

		private void RadioButton56_CheckedChanged(object sender, EventArgs e)
		{
			if (RadioButton56.Checked)
			{
				// Style 3 along X, north side.
				AideDO = "Aide_lisse_L.bmp";
				Aide();
				StyleBar = 3;
				SensBar = 1;
				PotOuPou = 2;
				NumericUpDown71.Enabled = true;
				Label159.Text = "Position Y au NORD";
				NumericUpDown72.Enabled = true;
				Label160.Text = "Niveau lisse";
				GroupBox127.Enabled = true;
				Label153.Text = "Départ X";
				Label158.Text = "Arrivée X";
			}
			SerieBar1 = 0;
			Button257.Enabled = false;
			Button259.Enabled = false;
			Button261.Enabled = false;
			Button252.Focus();
		}

		private void RadioButton147_CheckedChanged(object sender, EventArgs e)
		{
			if (RadioButton147.Checked)
			{
				// Style 8 along X, north side.
				AideDO = "Aide_fenetre_L.bmp";
				Aide();
				StyleBar = 8;
				SensBar = 1;
				PotOuPou = 2;
				NumericUpDown71.Enabled = true;
				Label159.Text = "Position Y au NORD";
				Label160.Text = "";
				GroupBox127.Enabled = true;
				Label153.Text = "Départ X";
				Label158.Text = "Arrivée X";
				SRdimAides();
			}
			SerieBar1 = 0;
			Button257.Enabled = false;
			Button259.Enabled = false;
			Button261.Enabled = false;
			Button252.Focus();
		}

		private void RadioButton145_CheckedChanged(object sender, EventArgs e)
		{
			if (RadioButton145.Checked)
			{
				// Style 10 along Y, west side.
				AideDO = "Aide_fenetre_T.bmp";
				Aide();
				StyleBar = 10;
				SensBar = 2;
				PotOuPou = 2;
				NumericUpDown71.Enabled = true;
				Label159.Text = "Position X à l'OUEST";
				Label160.Text = "";
				GroupBox127.Enabled = true;
				Label153.Text = "Départ Y";
				Label158.Text = "Arrivée Y";
				SRdimAides();
			}
			SerieBar1 = 0;
			Button257.Enabled = false;
			Button259.Enabled = false;
			Button261.Enabled = false;
			Button252.Focus();
		}

		private void RadioButton150_CheckedChanged(object sender, EventArgs e)
		{
			if (RadioButton150.Checked)
			{
				// Style 12 along X, north side.
				AideDO = "Aide_porte_L.bmp";
				Aide();
				StyleBar = 12;
				SensBar = 1;
				PotOuPou = 2;
				NumericUpDown71.Enabled = true;
				Label159.Text = "Position Y au NORD";
				Label160.Text = "";
				GroupBox127.Enabled = true;
				Label153.Text = "Départ X";
				Label158.Text = "Arrivée X";
				SRdimAides();
			}
			SerieBar1 = 0;
			Button257.Enabled = false;
			Button259.Enabled = false;
			Button261.Enabled = false;
			Button252.Focus();
		}

		private void RadioButton152_CheckedChanged(object sender, EventArgs e)
		{
			if (RadioButton152.Checked)
			{
				// Style 14 along Y, west side.
				AideDO = "Aide_porte_T.bmp";
				Aide();
				StyleBar = 14;
				SensBar = 2;
				PotOuPou = 2;
				NumericUpDown71.Enabled = true;
				Label159.Text = "Position X à l'OUEST";
				Label160.Text = "";
				GroupBox127.Enabled = true;
				Label153.Text = "Départ Y";
				Label158.Text = "Arrivée Y";
				SRdimAides();
			}
			SerieBar1 = 0;
			Button257.Enabled = false;
			Button259.Enabled = false;
			Button261.Enabled = false;
			Button252.Focus();
		}

		private void RadioButton143_CheckedChanged(object sender, EventArgs e)
		{
			if (RadioButton143.Checked)
			{
				// Style 3 along Y, west side.
				AideDO = "Aide_lisse_T.bmp";
				Aide();
				StyleBar = 3;
				SensBar = 2;
				PotOuPou = 2;
				NumericUpDown71.Enabled = true;
				Label159.Text = "Position X à l'OUEST";
				NumericUpDown72.Enabled = true;
				Label160.Text = "Niveau lisse";
				GroupBox127.Enabled = true;
				Label153.Text = "Départ Y";
				Label158.Text = "Arrivée Y";
			}
			SerieBar1 = 0;
			Button257.Enabled = false;
			Button259.Enabled = false;
			Button261.Enabled = false;
			Button252.Focus();
		}

		private void RadioButton60_CheckedChanged(object sender, EventArgs e)
		{
			if (RadioButton60.Checked)
			{
				// Style 4, an upright whose start and end are low and high levels; SensBar is not
				// set, so it keeps the value from the last horizontal kind.
				AideDO = "Aide_montant_L.bmp";
				Aide();
				StyleBar = 4;
				PotOuPou = 1;
				NumericUpDown71.Enabled = true;
				Label159.Text = "Extérieur Y au NORD";
				NumericUpDown72.Enabled = true;
				Label160.Text = "Position X montant";
				GroupBox127.Enabled = true;
				Label153.Text = "Niveau BAS";
				Label158.Text = "Niveau HAUT";
			}
			SerieBar1 = 0;
			Button257.Enabled = false;
			Button259.Enabled = false;
			Button261.Enabled = false;
			Button252.Focus();
		}

		private void RadioButton57_CheckedChanged(object sender, EventArgs e)
		{
			if (RadioButton57.Checked)
			{
				AideDO = "Aide_montant_L.bmp";
				Aide();
				// Style 5, outer face on the south side.
				StyleBar = 5;
				PotOuPou = 1;
				NumericUpDown71.Enabled = true;
				Label159.Text = "Extérieur Y au SUD";
				NumericUpDown72.Enabled = true;
				Label160.Text = "Position X montant";
				GroupBox127.Enabled = true;
				Label153.Text = "Niveau BAS";
				Label158.Text = "Niveau HAUT";
			}
			SerieBar1 = 0;
			Button257.Enabled = false;
			Button259.Enabled = false;
			Button261.Enabled = false;
			Button252.Focus();
		}

		private void RadioButton62_CheckedChanged(object sender, EventArgs e)
		{
			if (RadioButton62.Checked)
			{
				AideDO = "Aide_montant_T.bmp";
				Aide();
				// Style 6, outer face on the west side.
				StyleBar = 6;
				PotOuPou = 1;
				NumericUpDown71.Enabled = true;
				Label159.Text = "Extérieur X à l'OUEST";
				NumericUpDown72.Enabled = true;
				Label160.Text = "Position Y montant";
				GroupBox127.Enabled = true;
				Label153.Text = "Niveau BAS";
				Label158.Text = "Niveau HAUT";
			}
			SerieBar1 = 0;
			Button257.Enabled = false;
			Button259.Enabled = false;
			Button261.Enabled = false;
			Button252.Focus();
		}

		private void RadioButton71_CheckedChanged(object sender, EventArgs e)
		{
			if (RadioButton71.Checked)
			{
				AideDO = "Aide_montant_T.bmp";
				Aide();
				// Style 7, outer face on the east side.
				StyleBar = 7;
				PotOuPou = 1;
				NumericUpDown71.Enabled = true;
				Label159.Text = "Extérieur X à l'EST";
				NumericUpDown72.Enabled = true;
				Label160.Text = "Position Y montant";
				GroupBox127.Enabled = true;
				Label153.Text = "Niveau BAS";
				Label158.Text = "Niveau HAUT";
			}
			SerieBar1 = 0;
			Button257.Enabled = false;
			Button259.Enabled = false;
			Button261.Enabled = false;
			Button252.Focus();
		}

		private void NumericUpDown72_KeyPress(object sender, KeyPressEventArgs e)
		{
			// Strings.Asc gives the character code; 13 is carriage return, so pressing Enter in
			// the second numeric input enables Button256 and gives it focus.
			int keyCode = Strings.Asc(e.KeyChar);
			if (keyCode == 13)
			{
				Button256.Enabled = true;
				Button256.Focus();
			}
		}

		private void Button250_Click(object sender, EventArgs e)
		{
			// Closes the modelling panel, brings back Panel20 and redraws through regenere.
			PictureBox68.Visible = false;
			Panel36.Visible = false;
			Panel20.Visible = true;
			MenuPanel36 = 0;
			regenere();
		}

		private void Button532_Click(object sender, EventArgs e)
		{
			// Shows the first help image and resets the panel; Button534 only shows the second
			// image.
			AideDO = "Aide_modeli1.bmp";
			Aide();
			SRbt249();
		}

		private void Button534_Click(object sender, EventArgs e)
		{
			AideDO = "Aide_modeli2.bmp";
			Aide();
		}

		private void Button252_Click(object sender, EventArgs e)
		{
			PictureBox68.Visible = false;
			// selectBA is 1 only while selectionligne runs and returns to 0 right after, so later
			// calls of selectionligne see 0.
			selectBA = 1;
			selectionligne();
			selectBA = 0;
			Question();
			// Nothing is picked here; the mode and prompt wait for the user's next click on the
			// drawing.
			TypModif = "BARREDEP";
			StatusBarPanel1.Text = " Cliquer sur BARRE DEPART ... ";
		}

		private void Button253_Click(object sender, EventArgs e)
		{
			PictureBox68.Visible = false;
			Question();
			// Point variant of Button252: it sets TypSaisie rather than TypModif and skips the
			// selectionligne step.
			TypSaisie = "RECHPOINTD";
			StatusBarPanel1.Text = " Cliquer sur POINT DEPART BARRE ... ";
		}

		private void Button255_Click(object sender, EventArgs e)
		{
			// End-member counterpart of Button252; unlike it, PictureBox68 is left as it is.
			selectBA = 1;
			selectionligne();
			selectBA = 0;
			Question();
			TypModif = "BARREFIN";
			StatusBarPanel1.Text = " Cliquer sur BARRE ARRIVEE ... ";
		}

		private void Button254_Click(object sender, EventArgs e)
		{
			Question();
			TypSaisie = "RECHPOINTF";
			StatusBarPanel1.Text = " Cliquer sur POINT ARRIVEE BARRE ... ";
		}

		private void Button257_Click(object sender, EventArgs e)
		{
			// Withdrawing a style 1 piece also takes NumericUpDown72's current value back off
			// PosiPanne.
			if (StyleBar == 1)
			{
				PosiPanne -= Conversions.ToDouble(NumericUpDown72.Value);
			}
			// Styles 8 and up set Pex1 straight back to Pex1sos; lower styles drop one row and one
			// series entry. The checked decrements throw OverflowException rather than wrap.
			if (StyleBar > 7)
			{
				Pex1 = Pex1sos;
			}
			else
			{
				Pex1 = checked(Pex1 - 1);
				SerieBar1 = checked(SerieBar1 - 1);
			}
			regenere();
			Button257.Enabled = false;
			Button258.Enabled = false;
		}

		private void Button258_Click(object sender, EventArgs e)
		{
			// Toggles between RadioButton52 and RadioButton59, withdraws the last piece by one row
			// whatever its style, then rebuilds it through SRbutton256 with Bt258 at 1.
			if (RadioButton52.Checked)
			{
				RadioButton59.Checked = true;
			}
			else
			{
				RadioButton52.Checked = true;
			}
			if (StyleBar == 1)
			{
				PosiPanne -= Conversions.ToDouble(NumericUpDown72.Value);
			}
			Pex1 = checked(Pex1 - 1);
			SerieBar1 = checked(SerieBar1 - 1);
			Bt258 = 1;
			SRbutton256();
		}

		private void Button259_Click(object sender, EventArgs e)
		{
			AnnuReta();
			int count;
			// Two clicks are needed: the first, with Bt259 at 0, locks the panel and returns; the
			// second, with Bt259 at 1, verifies and copies.
			if (Bt259 == 1)
			{
				Button259.Text = "AUTRE destination";
			}
			else
			{
				// First click: locks kind choice and inputs, clears StyleDep, StyleFin and their
				// captions, and sets Bt259, so the user can pick the destination before clicking
				// again.
				GroupBox78.Enabled = false;
				GroupBox138.Enabled = false;
				Button256.Enabled = false;
				Button257.Enabled = false;
				Button258.Enabled = false;
				NumericUpDown71.Enabled = false;
				Label159.Text = "";
				NumericUpDown72.Enabled = false;
				Label160.Text = "";
				Button259.Text = "Valider destination";
				Button259.Enabled = false;
				StyleDep = 0;
				StyleFin = 0;
				Label155.Text = "";
				Label156.Text = "";
				Bt259 = 1;
				Button252.Focus();
				return;
			}
			// Second click: the copy goes ahead only if VerifEtRens leaves ok nonzero.
			VerifEtRens();
			if (ok != 0)
			{
				// Example: SerieBar1 2, SerieBar[1] 12, SerieBar[2] 13 and Pex1 40 add rows 41 and
				// 42, copied from rows 12 and 13, then rewrite their ends. i1 and j are not
				// locals.
				count = SerieBar1;
				for (i1 = 1; i1 <= count; i1 = checked(i1 + 1))
				{
					// Only series of styles 1 to 3 are copied; for other styles the loop runs
					// without adding rows.
					if (StyleBar < 4)
					{
						Pex1 = checked(Pex1 + 1);
						j = 1;
						do
						{
							// Columns 1 to 100 are copied; column 0 is left as it was.
							Pex[Pex1, j] = Pex[checked((int)Math.Round(SerieBar[i1])), j];
							j = checked(j + 1);
						}
						while (j <= 100);
						if (SensBar == 1)
						{
							// Along X, columns 15, 24, 27, 36, 39 and 48 take the start Bx1, and
							// 18, 21, 30, 33, 42 and 45 take the end Bx2.
							Pex[Pex1, 15] = Bx1;
							Pex[Pex1, 24] = Bx1;
							Pex[Pex1, 27] = Bx1;
							Pex[Pex1, 36] = Bx1;
							Pex[Pex1, 39] = Bx1;
							Pex[Pex1, 48] = Bx1;
							Pex[Pex1, 18] = Bx2;
							Pex[Pex1, 21] = Bx2;
							Pex[Pex1, 30] = Bx2;
							Pex[Pex1, 33] = Bx2;
							Pex[Pex1, 42] = Bx2;
							Pex[Pex1, 45] = Bx2;
							// Rows whose column 3 is 9 carry eight more coordinates: 55, 61, 67
							// and 73 for the start, 58, 64, 70 and 76 for the end.
							if (Pex[Pex1, 3] == 9.0)
							{
								Pex[Pex1, 55] = Bx1;
								Pex[Pex1, 61] = Bx1;
								Pex[Pex1, 67] = Bx1;
								Pex[Pex1, 73] = Bx1;
								Pex[Pex1, 58] = Bx2;
								Pex[Pex1, 64] = Bx2;
								Pex[Pex1, 70] = Bx2;
								Pex[Pex1, 76] = Bx2;
							}
						}
						else
						{
							// Along Y, each column is its X counterpart plus one (16 for 15, 19
							// for 18), filled with By1 and By2.
							Pex[Pex1, 16] = By1;
							Pex[Pex1, 25] = By1;
							Pex[Pex1, 28] = By1;
							Pex[Pex1, 37] = By1;
							Pex[Pex1, 40] = By1;
							Pex[Pex1, 49] = By1;
							Pex[Pex1, 19] = By2;
							Pex[Pex1, 22] = By2;
							Pex[Pex1, 31] = By2;
							Pex[Pex1, 34] = By2;
							Pex[Pex1, 43] = By2;
							Pex[Pex1, 46] = By2;
							if (Pex[Pex1, 3] == 9.0)
							{
								Pex[Pex1, 56] = By1;
								Pex[Pex1, 62] = By1;
								Pex[Pex1, 68] = By1;
								Pex[Pex1, 74] = By1;
								Pex[Pex1, 59] = By2;
								Pex[Pex1, 65] = By2;
								Pex[Pex1, 71] = By2;
								Pex[Pex1, 77] = By2;
							}
						}
					}
				}
				regenere();
				// Bt259 stays 1 and the button reads "AUTRE destination", so the next click goes
				// straight to verification for another destination.
				StyleDep = 0;
				StyleFin = 0;
				Label155.Text = "";
				Label156.Text = "";
				Button252.Focus();
			}
		}

		private void Button261_Click(object sender, EventArgs e)
		{
			// Acts only for kinds laid along X (SensBar 1); otherwise a click does nothing.
			if (SensBar == 1)
			{
				AnnuReta();
				selectBA = 1;
				selectionligne();
				selectBA = 0;
				Question();
				// In ENCHPANNE mode the next click on the drawing picks the following traverse.
				TypModif = "ENCHPANNE";
				StatusBarPanel1.Text = " Cliquer sur TRAVERSE suivante ... ";
			}
		}

		private void EnchainePannes()
		{
			// Appends one copy of each SerieBar row after Pex1, as Button259 does but with no ok
			// check, and sets the X ends to DepX and FinX; j and jj are not locals.
			int count;
			count = SerieBar1;
			for (j = 1; j <= count; j = checked(j + 1))
			{
				Pex1 = checked(Pex1 + 1);
				jj = 1;
				do
				{
					Pex[Pex1, jj] = Pex[checked((int)Math.Round(SerieBar[j])), jj];
					jj = checked(jj + 1);
				}
				while (jj <= 100);
				// Coordinates are rewritten only for SensBar 1; with SensBar 2 the copies keep
				// their source coordinates.
				if (SensBar == 1)
				{
					Pex[Pex1, 15] = DepX;
					Pex[Pex1, 24] = DepX;
					Pex[Pex1, 27] = DepX;
					Pex[Pex1, 36] = DepX;
					Pex[Pex1, 39] = DepX;
					Pex[Pex1, 48] = DepX;
					Pex[Pex1, 18] = FinX;
					Pex[Pex1, 21] = FinX;
					Pex[Pex1, 30] = FinX;
					Pex[Pex1, 33] = FinX;
					Pex[Pex1, 42] = FinX;
					Pex[Pex1, 45] = FinX;
					if (Pex[Pex1, 3] == 9.0)
					{
						Pex[Pex1, 55] = DepX;
						Pex[Pex1, 61] = DepX;
						Pex[Pex1, 67] = DepX;
						Pex[Pex1, 73] = DepX;
						Pex[Pex1, 58] = FinX;
						Pex[Pex1, 64] = FinX;
						Pex[Pex1, 70] = FinX;
						Pex[Pex1, 76] = FinX;
					}
				}
			}
			// DepPa and FinPa keep the X bounds used for this chain.
			DepPa = DepX;
			FinPa = FinX;
		}

		private void Button256_Click(object sender, EventArgs e)
		{
			// Places the element through SRbutton256, the same routine Button258 calls to rebuild
			// the last piece.
			SRbutton256();
		}
	}
}
