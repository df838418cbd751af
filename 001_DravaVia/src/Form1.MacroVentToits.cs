/*
 * Builds a lettered zone layout, with its dimension lines, over a box of length MacroV[2] along x,
 * width MacroV[3] along y and heights MacroV[4] and MacroV[5]. Each VentToit method first derives
 * sizes into MacroV[6] to MacroV[8] and sets EpuN7 to EpuN9. It then draws zone boundaries by
 * loading the shared x1..z2 fields and calling SRepuresISICAL. Zone letters and dimensions are
 * appended as rows of epu through LettreVent and CoteVent, which copy x1V..z2V, so those fields
 * must be set before each call. All fields keep their values between calls, and many steps rewrite
 * only one or two coordinates, so statement order matters.
 */
using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
namespace DravaVia
{
	public partial class Form1 : System.Windows.Forms.Form
	{
		
		
		/// <summary>
		/// Endpoints of the current segment; any coordinate not rewritten before a SRepuresISICAL
		/// call keeps the value from the previous segment.
		/// </summary>
		private double x1 = 0;
		
		private double y1 = 0;
		
		private double z1 = 0;
		
		private double x2 = 0;
		
		private double y2 = 0;
		
		private double z2 = 0;
		
		/// <summary>
		/// Corner points for the next row appended by LettreVent or CoteVent, stored in columns 1
		/// to 6 of that row.
		/// </summary>
		private double x1V = 0;
		
		private double y1V = 0;
		
		private double z1V = 0;
		
		private double x2V = 0;
		
		private double y2V = 0;
		
		private double z2V = 0;
		
		
		
		
		
		
		
		
		
		
		
		
		
		
		
		
		/// <summary>
		/// Draws an arrow parallel to y at x = MacroV[2]/2, z = MacroV[5]: the shaft starts
		/// MacroV[7] beyond the side y = MacroV[3] and runs MacroV[6]/2 further out, and two
		/// strokes of MacroV[6]/20 leave its inner end, so the tip faces the box. With MacroV[6] =
		/// 1000 the shaft is 500 long and each stroke 50 by 50. It uses MacroV[6] and MacroV[7] as
		/// the last VentToit method left them.
		/// </summary>
		private void VentFlecheLgp()
		{
			//Paramètrage flèche vent Lgp
			EpuN7 = 1;
			EpuN8 = 134;
			EpuN9 = 2;
			//Ligne vent 1
			x1 = MacroV[2] / 2;
			x2 = x1;
			z1 = MacroV[5];
			z2 = z1;
			y1 = MacroV[3] + MacroV[7];
			y2 = y1 + MacroV[6] / 2;
			this.SRepuresISICAL();
			//Ligne vent 
			y2 = y1 + (MacroV[6] / 20);
			x2 = x1 - (MacroV[6] / 20);
			this.SRepuresISICAL();
			//Ligne vent 
			x2 = x1 + (MacroV[6] / 20);
			this.SRepuresISICAL();
		}
		
		/// <summary>
		/// Same arrow parallel to x, with the shaft at y = MacroV[3]/2, z = MacroV[4], from x =
		/// -MacroV[6]/2 to -MacroV[6], and the tip at the end nearer x = 0.
		/// </summary>
		private void VentFlechePig()
		{
			//Paramètrage flèche vent Lgp
			EpuN7 = 1;
			EpuN8 = 134;
			EpuN9 = 2;
			//Ligne vent 1
			x1 = -(MacroV[6] / 2);
			x2 = x1 - (MacroV[6] / 2);
			z1 = MacroV[4];
			z2 = z1;
			y1 = MacroV[3] / 2;
			y2 = y1;
			this.SRepuresISICAL();
			//Ligne vent 
			x2 = x1 - (MacroV[6] / 20);
			y2 = y1 + (MacroV[6] / 20);
			this.SRepuresISICAL();
			//Ligne vent 
			y2 = y1 - (MacroV[6] / 20);
			this.SRepuresISICAL();
		}
		
