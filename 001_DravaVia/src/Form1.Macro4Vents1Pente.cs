/*
 * Sets up and runs the wind load cases of a macro model, then pulls maxima out of result tables
 * for one selected layer (nappe) or block. SRmacro4vents1p reads the case label Ccdo[Ncc]. For
 * each Qisi it loads, it writes Continu1, TypCC, Ce, Ci and Qisi into shared fields and then calls
 * SRmacroChargesVent, which takes its inputs from those fields. SRmacroCalcuDep scans Mdp for the
 * largest displacements per layer and stops at layer Nmac, while SRmacroCalcuNf scans Mef in
 * blocks and stops at the block matching Bmac and Nmac. SRmacroCalculDev1 only sets a group of
 * fields to zero.
 */
using System;
using System.Windows.Forms;
using System.Drawing.Drawing2D;
using Microsoft.VisualBasic;

namespace DravaVia
{
	public partial class Form1 : Form
	{

		// === Variables calcul ===
		private double[,] Maxdep;
		/// <summary>
		/// Jisw, Jis and Jise are only set to zero in this file, by SRmacroCalculDev1.
		/// </summary>
		private double Jisw;
		private double Jis;
		private double Jise;
		/// <summary>
		/// Nbsw, Nbs and Nbse, like the fields above, are only reset here, by SRmacroCalculDev1.
		/// </summary>
		private double Nbsw;
		private double Nbs;
		private double Nbse;

