/*
 * Prompts for and places the members of door frames, stability portals and vertical or roof cross
 * bracing in a bay, storing every answer in slots of the shared Macro array. The SRdim methods
 * loop over modal MyMsgBox dialogs until each reply is accepted. For doors, portals and vertical
 * crosses they then call the matching SRplace method unless MacroIndep is 1. The SRplace methods
 * pick the bay through SRselecTRAVEE when MacroIndep is 0. They fill the shared fields x10..z20,
 * CodeProfil, CodeForme and Agpex before each call to SRroulementTRANS, SRpoteauTRANS or
 * SRbarreUNIV, and the _T variants run along Y instead of X.
 */
using System;
using System.Runtime.CompilerServices;
using System.Windows;
using System.Windows.Forms;
using DravaVia.My;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
	public partial class Form1 : Form
	{

		/// <summary>
		/// Values listed as positions in the roof-cross distance prompts: entries 1, 2 and 3, plus
		/// entries 11 up to Macro21.
		/// </summary>
		private double[] Macro2;

		/// <summary>
		/// Upper index of the Macro2 entries from 11 upward that the roof-cross prompt lists; below
		/// 11 none of those entries are listed.
		/// </summary>
		private double Macro21;











		/// <summary>
		/// Y coordinate paired with YpotD as the two ends of the span when the vertical cross runs
		/// along Y.
		/// </summary>
		private double YpotA;







		/// <summary>
		/// Marking letters of the stability portal bars; the last accepted reply prefills the next
		/// prompt, and replies over three characters are asked again.
		/// </summary>
		private string RepSta;

		/// <summary>
		/// Marking letters shared by vertical and roof crosses, so either dialog is prefilled with
		/// what the other last accepted.
		/// </summary>
		private string RepCroix;























		/// <summary>
		/// Asks for the door frame data: channel profile code into Macro[121] with its height and
		/// width in Macro[126] and Macro[127], the marking letters, post foot level [122], level
		/// under the lintel [123], clear width [124] and first post offset [125]. For MacroCOMP 3
		/// it also asks the lower lintel level [128] and the intermediate post spacing [129].
		/// </summary>
		private void SRdimPORTE()
		{
			this.AideDO = "Aide_isical_extraitcata.bmp";
			this.Aide();
			// Repeats until the code is a whole number from 1 to 999 whose catalogue name starts
			// with U; 12.5 or 0 loops without a message, while a valid code naming another shape
			// shows a warning first.
			for (;;)
			{
				Module1.MsStyle = Conversions.ToString(11);
				Module1.MsQuest = "Code profil linteau et montants de porte ? \n (en U seulement)";
				// MsInput is zeroed first, so a reply that leaves it untouched fails the range
				// check and the question is asked again.
				Module1.MsInput = 0.0;
				MyProject.Forms.MyMsgBox.ShowDialog();
				this.Macro[121] = Module1.MsInput;
				if (this.Macro[121] < 1.0 | this.Macro[121] > 999.0 | Conversion.Int(this.Macro[121]) != this.Macro[121])
				{
					continue;
				}
				this.NomProfil = Module1.TableauDeStruct[(int)Math.Round(this.Macro[121])].nom;
				// Only the first character of the catalogue name decides the shape; Qdo keeps that
				// letter after the loop.
				this.Qdo = Conversions.ToString(this.NomProfil[0]);
				if (Operators.CompareString(this.Qdo, "U", false) == 0)
				{
					break;
				}
				Interaction.MsgBox("... en U seulement !", MsgBoxStyle.OkOnly, "Dorvivel");
			}
			this.Macro[126] = Module1.TableauDeStruct[(int)Math.Round(this.Macro[121])].hauteur;
			this.Macro[127] = Module1.TableauDeStruct[(int)Math.Round(this.Macro[121])].largeur;
			this.PictureBox68.Visible = false;
			Module1.MsStyle = Conversions.ToString(22);
			Module1.MsQuest = "LETTRES REPERAGE des BARRES de PORTE ? \n(3 lettres maxi)";
			// The inner loop repeats the dialog while MsBtResu stays 0; the outer loop rejects
			// replies longer than three characters, so "ABCD" is asked again with itself
			// prefilled.
			do
			{
				do
				{
					Module1.MsBtResu = 0;
					Module1.MsInputSt = this.RepCha;
					MyProject.Forms.MyMsgBox.ShowDialog();
				}
				while (Module1.MsBtResu == 0);
				this.RepCha = Module1.MsInputSt;
			}
			while (Strings.Len(this.RepCha) > 3);
			Module1.MsStyle = Conversions.ToString(11);
			Module1.MsQuest = "Niveau pieds de montants ?";
			// The foot level is taken as entered, including 0 or negative values, once a button
			// result is set.
			do
			{
				Module1.MsBtResu = 0;
				Module1.MsInput = 0.0;
				MyProject.Forms.MyMsgBox.ShowDialog();
			}
			while (Module1.MsBtResu == 0);
			this.Macro[122] = Module1.MsInput;
			Module1.MsStyle = Conversions.ToString(11);
			// With MacroCOMP 3 the value stored in Macro[123] is asked as the level under the
			// upper channel instead of the passage level under the lintel.
			if (this.MacroCOMP == 3.0)
			{
				Module1.MsQuest = "Niveau sous le U supérieur ?";
			}
			else
			{
				Module1.MsQuest = "Niveau de passage sous linteau ?";
			}
			// The level must be non-zero and at least 1000 above the foot level: with feet at 0,
			// 900 is asked again and 2100 is kept.
			do
			{
				do
				{
					Module1.MsBtResu = 0;
					Module1.MsInput = 0.0;
					MyProject.Forms.MyMsgBox.ShowDialog();
				}
				while (Module1.MsBtResu == 0);
				this.Macro[123] = Module1.MsInput;
			}
			while (this.Macro[123] == 0.0 | this.Macro[123] < this.Macro[122] + 1000.0);
			Module1.MsStyle = Conversions.ToString(11);
			Module1.MsQuest = "Largeur intérieure de la porte ?";
			// The clear width must be non-zero and at least 200.
			do
			{
				do
				{
					Module1.MsBtResu = 0;
					Module1.MsInput = 0.0;
					MyProject.Forms.MyMsgBox.ShowDialog();
				}
				while (Module1.MsBtResu == 0);
				this.Macro[124] = Module1.MsInput;
			}
			while (this.Macro[124] == 0.0 | this.Macro[124] < 200.0);
			Module1.MsStyle = Conversions.ToString(11);
			Module1.MsQuest = "Position 1er montant de porte par rapport \nà l'axe du poteau principal précédent ? ";
			// The first post's offset from the previous main post axis must also be non-zero and
			// at least 200.
			do
			{
				do
				{
					Module1.MsBtResu = 0;
					Module1.MsInput = 0.0;
					MyProject.Forms.MyMsgBox.ShowDialog();
				}
				while (Module1.MsBtResu == 0);
				this.Macro[125] = Module1.MsInput;
			}
			while (this.Macro[125] == 0.0 | this.Macro[125] < 200.0);
			// MacroCOMP 3 adds a lower lintel and two intermediate posts. The lower lintel level
			// must be at least the foot level plus 1000 and no higher than Macro[123].
			if (this.MacroCOMP == 3.0)
			{
				Module1.MsStyle = Conversions.ToString(11);
				Module1.MsQuest = "Niveau de passage sous linteau inférieur ? \n( porte sectionnale )";
				do
				{
					do
					{
						Module1.MsBtResu = 0;
						Module1.MsInput = 0.0;
						MyProject.Forms.MyMsgBox.ShowDialog();
					}
					while (Module1.MsBtResu == 0);
					this.Macro[128] = Module1.MsInput;
				}
				while (this.Macro[128] == 0.0 | this.Macro[128] < this.Macro[122] + 1000.0 | this.Macro[128] > this.Macro[123]);
				Module1.MsStyle = Conversions.ToString(11);
				Module1.MsQuest = "Ecartement entre les 2 montants intermédiaires ? \n( montants supports de porte sectionnale )";
				do
				{
					do
					{
						Module1.MsBtResu = 0;
						Module1.MsInput = 0.0;
						MyProject.Forms.MyMsgBox.ShowDialog();
					}
					while (Module1.MsBtResu == 0);
					this.Macro[129] = Module1.MsInput;
				}
				while (this.Macro[129] == 0.0 | this.Macro[129] < 200.0);
			}
			// With MacroIndep 1 only the values are collected, and the method returns without
			// placing anything.
			if (this.MacroIndep == 1.0)
			{
				return;
			}
			this.SRplacePORTE();
		}

		/// <summary>
		/// Places the door along X. The lintel spans XpotD2 to XpotA2 at level Macro[123]. The
		/// posts stand at XpotD + Macro[125] and at that plus the clear width, from the foot level
		/// up to the lintel level. For example, XpotD 0, offset 500 and width 3000 give posts at
		/// 500 and 3500.
		/// </summary>
		private void SRplacePORTE()
		{
			if (this.MacroIndep == 0.0)
			{
				this.SRselecTRAVEE();
			}
			this.GammeCoul = 5;
			this.Teinte8 = 40;
			this.Teinte9 = 42;
			this.Teinte11 = 41;
			this.x10 = this.XpotD2;
			this.x20 = this.XpotA2;
			this.CodeProfil = (int)Math.Round(this.Macro[121]);
			this.Repdo = this.RepCha;
			this.z10 = this.Macro[123];
			this.z20 = this.z10;
			// Cardi 1 puts the lintel axis one profile height on the +Y side of Yext, with Agpex
			// 90 and CodeForme 3; any other value mirrors it to the −Y side with −90 and 4.
			if (this.Cardi == 1.0)
			{
				this.y10 = this.Yext + this.Macro[126];
				this.Agpex = 90.0;
				this.CodeForme = 3;
			}
			else
			{
				this.y10 = this.Yext - this.Macro[126];
				this.Agpex = -90.0;
				this.CodeForme = 4;
			}
			this.y20 = this.y10;
			// SRroulementTRANS reads the fields set above, so every one of them must be in place
			// before this call.
			this.SRroulementTRANS();
			// For the posts, z, x and y are all overwritten, while the CodeProfil, Repdo and
			// colour fields set for the lintel stay in force.
			this.z10 = this.Macro[122];
			this.z20 = this.Macro[123];
			this.x10 = this.XpotD + this.Macro[125];
			this.x20 = this.x10;
			this.y10 = this.Yext;
			this.y20 = this.y10;

			if (this.Cardi == 1.0)
			{
				this.Agpex = 0.0;
				this.CodeForme = 4;
			}
			else
			{
				this.Agpex = 180.0;
				this.CodeForme = 3;
			}
			this.SRpoteauTRANS();
			// The second post reuses z and y from the first; only x changes, and CodeForme is
			// swapped relative to the first post.
			this.x10 = this.XpotD + this.Macro[125] + this.Macro[124];
			this.x20 = this.x10;

			if (this.Cardi == 1.0)
			{
				this.Agpex = 0.0;
				this.CodeForme = 3;
			}
			else
			{
				this.Agpex = 180.0;
				this.CodeForme = 4;
			}
			this.SRpoteauTRANS();

			// The lower lintel runs at Macro[128] across the door width. The two intermediate
			// posts then rise from its top, Macro[128] plus the profile width Macro[127], up to
			// Macro[123].
			if (this.MacroCOMP == 3.0)
			{
				this.x10 = this.XpotD + this.Macro[125];
				this.x20 = this.XpotD + this.Macro[125] + this.Macro[124];
				this.z10 = this.Macro[128];
				this.z20 = this.z10;

				if (this.Cardi == 1.0)
				{
					this.y10 = this.Yext + this.Macro[126];
					this.Agpex = 90.0;
					this.CodeForme = 3;
				}
				else
				{
					this.y10 = this.Yext - this.Macro[126];
					this.Agpex = -90.0;
					this.CodeForme = 4;
				}
				this.y20 = this.y10;
				this.SRroulementTRANS();
				this.z10 = this.Macro[128] + this.Macro[127];
				this.z20 = this.Macro[123];
				// The intermediate posts sit half the spacing either side of the opening centre:
				// offset 500, width 3000 and spacing 2000 give 500 + 1500 − 1000 = 1000 and 3000.
				this.x10 = this.XpotD + this.Macro[125] + this.Macro[124] / 2.0 - this.Macro[129] / 2.0;
				this.x20 = this.x10;
				this.y10 = this.Yext;
				this.y20 = this.y10;

				if (this.Cardi == 1.0)
				{
					this.Agpex = 0.0;
					this.CodeForme = 4;
				}
				else
				{
					this.Agpex = 180.0;
					this.CodeForme = 3;
				}
				this.SRpoteauTRANS();
				this.x10 = this.XpotD + this.Macro[125] + this.Macro[124] / 2.0 + this.Macro[129] / 2.0;
				this.x20 = this.x10;

				if (this.Cardi == 1.0)
				{
					this.Agpex = 0.0;
					this.CodeForme = 3;
				}
				else
				{
					this.Agpex = 180.0;
					this.CodeForme = 4;
				}
				this.SRpoteauTRANS();
			}
			// Dependent placement ends with regenere and sets MacroCOMP1 to 1; independent
			// placement returns before both.
			if (this.MacroIndep == 1.0)
			{
				return;
			}
			this.regenere();
			this.MacroCOMP1 = 1.0;
		}

		/// <summary>
		/// Places the same door as SRplacePORTE, but along Y between YpotD2 and YpotA2, with every
		/// bar on the Xext line.
		/// </summary>
		private void SRplacePORTE_T()
		{
			if (this.MacroIndep == 0.0)
			{
				this.SRselecTRAVEE();
			}
			this.GammeCoul = 5;
			this.Teinte8 = 40;
			this.Teinte9 = 42;
			this.Teinte11 = 41;
			this.y10 = this.YpotD2;
			this.y20 = this.YpotA2;
			this.CodeProfil = (int)Math.Round(this.Macro[121]);
			this.Repdo = this.RepCha;
			this.z10 = this.Macro[123];
			this.z20 = this.z10;
			// Both branches keep x at Xext; here Cardi only changes Agpex and CodeForme.
			if (this.Cardi == 1.0)
			{
				this.x10 = this.Xext;
				this.Agpex = 90.0;
				this.CodeForme = 3;
			}
			else
			{
				this.x10 = this.Xext;
				this.Agpex = -90.0;
				this.CodeForme = 4;
			}
			this.x20 = this.x10;
			this.SRroulementTRANS();
			this.z10 = this.Macro[122];
			this.z20 = this.Macro[123];
			this.y10 = this.YpotD + this.Macro[125];
			this.y20 = this.y10;
			this.x10 = this.Xext;
			this.x20 = this.x10;
			// Post Agpex is −90 or 90 here, against 0 or 180 in the X version.
			if (this.Cardi == 1.0)
			{
				this.Agpex = -90.0;
				this.CodeForme = 3;
			}
			else
			{
				this.Agpex = 90.0;
				this.CodeForme = 4;
			}
			this.SRpoteauTRANS();
			this.y10 = this.YpotD + this.Macro[125] + this.Macro[124];
			this.y20 = this.y10;
			if (this.Cardi == 1.0)
			{
				this.Agpex = -90.0;
				this.CodeForme = 4;
			}
			else
			{
				this.Agpex = 90.0;
				this.CodeForme = 3;
			}
			this.SRpoteauTRANS();

			if (this.MacroCOMP == 3.0)
			{
				this.y10 = this.YpotD + this.Macro[125];
				this.y20 = this.YpotD + this.Macro[125] + this.Macro[124];
				this.z10 = this.Macro[128];
				this.z20 = this.z10;
				if (this.Cardi == 1.0)
				{
					this.x10 = this.Xext;
					this.Agpex = 90.0;
					this.CodeForme = 3;
				}
				else
				{
					this.x10 = this.Xext;
					this.Agpex = -90.0;
					this.CodeForme = 4;
				}
				this.x20 = this.x10;
				this.SRroulementTRANS();
				this.z10 = this.Macro[128] + this.Macro[127];
				this.z20 = this.Macro[123];
				this.y10 = this.YpotD + this.Macro[125] + this.Macro[124] / 2.0 - this.Macro[129] / 2.0;
				this.y20 = this.y10;
				this.x10 = this.Xext;
				this.x20 = this.x10;
				if (this.Cardi == 1.0)
				{
					this.Agpex = -90.0;
					this.CodeForme = 3;
				}
				else
				{
					this.Agpex = 90.0;
					this.CodeForme = 4;
				}
				this.SRpoteauTRANS();
				this.y10 = this.YpotD + this.Macro[125] + this.Macro[124] / 2.0 + this.Macro[129] / 2.0;
				this.y20 = this.y10;
				if (this.Cardi == 1.0)
				{
					this.Agpex = -90.0;
					this.CodeForme = 4;
				}
				else
				{
					this.Agpex = 90.0;
					this.CodeForme = 3;
				}
				this.SRpoteauTRANS();
			}
			if (this.MacroIndep == 1.0)
			{
				return;
			}
			this.regenere();
			this.MacroCOMP1 = 1.0;
		}

		private void SRdimPORSTAB()
		{
			this.AideDO = "Aide_isical_extraitcata.bmp";
			this.Aide();
			for (;;)
			{
				Module1.MsStyle = Conversions.ToString(11);
				Module1.MsQuest = "Code profil de la POUTRE ?\n( portique de stabilité )";
				Module1.MsInput = 0.0;
				MyProject.Forms.MyMsgBox.ShowDialog();
				this.Macro[131] = Module1.MsInput;
				if (this.Macro[131] < 1.0 | this.Macro[131] > 999.0 | Conversion.Int(this.Macro[131]) != this.Macro[131])
				{
					continue;
				}
				this.NomProfil = Module1.TableauDeStruct[(int)Math.Round(this.Macro[131])].nom;
				this.Qdo = Conversions.ToString(this.NomProfil[0]);
				if (Operators.CompareString(this.Qdo, "I", false) == 0 | Operators.CompareString(this.Qdo, "H", false) == 0)
				{
					break;
				}
				Interaction.MsgBox("... en I ou H seulement !", MsgBoxStyle.OkOnly, "Dorvivel");
			}
			// This second profile loop follows the same rules as the beam's; only the counter-post
			// profile's height is kept, in Macro[135].
			for (;;)
			{
				Module1.MsStyle = Conversions.ToString(11);
				Module1.MsQuest = "Code profil des CONTRE-POTEAUX ?";
				Module1.MsInput = 0.0;
				MyProject.Forms.MyMsgBox.ShowDialog();
				this.Macro[132] = Module1.MsInput;
				if (this.Macro[132] < 1.0 | this.Macro[132] > 999.0 | Conversion.Int(this.Macro[132]) != this.Macro[132])
				{
					continue;
				}
				this.NomProfil = Module1.TableauDeStruct[(int)Math.Round(this.Macro[132])].nom;
				this.Qdo = Conversions.ToString(this.NomProfil[0]);
				if (Operators.CompareString(this.Qdo, "I", false) == 0 | Operators.CompareString(this.Qdo, "H", false) == 0)
				{
					break;
				}
				Interaction.MsgBox("... en I ou H seulement !", MsgBoxStyle.OkOnly, "Dorvivel");
			}
			this.Macro[135] = Module1.TableauDeStruct[(int)Math.Round(this.Macro[132])].hauteur;
			this.PictureBox68.Visible = false;
			Module1.MsStyle = Conversions.ToString(22);
			Module1.MsQuest = "LETTRES REPERAGE des BARRES du PORTIQUE de STABILITE ?\n(3 lettres maxi)";
			do
			{
				do
				{
					Module1.MsBtResu = 0;
					Module1.MsInputSt = this.RepSta;
					MyProject.Forms.MyMsgBox.ShowDialog();
				}
				while (Module1.MsBtResu == 0);
				this.RepSta = Module1.MsInputSt;
			}
			while (Strings.Len(this.RepSta) > 3);
			Module1.MsStyle = Conversions.ToString(11);
			Module1.MsQuest = "Niveau pieds de CONTRE-POTEAUX ?";
			// The foot level may not be below Macro[2].
			do
			{
				do
				{
					Module1.MsBtResu = 0;
					Module1.MsInput = 0.0;
					MyProject.Forms.MyMsgBox.ShowDialog();
				}
				while (Module1.MsBtResu == 0);
				this.Macro[133] = Module1.MsInput;
			}
			while (this.Macro[133] < this.Macro[2]);
			Module1.MsStyle = Conversions.ToString(11);
			Module1.MsQuest = "Niveau SUR dessus POUTRE ?";
			// The beam top must be at least 500 above the counter-post feet, so with feet at 0 a
			// reply of 450 is asked again.
			do
			{
				do
				{
					Module1.MsBtResu = 0;
					Module1.MsInput = 0.0;
					MyProject.Forms.MyMsgBox.ShowDialog();
				}
				while (Module1.MsBtResu == 0);
				this.Macro[134] = Module1.MsInput;
			}
			while (this.Macro[134] < this.Macro[133] + 500.0);
			if (this.MacroIndep == 1.0)
			{
				return;
			}
			this.SRplacePORSTAB();
		}

		/// <summary>
		/// Places the portal along X on the Ymi line. The beam sits at level Macro[134], shortened
		/// at each end by the counter-post height. Two counter-posts then stand at XpotD2 and
		/// XpotA2, from Macro[133] up to Macro[134].
		/// </summary>
		private void SRplacePORSTAB()
		{
			if (this.MacroIndep == 0.0)
			{
				this.SRselecTRAVEE();
			}
			this.GammeCoul = 1;
			this.Teinte8 = 32;
			this.Teinte9 = 34;
			this.Teinte11 = 30;
			this.Repdo = this.RepSta;
			// For example, XpotD2 0, XpotA2 6000 and a counter-post height of 200 give a beam
			// running from 200 to 5800.
			this.x10 = this.XpotD2 + this.Macro[135];
			this.x20 = this.XpotA2 - this.Macro[135];
			this.CodeProfil = (int)Math.Round(this.Macro[131]);
			this.z10 = this.Macro[134];
			this.z20 = this.z10;
			this.y10 = this.Ymi;
			this.y20 = this.y10;
			this.CodeForme = 2;
			this.Agpex = 0.0;
			this.SRroulementTRANS();
			// CodeProfil switches to the counter-post profile, while CodeForme stays at 2 from the
			// beam.
			this.CodeProfil = (int)Math.Round(this.Macro[132]);
			this.z10 = this.Macro[133];
			this.z20 = this.Macro[134];
			this.x10 = this.XpotD2;
			this.x20 = this.x10;
			// The two counter-posts differ only in x and in Agpex, which is −90 at the start and
			// 90 at the end.
			this.Agpex = -90.0;
			this.SRpoteauTRANS();
			this.x10 = this.XpotA2;
			this.x20 = this.x10;
			this.Agpex = 90.0;
			this.SRpoteauTRANS();
			if (this.MacroIndep == 1.0)
			{
				return;
			}
			this.regenere();
			this.MacroCOMP1 = 1.0;
		}

		/// <summary>
		/// Y-axis version of SRplacePORSTAB on the Xmi line, with counter-post Agpex 0 at the start
		/// and 180 at the end.
		/// </summary>
		private void SRplacePORSTAB_T()
		{
			if (this.MacroIndep == 0.0)
			{
				this.SRselecTRAVEE();
			}
			this.GammeCoul = 1;
			this.Teinte8 = 32;
			this.Teinte9 = 34;
			this.Teinte11 = 30;
			this.Repdo = this.RepSta;
			this.y10 = this.YpotD2 + this.Macro[135];
			this.y20 = this.YpotA2 - this.Macro[135];
			this.CodeProfil = (int)Math.Round(this.Macro[131]);
			this.z10 = this.Macro[134];
			this.z20 = this.z10;
			this.x10 = this.Xmi;
			this.x20 = this.x10;
			this.CodeForme = 2;
			this.Agpex = 0.0;
			this.SRroulementTRANS();
			this.CodeProfil = (int)Math.Round(this.Macro[132]);
			this.z10 = this.Macro[133];
			this.z20 = this.Macro[134];
			this.y10 = this.YpotD2;
			this.y20 = this.y10;
			this.Agpex = 0.0;
			this.SRpoteauTRANS();
			this.y10 = this.YpotA2;
			this.y20 = this.y10;
			this.Agpex = 180.0;
			this.SRpoteauTRANS();
			if (this.MacroIndep == 1.0)
			{
				return;
			}
			this.regenere();
			this.MacroCOMP1 = 1.0;
		}

		/// <summary>
		/// Asks for the vertical cross data: an angle profile [141] starting with L and its height
		/// [144], marking letters into RepCroix, and the low level [142]. It then takes the high
		/// level [143], at least 200 above the low level, and the end shortening [145], from 0 to
		/// 500.
		/// </summary>
		private void SRdimCROIXVER()
		{
			this.AideDO = "Aide_isical_extraitcata.bmp";
			this.Aide();
			for (;;)
			{
				Module1.MsStyle = Conversions.ToString(11);
				Module1.MsQuest = "Code profil des CORNIERES ?\n( croix verticale )";
				Module1.MsInput = 0.0;
				MyProject.Forms.MyMsgBox.ShowDialog();
				this.Macro[141] = Module1.MsInput;
				if (this.Macro[141] < 1.0 | this.Macro[141] > 999.0 | Conversion.Int(this.Macro[141]) != this.Macro[141])
				{
					continue;
				}
				this.NomProfil = Module1.TableauDeStruct[(int)Math.Round(this.Macro[141])].nom;
				this.Qdo = Conversions.ToString(this.NomProfil[0]);
				if (Operators.CompareString(this.Qdo, "L", false) == 0)
				{
					break;
				}
				Interaction.MsgBox("... en L seulement !", MsgBoxStyle.OkOnly, "Dorvivel");
			}
			this.Macro[144] = Module1.TableauDeStruct[(int)Math.Round(this.Macro[141])].hauteur;
			this.PictureBox68.Visible = false;
			Module1.MsStyle = Conversions.ToString(22);
			Module1.MsQuest = "LETTRES REPERAGE des CROIX ?\n(3 lettres maxi)";
			do
			{
				do
				{
					Module1.MsBtResu = 0;
					Module1.MsInputSt = this.RepCroix;
					MyProject.Forms.MyMsgBox.ShowDialog();
				}
				while (Module1.MsBtResu == 0);
				this.RepCroix = Module1.MsInputSt;
			}
			while (Strings.Len(this.RepCroix) > 3);
			Module1.MsStyle = Conversions.ToString(11);
			// The low level may not be below Macro[2].
			Module1.MsQuest = "Niveau BAS à l'épure ?";
			do
			{
				do
				{
					Module1.MsBtResu = 0;
					Module1.MsInput = 0.0;
					MyProject.Forms.MyMsgBox.ShowDialog();
				}
				while (Module1.MsBtResu == 0);
				this.Macro[142] = Module1.MsInput;
			}
			while (this.Macro[142] < this.Macro[2]);
			Module1.MsStyle = Conversions.ToString(11);
			Module1.MsQuest = "Niveau HAUT ?";
			// The high level must be at least 200 above the low level, so with a low level of 0 a
			// reply of 150 is asked again.
			do
			{
				do
				{
					Module1.MsBtResu = 0;
					Module1.MsInput = 0.0;
					MyProject.Forms.MyMsgBox.ShowDialog();
				}
				while (Module1.MsBtResu == 0);
				this.Macro[143] = Module1.MsInput;
			}
			while (this.Macro[143] < this.Macro[142] + 200.0);
			Module1.MsStyle = Conversions.ToString(11);
			Module1.MsQuest = "Raccourcissement début de " + this.Qdo + " ?";
			// Qdo still holds the accepted profile's first letter, L, for the prompt text. A
			// shortening outside 0..500 is asked again, and 0 keeps the bars at full length.
			do
			{
				do
				{
					Module1.MsBtResu = 0;
					Module1.MsInput = 0.0;
					MyProject.Forms.MyMsgBox.ShowDialog();
				}
				while (Module1.MsBtResu == 0);
				this.Macro[145] = Module1.MsInput;
			}
			while (this.Macro[145] < 0.0 | this.Macro[145] > 500.0);
			if (this.MacroIndep == 1.0)
			{
				return;
			}
			this.SRplaceCROIXVER();
		}

		/// <summary>
		/// Places two diagonals in the bay on the Ymi line, from the low level at XpotD to the high
		/// level at XpotA and back. Each diagonal is trimmed by Macro[145] at both ends along its
		/// own slope.
		/// </summary>
		private void SRplaceCROIXVER()
		{
			if (this.MacroIndep == 0.0)
			{
				this.SRselecTRAVEE();
			}
			this.GammeCoul = 7;
			this.Teinte8 = 222;
			this.Teinte9 = 214;
			this.Teinte11 = 6;
			this.Repdo = this.RepCroix;
			this.CodeProfil = (int)Math.Round(this.Macro[141]);
			// Ag is the slope angle. Levels 0 and 3000 over a 4000 span give atan 0.75, so cos 0.8
			// and sin 0.6, and a shortening of 100 moves each end in by 80 in x and 60 in z.
			this.Ag = Math.Atan((this.Macro[143] - this.Macro[142]) / (this.XpotA - this.XpotD));
			this.y10 = this.Ymi;
			this.y20 = this.y10;
			this.x10 = this.XpotD + this.Macro[145] * Math.Cos(this.Ag);
			this.z10 = this.Macro[142] + this.Macro[145] * Math.Sin(this.Ag);
			this.x20 = this.XpotA - this.Macro[145] * Math.Cos(this.Ag);
			this.z20 = this.Macro[143] - this.Macro[145] * Math.Sin(this.Ag);
			this.CodeForme = 6;
			this.Agpex = 0.0;
			// DecaAxial is half the angle height; it is set once, together with DecaLateral 0, and
			// used by both SRbarreUNIV calls.
			this.DecaAxial = this.Macro[144] / 2.0;
			this.DecaLateral = 0.0;
			this.SRbarreUNIV();
			// The second diagonal keeps x10 and x20 and only swaps the levels. It runs from high
			// at XpotD to low at XpotA, with CodeForme 5 instead of 6.
			this.z10 = this.Macro[143] - this.Macro[145] * Math.Sin(this.Ag);
			this.z20 = this.Macro[142] + this.Macro[145] * Math.Sin(this.Ag);
			this.CodeForme = 5;
			this.Agpex = 0.0;
			this.SRbarreUNIV();
			if (this.MacroIndep == 1.0)
			{
				return;
			}
			this.regenere();
			this.MacroCOMP1 = 1.0;
		}

		/// <summary>
		/// Y-axis version of SRplaceCROIXVER on the Xmi line, with the slope taken over YpotA −
		/// YpotD.
		/// </summary>
		private void SRplaceCROIXVER_T()
		{
			if (this.MacroIndep == 0.0)
			{
				this.SRselecTRAVEE();
			}
			this.GammeCoul = 7;
			this.Teinte8 = 222;
			this.Teinte9 = 214;
			this.Teinte11 = 6;
			this.Repdo = this.RepCroix;
			this.CodeProfil = (int)Math.Round(this.Macro[141]);
			this.Ag = Math.Atan((this.Macro[143] - this.Macro[142]) / (this.YpotA - this.YpotD));
			this.x10 = this.Xmi;
			this.x20 = this.x10;
			this.y10 = this.YpotD + this.Macro[145] * Math.Cos(this.Ag);
			this.z10 = this.Macro[142] + this.Macro[145] * Math.Sin(this.Ag);
			this.y20 = this.YpotA - this.Macro[145] * Math.Cos(this.Ag);
			this.z20 = this.Macro[143] - this.Macro[145] * Math.Sin(this.Ag);
			this.CodeForme = 6;
			this.Agpex = 0.0;
			this.DecaAxial = this.Macro[144] / 2.0;
			this.DecaLateral = 0.0;
			this.SRbarreUNIV();
			this.z10 = this.Macro[143] - this.Macro[145] * Math.Sin(this.Ag);
			this.z20 = this.Macro[142] + this.Macro[145] * Math.Sin(this.Ag);
			this.CodeForme = 5;
			this.Agpex = 0.0;
			this.SRbarreUNIV();
			if (this.MacroIndep == 1.0)
			{
				return;
			}
			this.regenere();
			this.MacroCOMP1 = 1.0;
		}

		/// <summary>
		/// Asks for the roof cross data: an angle profile [151] starting with L and its height
		/// [152], the marking letters, and the end [153] and central [154] shortenings, each from 0
		/// to 500. It then takes the start and end distances [155] and [156], and calls
		/// SRplaceCROIXTOIT without checking MacroIndep.
		/// </summary>
		private void SRdimCROIXTOIT()
		{
			this.AideDO = "Aide_isical_extraitcata.bmp";
			this.Aide();
			for (;;)
			{
				Module1.MsStyle = Conversions.ToString(11);
				Module1.MsQuest = "Code profil des CORNIERES ?\n( croix de toiture )";
				Module1.MsInput = 0.0;
				MyProject.Forms.MyMsgBox.ShowDialog();
				this.Macro[151] = Module1.MsInput;
				if (this.Macro[151] < 1.0 | this.Macro[151] > 999.0 | Conversion.Int(this.Macro[151]) != this.Macro[151])
				{
					continue;
				}
				this.NomProfil = Module1.TableauDeStruct[(int)Math.Round(this.Macro[151])].nom;
				this.Qdo = Conversions.ToString(this.NomProfil[0]);
				if (Operators.CompareString(this.Qdo, "L", false) == 0)
				{
					break;
				}
				Interaction.MsgBox("... en L seulement !", MsgBoxStyle.OkOnly, "Dorvivel");
			}
			this.Macro[152] = Module1.TableauDeStruct[(int)Math.Round(this.Macro[151])].hauteur;
			this.PictureBox68.Visible = false;
			Module1.MsStyle = Conversions.ToString(22);
			Module1.MsQuest = "LETTRES REPERAGE des CROIX ?\n(3 lettres maxi)";
			do
			{
				do
				{
					Module1.MsBtResu = 0;
					Module1.MsInputSt = this.RepCroix;
					MyProject.Forms.MyMsgBox.ShowDialog();
				}
				while (Module1.MsBtResu == 0);
				this.RepCroix = Module1.MsInputSt;
			}
			while (Strings.Len(this.RepCroix) > 3);
			Module1.MsStyle = Conversions.ToString(11);
			Module1.MsQuest = "Raccourcissement début des " + this.Qdo + " ?";
			do
			{
				do
				{
					Module1.MsBtResu = 0;
					Module1.MsInput = 0.0;
					MyProject.Forms.MyMsgBox.ShowDialog();
				}
				while (Module1.MsBtResu == 0);
				this.Macro[153] = Module1.MsInput;
			}
			while (this.Macro[153] < 0.0 | this.Macro[153] > 500.0);
			Module1.MsStyle = Conversions.ToString(11);
			Module1.MsQuest = "Raccourcissement zone centrale ?";
			do
			{
				do
				{
					Module1.MsBtResu = 0;
					Module1.MsInput = 0.0;
					MyProject.Forms.MyMsgBox.ShowDialog();
				}
				while (Module1.MsBtResu == 0);
				this.Macro[154] = Module1.MsInput;
			}
			while (this.Macro[154] < 0.0 | this.Macro[154] > 500.0);
			// Builds the list shown under both distance prompts: Macro2[1], then entries 11 to
			// Macro21 rounded to no decimals, then Macro2[2] and Macro2[3] unrounded. With Macro21
			// at 10 only the three fixed entries appear. Qdo is overwritten here, so it no longer
			// holds the profile letter.
			this.Qdo = "( repères : " + Conversions.ToString(this.Macro2[1]);
			for (this.i = 11; this.i <= (int)Math.Round(this.Macro21); this.i++)
			{
				this.Qdo = this.Qdo + ", " + Conversions.ToString(Math.Round(this.Macro2[this.i], 0));
			}
			this.Qdo = string.Concat(new string[]
			{
				this.Qdo,
				", ",
				Conversions.ToString(this.Macro2[2]),
				", ",
				Conversions.ToString(this.Macro2[3]),
				" )"
			});
			Module1.MsStyle = Conversions.ToString(11);
			Module1.MsQuest = string.Concat(new string[]
			{
				"DISTANCE EPURE DEPART ? \n",
				"depuis faitage ou haut d'appentis ou ...\n",
				this.Qdo
			});
			// Each distance is accepted as entered once a button result is set; no range is
			// checked.
			do
			{
				Module1.MsBtResu = 0;
				Module1.MsInput = 0.0;
				MyProject.Forms.MyMsgBox.ShowDialog();
			}
			while (Module1.MsBtResu == 0);
			this.Macro[155] = Module1.MsInput;
			Module1.MsStyle = Conversions.ToString(11);
			Module1.MsQuest = string.Concat(new string[]
			{
				"DISTANCE EPURE ARRIVEE ? \n",
				"depuis faitage ou haut d'appentis ou ...\n",
				this.Qdo
			});
			do
			{
				Module1.MsBtResu = 0;
				Module1.MsInput = 0.0;
				MyProject.Forms.MyMsgBox.ShowDialog();
			}
			while (Module1.MsBtResu == 0);
			this.Macro[156] = Module1.MsInput;
			this.SRplaceCROIXTOIT();
		}
	}
}