		/// <summary>
		/// Appends one lettered row to epu. epu1 is advanced first, so afterwards it indexes the
		/// row just written and callers can patch it. The checked increment throws
		/// OverflowException instead of wrapping.
		/// </summary>
		private void LettreVent()
		{
			epu1 = checked(epu1 + 1);
			j = 1;
			//ligne vide
			int autoFor0End = 13;
			// Clearing columns 1 to 13 leaves 11 and 12 at 0 whatever the row held before; column
			// 0 is not touched.
			for (j = 1; j <= autoFor0End; j++)
			{
				epu[epu1, j] = 0;
			}
			epu[epu1, 1] = x1V;
			epu[epu1, 2] = y1V;
			epu[epu1, 3] = z1V;
			epu[epu1, 4] = x2V;
			epu[epu1, 5] = y2V;
			epu[epu1, 6] = z2V;
			epu[epu1, 7] = MacroV[40];
			epu[epu1, 8] = MacroV[42];
			epu[epu1, 9] = MacroV[43];
			epu[epu1, 10] = MacroV[41];
			// Column 13 gets the character code of the first character of LettreV; CoteVent leaves
			// it 0.
			epu[epu1, 13] = Strings.Asc(LettreV);
		}
		
		/// <summary>
		/// Appends a dimension row exactly as LettreVent does, but columns 8 to 10 come from
		/// MacroV[45], MacroV[46] and MacroV[44], and there is no letter code.
		/// </summary>
		private void CoteVent()
		{
			epu1 = checked(epu1 + 1);
			j = 1;
			//ligne vide
			int autoFor1End = 13;
			for (j = 1; j <= autoFor1End; j++)
			{
				epu[epu1, j] = 0;
			}
			epu[epu1, 1] = x1V;
			epu[epu1, 2] = y1V;
			epu[epu1, 3] = z1V;
			epu[epu1, 4] = x2V;
			epu[epu1, 5] = y2V;
			epu[epu1, 6] = z2V;
			epu[epu1, 7] = MacroV[40];
			epu[epu1, 8] = MacroV[45];
			epu[epu1, 9] = MacroV[46];
			epu[epu1, 10] = MacroV[44];
		}
		
		/// <summary>
		/// Draws the outline with EpuN8 = 12. It draws a four-segment frame in the plane y = 0 and
		/// the same frame at y = MacroV[3], then the two lines along y at height MacroV[4] that
		/// join them.
		/// </summary>
		private void DessMacroVTer()
		{
			//Paramètrage Dess Macro V
			EpuN7 = 1;
			EpuN8 = 12;
			EpuN9 = 2;
			//Ligne DessMacroVTer 1
			z1 = 0;
			z2 = MacroV[5];
			x1 = 0;
			x2 = x1;
			y1 = 0;
			y2 = y1;
			this.SRepuresISICAL();
			// x2 and z2 still hold 0 and MacroV[5], so this segment is the top edge.
			x1 = MacroV[2];
			z1 = MacroV[5];
			this.SRepuresISICAL();
			x2 = MacroV[2];
			z2 = 0;
			this.SRepuresISICAL();
			x1 = 0;
			z1 = MacroV[4];
			x2 = MacroV[2];
			z2 = MacroV[4];
			this.SRepuresISICAL();
			//Ligne DessMacroVTer 2
			z1 = 0;
			z2 = MacroV[5];
			x1 = 0;
			x2 = x1;
			y1 = MacroV[3];
			y2 = y1;
			this.SRepuresISICAL();
			x1 = MacroV[2];
			z1 = MacroV[5];
			this.SRepuresISICAL();
			x2 = MacroV[2];
			z2 = 0;
			this.SRepuresISICAL();
			x1 = 0;
			z1 = MacroV[4];
			x2 = MacroV[2];
			z2 = MacroV[4];
			this.SRepuresISICAL();
			//Ligne DessMacroVTer 3
			x1 = 0;
			x2 = 0;
			y1 = 0;
			y2 = MacroV[3];
			z1 = MacroV[4];
			z2 = z1;
			this.SRepuresISICAL();
			x1 = MacroV[2];
			x2 = x1;
			this.SRepuresISICAL();
		}
		