		// =========== Multipliants Macro ==========
		private void SRmacro4vents1p()
		{
			// The label is matched ordinally, so case and dots must match exactly, and a label
			// matching none of the six branches loads nothing. Continu1 and TypCC keep their
			// values between calls, so each block resets only Ce, Ci and Qisi. Moving a call
			// across a block boundary would run it with the other block's TypCC and Continu1.
			if (string.Compare(Ccdo[Ncc], "VG.ouv.", StringComparison.Ordinal) == 0)
			{
				// Every TypCC 8 call runs with Continu1 = 1, and every TypCC 10 call runs with
				// Continu1 = Ccont.
				Continu1 = 1;
				TypCC = 8;
				Ce = 0.5;
				Ci = 0.8;
				Qisi = 2;
				SRmacroChargesVent();

				// Qisi 4, 6, 3 and 5 share one Ce and Ci pair in every branch, with Ce of -1 in
				// the VG branches and 1 in the VD branches.
				Continu1 = Ccont;
				TypCC = 10;
				Ce = -1;
				Ci = 0.8;
				Qisi = 4;
				SRmacroChargesVent();
				Ce = -1;
				Ci = 0.8;
				Qisi = 6;
				SRmacroChargesVent();
				Ce = -1;
				Ci = 0.8;
				Qisi = 3;
				SRmacroChargesVent();
				Ce = -1;
				Ci = 0.8;
				Qisi = 5;
				SRmacroChargesVent();

				// Macro[55] = 1 adds Qisi 7 and 8 as TypCC 10 loads, and Macro[58] only flips the
				// sign of Ce for both, here from -1 to 1, with Ci unchanged.
				if (Macro[55] == 1)
				{
					Continu1 = Ccont;
					TypCC = 10;
					if (Macro[58] == 0)
					{
						Ce = -1;
						Ci = 0.8;
						Qisi = 7;
						SRmacroChargesVent();
						Ce = -1;
						Ci = 0.8;
						Qisi = 8;
						SRmacroChargesVent();
					}
					else
					{
						Ce = 1;
						Ci = 0.8;
						Qisi = 7;
						SRmacroChargesVent();
						Ce = 1;
						Ci = 0.8;
						Qisi = 8;
						SRmacroChargesVent();
					}
				}
			}
			else if (string.Compare(Ccdo[Ncc], "VD.ouv.", StringComparison.Ordinal) == 0)
			{
				// Loads the same Qisi in the same order as VG.ouv., with Ci -0.5 throughout and
				// each Ce of opposite sign (Qisi 2 gets -0.8 where VG.ouv. gives 0.5).
				Continu1 = 1;
				TypCC = 8;
				Ce = -0.8;
				Ci = -0.5;
				Qisi = 2;
				SRmacroChargesVent();

				Continu1 = Ccont;
				TypCC = 10;
				Ce = 1;
				Ci = -0.5;
				Qisi = 4;
				SRmacroChargesVent();
				Ce = 1;
				Ci = -0.5;
				Qisi = 6;
				SRmacroChargesVent();
				Ce = 1;
				Ci = -0.5;
				Qisi = 3;
				SRmacroChargesVent();
				Ce = 1;
				Ci = -0.5;
				Qisi = 5;
				SRmacroChargesVent();

				if (Macro[55] == 1)
				{
					Continu1 = Ccont;
					TypCC = 10;
					if (Macro[58] == 0)
					{
						Ce = 1;
						Ci = -0.5;
						Qisi = 7;
						SRmacroChargesVent();
						Ce = 1;
						Ci = -0.5;
						Qisi = 8;
						SRmacroChargesVent();
					}
					else
					{
						Ce = -1;
						Ci = -0.5;
						Qisi = 7;
						SRmacroChargesVent();
						Ce = -1;
						Ci = -0.5;
						Qisi = 8;
						SRmacroChargesVent();
					}
				}
			}
			else if (string.Compare(Ccdo[Ncc], "VG.depr", StringComparison.Ordinal) == 0)
			{
				// Macro[40] chooses between two load sets, and a value other than 0 or 1 makes
				// this branch load nothing. With 0, Qisi 1 and 2 take TypCC 8 loads and the extra
				// loads depend on Macro[55] and Macro[50].
				if (Macro[40] == 0)
				{
					Continu1 = 1;
					TypCC = 8;
					Ce = 0.8;
					Ci = 0.3;
					Qisi = 1;
					SRmacroChargesVent();
					Ce = 0.5;
					Ci = -0.3;
					Qisi = 2;
					SRmacroChargesVent();

					Continu1 = Ccont;
					TypCC = 10;
					Ce = -1;
					Ci = -0.3;
					Qisi = 4;
					SRmacroChargesVent();
					Ce = -1;
					Ci = -0.3;
					Qisi = 6;
					SRmacroChargesVent();
					Ce = -1;
					Ci = -0.3;
					Qisi = 3;
					SRmacroChargesVent();
					Ce = -1;
					Ci = -0.3;
					Qisi = 5;
					SRmacroChargesVent();

					if (Macro[55] == 1)
					{
						Continu1 = Ccont;
						TypCC = 10;
						if (Macro[58] == 0)
						{
							Ce = -1;
							// Ci here is 0.8, not the -0.3 used for Qisi 3 to 6 above.
							Ci = 0.8;
							Qisi = 7;
							SRmacroChargesVent();
							Ce = -1;
							Ci = 0.8;
							Qisi = 8;
							SRmacroChargesVent();
						}
						else
						{
							Ce = 1;
							Ci = 0.8;
							Qisi = 7;
							SRmacroChargesVent();
							Ce = 1;
							Ci = 0.8;
							Qisi = 8;
							SRmacroChargesVent();
						}
					}

					// Macro[50] = 1 adds a further TypCC 8 load on Qisi 7, after any Macro[55]
					// loads on that index. Continu1 and TypCC are set again because the preceding
					// calls left them at Ccont and 10.
					if (Macro[50] == 1)
					{
						Continu1 = 1;
						TypCC = 8;
						Ce = 0.8;
						Ci = 0.5;
						Qisi = 7;
						SRmacroChargesVent();
					}
				}
				else if (Macro[40] == 1)
				{
					// With Macro[40] = 1, Qisi 7 and 8 are loaded as TypCC 8 with the same Ce and
					// Ci as Qisi 1 and 2, and no Macro[55] block follows. The Macro[50] extra load
					// goes on Qisi 11 instead of 7.
					Continu1 = 1;
					TypCC = 8;
					Ce = 0.8;
					Ci = 0.3;
					Qisi = 1;
					SRmacroChargesVent();
					Ce = 0.8;
					Ci = 0.3;
					Qisi = 7;
					SRmacroChargesVent();
					Ce = 0.5;
					Ci = -0.3;
					Qisi = 2;
					SRmacroChargesVent();
					Ce = 0.5;
					Ci = -0.3;
					Qisi = 8;
					SRmacroChargesVent();

					Continu1 = Ccont;
					TypCC = 10;
					Ce = -1;
					Ci = -0.3;
					Qisi = 4;
					SRmacroChargesVent();
					Ce = -1;
					Ci = -0.3;
					Qisi = 6;
					SRmacroChargesVent();
					Ce = -1;
					Ci = -0.3;
					Qisi = 3;
					SRmacroChargesVent();
					Ce = -1;
					Ci = -0.3;
					Qisi = 5;
					SRmacroChargesVent();

					if (Macro[50] == 1)
					{
						Continu1 = 1;
						TypCC = 8;
						Ce = 0.8;
						Ci = 0.5;
						Qisi = 11;
						SRmacroChargesVent();
					}
				}
			}
			else if (string.Compare(Ccdo[Ncc], "VG.surp", StringComparison.Ordinal) == 0)
			{
				// Same structure as VG.depr, but the Ci signs of the TypCC 8 loads and of Qisi 3
				// to 6 are reversed (Qisi 1 gets Ci -0.3, Qisi 2 gets 0.3). The Macro[55] and
				// Macro[50] loads keep the same values.
				if (Macro[40] == 0)
				{
					Continu1 = 1;
					TypCC = 8;
					Ce = 0.8;
					Ci = -0.3;
					Qisi = 1;
					SRmacroChargesVent();
					Ce = 0.5;
					Ci = 0.3;
					Qisi = 2;
					SRmacroChargesVent();

					Continu1 = Ccont;
					TypCC = 10;
					Ce = -1;
					Ci = 0.3;
					Qisi = 4;
					SRmacroChargesVent();
					Ce = -1;
					Ci = 0.3;
					Qisi = 6;
					SRmacroChargesVent();
					Ce = -1;
					Ci = 0.3;
					Qisi = 3;
					SRmacroChargesVent();
					Ce = -1;
					Ci = 0.3;
					Qisi = 5;
					SRmacroChargesVent();

					if (Macro[55] == 1)
					{
						Continu1 = Ccont;
						TypCC = 10;
						if (Macro[58] == 0)
						{
							Ce = -1;
							Ci = 0.8;
							Qisi = 7;
							SRmacroChargesVent();
							Ce = -1;
							Ci = 0.8;
							Qisi = 8;
							SRmacroChargesVent();
						}
						else
						{
							Ce = 1;
							Ci = 0.8;
							Qisi = 7;
							SRmacroChargesVent();
							Ce = 1;
							Ci = 0.8;
							Qisi = 8;
							SRmacroChargesVent();
						}
					}

					if (Macro[50] == 1)
					{
						Continu1 = 1;
						TypCC = 8;
						Ce = 0.8;
						Ci = 0.5;
						Qisi = 7;
						SRmacroChargesVent();
					}
				}
				else if (Macro[40] == 1)
				{
					Continu1 = 1;
					TypCC = 8;
					Ce = 0.8;
					Ci = -0.3;
					Qisi = 1;
					SRmacroChargesVent();
					Ce = 0.8;
					Ci = -0.3;
					Qisi = 7;
					SRmacroChargesVent();
					Ce = 0.5;
					Ci = 0.3;
					Qisi = 2;
					SRmacroChargesVent();
					Ce = 0.5;
					Ci = 0.3;
					Qisi = 8;
					SRmacroChargesVent();

					Continu1 = Ccont;
					TypCC = 10;
					Ce = -1;
					Ci = 0.3;
					Qisi = 4;
					SRmacroChargesVent();
					Ce = -1;
					Ci = 0.3;
					Qisi = 6;
					SRmacroChargesVent();
					Ce = -1;
					Ci = 0.3;
					Qisi = 3;
					SRmacroChargesVent();
					Ce = -1;
					Ci = 0.3;
					Qisi = 5;
					SRmacroChargesVent();

					if (Macro[50] == 1)
					{
						Continu1 = 1;
						TypCC = 8;
						Ce = 0.8;
						Ci = 0.5;
						Qisi = 11;
						SRmacroChargesVent();
					}
				}
			}
			else if (string.Compare(Ccdo[Ncc], "VD.depr", StringComparison.Ordinal) == 0)
			{
				// Qisi 2 is loaded before Qisi 1 and takes the -0.8 Ce, so the roles of the two
				// indices are swapped relative to VG.depr. Every Ce has the opposite sign of its
				// VG.depr counterpart.
				if (Macro[40] == 0)
				{
					Continu1 = 1;
					TypCC = 8;
					Ce = -0.8;
					Ci = -0.3;
					Qisi = 2;
					SRmacroChargesVent();
					Ce = -0.5;
					Ci = 0.3;
					Qisi = 1;
					SRmacroChargesVent();

					Continu1 = Ccont;
					TypCC = 10;
					Ce = 1;
					Ci = -0.3;
					Qisi = 4;
					SRmacroChargesVent();
					Ce = 1;
					Ci = -0.3;
					Qisi = 6;
					SRmacroChargesVent();
					Ce = 1;
					Ci = -0.3;
					Qisi = 3;
					SRmacroChargesVent();
					Ce = 1;
					Ci = -0.3;
					Qisi = 5;
					SRmacroChargesVent();

					if (Macro[55] == 1)
					{
						Continu1 = Ccont;
						TypCC = 10;
						if (Macro[58] == 0)
						{
							// In the VD branches these Macro[55] loads use Ci -0.5, as in VD.ouv.,
							// not the Ci of Qisi 3 to 6.
							Ce = 1;
							Ci = -0.5;
							Qisi = 7;
							SRmacroChargesVent();
							Ce = 1;
							Ci = -0.5;
							Qisi = 8;
							SRmacroChargesVent();
						}
						else
						{
							Ce = -1;
							Ci = -0.5;
							Qisi = 7;
							SRmacroChargesVent();
							Ce = -1;
							Ci = -0.5;
							Qisi = 8;
							SRmacroChargesVent();
						}
					}

					if (Macro[50] == 1)
					{
						Continu1 = 1;
						TypCC = 8;
						Ce = -0.8;
						Ci = -0.5;
						Qisi = 7;
						SRmacroChargesVent();
					}
				}
				else if (Macro[40] == 1)
				{
					// Here Qisi 8 pairs with Qisi 2 and Qisi 7 pairs with Qisi 1, each taking the
					// Ce and Ci of its partner.
					Continu1 = 1;
					TypCC = 8;
					Ce = -0.8;
					Ci = -0.3;
					Qisi = 2;
					SRmacroChargesVent();
					Ce = -0.8;
					Ci = -0.3;
					Qisi = 8;
					SRmacroChargesVent();
					Ce = -0.5;
					Ci = 0.3;
					Qisi = 1;
					SRmacroChargesVent();
					Ce = -0.5;
					Ci = 0.3;
					Qisi = 7;
					SRmacroChargesVent();

					Continu1 = Ccont;
					TypCC = 10;
					Ce = 1;
					Ci = -0.3;
					Qisi = 4;
					SRmacroChargesVent();
					Ce = 1;
					Ci = -0.3;
					Qisi = 6;
					SRmacroChargesVent();
					Ce = 1;
					Ci = -0.3;
					Qisi = 3;
					SRmacroChargesVent();
					Ce = 1;
					Ci = -0.3;
					Qisi = 5;
					SRmacroChargesVent();

					if (Macro[50] == 1)
					{
						Continu1 = 1;
						TypCC = 8;
						Ce = -0.8;
						Ci = -0.5;
						Qisi = 11;
						SRmacroChargesVent();
					}
				}
			}
			else if (string.Compare(Ccdo[Ncc], "VD.surp", StringComparison.Ordinal) == 0)
			{
				// Same as VD.depr, with the Ci signs of the TypCC 8 loads and of Qisi 3 to 6
				// reversed.
				if (Macro[40] == 0)
				{
					Continu1 = 1;
					TypCC = 8;
					Ce = -0.8;
					Ci = 0.3;
					Qisi = 2;
					SRmacroChargesVent();
					Ce = -0.5;
					Ci = -0.3;
					Qisi = 1;
					SRmacroChargesVent();

					Continu1 = Ccont;
					TypCC = 10;
					Ce = 1;
					Ci = 0.3;
					Qisi = 4;
					SRmacroChargesVent();
					Ce = 1;
					Ci = 0.3;
					Qisi = 6;
					SRmacroChargesVent();
					Ce = 1;
					Ci = 0.3;
					Qisi = 3;
					SRmacroChargesVent();
					Ce = 1;
					Ci = 0.3;
					Qisi = 5;
					SRmacroChargesVent();

					if (Macro[55] == 1)
					{
						Continu1 = Ccont;
						TypCC = 10;
						if (Macro[58] == 0)
						{
							Ce = 1;
							Ci = -0.5;
							Qisi = 7;
							SRmacroChargesVent();
							Ce = 1;
							Ci = -0.5;
							Qisi = 8;
							SRmacroChargesVent();
						}
						else
						{
							Ce = -1;
							Ci = -0.5;
							Qisi = 7;
							SRmacroChargesVent();
							Ce = -1;
							Ci = -0.5;
							Qisi = 8;
							SRmacroChargesVent();
						}
					}

					if (Macro[50] == 1)
					{
						Continu1 = 1;
						TypCC = 8;
						Ce = -0.8;
						Ci = -0.5;
						Qisi = 7;
						SRmacroChargesVent();
					}
				}
				else if (Macro[40] == 1)
				{
					Continu1 = 1;
					TypCC = 8;
					Ce = -0.8;
					Ci = 0.3;
					Qisi = 2;
					SRmacroChargesVent();
					Ce = -0.8;
					Ci = 0.3;
					Qisi = 8;
					SRmacroChargesVent();
					Ce = -0.5;
					Ci = -0.3;
					Qisi = 1;
					SRmacroChargesVent();
					Ce = -0.5;
					Ci = -0.3;
					Qisi = 7;
					SRmacroChargesVent();

					Continu1 = Ccont;
					TypCC = 10;
					Ce = 1;
					Ci = 0.3;
					Qisi = 4;
					SRmacroChargesVent();
					Ce = 1;
					Ci = 0.3;
					Qisi = 6;
					SRmacroChargesVent();
					Ce = 1;
					Ci = 0.3;
					Qisi = 3;
					SRmacroChargesVent();
					Ce = 1;
					Ci = 0.3;
					Qisi = 5;
					SRmacroChargesVent();

					if (Macro[50] == 1)
					{
						Continu1 = 1;
						TypCC = 8;
						Ce = -0.8;
						Ci = -0.5;
						Qisi = 11;
						SRmacroChargesVent();
					}
				}
			}
		}

