/*
 * Builds line-segment rows for a wall from the vertex table Mur1, appends them to the shared epu
 * array, then calls regenere. Both methods first walk each segment of Mur1 with D1 set from Qepmur
 * and G1 set to −90 and then 90, calling Angle_plan and storing its Xx, Yy back into Mur1's extra
 * columns, so Mur1's columns 1–3 and NMur1 must be filled beforehand. baie uses only the first two
 * vertices and draws an opening between heights set by Qphbaie and Qhbaie. muraplat joins
 * consecutive segments through Interlignes_3d into IntMur1 and emits an outline for an open or a
 * closed run. Every emitted epu row is cleared across 13 columns, then gets a start point, an end
 * point and the current line, pen and thickness values.
 */
using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.FileIO;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
	public partial class Form1 : Form
	{



















		/// <summary>
		/// Vertex table indexed from row 1. Columns 1–3 hold x, y, z of each vertex. The methods
		/// here fill columns 4–6, and in muraplat also 7–9, with the Xx, Yy returned by Angle_plan
		/// plus the vertex z.
		/// </summary>
		private double[,] Mur1;

		/// <summary>
		/// Joint point per vertex, filled by muraplat from Interlignes_3d, with x, y and the vertex
		/// z in columns 1–3. Row 1 is set only when the run is closed.
		/// </summary>
		private double[,] IntMur1;

		/// <summary>
		/// Number of Mur1 rows in use. Segments run from row K to row K+1 for K = 1..NMur1−1.
		/// </summary>
		private int NMur1;

		/// <summary>
		/// Set from Qepmur at the start of both methods, before any Angle_plan call.
		/// </summary>
		private double D1;

		/// <summary>
		/// Set to −90 or 90 immediately before each Angle_plan call. The two calls for a segment
		/// differ in this value and in which end is passed as x1, y1.
		/// </summary>
		private double G1;

		/// <summary>
		/// Copied into D1 by both methods.
		/// </summary>
		private double Qepmur;

		/// <summary>
		/// Height added on top of the raised z in baie, for the upper outline and the vertical
		/// edges.
		/// </summary>
		private double Qhbaie;

		/// <summary>
		/// Added to the z of Mur1 rows 1 and 2 at the start of baie. A zero value suppresses the
		/// segments guarded by Qphbaie != 0.
		/// </summary>
		private double Qphbaie;

		/// <summary>
		/// Only the exact value 1.0 turns on the extra baie segments that use the Angle_plan
		/// points.
		/// </summary>
		private double MurEpYN;

		/// <summary>
		/// Copied into column 8 of every emitted epu row. LigneEnCours goes to column 7 and
		/// EpEnCours to column 9.
		/// </summary>
		private int PlumeEnCours;

		private int LigneEnCours;

		private int EpEnCours;

		/// <summary>
		/// Draws an opening between the first two vertices of Mur1. With original z = 0, Qphbaie =
		/// 1 and Qhbaie = 2, rows 1 and 2 end at z = 1, so epu gets returns at 0, optional edges at
		/// 1, edges at 3, and verticals from 1 to 3. Rows past 2 are computed in the loop but never
		/// emitted.
		/// </summary>
		private void baie()
		{
			D1 = Qepmur;
			// The raise is written into Mur1 itself, so a second call on the same table raises it
			// again. The "− Qphbaie" terms below recover the original level.
			Mur1[1, 3] += Qphbaie;
			Mur1[2, 3] += Qphbaie;
			K = 1.0;
			// For segment K, Angle_plan runs from K+1 toward K with −90 and its result lands in
			// row K. It then runs from K toward K+1 with 90 and the result lands in row K+1. With
			// more than two vertices, the next pass overwrites columns 4–6 of row K+1.
			double num = checked(NMur1 - 1);
			while (K <= num)
			{
				x1 = Mur1[checked((int)Math.Round(K + 1.0)), 1];
				y1 = Mur1[checked((int)Math.Round(K + 1.0)), 2];
				x2 = Mur1[checked((int)Math.Round(K)), 1];
				y2 = Mur1[checked((int)Math.Round(K)), 2];
				G1 = -90.0;
				Angle_plan();
				Mur1[checked((int)Math.Round(K)), 4] = Xx;
				Mur1[checked((int)Math.Round(K)), 5] = Yy;
				// Column 6 copies z after the raise, so the derived points share the raised level.
				Mur1[checked((int)Math.Round(K)), 6] = Mur1[checked((int)Math.Round(K)), 3];
				x1 = Mur1[checked((int)Math.Round(K)), 1];
				y1 = Mur1[checked((int)Math.Round(K)), 2];
				x2 = Mur1[checked((int)Math.Round(K + 1.0)), 1];
				y2 = Mur1[checked((int)Math.Round(K + 1.0)), 2];
				G1 = 90.0;
				Angle_plan();
				Mur1[checked((int)Math.Round(K + 1.0)), 4] = Xx;
				Mur1[checked((int)Math.Round(K + 1.0)), 5] = Yy;
				Mur1[checked((int)Math.Round(K + 1.0)), 6] = Mur1[checked((int)Math.Round(K + 1.0)), 3];
				K += 1.0;
			}
			// The count is saved ahead of AnnuReta and ahead of every append in this method.
			epu1sos = epu1;
			AnnuReta();
			if (MurEpYN == 1.0)
			{
				// Each append follows one pattern: bump epu1, zero columns 1–13, write the start
				// point in 1–3, the end point in 4–6, and line, pen and thickness in 7–9. Columns
				// 10–13 stay zero. An epu1 past the array's bound throws IndexOutOfRangeException.
				epu1 = checked(epu1 + 1);
				j = 1;
				do
				{
					epu[epu1, j] = 0.0;
					j = checked(j + 1);
				}
				while (j <= 13);
				// Return from vertex 1 to its derived point at the raised level, drawn only when
				// MurEpYN is 1.
				epu[epu1, 1] = Mur1[1, 1];
				epu[epu1, 2] = Mur1[1, 2];
				epu[epu1, 3] = Mur1[1, 3];
				epu[epu1, 4] = Mur1[1, 4];
				epu[epu1, 5] = Mur1[1, 5];
				epu[epu1, 6] = Mur1[1, 6];
				epu[epu1, 7] = LigneEnCours;
				epu[epu1, 8] = PlumeEnCours;
				epu[epu1, 9] = EpEnCours;
			}
			epu1 = checked(epu1 + 1);
			j = 1;
			do
			{
				epu[epu1, j] = 0.0;
				j = checked(j + 1);
			}
			while (j <= 13);
			epu[epu1, 1] = Mur1[1, 1];
			epu[epu1, 2] = Mur1[1, 2];
			// The same return at the original level, emitted whatever MurEpYN is.
			epu[epu1, 3] = Mur1[1, 3] - Qphbaie;
			epu[epu1, 4] = Mur1[1, 4];
			epu[epu1, 5] = Mur1[1, 5];
			epu[epu1, 6] = Mur1[1, 6] - Qphbaie;
			epu[epu1, 7] = LigneEnCours;
			epu[epu1, 8] = PlumeEnCours;
			epu[epu1, 9] = EpEnCours;
			if (MurEpYN == 1.0)
			{
				// At the raised level, the derived side from vertex 1's point to vertex 2's point
				// is drawn only when Qphbaie is nonzero. The return at vertex 2 that follows is
				// drawn regardless.
				if (Qphbaie != 0.0)
				{
					epu1 = checked(epu1 + 1);
					j = 1;
					do
					{
						epu[epu1, j] = 0.0;
						j = checked(j + 1);
					}
					while (j <= 13);
					epu[epu1, 1] = Mur1[1, 4];
					epu[epu1, 2] = Mur1[1, 5];
					epu[epu1, 3] = Mur1[1, 6];
					epu[epu1, 4] = Mur1[2, 4];
					epu[epu1, 5] = Mur1[2, 5];
					epu[epu1, 6] = Mur1[2, 6];
					epu[epu1, 7] = LigneEnCours;
					epu[epu1, 8] = PlumeEnCours;
					epu[epu1, 9] = EpEnCours;
				}
				epu1 = checked(epu1 + 1);
				j = 1;
				do
				{
					epu[epu1, j] = 0.0;
					j = checked(j + 1);
				}
				while (j <= 13);
				epu[epu1, 1] = Mur1[2, 4];
				epu[epu1, 2] = Mur1[2, 5];
				epu[epu1, 3] = Mur1[2, 6];
				epu[epu1, 4] = Mur1[2, 1];
				epu[epu1, 5] = Mur1[2, 2];
				epu[epu1, 6] = Mur1[2, 3];
				epu[epu1, 7] = LigneEnCours;
				epu[epu1, 8] = PlumeEnCours;
				epu[epu1, 9] = EpEnCours;
			}
			epu1 = checked(epu1 + 1);
			j = 1;
			do
			{
				epu[epu1, j] = 0.0;
				j = checked(j + 1);
			}
			while (j <= 13);
			// Return from vertex 2's derived point to vertex 2 at the original level, always
			// emitted.
			epu[epu1, 1] = Mur1[2, 4];
			epu[epu1, 2] = Mur1[2, 5];
			epu[epu1, 3] = Mur1[2, 6] - Qphbaie;
			epu[epu1, 4] = Mur1[2, 1];
			epu[epu1, 5] = Mur1[2, 2];
			epu[epu1, 6] = Mur1[2, 3] - Qphbaie;
			epu[epu1, 7] = LigneEnCours;
			epu[epu1, 8] = PlumeEnCours;
			epu[epu1, 9] = EpEnCours;
			// Edge from vertex 2 back to vertex 1 at the raised level, present only when there is
			// a raise.
			if (Qphbaie != 0.0)
			{
				epu1 = checked(epu1 + 1);
				j = 1;
				do
				{
					epu[epu1, j] = 0.0;
					j = checked(j + 1);
				}
				while (j <= 13);
				epu[epu1, 1] = Mur1[2, 1];
				epu[epu1, 2] = Mur1[2, 2];
				epu[epu1, 3] = Mur1[2, 3];
				epu[epu1, 4] = Mur1[1, 1];
				epu[epu1, 5] = Mur1[1, 2];
				epu[epu1, 6] = Mur1[1, 3];
				epu[epu1, 7] = LigneEnCours;
				epu[epu1, 8] = PlumeEnCours;
				epu[epu1, 9] = EpEnCours;
			}
			// Top outline at the raised z plus Qhbaie: return at vertex 1, derived side, then
			// return at vertex 2.
			if (MurEpYN == 1.0)
			{
				epu1 = checked(epu1 + 1);
				j = 1;
				do
				{
					epu[epu1, j] = 0.0;
					j = checked(j + 1);
				}
				while (j <= 13);
				epu[epu1, 1] = Mur1[1, 1];
				epu[epu1, 2] = Mur1[1, 2];
				epu[epu1, 3] = Mur1[1, 3] + Qhbaie;
				epu[epu1, 4] = Mur1[1, 4];
				epu[epu1, 5] = Mur1[1, 5];
				epu[epu1, 6] = Mur1[1, 6] + Qhbaie;
				epu[epu1, 7] = LigneEnCours;
				epu[epu1, 8] = PlumeEnCours;
				epu[epu1, 9] = EpEnCours;
				epu1 = checked(epu1 + 1);
				j = 1;
				do
				{
					epu[epu1, j] = 0.0;
					j = checked(j + 1);
				}
				while (j <= 13);
				epu[epu1, 1] = Mur1[1, 4];
				epu[epu1, 2] = Mur1[1, 5];
				epu[epu1, 3] = Mur1[1, 6] + Qhbaie;
				epu[epu1, 4] = Mur1[2, 4];
				epu[epu1, 5] = Mur1[2, 5];
				epu[epu1, 6] = Mur1[2, 6] + Qhbaie;
				epu[epu1, 7] = LigneEnCours;
				epu[epu1, 8] = PlumeEnCours;
				epu[epu1, 9] = EpEnCours;
				epu1 = checked(epu1 + 1);
				j = 1;
				do
				{
					epu[epu1, j] = 0.0;
					j = checked(j + 1);
				}
				while (j <= 13);
				epu[epu1, 1] = Mur1[2, 4];
				epu[epu1, 2] = Mur1[2, 5];
				epu[epu1, 3] = Mur1[2, 6] + Qhbaie;
				epu[epu1, 4] = Mur1[2, 1];
				epu[epu1, 5] = Mur1[2, 2];
				epu[epu1, 6] = Mur1[2, 3] + Qhbaie;
				epu[epu1, 7] = LigneEnCours;
				epu[epu1, 8] = PlumeEnCours;
				epu[epu1, 9] = EpEnCours;
			}
			epu1 = checked(epu1 + 1);
			j = 1;
			do
			{
				epu[epu1, j] = 0.0;
				j = checked(j + 1);
			}
			while (j <= 13);
			// Top edge between the two vertices, always drawn.
			epu[epu1, 1] = Mur1[2, 1];
			epu[epu1, 2] = Mur1[2, 2];
			epu[epu1, 3] = Mur1[2, 3] + Qhbaie;
			epu[epu1, 4] = Mur1[1, 1];
			epu[epu1, 5] = Mur1[1, 2];
			epu[epu1, 6] = Mur1[1, 3] + Qhbaie;
			epu[epu1, 7] = LigneEnCours;
			epu[epu1, 8] = PlumeEnCours;
			epu[epu1, 9] = EpEnCours;
			epu1 = checked(epu1 + 1);
			j = 1;
			do
			{
				epu[epu1, j] = 0.0;
				j = checked(j + 1);
			}
			while (j <= 13);
			// Vertical edges from the raised z up by Qhbaie, at vertex 1 and then at vertex 2.
			// MurEpYN adds the same pair at the two derived points.
			epu[epu1, 1] = Mur1[1, 1];
			epu[epu1, 2] = Mur1[1, 2];
			epu[epu1, 3] = Mur1[1, 3];
			epu[epu1, 4] = Mur1[1, 1];
			epu[epu1, 5] = Mur1[1, 2];
			epu[epu1, 6] = Mur1[1, 3] + Qhbaie;
			epu[epu1, 7] = LigneEnCours;
			epu[epu1, 8] = PlumeEnCours;
			epu[epu1, 9] = EpEnCours;
			epu1 = checked(epu1 + 1);
			j = 1;
			do
			{
				epu[epu1, j] = 0.0;
				j = checked(j + 1);
			}
			while (j <= 13);
			epu[epu1, 1] = Mur1[2, 1];
			epu[epu1, 2] = Mur1[2, 2];
			epu[epu1, 3] = Mur1[2, 3];
			epu[epu1, 4] = Mur1[2, 1];
			epu[epu1, 5] = Mur1[2, 2];
			epu[epu1, 6] = Mur1[2, 3] + Qhbaie;
			epu[epu1, 7] = LigneEnCours;
			epu[epu1, 8] = PlumeEnCours;
			epu[epu1, 9] = EpEnCours;
			if (MurEpYN == 1.0)
			{
				epu1 = checked(epu1 + 1);
				j = 1;
				do
				{
					epu[epu1, j] = 0.0;
					j = checked(j + 1);
				}
				while (j <= 13);
				epu[epu1, 1] = Mur1[1, 4];
				epu[epu1, 2] = Mur1[1, 5];
				epu[epu1, 3] = Mur1[1, 6];
				epu[epu1, 4] = Mur1[1, 4];
				epu[epu1, 5] = Mur1[1, 5];
				epu[epu1, 6] = Mur1[1, 6] + Qhbaie;
				epu[epu1, 7] = LigneEnCours;
				epu[epu1, 8] = PlumeEnCours;
				epu[epu1, 9] = EpEnCours;
				epu1 = checked(epu1 + 1);
				j = 1;
				do
				{
					epu[epu1, j] = 0.0;
					j = checked(j + 1);
				}
				while (j <= 13);
				epu[epu1, 1] = Mur1[2, 4];
				epu[epu1, 2] = Mur1[2, 5];
				epu[epu1, 3] = Mur1[2, 6];
				epu[epu1, 4] = Mur1[2, 4];
				epu[epu1, 5] = Mur1[2, 5];
				epu[epu1, 6] = Mur1[2, 6] + Qhbaie;
				epu[epu1, 7] = LigneEnCours;
				epu[epu1, 8] = PlumeEnCours;
				epu[epu1, 9] = EpEnCours;
			}
			// regenere runs only after every row of this call is appended.
			regenere();
		}

		/// <summary>
		/// Builds the outline of a wall run along all NMur1 vertices. A run counts as closed when
		/// the last vertex has the same x and y as the first; z is not compared. An open run gets
		/// end caps and a closed run gets none. With NMur1 = 1 no row is appended, though regenere
		/// still runs.
		/// </summary>
		private void muraplat()
		{
			D1 = Qepmur;
			K = 1.0;
			double num = checked(NMur1 - 1);
			// Unlike baie, both points for segment K go into row K: the −90 result into columns
			// 4–6 and the 90 result into columns 7–9. Each row keeps its own pair and nothing is
			// overwritten.
			while (K <= num)
			{
				x1 = Mur1[checked((int)Math.Round(K + 1.0)), 1];
				y1 = Mur1[checked((int)Math.Round(K + 1.0)), 2];
				x2 = Mur1[checked((int)Math.Round(K)), 1];
				y2 = Mur1[checked((int)Math.Round(K)), 2];
				G1 = -90.0;
				Angle_plan();
				Mur1[checked((int)Math.Round(K)), 4] = Xx;
				Mur1[checked((int)Math.Round(K)), 5] = Yy;
				Mur1[checked((int)Math.Round(K)), 6] = Mur1[checked((int)Math.Round(K)), 3];
				x1 = Mur1[checked((int)Math.Round(K)), 1];
				y1 = Mur1[checked((int)Math.Round(K)), 2];
				x2 = Mur1[checked((int)Math.Round(K + 1.0)), 1];
				y2 = Mur1[checked((int)Math.Round(K + 1.0)), 2];
				G1 = 90.0;
				Angle_plan();
				Mur1[checked((int)Math.Round(K)), 7] = Xx;
				Mur1[checked((int)Math.Round(K)), 8] = Yy;
				Mur1[checked((int)Math.Round(K)), 9] = Mur1[checked((int)Math.Round(K)), 3];
				K += 1.0;
			}
			// Only vertices between two segments get a joint. Vertex K, for K = 2..NMur1−1, takes
			// it from the pairs of segments K−1 and K. With NMur1 = 2, IntMur1 is left untouched.
			if (NMur1 > 2)
			{
				K = 2.0;
				double num2 = checked(NMur1 - 1);
				while (K <= num2)
				{
					x1 = Mur1[checked((int)Math.Round(K - 1.0)), 4];
					y1 = Mur1[checked((int)Math.Round(K - 1.0)), 5];
					z1 = Mur1[checked((int)Math.Round(K - 1.0)), 6];
					x2 = Mur1[checked((int)Math.Round(K - 1.0)), 7];
					y2 = Mur1[checked((int)Math.Round(K - 1.0)), 8];
					z2 = Mur1[checked((int)Math.Round(K - 1.0)), 9];
					x3 = Mur1[checked((int)Math.Round(K)), 4];
					y3 = Mur1[checked((int)Math.Round(K)), 5];
					z3 = Mur1[checked((int)Math.Round(K)), 6];
					x4 = Mur1[checked((int)Math.Round(K)), 7];
					y4 = Mur1[checked((int)Math.Round(K)), 8];
					z4 = Mur1[checked((int)Math.Round(K)), 9];
					Interlignes_3d();
					IntMur1[checked((int)Math.Round(K)), 1] = Xx;
					IntMur1[checked((int)Math.Round(K)), 2] = Yy;
					IntMur1[checked((int)Math.Round(K)), 3] = Mur1[checked((int)Math.Round(K)), 3];
					K += 1.0;
				}
				// In a closed run, vertex 1 also gets a joint from the first and the last segment
				// (rows 1 and NMur1−1), since row NMur1 repeats vertex 1.
				if (Mur1[1, 1] == Mur1[NMur1, 1] & (Mur1[1, 2] == Mur1[NMur1, 2]))
				{
					x1 = Mur1[1, 4];
					y1 = Mur1[1, 5];
					z1 = Mur1[1, 6];
					x2 = Mur1[1, 7];
					y2 = Mur1[1, 8];
					z2 = Mur1[1, 9];
					x3 = Mur1[checked(NMur1 - 1), 4];
					y3 = Mur1[checked(NMur1 - 1), 5];
					z3 = Mur1[checked(NMur1 - 1), 6];
					x4 = Mur1[checked(NMur1 - 1), 7];
					y4 = Mur1[checked(NMur1 - 1), 8];
					z4 = Mur1[checked(NMur1 - 1), 9];
					Interlignes_3d();
					IntMur1[1, 1] = Xx;
					IntMur1[1, 2] = Yy;
					IntMur1[1, 3] = Mur1[1, 3];
				}
			}
			// Saves the count as baie does, but without calling AnnuReta.
			epu1sos = epu1;
			// Start cap of an open run, from vertex 1 to its first derived point.
			if (Mur1[1, 1] != Mur1[NMur1, 1] | (Mur1[1, 2] != Mur1[NMur1, 2]))
			{
				epu1 = checked(epu1 + 1);
				j = 1;
				do
				{
					epu[epu1, j] = 0.0;
					j = checked(j + 1);
				}
				while (j <= 13);
				epu[epu1, 1] = Mur1[1, 1];
				epu[epu1, 2] = Mur1[1, 2];
				epu[epu1, 3] = Mur1[1, 3];
				epu[epu1, 4] = Mur1[1, 4];
				epu[epu1, 5] = Mur1[1, 5];
				epu[epu1, 6] = Mur1[1, 6];
				epu[epu1, 7] = LigneEnCours;
				epu[epu1, 8] = PlumeEnCours;
				epu[epu1, 9] = EpEnCours;
			}
			// A single segment has no joints, so its derived pair is drawn directly.
			if (NMur1 == 2)
			{
				epu1 = checked(epu1 + 1);
				j = 1;
				do
				{
					epu[epu1, j] = 0.0;
					j = checked(j + 1);
				}
				while (j <= 13);
				epu[epu1, 1] = Mur1[1, 4];
				epu[epu1, 2] = Mur1[1, 5];
				epu[epu1, 3] = Mur1[1, 6];
				epu[epu1, 4] = Mur1[1, 7];
				epu[epu1, 5] = Mur1[1, 8];
				epu[epu1, 6] = Mur1[1, 9];
				epu[epu1, 7] = LigneEnCours;
				epu[epu1, 8] = PlumeEnCours;
				epu[epu1, 9] = EpEnCours;
			}
			else
			{
				// Draws the derived side, one row per segment. For an open run with NMur1 = 3, K =
				// 1 goes from row 1's columns 4–6 to IntMur1[2], and K = 2 from IntMur1[2] to row
				// 2's columns 7–9.
				K = 1.0;
				double num2 = checked(NMur1 - 1);
				while (K <= num2)
				{
					epu1 = checked(epu1 + 1);
					j = 1;
					do
					{
						epu[epu1, j] = 0.0;
						j = checked(j + 1);
					}
					while (j <= 13);
					// Strictly inner segments link two joints. The K == 1 and K == NMur1−1 tests
					// below are separate ifs. Both could match only when NMur1 = 2, and the branch
					// above already takes that case.
					if (K > 1.0 & (K < checked(NMur1 - 1)))
					{
						epu[epu1, 1] = IntMur1[checked((int)Math.Round(K)), 1];
						epu[epu1, 2] = IntMur1[checked((int)Math.Round(K)), 2];
						epu[epu1, 3] = IntMur1[checked((int)Math.Round(K)), 3];
						epu[epu1, 4] = IntMur1[checked((int)Math.Round(K + 1.0)), 1];
						epu[epu1, 5] = IntMur1[checked((int)Math.Round(K + 1.0)), 2];
						epu[epu1, 6] = IntMur1[checked((int)Math.Round(K + 1.0)), 3];
						epu[epu1, 7] = LigneEnCours;
						epu[epu1, 8] = PlumeEnCours;
						epu[epu1, 9] = EpEnCours;
					}
					else
					{
						if (K == 1.0)
						{
							// In a closed run joint 1 exists, so the first segment starts from it
							// rather than from a derived point.
							if (Mur1[1, 1] == Mur1[NMur1, 1] & (Mur1[1, 2] == Mur1[NMur1, 2]))
							{
								j = 1;
								do
								{
									epu[epu1, j] = 0.0;
									j = checked(j + 1);
								}
								while (j <= 13);
								epu[epu1, 1] = IntMur1[checked((int)Math.Round(K)), 1];
								epu[epu1, 2] = IntMur1[checked((int)Math.Round(K)), 2];
								epu[epu1, 3] = IntMur1[checked((int)Math.Round(K)), 3];
								epu[epu1, 4] = IntMur1[checked((int)Math.Round(K + 1.0)), 1];
								epu[epu1, 5] = IntMur1[checked((int)Math.Round(K + 1.0)), 2];
								epu[epu1, 6] = IntMur1[checked((int)Math.Round(K + 1.0)), 3];
								epu[epu1, 7] = LigneEnCours;
								epu[epu1, 8] = PlumeEnCours;
								epu[epu1, 9] = EpEnCours;
							}
							else
							{
								epu[epu1, 1] = Mur1[checked((int)Math.Round(K)), 4];
								epu[epu1, 2] = Mur1[checked((int)Math.Round(K)), 5];
								epu[epu1, 3] = Mur1[checked((int)Math.Round(K)), 6];
								epu[epu1, 4] = IntMur1[checked((int)Math.Round(K + 1.0)), 1];
								epu[epu1, 5] = IntMur1[checked((int)Math.Round(K + 1.0)), 2];
								epu[epu1, 6] = IntMur1[checked((int)Math.Round(K + 1.0)), 3];
								epu[epu1, 7] = LigneEnCours;
								epu[epu1, 8] = PlumeEnCours;
								epu[epu1, 9] = EpEnCours;
							}
						}
						if (K == checked(NMur1 - 1))
						{
							// In a closed run the last segment ends at joint 1, which closes the
							// ring.
							if (Mur1[1, 1] == Mur1[NMur1, 1] & (Mur1[1, 2] == Mur1[NMur1, 2]))
							{
								j = 1;
								do
								{
									epu[epu1, j] = 0.0;
									j = checked(j + 1);
								}
								while (j <= 13);
								epu[epu1, 1] = IntMur1[checked((int)Math.Round(K)), 1];
								epu[epu1, 2] = IntMur1[checked((int)Math.Round(K)), 2];
								epu[epu1, 3] = IntMur1[checked((int)Math.Round(K)), 3];
								epu[epu1, 4] = IntMur1[1, 1];
								epu[epu1, 5] = IntMur1[1, 2];
								epu[epu1, 6] = IntMur1[1, 3];
								epu[epu1, 7] = LigneEnCours;
								epu[epu1, 8] = PlumeEnCours;
								epu[epu1, 9] = EpEnCours;
							}
							else
							{
								epu[epu1, 1] = IntMur1[checked((int)Math.Round(K)), 1];
								epu[epu1, 2] = IntMur1[checked((int)Math.Round(K)), 2];
								epu[epu1, 3] = IntMur1[checked((int)Math.Round(K)), 3];
								epu[epu1, 4] = Mur1[checked((int)Math.Round(K)), 7];
								epu[epu1, 5] = Mur1[checked((int)Math.Round(K)), 8];
								epu[epu1, 6] = Mur1[checked((int)Math.Round(K)), 9];
								epu[epu1, 7] = LigneEnCours;
								epu[epu1, 8] = PlumeEnCours;
								epu[epu1, 9] = EpEnCours;
							}
						}
					}
					K += 1.0;
				}
			}
			// End cap of an open run, from the last derived point to the last vertex.
			if (Mur1[1, 1] != Mur1[NMur1, 1] | (Mur1[1, 2] != Mur1[NMur1, 2]))
			{
				epu1 = checked(epu1 + 1);
				j = 1;
				do
				{
					epu[epu1, j] = 0.0;
					j = checked(j + 1);
				}
				while (j <= 13);
				epu[epu1, 1] = Mur1[checked(NMur1 - 1), 7];
				epu[epu1, 2] = Mur1[checked(NMur1 - 1), 8];
				epu[epu1, 3] = Mur1[checked(NMur1 - 1), 9];
				epu[epu1, 4] = Mur1[NMur1, 1];
				epu[epu1, 5] = Mur1[NMur1, 2];
				epu[epu1, 6] = Mur1[NMur1, 3];
				epu[epu1, 7] = LigneEnCours;
				epu[epu1, 8] = PlumeEnCours;
				epu[epu1, 9] = EpEnCours;
			}
			// Walks the original vertices backward from NMur1 to 1, one row per segment. In an
			// open run this joins caps, derived side and this side into one loop; NMur1 = 3 gives
			// six rows in all. A closed run gets a second ring.
			K = NMur1;
			while (K >= 2.0)
			{
				epu1 = checked(epu1 + 1);
				j = 1;
				do
				{
					epu[epu1, j] = 0.0;
					j = checked(j + 1);
				}
				while (j <= 13);
				epu[epu1, 1] = Mur1[checked((int)Math.Round(K)), 1];
				epu[epu1, 2] = Mur1[checked((int)Math.Round(K)), 2];
				epu[epu1, 3] = Mur1[checked((int)Math.Round(K)), 3];
				epu[epu1, 4] = Mur1[checked((int)Math.Round(K - 1.0)), 1];
				epu[epu1, 5] = Mur1[checked((int)Math.Round(K - 1.0)), 2];
				epu[epu1, 6] = Mur1[checked((int)Math.Round(K - 1.0)), 3];
				epu[epu1, 7] = LigneEnCours;
				epu[epu1, 8] = PlumeEnCours;
				epu[epu1, 9] = EpEnCours;
				K += -1.0;
			}
			regenere();
		}
	}
}