		/// <summary>
		/// MacroV[6] = min(MacroV[2], 2·MacroV[5]) rounded, and MacroV[7] and MacroV[8] are a tenth
		/// and a quarter of it. Example: MacroV[2] = 1200 and MacroV[5] = 500 give 1000, 100 and
		/// 250. Math.Round rounds halves to even, so 12.5 becomes 12.
		/// </summary>
		private void VentToitTer()
		{
			//mesures
			MacroV[6] = System.Math.Min(MacroV[2], MacroV[5] * 2);
			MacroV[6] = System.Math.Round(MacroV[6], 0);
			MacroV[7] = System.Math.Round(MacroV[6] / 10, 0);
			MacroV[8] = System.Math.Round(MacroV[6] / 4, 0);
			//Paramètrage Vent toit Ter
			EpuN7 = 1;
			EpuN8 = 30;
			EpuN9 = 2;
			//Ligne vent 1
			x1 = 0;
			x2 = MacroV[2];
			y1 = MacroV[3] - (MacroV[6] / 2);
			z1 = MacroV[4];
			y2 = y1;
			z2 = z1;
			this.SRepuresISICAL();
			x1V = x1;
			y1V = y1;
			z1V = z1;
			x2V = x2;
			y2V = 0;
			z2V = z1;
			LettreV = "I";
			this.LettreVent();
			//Ligne vent 
			y1 = MacroV[3] - MacroV[7];
			y2 = y1;
			this.SRepuresISICAL();
			y1V = y1;
			y2V = MacroV[3] - (MacroV[6] / 2);
			LettreV = "H";
			this.LettreVent();
			y1V = MacroV[3];
			y2V = MacroV[3] - MacroV[7];
			LettreV = "G";
			this.LettreVent();
			//Ligne vent 
			x1 = MacroV[8];
			x2 = x1;
			y1 = MacroV[3];
			y2 = MacroV[3] - MacroV[7];
			this.SRepuresISICAL();
			x1V = 0;
			x2V = x2;
			y1V = y1;
			y2V = y2;
			LettreV = "F";
			this.LettreVent();
			x1 = MacroV[2] - MacroV[8];
			x2 = x1;
			y1 = MacroV[3];
			y2 = MacroV[3] - MacroV[7];
			this.SRepuresISICAL();
			x1V = x1;
			x2V = MacroV[2];
			y1V = y1;
			y2V = y2;
			LettreV = "F";
			this.LettreVent();
			//Ligne vent 
			x1V = 0;
			y1V = 0;
			z1V = 0;
			x2V = MacroV[2];
			y2V = 0;
			z2V = MacroV[4];
			LettreV = "E";
			this.LettreVent();
			epu[epu1, 8] = MacroV[47];
			x1V = 0;
			y1V = MacroV[3];
			z1V = 0;
			x2V = MacroV[2];
			y2V = MacroV[3];
			z2V = MacroV[4];
			LettreV = "D";
			this.LettreVent();
			epu[epu1, 8] = MacroV[47];
			//Ligne vent 
			x1V = MacroV[2];
			y1V = MacroV[3];
			z1V = MacroV[4];
			x2V = MacroV[2];
			y2V = MacroV[3] - MacroV[7];
			z2V = MacroV[4];
			this.CoteVent();
			y1V = MacroV[3] - MacroV[7];
			y2V = MacroV[3] - MacroV[6] / 2;
			this.CoteVent();
			y1V = MacroV[3] - MacroV[6] / 2;
			y2V = 0;
			this.CoteVent();
			//Ligne vent 
			x1V = 0;
			y1V = MacroV[3];
			z1V = MacroV[4];
			x2V = MacroV[8];
			y2V = MacroV[3];
			z2V = MacroV[4];
			this.CoteVent();
			x1V = MacroV[2] - MacroV[8];
			x2V = MacroV[2];
			this.CoteVent();
			//Ligne vent 
			x1V = 0;
			y1V = 0;
			z1V = 0;
			x2V = MacroV[2];
			y2V = 0;
			z2V = 0;
			this.CoteVent();
			// Moving only the first corner turns the length dimension into the width along x =
			// MacroV[2].
			y1V = MacroV[3];
			x1V = MacroV[2];
			this.CoteVent();
			//Ligne vent 
			x1V = 0;
			y1V = MacroV[3];
			z1V = 0;
			x2V = 0;
			y2V = MacroV[3];
			z2V = MacroV[4];
			this.CoteVent();
			// Only z1V changes, so this dimension spans MacroV[5] to MacroV[4] on the same
			// vertical line.
			z1V = MacroV[5];
			this.CoteVent();
		}
		