		/// <summary>
		/// For each layer N from 1 to N1i, finds the first Mdp row whose column 1 equals N. It then
		/// scans that row and the next C2i - 1 rows, keeping the signed value with the largest
		/// magnitude in columns 3 and 4 and its offset jj. The strict &gt; keeps the first of equal
		/// magnitudes, and an all-zero block leaves Maxdep[N, 3] and [N, 4] unwritten. Example:
		/// column 3 values 0.3, -0.7, 0.5 give Maxix = -0.7 and Maxdep[N, 3] = 2, stored as -7
		/// after scaling. N, j and jj are fields, so their final values outlive the call.
		/// </summary>
		private void SRmacroCalcuDep()
		{
			// Calcul maxi localisé des flêches en CC8 CC10 ELS
			// valable sur tous maillages homogènes
			for (N = 1; N <= N1i; N++)
			{
				// pour chaque nappe
				for (j = 1; j <= (N1i * C2i); j++)
				{
					// on teste si le nombre de chaque noeud qui depasse dx*1000 est egal a la nappe
					if (Mdp[j, 1] == N)
					{
						// Reset for each layer so one layer's maxima never carry into the next.
						Maxix = 0;
						Maxiy = 0;

						for (jj = 1; jj <= C2i; jj++)
						{
							// relevé des maxi au lieu de dernières valeurs > dx
							if (System.Math.Abs(Mdp[checked(j - 1 + jj), 3]) > System.Math.Abs(Maxix))
							{
								Maxix = Mdp[checked(j - 1 + jj), 3];
								Maxdep[N, 3] = jj;
							}
							if (System.Math.Abs(Mdp[checked(j - 1 + jj), 4]) > System.Math.Abs(Maxiy))
							{
								Maxiy = Mdp[checked(j - 1 + jj), 4];
								Maxdep[N, 4] = jj;
							}
						}
						// memorisation des valeurs arrondies pour tri ultérieur
						Maxix *= 10;
						Maxiy *= 10;
						// Maxdep keeps the scaled but unrounded values, and only Maxix and Maxiy
						// are rounded below.
						Maxdep[N, 1] = Maxix;
						Maxdep[N, 2] = Maxiy;

						// valeurs à l'unité en affichage
						Maxix = System.Math.Round(Maxix, 0);
						// Math.Round with no mode rounds halves to even, so a scaled 2.5 becomes 2
						// and -3.5 becomes -4.
						Maxiy = System.Math.Round(Maxiy, 0);

						// Returns only for layer Nmac with a nonzero rounded maximum, leaving that
						// layer's Maxix and Maxiy as the result. If both round to zero for Nmac,
						// the loop goes on and later layers overwrite them.
						if ((Maxix != 0) | (Maxiy != 0))
						{
							if (N == Nmac) { return; }
						}
						// Only the first row tagged N is used for each layer, and later rows with
						// the same tag are skipped.
						break;
					}
				}
			}
		}

