/*
 * Builds window frames and posts for a hall drawing. It asks for dimensions through the shared
 * MyMsgBox dialog and appends bar records to the Pex table. SRdimFENETRE stores the frame profile
 * and the window sizes in Macro[101..110]. SRplaceFENETRE, or SRplaceFENETRE_T along Y, then
 * places the bars, after SRselecTRAVEE has turned a bay number into post abscissas, a wall side
 * and a wall line. Every bar writer increments Pex1 to claim the next row, clears its 100 columns,
 * fills in profile, form, angle and end points, and then runs ContourPex and SRcoulPLUSrep. All
 * data passes through form fields (x10..z20, Agpex, CodeForme, CodeProfil, Cardi, XpotD…), so each
 * writer must be called right after those fields are set.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using DravaVia;
using System;
using System.IO;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
namespace DravaVia
{
	public partial class Form1 : Form
	{

		// DravaVia : Logiciel DAO
		// But : créer plus facilement une halle
		// Définition de certaines variables :
		//	Macro(9) = nombretravée ; Macro(11) = largeur totale - Macro(12) = 1re limite à gauche négative souvent ;
		//	Macro(1) = largeur demi-travée intérieur global

		private double MacroType;
		/// <summary>
		/// Selects the variant in SRselecTRAVEE: 6 skips all inset and side work, 4 takes the
		/// rounded half of Macro[96] or Macro[92] for the inset, and 4 or 5 also asks to confirm
		/// Ymi.
		/// </summary>
		private double MacroCOMP;
		/// <summary>
		/// Set to 1 once a frame has been placed and regenere has run.
		/// </summary>
		private double MacroCOMP1;
		/// <summary>
		/// Bay number, held as a double but accepted only as a whole number from 1 to Macro[9].
		/// </summary>
		private double Ntra;
		/// <summary>
		/// Abscissas of the left (D) and right (A) posts of the chosen bay; the …2 variants are
		/// moved inward by half a member width and give the ends of the horizontal frame bars.
		/// </summary>
		private double XpotD;
		private double XpotD2;
		private double XpotA;
		private double XpotA2;
		/// <summary>
		/// Wall side: 1 for the south file, 2 for the north; it flips the inward offset sign, the
		/// bar angle Agpex and the U-profile form code.
		/// </summary>
		private double Cardi;
		private double Yext;
		private double YpotD;
		private double YpotD2;
		private double YpotA2;
		private double Xext;
		private double DecaAxial;
		private double DecaLateral;
		/// <summary>
		/// 0 lets the placement methods ask for the bay themselves; 1 stops SRdimFENETRE from
		/// placing the frame and skips the final regenere.
		/// </summary>
		private double MacroIndep;
		/// <summary>
		/// Marking letters for the frame bars, at most three characters; the last answer is offered
		/// as the default on the next prompt.
		/// </summary>
		private string RepCha;
		/// <summary>
		/// Points 3 and 4 give a bar line for SR2poteauTRANS and SR3poteauTRANS; point 5 receives
		/// the computed perpendicular point.
		/// </summary>
		private double x3;
		private double y3;
		private double z3;
		private double x4;
		private double y4;
		private double z4;
		private double x5;
		private double y5;
		private double z5;
		private double Agx;
		private double Agz;
		private double Agd;
		private int Qpex;
		private int Nqpex;
		/// <summary>
		/// Form code written to column 3 of a Pex row; Codeforme1 is the requested form for
		/// PannesBatTRANS and Codeforme2 its copy adjusted for the sign of Agd.
		/// </summary>
		private int CodeForme;
		private int Codeforme1;
		private int Codeforme2;
		/// <summary>
		/// Axial and lateral offsets read back from columns 12 and 13 and passed as Qdiff to the
		/// extension helpers.
		/// </summary>
		private double DecaPex;
		private double DecaPexL;
		private double Qdiff;

		#region "Sub FENETRE"

		private void SRdimFENETRE()
		{
			// Macro[101..110] hold, in order: profile code, base level, inner height, first window
			// width, first upright position, second window width, opaque width, profile height,
			// profile width and profile kind (1 U, 2 tube).
			AideDO = "Aide_isical_extraitcata.bmp";
			Aide();
			// This prompt ignores the button result and repeats until the code is a whole number
			// from 1 to 999 whose catalogue name starts with U or T.
			while (true)
			{
				Module1.MsStyle = Conversions.ToString(11);
				Module1.MsQuest = "Code profil chassis ?\n (en U ou TUBE)";
				Module1.MsInput = 0;
				DravaVia.My.MyProject.Forms.MyMsgBox.ShowDialog();
				Macro[101] = Module1.MsInput;
				if (Macro[101] >= 1 && Macro[101] <= 999 && (Conversion.Int(Macro[101]) == Macro[101]))
				{
					NomProfil = Module1.TableauDeStruct[checked((int)Math.Round(Macro[101]))].nom;
					Qdo = Conversions.ToString(NomProfil[0]);
					if (Operators.CompareString(Qdo, "U", false) == 0 || Operators.CompareString(Qdo, "T", false) == 0)
						break;
					Interaction.MsgBox("Chassis en U ou Tube seulement !", MsgBoxStyle.OkOnly, "Atomcad");
				}
			}
			// The first letter decides the kind: U gives 1, and T, the only other letter that can
			// get here, gives 2.
			if (Operators.CompareString(Qdo, "U", false) == 0)
				Macro[110] = 1;
			else
			{
				Macro[110] = 2;
			}
			Macro[108] = Module1.TableauDeStruct[checked((int)Math.Round(Macro[101]))].hauteur;
			Macro[109] = Module1.TableauDeStruct[checked((int)Math.Round(Macro[101]))].largeur;
			PictureBox68.Visible = false;
			Module1.MsStyle = Conversions.ToString(22);
			Module1.MsQuest = "LETTRES REPERAGE des BARRES de CHASSIS ? \n(3 lettres maxi)";

			// Each of the following prompts repeats while no button result is returned (MsBtResu
			// 0) and until the value passes its check.
			while (true)
			{
				Module1.MsBtResu = 0;
				Module1.MsInputSt = RepCha;
				DravaVia.My.MyProject.Forms.MyMsgBox.ShowDialog();
				if (Module1.MsBtResu == 0)
					continue;
				RepCha = Module1.MsInputSt;
				if (Strings.Len(RepCha) <= 3)
					break;
			}
			Module1.MsStyle = Conversions.ToString(11);
			Module1.MsQuest = "Niveau sur APPUIS BAS ?";

			while (true)
			{
				Module1.MsBtResu = 0;
				Module1.MsInput = 0;
				DravaVia.My.MyProject.Forms.MyMsgBox.ShowDialog();
				if (Module1.MsBtResu == 0)
					continue;
				Macro[102] = Module1.MsInput;
				if (Macro[102] != 0)
					break;
			}
			Module1.MsQuest = "Hauteur intérieure du chassis ?";

			while (true)
			{
				Module1.MsBtResu = 0;
				Module1.MsInput = 0;
				DravaVia.My.MyProject.Forms.MyMsgBox.ShowDialog();
				if (Module1.MsBtResu == 0)
					continue;
				Macro[103] = Module1.MsInput;
				// Accepted only from 200 up: 0 and any smaller or negative value repeat the
				// prompt; the same test guards the first window width and the upright position.
				if (!(Macro[103] == 0 || Macro[103] < 200))
					break;
			}
			Module1.MsQuest = "Largeur intérieure 1ère fenêtre ?";

			while (true)
			{
				Module1.MsBtResu = 0;
				Module1.MsInput = 0;
				DravaVia.My.MyProject.Forms.MyMsgBox.ShowDialog();
				if (Module1.MsBtResu == 0)
					continue;
				Macro[104] = Module1.MsInput;
				if (!(Macro[104] == 0 || Macro[104] < 200))
					break;
			}
			Module1.MsQuest = "Position 1er montant de fenêtre par rapport \nà l'axe du poteau principal précédent ? ";

			while (true)
			{
				Module1.MsBtResu = 0;
				Module1.MsInput = 0;
				DravaVia.My.MyProject.Forms.MyMsgBox.ShowDialog();
				if (Module1.MsBtResu == 0)
					continue;
				Macro[105] = Module1.MsInput;
				if (!(Macro[105] == 0 || Macro[105] < 200))
					break;
			}
			Module1.MsQuest = "Largeur intérieure 2ème fenêtre (ou 0) ? ";

			while (true)
			{
				Module1.MsBtResu = 0;
				Module1.MsInput = 0;
				DravaVia.My.MyProject.Forms.MyMsgBox.ShowDialog();
				if (Module1.MsBtResu == 0)
					continue;
				Macro[106] = Module1.MsInput;
				// This check rejects only values strictly between 0 and 200, so 0 (no second
				// window), negative values and values from 200 up all pass.
				if (!(Macro[106] > 0 && Macro[106] < 200))
					break;
			}
			if (Macro[106] != 0)
			{
				Module1.MsQuest = "Largeur partie opaque entre les 2 fenêtres ?";
				while (true)
				{
					Module1.MsBtResu = 0;
					Module1.MsInput = 0;
					DravaVia.My.MyProject.Forms.MyMsgBox.ShowDialog();
					if (Module1.MsBtResu == 0)
						continue;
					Macro[107] = Module1.MsInput;
					// The gap must be nonzero and at least the profile width Macro[109]; it holds
					// the first window's right upright and the second window's left upright.
					if (Macro[107] != 0 && Macro[107] >= Macro[109])
						break;
				}
			}
			if (MacroIndep != 1)
				SRplaceFENETRE();
		}

		#endregion
		#region "Sub SELECTION TRAVEE"

		/// <summary>
		/// Turns a bay number into XpotD/XpotA, the inset ends XpotD2/XpotA2, the side Cardi, the
		/// wall line Yext and the macro line Ymi.
		/// </summary>
		private void SRselecTRAVEE()
		{
			Ntra = 0;
			Module1.MsStyle = Conversions.ToString(11);
			Module1.MsQuest = "Dans quelle N° de TRAVEE ? \n( de 1 à " + Conversions.ToString(Macro[9]) + " )";
			while (true)
			{
				Module1.MsBtResu = 0;
				Module1.MsInput = 0;
				DravaVia.My.MyProject.Forms.MyMsgBox.ShowDialog();
				if (Module1.MsBtResu == 0)
					continue;
				Ntra = Module1.MsInput;
				if (!(Ntra < 1 || Ntra > Macro[9] || Ntra != Conversion.Int(Ntra)))
					break;
			}
			// Macro1[k] acts as the width of bay k and Macro[12] as the left limit. Example:
			// Macro[12] = -5000, each Macro1 = 6000, Ntra = 3 gives XpotD = 7000 and XpotA =
			// 13000. With a single bay, Ntra 1 takes this first branch.
			if (Ntra == 1)
			{
				// bord gauche
				XpotD = Macro[12];
				XpotA = XpotD + Macro1[1];
			}
			else
			{
				// The last bay is measured back from the right limit Macro[12] + Macro[11], so it
				// does not depend on the sum of the earlier widths.
				if (Ntra == Macro[9])
				{
					// bord droite
					XpotA = Macro[12] + Macro[11];
					XpotD = XpotA - Macro1[checked((int)Math.Round(Macro[9]))];
				}
				else
				{
					// autres
					XpotD = Macro[12];
					// Uses the shared field i as the loop counter, so any value it held before is
					// overwritten.
					int fin = checked((int)Math.Round(Ntra - 1));
					for (i = 1; i <= fin; i = checked(i + 1))
						XpotD = XpotD + Macro1[i];
					XpotA = XpotD + Macro1[checked((int)Math.Round(Ntra))];
				}
			}
			// With MacroCOMP 6 nothing below runs, and XpotD2, XpotA2, Cardi, Yext and Ymi keep
			// whatever values they already had.
			if (MacroCOMP != 6)
			{
				XpotD2 = XpotD + Macro[97] / 2;
				XpotA2 = XpotA - Macro[97] / 2;
				if (MacroCOMP == 4)
				{
					// Math.Round rounds midpoints to even: XpotD 7000 with Macro[96] 145 gives
					// 7072.5 → 7072.
					XpotD2 = Math.Round(XpotD + Macro[96] / 2, 0);
					XpotA2 = Math.Round(XpotA - Macro[96] / 2, 0);
				}
				if (MacroType == 1 || MacroType == 2)
				{
					// mur transversal
					do
					{
						Module1.MsStyle = Conversions.ToString(0);
						Module1.MsQuest = "Sur file longitudinale SUD ou NORD ?";
						Module1.MsNBt = 2;
						Module1.MsBtLab[1] = "File SUD";
						Module1.MsBtLab[2] = "File NORD";
						Module1.MsBtFocus = 1;
						Module1.MsBtResu = 0;
						DravaVia.My.MyProject.Forms.MyMsgBox.ShowDialog();
					}
					while (Module1.MsBtResu == 0);
					if (Module1.MsBtResu == 1)
						Cardi = 1;
					else
					{
						Cardi = 2;
					}
					// South puts the wall line at Macro[13] and the macro line half of Macro[98]
					// inside it; north puts it at Macro[13] + Macro[1] and the macro line half of
					// Macro[98] back.
					if (Cardi == 1)
					{
						Yext = Macro[13];
						// Axe de l'élément commence par 98 contrairement à l'appelation de la macro
						Ymi = Yext + Macro[98] / 2;
					}
					else
					{
						Yext = Macro[13] + Macro[1];
						Ymi = Yext - Macro[98] / 2;
						// On the north side, MacroType 2 uses Macro[94] for the macro line and
						// Macro[93] for the inset (Macro[92], rounded, under MacroCOMP 4).
						if (MacroType == 2)
						{
							// avec débord
							Ymi = Yext - Macro[94] / 2;
							// milieu épur
							XpotD2 = XpotD + Macro[93] / 2;
							XpotA2 = XpotA - Macro[93] / 2;
							if (MacroCOMP == 4)
							{
								XpotD2 = Math.Round(XpotD + Macro[92] / 2, 0);
								XpotA2 = Math.Round(XpotA - Macro[92] / 2, 0);
							}
						}
					}
				}
				// Types 3 and 4 fix the side without asking.
				if (MacroType == 3)
				{
					// Mur Côté Sud
					Cardi = 1;
					Yext = Macro[13];
					Ymi = Yext + Macro[98] / 2;
				}
				if (MacroType == 4)
				{
					// Mur Côté Nord
					Cardi = 2;
					Yext = Macro[13] + Macro[1];
					Ymi = Yext - Macro[98] / 2;
				}
				// The computed Ymi is shown as the default answer and is replaced by whatever
				// value the dialog returns.
				if (MacroCOMP == 4 || MacroCOMP == 5)
				{
					// mur long ou pignon
					Module1.MsStyle = Conversions.ToString(11);
					Module1.MsQuest = "CONFIRMEZ la POSITION Y = " + Conversions.ToString(Ymi) + " de la MACRO ?";

					do
					{
						Module1.MsBtResu = 0;
						Module1.MsInput = Ymi;
						DravaVia.My.MyProject.Forms.MyMsgBox.ShowDialog();
					}
					while (Module1.MsBtResu == 0);
					Ymi = Module1.MsInput;
				}
			}
		}

		#endregion
		#region "Sub PlaceFENETRE"

		/// <summary>
		/// Places one frame: a top and a bottom horizontal bar between XpotD2 and XpotA2, then two
		/// vertical uprights per window at the window edges.
		/// </summary>
		private void SRplaceFENETRE()
		{
			if (MacroIndep == 0)
				SRselecTRAVEE();
			GammeCoul = 5;
			Teinte8 = 40;
			Teinte9 = 42;
			Teinte11 = 41;
			x10 = XpotD2;
			x20 = XpotA2;
			CodeProfil = checked((int)Math.Round(Macro[101]));
			Repdo = RepCha;
			// Top bar at base level plus inner height; a tube is raised by a further half profile
			// width, e.g. base 0, height 1000, width 60 gives z 1030.
			if (Macro[110] == 1)
				z10 = Macro[102] + Macro[103];
			else
			{
				// si le chassis met un jour sur l'axe de montant
				z10 = Macro[102] + Macro[103] + Macro[109] / 2;
			}
			z20 = z10;
			// The bar is set back from the wall line by the profile height, inward on each side:
			// +Macro[108] on the south with Agpex 90, -Macro[108] on the north with Agpex -90.
			if (Cardi == 1)
			{
				y10 = Yext + Macro[108];
				Agpex = 90;
				if (Macro[110] == 1)
					CodeForme = 3;
				else
				{
					CodeForme = 1;
				}
			}
			else
			{
				y10 = Yext - Macro[108];
				Agpex = -90;
				if (Macro[110] == 1)
					CodeForme = 4;
				else
				{
					CodeForme = 1;
				}
			}
			y20 = y10;
			SRroulementTRANS();
			// Bottom bar at the base level, a tube lowered by half a profile width; the U form
			// codes are swapped relative to the top bar.
			if (Macro[110] == 1)
				z10 = Macro[102];
			else
			{
				z10 = Macro[102] - Macro[109] / 2;
			}
			z20 = z10;
			if (Cardi == 1)
			{
				y10 = Yext + Macro[108];
				Agpex = 90;
				if (Macro[110] == 1)
					CodeForme = 4;
				else
				{
					CodeForme = 1;
				}
			}
			else
			{
				y10 = Yext - Macro[108];
				Agpex = -90;
				if (Macro[110] == 1)
					CodeForme = 3;
				else
				{
					CodeForme = 1;
				}
			}
			y20 = y10;
			SRroulementTRANS();
			// Uprights run from the base level up by the inner height; SRpoteauTRANS takes only
			// z20 from the end point.
			z10 = Macro[102];
			z20 = z10 + Macro[103];
			// Left upright of the first window, Macro[105] from the left post, shifted half a
			// profile width to the left for a tube.
			if (Macro[110] == 1)
				x10 = XpotD + Macro[105];
			else
			{
				x10 = XpotD + Macro[105] - Macro[109] / 2;
			}
			x20 = x10;
			y10 = Yext;
			y20 = y10;
			if (Cardi == 1)
			{
				Agpex = 0;
				if (Macro[110] == 1)
					CodeForme = 4;
				else
				{
					CodeForme = 1;
				}
			}
			else
			{
				Agpex = 180;
				if (Macro[110] == 1)
					CodeForme = 3;
				else
				{
					CodeForme = 1;
				}
			}
			SRpoteauTRANS();
			// poteau sur montant
			if (Macro[106] != 0)
			{
				if (Macro[110] == 1)
					x10 = XpotD + Macro[105] + Macro[104] + Macro[107];
				else
				{
					x10 = XpotD + Macro[105] + Macro[104] + Macro[107] - Macro[109] / 2;
				}
				x20 = x10;
				if (Cardi == 1)
					Agpex = 0;
				else
				{
					Agpex = 180;
				}
				SRpoteauTRANS();
				// poteau sur montant
			}
			// Right upright of the first window. Example: tube 60 wide, XpotD 0, Macro[105] 500,
			// Macro[104] 1200, Macro[107] 300, Macro[106] 1000 gives uprights at 470, 1970, 1730
			// and 3030, in call order.
			if (Macro[110] == 1)
				x10 = XpotD + Macro[105] + Macro[104];
			else
			{
				x10 = XpotD + Macro[105] + Macro[104] + Macro[109] / 2;
			}
			x20 = x10;
			if (Cardi == 1)
			{
				Agpex = 0;
				if (Macro[110] == 1)
					CodeForme = 3;
				else
				{
					CodeForme = 1;
				}
			}
			else
			{
				Agpex = 180;
				if (Macro[110] == 1)
					CodeForme = 4;
				else
				{
					CodeForme = 1;
				}
			}
			SRpoteauTRANS();
			// poteau sur montant
			if (Macro[106] != 0)
			{
				if (Macro[110] == 1)
					x10 = XpotD + Macro[105] + Macro[104] + Macro[107] + Macro[106];
				else
				{
					x10 = XpotD + Macro[105] + Macro[104] + Macro[107] + Macro[106] + Macro[109] / 2;
				}
				x20 = x10;
				if (Cardi == 1)
					Agpex = 0;
				else
				{
					Agpex = 180;
				}
				SRpoteauTRANS();
				// poteau sur montant
			}
			// When MacroIndep is 1, regenere and MacroCOMP1 are skipped and the caller is left to
			// finish.
			if (MacroIndep != 1)
			{
				regenere();
				MacroCOMP1 = 1;
			}

		}

		#endregion
		#region "Sub PlaceFENETRE"

		/// <summary>
		/// Same frame laid along Y at x = Xext; it reads YpotD, YpotD2, YpotA2 and Xext, which must
		/// already hold the wall's values.
		/// </summary>
		private void SRplaceFENETRE_T()
		{
			if (MacroIndep == 0)
				SRselecTRAVEE();
			GammeCoul = 5;
			Teinte8 = 40;
			Teinte9 = 42;
			Teinte11 = 41;
			y10 = YpotD2;
			y20 = YpotA2;
			CodeProfil = checked((int)Math.Round(Macro[101]));
			Repdo = RepCha;
			if (Macro[110] == 1)
				z10 = Macro[102] + Macro[103];
			else
			{
				// si le chassis met un jour sur l'axe de montant
				z10 = Macro[102] + Macro[103] + Macro[109] / 2;
			}
			z20 = z10;
			if (Cardi == 1)
			{
				// The horizontal bars are not set back by the profile height here: both sides use
				// x = Xext, and only Agpex and the U form change with Cardi.
				x10 = Xext;
				Agpex = 90;
				if (Macro[110] == 1)
					CodeForme = 3;
				else
				{
					CodeForme = 1;
				}
			}
			else
			{
				x10 = Xext;
				Agpex = -90;
				if (Macro[110] == 1)
					CodeForme = 4;
				else
				{
					CodeForme = 1;
				}
			}
			x20 = x10;
			SRroulementTRANS();
			if (Macro[110] == 1)
				z10 = Macro[102];
			else
			{
				z10 = Macro[102] - Macro[109] / 2;
			}
			z20 = z10;
			if (Cardi == 1)
			{
				x10 = Xext;
				Agpex = 90;
				if (Macro[110] == 1)
					CodeForme = 4;
				else
				{
					CodeForme = 1;
				}
			}
			else
			{
				x10 = Xext;
				Agpex = -90;
				if (Macro[110] == 1)
					CodeForme = 3;
				else
				{
					CodeForme = 1;
				}
			}
			x20 = x10;
			SRroulementTRANS();
			z10 = Macro[102];
			z20 = z10 + Macro[103];
			if (Macro[110] == 1)
				y10 = YpotD + Macro[105];
			else
			{
				y10 = YpotD + Macro[105] - Macro[109] / 2;
			}
			y20 = y10;
			x10 = Xext;
			x20 = x10;
			// Upright angles are -90 on side 1 and 90 on side 2, a quarter turn from the 0/180
			// used along X.
			if (Cardi == 1)
			{
				Agpex = -90;
				if (Macro[110] == 1)
					CodeForme = 3;
				else
				{
					CodeForme = 1;
				}
			}
			else
			{
				Agpex = 90;
				if (Macro[110] == 1)
					CodeForme = 4;
				else
				{
					CodeForme = 1;
				}
			}
			SRpoteauTRANS();
			// poteau sur montant
			if (Macro[106] != 0)
			{
				if (Macro[110] == 1)
					y10 = YpotD + Macro[105] + Macro[104] + Macro[107];
				else
				{
					y10 = YpotD + Macro[105] + Macro[104] + Macro[107] - Macro[109] / 2;
				}
				y20 = y10;
				if (Cardi == 1)
					Agpex = -90;
				else
				{
					Agpex = 90;
				}
				SRpoteauTRANS();
				// poteau sur montant
			}
			if (Macro[110] == 1)
				y10 = YpotD + Macro[105] + Macro[104];
			else
			{
				y10 = YpotD + Macro[105] + Macro[104] + Macro[109] / 2;
			}
			y20 = y10;
			if (Cardi == 1)
			{
				Agpex = -90;
				if (Macro[110] == 1)
					CodeForme = 4;
				else
				{
					CodeForme = 1;
				}
			}
			else
			{
				Agpex = 90;
				if (Macro[110] == 1)
					CodeForme = 3;
				else
				{
					CodeForme = 1;
				}
			}
			SRpoteauTRANS();
			// poteau sur montant
			if (Macro[106] != 0)
			{
				if (Macro[110] == 1)
					y10 = YpotD + Macro[105] + Macro[104] + Macro[107] + Macro[106];
				else
				{
					y10 = YpotD + Macro[105] + Macro[104] + Macro[107] + Macro[106] + Macro[109] / 2;
				}
				y20 = y10;
				if (Cardi == 1)
					Agpex = -90;
				else
				{
					Agpex = 90;
				}
				SRpoteauTRANS();
				// poteau sur montant
			}
			if (MacroIndep != 1)
			{
				regenere();
				MacroCOMP1 = 1;
			}

		}

		#endregion
		#region "Sub Place"

		/// <summary>
		/// Appends a type-2 bar row from (x10,y10,z10) to (x20,y20,z20); Pex1 is the last used row
		/// and is incremented first, and the checked add throws on overflow.
		/// </summary>
		private void SRroulementTRANS()
		{
			Pex1 = checked(Pex1 + 1);
			// Clears columns 1..100 so nothing from an earlier use of the row survives; uses the
			// shared field j.
			j = 1;
			do
			{
				Pex[Pex1, j] = 0;
				j = checked(j + 1);
			}
			while (j <= 100);
			Pex[Pex1, 1] = 2;
			Pex[Pex1, 2] = CodeProfil;
			Pex[Pex1, 3] = CodeForme;
			Pex[Pex1, 4] = Module1.TableauDeStruct[CodeProfil].hauteur;
			Pex[Pex1, 5] = Module1.TableauDeStruct[CodeProfil].largeur;
			Pex[Pex1, 7] = Agpex;
			Pex[Pex1, 15] = x10;
			Pex[Pex1, 16] = y10;
			Pex[Pex1, 17] = z10;
			Pex[Pex1, 18] = x20;
			Pex[Pex1, 19] = y20;
			Pex[Pex1, 20] = z20;
			// Npex is pointed at the new row before ContourPex and SRcoulPLUSrep run.
			Npex = Pex1;
			ContourPex();
			SRcoulPLUSrep();
		}

		#endregion
		#region "Sub Place"

		/// <summary>
		/// Like SRroulementTRANS, but also stores the axial (12) and lateral (13) offsets and, for
		/// each nonzero one, calls diff33_62 or diff33_63 with Qdiff set to it and Qpex on the new
		/// row.
		/// </summary>
		private void SRbarreUNIV()
		{
			Pex1 = checked(Pex1 + 1);
			j = 1;
			do
			{
				Pex[Pex1, j] = 0;
				j = checked(j + 1);
			}
			while (j <= 100);
			Pex[Pex1, 1] = 2;
			Pex[Pex1, 2] = CodeProfil;
			Pex[Pex1, 3] = CodeForme;
			Pex[Pex1, 4] = Module1.TableauDeStruct[CodeProfil].hauteur;
			Pex[Pex1, 5] = Module1.TableauDeStruct[CodeProfil].largeur;
			Pex[Pex1, 7] = Agpex;
			Pex[Pex1, 12] = DecaAxial;
			Pex[Pex1, 13] = DecaLateral;
			Pex[Pex1, 15] = x10;
			Pex[Pex1, 16] = y10;
			Pex[Pex1, 17] = z10;
			Pex[Pex1, 18] = x20;
			Pex[Pex1, 19] = y20;
			Pex[Pex1, 20] = z20;
			Qpex = Pex1;
			// DecaPex and DecaPexL are overwritten here with DecaAxial and DecaLateral.
			DecaPex = Pex[Pex1, 12];
			if (DecaPex != 0)
			{
				Agpex = Pex[Pex1, 7];
				Qdiff = DecaPex;
				diff33_62();
			}
			DecaPexL = Pex[Pex1, 13];
			if (DecaPexL != 0)
			{
				Agpex = Pex[Pex1, 7];
				Qdiff = DecaPexL;
				diff33_63();
			}
			Npex = Pex1;
			// Agpex is reloaded from column 7 after the offset calls, whatever they left in it.
			Agpex = Pex[Npex, 7];
			ContourPex();
			SRcoulPLUSrep();
		}
		#endregion

		#region "Sub PannesBat"

		// Définition de certaines variables :
		//  Macro(1) = 1/2 largeur travée intérieure ;  Macro(9)=nombre de travées;  Macro(10)= type toiture;

		private void PannesBatTRANS()
		{
			// definit les emplacements des 3 lignes de pannes de CHAQUE PAN de toiture
			// par défaut ou choix dialogue attention présence de coulisse inter
			// utilisation de variable globale de valeur homogène BP
			Macro[28] = Macro[28] + 1;
			Pex1 = checked(Pex1 + 1);
			// initialise le tableau
			j = 1;
			do
			{
				Pex[Pex1, j] = 0;
				j = checked(j + 1);
			}
			while (j <= 100);
			Pex[Pex1, 1] = 2;
			Pex[Pex1, 2] = CodeProfil;
			// Forms 4 and 7 become 3 and 8 when Agd is negative, and every other form is kept;
			// e.g. Codeforme1 7 with Agd -15 gives 8.
			Codeforme2 = Codeforme1;
            if (Codeforme1 == 4)
            {
                if (Agd < 0)
				    Codeforme2 = 3;
            }
           
			if (Codeforme1 == 7)
            {
                if (Agd < 0)
				    Codeforme2 = 8;
            }
			
			Pex[Pex1, 3] = Codeforme2;
			Pex[Pex1, 4] = Module1.TableauDeStruct[CodeProfil].hauteur;
			Pex[Pex1, 5] = Module1.TableauDeStruct[CodeProfil].largeur;
			Pex[Pex1, 7] = -Agd;
			// utilisation de variable globale de valeur homogène BP
			Pex[Pex1, 12] = DecaPex;
			// Coordinates are stored rounded to two decimals, e.g. 1234.5678 → 1234.57.
			Pex[Pex1, 15] = Math.Round(x10, 2);
			// x10, y10, z10, x20, y20, z20 sont des variables DOUBLE
			Pex[Pex1, 16] = Math.Round(y10, 2);
			Pex[Pex1, 17] = Math.Round(z10, 2);
			Pex[Pex1, 18] = Math.Round(x20, 2);
			// par l'intrusion d'un arrondi(2) , les points extrèmes sont plus fidèle
			Pex[Pex1, 19] = Math.Round(y10, 2);
			Pex[Pex1, 20] = Math.Round(z10, 2);
			// DecaPex is taken as the caller left it; Qpex is set here because this method does
			// not set it earlier.
			if (DecaPex != 0)
			{
				Agpex = Pex[Pex1, 7];
				Qdiff = DecaPex;
				Qpex = Pex1;
				diff33_62();
			}
			// appel diff33_62 : prolonge les quatres points par leur angle à la valeur Qdiff de la barre
			Npex = Pex1;
			Agpex = Pex[Npex, 7];
			ContourPex();
			SRcoulPLUSrep();
		}

		#endregion
		#region "Subaxes_sol2pentes"

		/// <summary>
		/// Appends an epu line from (x1,y1,z1) to (x2,y2) at the same z1, so the line is level;
		/// column 7 holds 2 and column 8 the current q.
		/// </summary>
		private void AxesBatiment2pentes()
		{
			//Création épure axe sol ; un angle d'appui vertical automatique
			epu1 = checked(epu1 + 1);
			epu[epu1, 1] = x1;
			epu[epu1, 2] = y1;
			epu[epu1, 3] = z1;
			epu[epu1, 4] = x2;
			epu[epu1, 5] = y2;
			epu[epu1, 6] = z1;
			epu[epu1, 7] = 2;
			epu[epu1, 8] = q;
		}

		#endregion
		#region "Sub SRepuresISICAL "

		/// <summary>
		/// Appends an epu line between (x1,y1,z1) and (x2,y2,z2) with the three attributes
		/// EpuN7..EpuN9.
		/// </summary>
		private void SRepuresISICAL()
		{
			epu1 = checked(epu1 + 1);
			epu[epu1, 1] = x1;
			epu[epu1, 2] = y1;
			epu[epu1, 3] = z1;
			epu[epu1, 4] = x2;
			epu[epu1, 5] = y2;
			epu[epu1, 6] = z2;
			epu[epu1, 7] = EpuN7;
			epu[epu1, 8] = EpuN8;
			epu[epu1, 9] = EpuN9;
		}

		#endregion
		#region "Subs2 poteau_trans"

		private void SR2poteauTRANS()
		{
			q = Math.Sqrt(Math.Pow(x4 - x3, 2) + Math.Pow(y4 - y3, 2) + Math.Pow(z4 - z3, 2));
			// A line parallel to Y puts point 5 at +q in X; this branch also keeps the division
			// below from meeting a zero denominator.
			if (x3 == x4)
			{
				x5 = x3 + q;
				y5 = y3;
			}
			else
			{
				// Example: (0,0) to (100,0) gives Agx 0 and point 5 at (0,-100); Atan folds both
				// directions, so (100,0) to (0,0) gives point 5 at (100,-100).
				Agx = Math.Atan((y4 - y3) / (x4 - x3));
				x5 = x3 + q * Math.Sin(Agx);
				y5 = y3 - q * Math.Cos(Agx);
			}
			z5 = z3;
			// Nqpex and Qpex are both set to the last written row, Pex1, before each helper runs.
			Nqpex = Pex1;
			DecoupePlanFin();
			// se sert des points (15,16,17) ==> PEX(Pex1,++++)
			// Pex(Pex1,21)=Nbre_Plans_Surface=0 à ce stade
			Qpex = Pex1;
			// identifie le tableaux en cours précédent
			AnglesBarre();
			// AnglesBarre utilise l'enregitrement de Pex(Qpex,+++)

		}

		#endregion
		#region "Subs3_poteau_trans"

		/// <summary>
		/// Same construction as SR2poteauTRANS, but the cut is made by DecoupePlanDeb instead of
		/// DecoupePlanFin.
		/// </summary>
		private void SR3poteauTRANS()
		{
			q = Math.Sqrt(Math.Pow(x4 - x3, 2) + Math.Pow(y4 - y3, 2) + Math.Pow(z4 - z3, 2));
			if (x3 == x4)
			{
				x5 = x3 + q;
				y5 = y3;
			}
			else
			{
				Agx = Math.Atan((y4 - y3) / (x4 - x3));
				x5 = x3 + q * Math.Sin(Agx);
				y5 = y3 - q * Math.Cos(Agx);
			}
			z5 = z3;
			Nqpex = Pex1;
			// mémorise le tableau en cours
			DecoupePlanDeb();
			Qpex = Pex1;
			// identifie le tableaux en cours
			AnglesBarre();
		}

		#endregion

		#region "Sub SRpoteau_TRANS"

		/// <summary>
		/// Writes a type-1 row whose end point copies x10 and y10 and takes only z20, so the member
		/// is always vertical and x20, y20 are ignored.
		/// </summary>
		private void SRpoteauTRANS()
		{
			Pex1 = checked(Pex1 + 1);
			for (j = 1; j <= 100; j++)
				Pex[Pex1, j] = 0;
			Pex[Pex1, 1] = 1;
			Pex[Pex1, 2] = CodeProfil;
			Pex[Pex1, 3] = CodeForme;
			Pex[Pex1, 4] = Module1.TableauDeStruct[CodeProfil].hauteur;
			Pex[Pex1, 5] = Module1.TableauDeStruct[CodeProfil].largeur;
			Pex[Pex1, 7] = Agpex;
			Pex[Pex1, 15] = x10;
			Pex[Pex1, 16] = y10;
			Pex[Pex1, 17] = z10;
			Pex[Pex1, 18] = x10;
			Pex[Pex1, 19] = y10;
			Pex[Pex1, 20] = z20;
			Npex = Pex1;
			ContourPex();
			SRcoulPLUSrep();
		}

		#endregion

		#region "Sub SRtraverse_TRANS"

		/// <summary>
		/// Type-2 bar like SRroulementTRANS, followed by cuts at both ends; Htpex takes Htr, and
		/// Agz is the slope in the Y-Z plane from the stored end points.
		/// </summary>
		private void SRtraverseTRANS()
		{
			Pex1 = checked(Pex1 + 1);
			for (j = 1; j <= 100; j++)
				Pex[Pex1, j] = 0;
			Pex[Pex1, 1] = 2;
			Pex[Pex1, 2] = CodeProfil;
			Pex[Pex1, 3] = CodeForme;
			Pex[Pex1, 4] = Module1.TableauDeStruct[CodeProfil].hauteur;
			Pex[Pex1, 5] = Module1.TableauDeStruct[CodeProfil].largeur;
			Pex[Pex1, 7] = Agpex;
			Pex[Pex1, 15] = x10;
			Pex[Pex1, 16] = y10;
			Pex[Pex1, 17] = z10;
			Pex[Pex1, 18] = x20;
			Pex[Pex1, 19] = y20;
			Pex[Pex1, 20] = z20;
			Npex = Pex1;
			ContourPex();
			Qpex = Pex1;
			Htpex = Htr;
			// h est la hauteur de découpe vue de face
			Agz = Math.Atan((Pex[Qpex, 20] - Pex[Qpex, 17]) / (Pex[Qpex, 19] - Pex[Qpex, 16]));
			CoupeVdeb0();
			CoupeVfin0();
			AnglesBarre();
			SRcoulPLUSrep();
		}

		#endregion

	}
}