		/// <summary>
		/// Single slope rising from MacroV[4] at y = 0 to MacroV[5] at y = MacroV[3], at angle Ag.
		/// MacroV[3] = 0 gives an infinite or NaN ratio rather than an exception. MacroV[7] and
		/// MacroV[8] are tenths of the length and the width.
		/// </summary>
		private void VentToit1Viso()
		{
			//mesures
			Ag = System.Math.Atan((MacroV[5] - MacroV[4]) / MacroV[3]);
			q = System.Math.Max(MacroV[4], MacroV[5]);
			MacroV[6] = System.Math.Min(MacroV[2], q * 2);
			MacroV[6] = System.Math.Round(MacroV[6], 0);
			MacroV[7] = System.Math.Round(MacroV[2] / 10, 0);
			MacroV[8] = System.Math.Round(MacroV[3] / 10, 0);
			//Paramètrage Vent toit Viso
			EpuN7 = 1;
			EpuN8 = 30;
			EpuN9 = 2;
			//Ligne vent 1
			x1 = 0;
			x2 = MacroV[2];
			y1 = MacroV[3] - MacroV[8];
			y2 = y1;
			// Height on the slope at MacroV[8] from the high edge. Example: MacroV[3] = 1000,
			// MacroV[4] = 300 and MacroV[5] = 500 give tan(Ag) = 0.2 and MacroV[8] = 100, so z1 =
			// 480 here and 320 for the line at y = 100.
			z1 = MacroV[5] - (MacroV[8] * System.Math.Tan(Ag));
			z2 = z1;
			this.SRepuresISICAL();
			y1 = 0 + MacroV[8];
			y2 = y1;
			z1 = MacroV[4] + (MacroV[8] * System.Math.Tan(Ag));
			z2 = z1;
			this.SRepuresISICAL();
			x1V = MacroV[2] / 2;
			x2V = x1V;
			y1V = MacroV[3] / 2;
			y2V = y1V;
			z1V = (MacroV[5] + MacroV[4]) / 2;
			z2V = z1V;
			LettreV = "A";
			this.LettreVent();
			y1V = MacroV[8] / 2;
			y2V = y1V;
			z1V = MacroV[4] + ((MacroV[8] / 2) * System.Math.Tan(Ag));
			z2V = z1V;
			LettreV = "C";
			this.LettreVent();
			y1V = MacroV[3] - (MacroV[8] / 2);
			y2V = y1V;
			z1V = MacroV[5] - ((MacroV[8] / 2) * System.Math.Tan(Ag));
			z2V = z1V;
			LettreV = "C";
			this.LettreVent();
			//Ligne vent 
			x1 = MacroV[2] - MacroV[7];
			x2 = x1;
			y1 = 0;
			y2 = MacroV[3];
			z1 = MacroV[4];
			z2 = MacroV[5];
			this.SRepuresISICAL();
			x1 = 0 + MacroV[7];
			x2 = x1;
			this.SRepuresISICAL();
			x1V = MacroV[7] / 2;
			x2V = x1V;
			y1V = MacroV[3] / 2;
			y2V = y1V;
			z1V = (MacroV[5] + MacroV[4]) / 2;
			z2V = z1V;
			LettreV = "B";
			this.LettreVent();
			x1V = MacroV[2] - (MacroV[7] / 2);
			x2V = x1V;
			this.LettreVent();
			//Ligne vent 
			x1V = MacroV[2];
			x2V = MacroV[2];
			y1V = MacroV[3] - MacroV[8];
			y2V = MacroV[3];
			z1V = MacroV[5] - (MacroV[8] * System.Math.Tan(Ag));
			z2V = MacroV[5];
			this.CoteVent();
			x1V = 0;
			x2V = MacroV[7];
			y1V = MacroV[3];
			y2V = MacroV[3];
			z1V = MacroV[5];
			z2V = MacroV[5];
			this.CoteVent();
		}
		