		/// <summary>
		/// Walks Mef in blocks of C2i rows, two blocks per i1, with Biz as the offset just before
		/// each block's first row. For each block it takes, Maxnf becomes the largest value read,
		/// starting from 0, so an all-negative block yields 0. It returns once it finishes the
		/// block where i1 is Bmac and BB1[Bmac, i2] is Nmac. Otherwise Maxnf holds the last block
		/// evaluated.
		/// </summary>
		private void SRmacroCalcuNf()
		{
			Biz = 0;
			for (i1 = 1; i1 <= B1i; i1++)
			{
				for (i2 = 1; i2 <= 2; i2++)
				{
					// A skipped block still advances Biz below, which keeps later blocks aligned
					// with their rows in Mef; & evaluates both comparisons.
					if (!(CR1[(int)System.Math.Round(TB1[i1]), 7] == 1 & CR1[(int)System.Math.Round(TB1[i1]), 6] != 0))
					{
						Maxnf = 0;
						for (i3 = 1; i3 <= C2i; i3++)
						{
							// A row flagged 1 in column 10 contributes the largest of columns 11,
							// 13 and 15 (0.42, 0.87 and 0.65 give 0.87), and any other row
							// contributes column 9. Ec3 and the Co fields keep the values of the
							// last row scanned.
							if (Mef[checked(Biz + i3), 10] == 1)
							{
								Ec3 = 1;
								CoVed = Mef[checked(Biz + i3), 11];
								CoNed = Mef[checked(Biz + i3), 13];
								CoMed = Mef[checked(Biz + i3), 15];
							    q = System.Math.Max (CoVed,CoNed );
								qq = System.Math.Max (q,CoMed );
								if (Maxnf < qq) Maxnf = qq; 

							}
							else
							{
								Ec3 = 0;
								Nf = Mef[checked(Biz + i3), 9];
								if (Maxnf < Nf) Maxnf = Nf;
							}
						}

						// Rounds to one decimal, so 0.87 becomes 0.9, and this rounded value is
						// what the return below leaves in Maxnf.
						Maxnf = System.Math.Round(Maxnf, 1);
						if (i1 == Bmac & BB1[Bmac, i2] == Nmac)
						{
							return;
						}
					}

					Biz = checked(Biz + C2i);
				}
			}
		}

		/// <summary>
		/// Sets thirteen fields to zero and computes nothing else, so code reading them afterwards
		/// sees zero until they are assigned again.
		/// </summary>
		private void SRmacroCalculDev1()
		{
			Jisw = 0;
			Jis = 0;
			Jise = 0;
			Jinw = 0;
			Jin = 0;
			Jine = 0;
			Nbsw = 0;
			Nbs = 0;
			Nbse = 0;
			Nbnw = 0;
			Nbn = 0;
			Nbne = 0;
			Nbetu = 0;
		}
	}
}