		/// <summary>
		/// Two slopes meet at y = MacroV[3]/2, so Ag uses the half-width. Example: MacroV[3] =
		/// 1000, MacroV[4] = 300 and MacroV[5] = 500 give tan(Ag) = 0.4 and MacroV[8] = 100, so the
		/// lines at y = 100 and 900 sit at 340 and those at 400 and 600 at 460.
		/// </summary>
		private void VentToit2Viso()
		{
			//mesures
			Ag = System.Math.Atan((MacroV[5] - MacroV[4]) / (MacroV[3] / 2));
			q = System.Math.Max(MacroV[4], MacroV[5]);
			MacroV[6] = System.Math.Min(MacroV[2], q * 2);
			MacroV[6] = System.Math.Round(MacroV[6], 0);
			MacroV[7] = System.Math.Round(MacroV[2] / 10, 0);
			MacroV[8] = System.Math.Round(MacroV[3] / 10, 0);
			//Paramètrage Vent toit Viso
			EpuN7 = 1;
			EpuN8 = 30;
			EpuN9 = 2;
			//Ligne vent 1
			x1 = 0;
			x2 = MacroV[2];
			y1 = MacroV[3] - MacroV[8];
			y2 = y1;
			z1 = MacroV[4] + (MacroV[8] * System.Math.Tan(Ag));
			z2 = z1;
			this.SRepuresISICAL();
			// z1 and z2 are kept because, by symmetry, the line at MacroV[8] from the other outer
			// edge has the same height.
			y1 = 0 + MacroV[8];
			y2 = y1;
			this.SRepuresISICAL();
			y1 = (MacroV[3] / 2) - MacroV[8];
			y2 = y1;
			z1 = MacroV[5] - (MacroV[8] * System.Math.Tan(Ag));
			z2 = z1;
			this.SRepuresISICAL();
			y1 = (MacroV[3] / 2) + MacroV[8];
			y2 = y1;
			this.SRepuresISICAL();
			x1V = MacroV[2] / 2;
			x2V = x1V;
			y1V = MacroV[3] / 4;
			y2V = y1V;
			z1V = MacroV[4] + ((MacroV[3] / 4) * System.Math.Tan(Ag));
			z2V = z1V;
			LettreV = "A";
			this.LettreVent();
			y1V = MacroV[3] - (MacroV[3] / 4);
			y2V = y1V;
			this.LettreVent();
			y1V = MacroV[8] / 2;
			y2V = y1V;
			z1V = MacroV[4] + ((MacroV[8] / 2) * System.Math.Tan(Ag));
			z2V = z1V;
			LettreV = "C";
			this.LettreVent();
			y1V = MacroV[3] - (MacroV[8] / 2);
			y2V = y1V;
			this.LettreVent();
			// The D rows sit in the strips on each side of the middle line.
			y1V = (MacroV[3] / 2) + (MacroV[8] / 2);
			y2V = y1V;
			z1V = MacroV[5] - ((MacroV[8] / 2) * System.Math.Tan(Ag));
			z2V = z1V;
			LettreV = "D";
			this.LettreVent();
			y1V = (MacroV[3] / 2) - (MacroV[8] / 2);
			y2V = y1V;
			this.LettreVent();
			//Ligne vent 
			x1 = MacroV[2] - MacroV[7];
			x2 = x1;
			y1 = 0;
			y2 = MacroV[3] / 2;
			z1 = MacroV[4];
			z2 = MacroV[5];
			this.SRepuresISICAL();
			x1 = 0 + MacroV[7];
			x2 = x1;
			this.SRepuresISICAL();
			x1 = MacroV[2] - MacroV[7];
			x2 = x1;
			y1 = MacroV[3] / 2;
			y2 = MacroV[3];
			z1 = MacroV[5];
			z2 = MacroV[4];
			this.SRepuresISICAL();
			x1 = 0 + MacroV[7];
			x2 = x1;
			this.SRepuresISICAL();
			x1V = MacroV[7] / 2;
			x2V = x1V;
			y1V = MacroV[3] / 4;
			y2V = y1V;
			z1V = MacroV[4] + ((MacroV[3] / 4) * System.Math.Tan(Ag));
			z2V = z1V;
			LettreV = "B";
			this.LettreVent();
			x1V = MacroV[2] - (MacroV[7] / 2);
			x2V = x1V;
			this.LettreVent();
			x1V = MacroV[7] / 2;
			x2V = x1V;
			y1V = MacroV[3] - (MacroV[3] / 4);
			y2V = y1V;
			this.LettreVent();
			x1V = MacroV[2] - (MacroV[7] / 2);
			x2V = x1V;
			this.LettreVent();
			//Ligne vent 
			x1V = MacroV[2];
			x2V = MacroV[2];
			y1V = 0;
			y2V = MacroV[8];
			z1V = MacroV[4];
			z2V = MacroV[4] + (MacroV[8] * System.Math.Tan(Ag));
			this.CoteVent();
			y1V = (MacroV[3] / 2) - MacroV[8];
			y2V = MacroV[3] / 2;
			z1V = MacroV[5] - (MacroV[8] * System.Math.Tan(Ag));
			z2V = MacroV[5];
			this.CoteVent();
			x1V = 0;
			x2V = MacroV[7];
			y1V = MacroV[3];
			y2V = MacroV[3];
			z1V = MacroV[4];
			z2V = MacroV[4];
			this.CoteVent();
		}
		
		/// <summary>
		/// MacroV[6] here is capped by MacroV[2], and MacroV[8] is the unrounded drop over
		/// MacroV[7] along the slope. Example: MacroV[6] = 1000 and tan(Ag) = 0.2 give MacroV[7] =
		/// 100 and MacroV[8] = 20.
		/// </summary>
		private void VentToit1PLgp()
		{
			//mesures
			Ag = System.Math.Atan((MacroV[5] - MacroV[4]) / MacroV[3]);
			q = System.Math.Max(MacroV[4], MacroV[5]);
			MacroV[6] = System.Math.Min(MacroV[2], q * 2);
			MacroV[6] = System.Math.Round(MacroV[6], 0);
			MacroV[7] = System.Math.Round(MacroV[6] / 10, 0);
			MacroV[8] = MacroV[7] * System.Math.Tan(Ag);
			//Paramètrage Vent toit Ter
			EpuN7 = 1;
			EpuN8 = 30;
			EpuN9 = 2;
			//Ligne vent 1
			x1 = 0;
			x2 = MacroV[2];
			y1 = MacroV[3] - MacroV[7];
			y2 = y1;
			z1 = MacroV[5] - MacroV[8];
			z2 = z1;
			this.SRepuresISICAL();
			x1V = x1;
			y1V = y1;
			z1V = z1;
			x2V = MacroV[2];
			y2V = 0;
			z2V = MacroV[4];
			LettreV = "H";
			this.LettreVent();
			x1V = x1;
			y1V = MacroV[3];
			z1V = MacroV[5];
			x2V = MacroV[2];
			y2V = MacroV[3] - MacroV[7];
			z2V = MacroV[5] - MacroV[8];
			LettreV = "G";
			this.LettreVent();
			//Ligne vent 
			x1 = MacroV[6] / 4;
			x2 = MacroV[6] / 4;
			y1 = MacroV[3];
			y2 = MacroV[3] - MacroV[7];
			z1 = MacroV[5];
			z2 = MacroV[5] - MacroV[8];
			this.SRepuresISICAL();
			x1V = 0;
			y1V = y1;
			z1V = z1;
			x2V = MacroV[6] / 4;
			y2V = y2;
			z2V = z2;
			LettreV = "F";
			this.LettreVent();
			x1 = MacroV[2] - (MacroV[6] / 4);
			x2 = x1;
			this.SRepuresISICAL();
			x1V = x1;
			x2V = MacroV[2];
			LettreV = "F";
			this.LettreVent();
			//Ligne vent 
			x1V = 0;
			y1V = MacroV[3];
			z1V = MacroV[5];
			x2V = MacroV[6] / 4;
			y2V = MacroV[3];
			z2V = MacroV[5];
			this.CoteVent();
			x1V = MacroV[2];
			y1V = MacroV[3];
			z1V = MacroV[5];
			x2V = MacroV[2];
			y2V = MacroV[3] - MacroV[7];
			z2V = MacroV[5] - MacroV[8];
			this.CoteVent();
			//Ligne vent 
			x1V = 0;
			y1V = 0;
			z1V = 0;
			x2V = MacroV[2];
			y2V = 0;
			z2V = MacroV[4];
			LettreV = "E";
			this.LettreVent();
			epu[epu1, 8] = MacroV[47];
			x1V = 0;
			y1V = MacroV[3];
			z1V = 0;
			x2V = MacroV[2];
			y2V = MacroV[3];
			z2V = MacroV[5];
			LettreV = "D";
			this.LettreVent();
			epu[epu1, 8] = MacroV[47];
			this.CoteMacroV1P();
		}
		
		/// <summary>
		/// Adds the shared dimensions for the single-slope layouts. The length at ground lies along
		/// y = MacroV[3] when VentLgpPig is 3 and along y = 0 otherwise. The width runs along x =
		/// MacroV[2], and the two heights sit at x = 0.
		/// </summary>
		private void CoteMacroV1P()
		{
			//ligne vent 
			if (VentLgpPig == 3)
			{
				y1V = MacroV[3];
				y2V = MacroV[3];
			}
			else
			{
				y1V = 0;
				y2V = 0;
			}
			x1V = 0;
			z1V = 0;
			x2V = MacroV[2];
			z2V = 0;
			this.CoteVent();
			x1V = MacroV[2];
			y1V = MacroV[3];
			z1V = 0;
			x2V = MacroV[2];
			y2V = 0;
			z2V = 0;
			this.CoteVent();
			x1V = 0;
			y1V = MacroV[3];
			z1V = 0;
			x2V = 0;
			y2V = MacroV[3];
			z2V = MacroV[5];
			this.CoteVent();
			// x1V, x2V and z1V are still 0, so this gives the height MacroV[4] at y = 0.
			y1V = 0;
			y2V = 0;
			z2V = MacroV[4];
			this.CoteVent();
			//ligne vent 
			if (MacroV[10] != 0)
			{
				x1V = 0;
				x2V = 0;
				y1V = MacroV[3];
				y2V = y1V;
				if (VentLgpPig == 2)
				{
					z1V = MacroV[5];
				}
				else
				{
					z1V = MacroV[5];
				}
				z2V = MacroV[10];
				this.CoteVent();
			}
		}
		
		/// <summary>
		/// MacroV[6] is capped by the width MacroV[3], and MacroV[7] and MacroV[8] are not rounded.
		/// Example: MacroV[3] = 800 with a maximum height of 500 gives 800, 80 and 200.
		/// </summary>
		private void VentToit1PPig()
		{
			//mesures
			Ag = System.Math.Atan((MacroV[5] - MacroV[4]) / MacroV[3]);
			q = System.Math.Max(MacroV[4], MacroV[5]);
			MacroV[6] = System.Math.Min(MacroV[3], q * 2);
			MacroV[6] = System.Math.Round(MacroV[6], 0);
			MacroV[7] = MacroV[6] / 10;
			MacroV[8] = MacroV[6] / 4;
			//Paramètrage Vent toit Ter
			EpuN7 = 1;
			EpuN8 = 30;
			EpuN9 = 2;
			//Ligne vent 1
			x1 = MacroV[7];
			x2 = x1;
			y1 = 0;
			y2 = MacroV[3];
			z1 = MacroV[4];
			z2 = MacroV[5];
			this.SRepuresISICAL();
			x1 = MacroV[6] / 2;
			x2 = x1;
			this.SRepuresISICAL();
			x1V = MacroV[6] / 2;
			y1V = MacroV[3];
			z1V = MacroV[5];
			x2V = MacroV[2];
			y2V = 0;
			z2V = MacroV[4];
			LettreV = "I";
			this.LettreVent();
			x1V = MacroV[7];
			y1V = MacroV[3];
			z1V = MacroV[5];
			x2V = MacroV[6] / 2;
			y2V = 0;
			z2V = MacroV[4];
			LettreV = "H";
			this.LettreVent();
			x1V = 0;
			y1V = MacroV[3];
			z1V = MacroV[5];
			x2V = MacroV[7];
			y2V = 0;
			z2V = MacroV[4];
			LettreV = "G";
			this.LettreVent();
			//Ligne vent 
			x1 = 0;
			x2 = MacroV[7];
			y1 = MacroV[8];
			y2 = y1;
			z1 = MacroV[4] + (MacroV[8] * System.Math.Tan(Ag));
			z2 = z1;
			this.SRepuresISICAL();
			y1 = MacroV[3] - MacroV[8];
			y2 = y1;
			z1 = MacroV[5] - (MacroV[8] * System.Math.Tan(Ag));
			z2 = z1;
			this.SRepuresISICAL();
			x1V = 0;
			y1V = MacroV[3];
			z1V = MacroV[5];
			x2V = MacroV[7];
			y2V = MacroV[3] - MacroV[8];
			z2V = MacroV[5] - (MacroV[8] * System.Math.Tan(Ag));
			LettreV = "F";
			this.LettreVent();
			y1V = 0 + MacroV[8];
			z1V = MacroV[4] + (MacroV[8] * System.Math.Tan(Ag));
			y2V = 0;
			z2V = MacroV[4];
			LettreV = "F";
			this.LettreVent();
			//Ligne vent 
			x1V = MacroV[2];
			y1V = MacroV[3];
			z1V = 0;
			x2V = MacroV[2];
			y2V = 0;
			z2V = MacroV[4];
			LettreV = "E";
			this.LettreVent();
			epu[epu1, 8] = MacroV[47];
			x1V = 0;
			y1V = MacroV[3];
			z1V = 0;
			x2V = 0;
			y2V = 0;
			z2V = MacroV[4];
			LettreV = "D";
			this.LettreVent();
			epu[epu1, 8] = MacroV[47];
			//ligne vent 
			x1V = 0;
			y1V = MacroV[3];
			z1V = MacroV[5];
			x2V = MacroV[7];
			y2V = MacroV[3];
			z2V = MacroV[5];
			this.CoteVent();
			x1V = MacroV[7];
			y1V = MacroV[3];
			z1V = MacroV[5];
			x2V = MacroV[6] / 2;
			y2V = MacroV[3];
			z2V = MacroV[5];
			this.CoteVent();
			x1V = MacroV[7];
			y1V = MacroV[3];
			z1V = MacroV[5];
			x2V = MacroV[7];
			y2V = MacroV[3] - MacroV[8];
			z2V = MacroV[5] - (MacroV[8] * System.Math.Tan(Ag));
			this.CoteVent();
			this.CoteMacroV1P();
		}
	}
}
