/*
 * Builds and solves the banded linear system of a plane frame with three unknowns per node, once
 * for every load case. First it computes each bar's stiffness blocks from the section table and
 * the bar geometry, saves them in Q37 and assembles them into the banded array A. Next it gathers
 * the nodal and bar loads of each case into right-hand sides (CmTm) and per-bar terms (Cci). It
 * then splits the matrix and right-hand sides into overlapping blocks of at most Plage nodes,
 * corrects them for imposed values and writes them to BA. Last, it solves the system block by
 * block through f1464, with a forward elimination pass and then a back substitution pass, leaving
 * the unknowns in Cfi; all arrays are indexed from 1.
 */
using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using System.Resources;

namespace DravaVia
{
	public partial class Form1 : System.Windows.Forms.Form
	{
		private void B37()
		{
			double D = default;
			int I = default;
			double Cm1 = default;
			double Cm2 = default;
			double Fn1 = default;
			double Tm1 = default;
			double Tm2 = default;
			double loadType = default;
			double loadBar = default;
			double loadVal = default;
			double loadA = default;
			double loadB = default;
			double beta = default;
			double[,] AN2;
			double[,] p_ncf;
			double[,] p_mex;
			double[,] p_SI;
			double[,] p_ch7;
			double[,] FBt1;
			double[,] FA;
			double[,] BC;
			double[] W1;
			double[] q00;
			double[] Fv;
			double[] CHt;
			double[] Mt;
			double[] Fr;
			double[] CmTm;
			double[] A;
			double[] BA;
			double[] Fri;
			double HP;
			double f;
			double ptr;
			double t;
			double rot1;
			double rot2;
			double rot3;
			double sh1;
			double sh2;
			double tr1;
			double tr2;
			double ax1;
			double cosb;
			double sinb;
			double sinb2;
			double cosb2;
			double sbcb;
			double remain;
			double blk;
			double idx;
			double row;
			double sum;
			double colP;
			double cnt;
			double nodeA;
			double nodeB;
			double first;
			double NC;
			double neq;
			double offs;
			double bend;
			double brows;
			int B0 = 0;
			int B1 = 0;
			int pos = 0;
			int band = 0;
			int nLoads = 0;
			int N3sw = 0;
			int N3 = 0;
			int lim = 0;
			bool isSupport;
			bool backOnly;

			// Plage is the block size in nodes used when the system is split. It is at least 13
			// and otherwise Ki + 1, so a block always spans the Ki + 1 node half-bandwidth.
			if (Ki < 13)
			{
				Plage = 13d;
			}
			else
			{
				Plage = checked(Ki + 1);
			}
			// A holds 3·N1i banded rows of width 3·(Ki+1), three rows per node. BA is sized for
			// the same rows plus C1i right-hand-side terms per row. BC has 201 rows, so both N1i
			// and 3·blk must fit within that.
			AN2 = new double[checked(B1i + 1), 3];
			W1 = new double[checked(N1i + 1)];
			q00 = new double[checked(B1i + 1)];
			FBt1 = new double[checked(N1i + 1), 7];
			p_SI = new double[51, 3];
			Fv = new double[7];
			CHt = new double[7];
			Mt = new double[10];
			p_ncf = new double[checked(N1i + 1), 4];
			p_mex = new double[checked(B1i + 1), 7];
			Fr = new double[checked(N1i * 3 + 1)];
			FA = new double[checked((int)Math.Round(Plage * 3d) + 1), 27];
			BC = new double[201, checked((int)Math.Round(Plage * 3d + C1i) + 1)];
			p_ch7 = new double[checked(C4i + 1), 7];
			CmTm = new double[checked(C1i * N1i * 3 + 1)];
			A = new double[checked(9 * (Ki + 1) * N1i + 1)];
			BA = new double[checked(18 * N1i + (Ki - 1) * N1i * 9 + N1i * 3 * C1i + 1)];
			Fri = new double[checked(C1i * N1i * 3 + 1)];

			// fixation des deplacements aux appuis
			i1 = 1;
			// W1 flags support nodes: every node starts at 0, and each node listed in NS1 is set
			// to 1.
			N3sw = N1i;
			while (i1 <= N3sw)
			{
				W1[i1] = 0d;
				checked { ++i1; }
			}
			i1 = 1;
			N3sw = S1i;
			while (i1 <= N3sw)
			{
				W1[(int)Math.Round(NS1[i1])] = 1d;
				checked { ++i1; }
			}
			// lecture des tableaux de barres
			i1 = 1;
			N3sw = B1i;
			while (i1 <= N3sw)
			{
				// AN2 keeps each bar's two end flags; a zero at end k removes that end's
				// rotational terms below. q00 holds the bar's section row.
				AN2[i1, 1] = AR1[i1, 1];
				AN2[i1, 2] = AR1[i1, 2];
				q00[i1] = TB1[i1];
				checked { ++i1; }
			}
			// lecture du tableau des sections
			i1 = 1;
			// p_SI has rows 1 to 50. Each row keeps f·HP, the coefficient of the rotational and
			// transverse terms, and ptr·HP, the coefficient of the axial term.
			while (i1 <= C3i)
			{
				HP = CR1[i1, 1];
				f = CR1[i1, 2];
				ptr = CR1[i1, 3];
				t = CR1[i1, 4];
				p_SI[i1, 1] = f * HP;
				p_SI[i1, 2] = ptr * HP;
				checked { ++i1; }
			}
			// initialisation de la matrice principale
			i1 = 1;
			// Clears the banded matrix. FBt1 then collects each node's diagonal block as six
			// upper-triangle terms (xx, xy, xθ, yy, yθ, θθ).
			N3sw = checked(9 * (Ki + 1) * N1i);
			while (i1 <= N3sw)
			{
				A[i1] = 0d;
				checked { ++i1; }
			}
			i1 = 1;
			N3sw = N1i;
			while (i1 <= N3sw)
			{
				i2 = 1;
				do
				{
					FBt1[i1, i2] = 0d;
					checked { ++i2; }
				}
				while (i2 <= 6);
				checked { ++i1; }
			}
			// calcul des forces de liaison de barres
			i1 = 1;
			N3sw = B1i;
			while (i1 <= N3sw)
			{
				// longueur de la barre I1
				x = checked(NN1[(int)Math.Round(BB1[i1, 1]), 1] - NN1[(int)Math.Round(BB1[i1, 2]), 1]) * 100d;
				y = checked(NN1[(int)Math.Round(BB1[i1, 1]), 2] - NN1[(int)Math.Round(BB1[i1, 2]), 2]) * 100d;
				L = Math.Sqrt(Math.Pow(x, 2d) + Math.Pow(y, 2d));
				// calcul des efforts pour la poutre I1
				if (TEN[i1, 2] == 1d)
				{
					rot1 = 0d;
					ax1 = 0d;
				}
				else
				{
					rot1 = 2d * p_SI[(int)Math.Round(q00[i1]), 1] / L;
					ax1 = p_SI[(int)Math.Round(q00[i1]), 2] / L;
				}
				// With k = p_SI[.,1], rot1 = 2k/L, rot3 = 4k/L, sh2 = 6k/L² and tr2 = 12k/L³.
				// rot2, sh1 and tr1 are the 3k/L, 3k/L² and 3k/L³ used when one end is released.
				// For k = 1e6 and L = 100: rot3 = 40000, sh2 = 600, tr2 = 12, tr1 = 3.
				rot2 = 1.5 * rot1;
				rot3 = 2d * rot1;
				sh1 = rot2 / L;
				sh2 = 2d * sh1;
				tr1 = sh1 / L;
				tr2 = 4d * tr1;
				// The branches give beta as the direction from the first node to the second, in
				// [0, 2π). For example, x = 100, y = 100 gives atan(1) + π = 5π/4, and x = 0, y <
				// 0 gives π/2.
				if (x == 0d & y < 0d)
				{
					beta = 1.5707963267948966d;
				}
				else if (x == 0d)
				{
					beta = 4.71238898038469d;
				}
				else if (x < 0d & y < 0d)
				{
					beta = Math.Atan(y / x);
				}
				else if (x < 0d)
				{
					beta = 6.283185307179586d - Math.Atan(y / Math.Abs(x));
				}
				else if (y == 0d & x < 0d)
				{
					beta = 0d;
				}
				else if (y == 0d)
				{
					beta = 3.141592653589793d;
				}
				else if (y < 0d)
				{
					beta = 3.141592653589793d - Math.Atan(Math.Abs(y) / x);
				}
				else
				{
					beta = Math.Atan(y / x) + 3.141592653589793d;
				}
				// Fv is the block added at the first node and CHt the block at the second, both as
				// six upper-triangle terms. Mt is the full 3×3 coupling block in row order, rows
				// for the first node and columns for the second.
				sinb = Math.Sin(beta);
				cosb = Math.Cos(beta);
				sinb2 = sinb * sinb;
				cosb2 = cosb * cosb;
				sbcb = sinb * cosb;

				// forces aux extremités de la barres I1
				if (AN2[i1, 1] == 0d & AN2[i1, 2] == 0d)
				{
					// With both ends released only the axial cos², sin·cos and sin² terms remain,
					// so the bar carries no bending terms.
					Fv[3] = 0d;
					Fv[5] = 0d;
					Fv[6] = 0d;
					Mt[3] = 0d;
					Mt[6] = 0d;
					Mt[7] = 0d;
					Mt[8] = 0d;
					Mt[9] = 0d;
					CHt[3] = 0d;
					CHt[5] = 0d;
					CHt[6] = 0d;
					Fv[1] = cosb2 * ax1;
					CHt[1] = Fv[1];
					Mt[1] = -Fv[1];
					Fv[2] = sbcb * ax1;
					CHt[2] = Fv[2];
					Mt[2] = -Fv[2];
					Mt[4] = Mt[2];
					Fv[4] = sinb2 * ax1;
					CHt[4] = Fv[4];
					Mt[5] = -Fv[4];
				}
				else if (AN2[i1, 1] == 0d | AN2[i1, 2] == 0d)
				{
					Fv[1] = cosb2 * ax1 + sinb2 * tr1;
					CHt[1] = Fv[1];
					Mt[1] = -Fv[1];
					Fv[2] = sbcb * (ax1 - tr1);
					CHt[2] = Fv[2];
					Mt[2] = -Fv[2];
					Mt[4] = Mt[2];
					Fv[4] = sinb2 * ax1 + cosb2 * tr1;
					CHt[4] = Fv[4];
					Mt[5] = -Fv[4];
					// When the second end is released, the rotation terms belong to the first node
					// (Fv[3], Fv[5], Fv[6], Mt[7], Mt[8]). Otherwise the first end is released and
					// they go to the second node through CHt and Mt[3], Mt[6].
					if (AN2[i1, 2] == 0d)
					{
						Mt[3] = 0d;
						Mt[6] = 0d;
						Mt[9] = 0d;
						CHt[3] = 0d;
						CHt[5] = 0d;
						CHt[6] = 0d;
						Mt[7] = sinb * sh1;
						Fv[3] = -Mt[7];
						Fv[5] = cosb * sh1;
						Mt[8] = -Fv[5];
						Fv[6] = rot2;
					}
					else
					{
						Fv[3] = 0d;
						Fv[5] = 0d;
						Fv[6] = 0d;
						Mt[7] = 0d;
						Mt[8] = 0d;
						Mt[9] = 0d;
						CHt[3] = sinb * sh1;
						Mt[3] = -CHt[3];
						Mt[6] = cosb * sh1;
						CHt[5] = -Mt[6];
						CHt[6] = rot2;
					}
					// FIN des forces
				}
				else
				{
					// Both ends fixed: the full 12/L³, 6/L², 4/L and 2/L terms, with Mt[9] = rot1
					// coupling the two end rotations.
					Fv[1] = cosb2 * ax1 + sinb2 * tr2;
					CHt[1] = Fv[1];
					Mt[1] = -Fv[1];
					Fv[2] = sbcb * (ax1 - tr2);
					CHt[2] = Fv[2];
					Mt[2] = -Fv[2];
					Mt[4] = Mt[2];
					Fv[3] = -(sinb * sh2);
					Mt[3] = Fv[3];
					CHt[3] = -Fv[3];
					Mt[7] = CHt[3];
					Fv[4] = sinb2 * ax1 + cosb2 * tr2;
					CHt[4] = Fv[4];
					Mt[5] = -Fv[4];
					Fv[5] = cosb * sh2;
					Mt[6] = Fv[5];
					CHt[5] = -Fv[5];
					Mt[8] = CHt[5];
					Fv[6] = rot3;
					CHt[6] = Fv[6];
					Mt[9] = rot1;
					// FIN des forces aux extremités
				}
				// FIN du calcul des forces de liaisons aux extemités de la barre I1

				// stockage des données pour le (s) cas (s) de charge le (s) plus (s) défavorable (s)
				x = Math.Abs(x);
				y = Math.Abs(y);
				// Q37 keeps, per bar: node numbers, end flags, absolute projections, L, both
				// section coefficients, beta, the symmetric 3×3 of Fv (columns 11–19), Mt (20–28)
				// and CHt (29–37). The load phase reads columns 1 to 10 back.
				Q37[i1, 1] = BB1[i1, 1];
				Q37[i1, 2] = AN2[i1, 1];
				Q37[i1, 3] = BB1[i1, 2];
				Q37[i1, 4] = AN2[i1, 2];
				Q37[i1, 5] = x;
				Q37[i1, 6] = y;
				Q37[i1, 7] = L;
				if (TEN[i1, 2] == 1d)
				{
					Q37[i1, 8] = 0d;
					Q37[i1, 9] = 0d;
				}
				else
				{
					Q37[i1, 8] = p_SI[(int)Math.Round(q00[i1]), 1];
					Q37[i1, 9] = p_SI[(int)Math.Round(q00[i1]), 2];
				}
				Q37[i1, 10] = beta;
				Q37[i1, 11] = Fv[1];
				Q37[i1, 12] = Fv[2];
				Q37[i1, 13] = Fv[3];
				Q37[i1, 14] = Fv[2];
				Q37[i1, 15] = Fv[4];
				Q37[i1, 16] = Fv[5];
				Q37[i1, 17] = Fv[3];
				Q37[i1, 18] = Fv[5];
				Q37[i1, 19] = Fv[6];
				Q37[i1, 20] = Mt[1];
				Q37[i1, 21] = Mt[2];
				Q37[i1, 22] = Mt[3];
				Q37[i1, 23] = Mt[4];
				Q37[i1, 24] = Mt[5];
				Q37[i1, 25] = Mt[6];
				Q37[i1, 26] = Mt[7];
				Q37[i1, 27] = Mt[8];
				Q37[i1, 28] = Mt[9];
				Q37[i1, 29] = CHt[1];
				Q37[i1, 30] = CHt[2];
				Q37[i1, 31] = CHt[3];
				Q37[i1, 32] = CHt[2];
				Q37[i1, 33] = CHt[4];
				Q37[i1, 34] = CHt[5];
				Q37[i1, 35] = CHt[3];
				Q37[i1, 36] = CHt[5];
				Q37[i1, 37] = CHt[6];
				// FIN du stockage des données

				// assemblage de la matrice globale de la structure

				if (W1[(int)Math.Round(BB1[i1, 1])] == 1d)
				{
				}
				else
				{
					// Diagonal blocks are added only at nodes that are not supports, so the rows
					// of support nodes stay zero in A.
					i2 = 1;
					do
					{
						FBt1[(int)Math.Round(BB1[i1, 1]), i2] = FBt1[(int)Math.Round(BB1[i1, 1]), i2] + Fv[i2];
						checked { ++i2; }
					}
					while (i2 <= 6);
				}

				if (W1[(int)Math.Round(BB1[i1, 2])] == 1d)
				{
				}
				else
				{
					i2 = 1;
					do
					{
						FBt1[(int)Math.Round(BB1[i1, 2]), i2] = FBt1[(int)Math.Round(BB1[i1, 2]), i2] + CHt[i2];
						checked { ++i2; }
					}
					while (i2 <= 6);
				}

				// Coupling terms are written only when neither end is a support. They go into the
				// rows of the lower-numbered node, 3·|n1−n2| columns right of its diagonal, so no
				// bar may join nodes more than Ki apart. When the first node is the higher one, Mt
				// is transposed by the three swaps.
				if (W1[(int)Math.Round(BB1[i1, 1])] == 1d | W1[(int)Math.Round(BB1[i1, 2])] == 1d)
				{
				}
				else
				{
					// la barre relie deux noeuds de la tranche de poutres
					x = BB1[i1, 1];
					if (x < BB1[i1, 2])
					{
					}
					else
					{
						x = BB1[i1, 2];

						// on ecrit A(i, j) = [B]T.[A] => [B] et [A] symetriques => A(i, j) = [A]T[B]
						y = Mt[2];
						Mt[2] = Mt[4];
						Mt[4] = y;
						y = Mt[3];
						Mt[3] = Mt[7];
						Mt[7] = y;
						y = Mt[6];
						Mt[6] = Mt[8];
						Mt[8] = y;
					}
					// assemblage des termes de [A] issus des matrices de souplesse de la poutre I1
					i = (int)Math.Round(1d + (x - 1d) * (Ki + 1) * 9d + 3d * Math.Abs(BB1[i1, 1] - BB1[i1, 2]));
					// Example with Ki = 2 (row width 9), a bar between nodes 4 and 5: i = 1 + 3·27
					// + 3 = 85. Mt[1..3] land at A[85..87], Mt[4..6] at A[93..95] and Mt[7..9] at
					// A[101..103].
					ii = i;
					A[ii] = Mt[1];
					A[checked(ii + 1)] = Mt[2];
					A[checked(ii + 2)] = Mt[3];
					ii = checked(i - 1 + 3 * (Ki + 1));
					A[ii] = Mt[4];
					A[checked(ii + 1)] = Mt[5];
					A[checked(ii + 2)] = Mt[6];
					ii = checked(i - 2 + 6 * (Ki + 1));
					A[ii] = Mt[7];
					A[checked(ii + 1)] = Mt[8];
					A[checked(ii + 2)] = Mt[9];
					// FIN de l'assemblage des termes de [A] issus des matrices de souplesse de la poutre I1
				}
				checked { ++i1; }
			}

			// assemblage des termes de la matrice [A] issus des conditions d'appui
			i1 = 1;
			N3sw = N1i;
			while (i1 <= N3sw)
			{
				// Each node's rows start at (i1−1)·9·(Ki+1)+1, each 3·(Ki+1) long, with the
				// diagonal first. That is why yy and yθ go to the second row and θθ to the third.
				i = checked((i1 - 1) * (Ki + 1) * 9 + 1);
				A[i] = FBt1[i1, 1];
				A[checked(i + 1)] = FBt1[i1, 2];
				A[checked(i + 2)] = FBt1[i1, 3];
				ii = checked(i + 3 * (Ki + 1));
				A[ii] = FBt1[i1, 4];
				A[checked(ii + 1)] = FBt1[i1, 5];
				ii = checked(i + 6 * (Ki + 1));
				A[ii] = FBt1[i1, 6];
				checked { ++i1; }
			}
			// FIN de l'assemblage des termes de A issus des conditions d'appui

			// lecture du tableau des appuis
			C3h = 0;
			nLoads = C4i;
			i1 = 1;
			N3sw = N1i;
			while (i1 <= N3sw)
			{
				// p_ncf holds per node the DN1 values for the two translations and 1000 for the
				// rotation; support nodes then get 0 in all three. A DOF holding 1000 is treated
				// as free, any other value as imposed.
				p_ncf[i1, 1] = DN1[i1, 1];
				p_ncf[i1, 2] = DN1[i1, 2];
				p_ncf[i1, 3] = 1000d;
				checked { ++i1; }
			}
			i = 1;
			N3sw = C4i;
			while (i <= N3sw)
			{
				// CH1 is read as groups of six per load: case number, load type, node or bar,
				// value, and the two position values a and b.
				i1 = checked(i * 6 - 5);
				p_ch7[i, 1] = CH1[i1];
				p_ch7[i, 2] = CH1[checked(i1 + 1)];
				p_ch7[i, 3] = CH1[checked(i1 + 2)];
				p_ch7[i, 4] = CH1[checked(i1 + 3)];
				p_ch7[i, 5] = CH1[checked(i1 + 4)];
				p_ch7[i, 6] = CH1[checked(i1 + 5)];
				checked { ++i; }
			}
			i1 = 1;
			N3sw = S1i;
			while (i1 <= N3sw)
			{
				p_ncf[(int)Math.Round(NS1[i1]), 1] = 0d;
				p_ncf[(int)Math.Round(NS1[i1]), 2] = 0d;
				p_ncf[(int)Math.Round(NS1[i1]), 3] = 0d;
				checked { ++i1; }
			}
			// lecture des charges pour chaque cas de charge
			B0 = 0;
			// Loads are read in sequence through t, so records must be grouped by case in
			// increasing order. B0 = 1 means a record has been read but not used. A record of a
			// later case stops the inner loop and is kept, and the next case tests it again
			// without advancing t.
			t = 1d;
			B1 = 1;
			i1 = 1;
			N3sw = C1i;
			while (i1 <= N3sw)
			{
				// BC serves here as the per-case nodal load table (one row per node, one column
				// per DOF), p_mex as the per-bar end terms; both are cleared for each case.
				i2 = 1;
				lim = N1i;
				while (i2 <= lim)
				{
					BC[i2, 1] = 0d;
					BC[i2, 2] = 0d;
					BC[i2, 3] = 0d;
					checked { ++i2; }
				}
				i2 = 1;
				lim = B1i;
				while (i2 <= lim)
				{
					p_mex[i2, 1] = 0d;
					p_mex[i2, 2] = 0d;
					p_mex[i2, 3] = 0d;
					p_mex[i2, 4] = 0d;
					p_mex[i2, 5] = 0d;
					p_mex[i2, 6] = 0d;
					checked { ++i2; }
				}
				while (true)
				{
					if (B0 != 1)
					{
						B0 = 1;
						// lecture du tableau des forces aux noeuds
						if (t > nLoads)
							break;
						I = (int)Math.Round(p_ch7[(int)Math.Round(t), 1]);
						loadType = p_ch7[(int)Math.Round(t), 2];
						loadBar = p_ch7[(int)Math.Round(t), 3];
						loadVal = p_ch7[(int)Math.Round(t), 4];
						loadA = p_ch7[(int)Math.Round(t), 5];
						loadB = p_ch7[(int)Math.Round(t), 6];
						t = t + 1d;
					}
					// FIN de la lecture du tableau des forces aux noeuds
					if (I != i1)
						break;

					// Types 1 to 3 are nodal loads on DOF loadType of node loadBar; a type 3 value
					// is scaled by 100. The load is added only where that DOF is free, so loads on
					// supports or imposed DOFs are dropped.
					if ((loadType > 0d & loadType < 3d) | loadType == 3d)
					{
						if (loadType == 3d)
						{
							loadVal = loadVal * 100d;
						}
						// cas de forces ponctuelles aux noeuds
						if (!(p_ncf[(int)Math.Round(loadBar), (int)Math.Round(loadType)] < 1000d))
						{
							BC[(int)Math.Round(loadBar), (int)Math.Round(loadType)] = BC[(int)Math.Round(loadBar), (int)Math.Round(loadType)] + loadVal;
						}
						B0 = 0;
						continue;
					}

					// stockage des données de la barre chargée
					if (loadBar != 0d)
					{
						// A loadBar of 0 reuses the geometry left from the previous load.
						Tm1 = Q37[(int)Math.Round(loadBar), 1];
						Cm1 = Q37[(int)Math.Round(loadBar), 2];
						Tm2 = Q37[(int)Math.Round(loadBar), 3];
						Cm2 = Q37[(int)Math.Round(loadBar), 4];
						x = Q37[(int)Math.Round(loadBar), 5];
						y = Q37[(int)Math.Round(loadBar), 6];
						L = Q37[(int)Math.Round(loadBar), 7];
						Fn1 = Q37[(int)Math.Round(loadBar), 9];
						beta = Q37[(int)Math.Round(loadBar), 10];
					}
					// calcul des forces de liaison dues à une charge localisée sur la barre I1
					x1 = 0d;
					// The six end results are reset for each load because the branches set only
					// some of them. f904 or f948 then receives beta, the bar's end nodes and the
					// tables to update.
					x2 = 0d;
					y1 = 0d;
					y2 = 0d;
					z1 = 0d;
					z2 = 0d;

					// Types 4, 8 and 11 replace the bar length by the projection y, and types 5, 9
					// and 12 by the projection x.
					if (loadType == 4d | loadType == 8d | loadType == 11d)
						L = y;
					if (loadType == 5d | loadType == 9d | loadType == 12d)
						L = x;
					if (loadType == 7d)
					{
						// moment de flexion concentré sur barre I1
						loadA = loadA * 100d;
						loadB = L - loadA;
						loadVal = loadVal * 100d;
						// Cm1 and Cm2 are the end flags from Q37. The branches cover both ends
						// released, only the second released, only the first released, and both
						// fixed. Simply supported example: loadVal = 5 becomes 500, and L = 100
						// gives x2 = 5, x1 = −5.
						if (Cm1 + Cm2 == 0d)
						{
							// barre à deux appuis, traverse
							x2 = loadVal / L;
						}
						else if (Cm2 == 0d)
						{
							x2 = loadVal * (3d * (Math.Pow(L, 2d) - Math.Pow(loadB, 2d))) / 2d / L / L / L;
							z1 = loadVal * (3d * Math.Pow(loadB, 2d) - Math.Pow(L, 2d)) / 2d / L / L;
						}
						else if (Cm1 == 0d)
						{
							x2 = loadVal * (3d * (Math.Pow(L, 2d) - Math.Pow(loadA, 2d))) / 2d / L / L / L;
							z2 = loadVal * (3d * Math.Pow(loadA, 2d) - Math.Pow(L, 2d)) / 2d / L / L;
						}
						else
						{
							x2 = loadVal * 6d * loadA * loadB / L / L / L;
							z1 = loadVal * (3d * Math.Pow(loadB, 2d) - 2d * loadB * L) / L / L;
							z2 = loadVal * (3d * Math.Pow(loadA, 2d) - 2d * loadA * L) / L / L;
						}
						x1 = -x2;
						f904(beta, loadType, p_ncf, p_mex, BC, Tm1, Tm2, loadBar);
						B0 = 0;
					}
					else if (loadType == 8d | loadType == 9d | loadType == 10d | loadType == 11d | loadType == 12d | loadType == 13d)
					{
						// Types 8–10 cover the whole length (a = 0, b = L). Types 11–13 start at a
						// and extend over b, so loadB becomes the end position a + b. The
						// intensity is divided by 100 to match the scaled lengths.
						if (loadType == 8d | loadType == 9d | loadType == 10d)
						{
							// charge répartie sur toute la barre
							loadA = 0d;
							loadB = L;
							loadVal = loadVal / 100d;
						}
						else
						{
							// charge répartie sur une partie de la barre
							loadA = loadA * 100d;
							loadB = loadB * 100d + loadA;
							loadVal = loadVal / 100d;
						}
						// x1 is always the total load minus x2. Simply supported full-length
						// example: q = 0.02 after scaling and L = 100 give x2 = q·L²/(2L) = 1 and
						// x1 = 2 − 1 = 1.
						if (Cm1 + Cm2 == 0d)
						{
							// barre à deux appuis, traverse
							x2 = loadVal * (Math.Pow(loadB, 2d) - Math.Pow(loadA, 2d)) / 2d / L;
						}
						else if (Cm2 == 0d)
						{
							x2 = loadVal * (4d * L * (Math.Pow(loadB, 3d) - Math.Pow(loadA, 3d)) - Math.Pow(loadB, 4d) + Math.Pow(loadA, 4d)) / 8d / L / L / L;
							z1 = loadVal * (4d * Math.Pow(L, 2d) * (Math.Pow(loadB, 2d) - Math.Pow(loadA, 2d)) - 4d * L * (Math.Pow(loadB, 3d) - Math.Pow(loadA, 3d)) + Math.Pow(loadB, 4d) - Math.Pow(loadA, 4d)) / 8d / L / L;
						}
						else if (Cm1 == 0d)
						{
							x2 = loadVal * (6d * Math.Pow(L, 2d) * (Math.Pow(loadB, 2d) - Math.Pow(loadA, 2d)) - Math.Pow(loadB, 4d) + Math.Pow(loadA, 4d)) / 8d / L / L / L;
							z2 = loadVal * (Math.Pow(loadB, 4d) - Math.Pow(loadA, 4d) - 2d * Math.Pow(L, 2d) * (Math.Pow(loadB, 2d) - Math.Pow(loadA, 2d))) / 8d / L / L;
						}
						else
						{
							x2 = loadVal * (2d * L * (Math.Pow(loadB, 3d) - Math.Pow(loadA, 3d)) - Math.Pow(loadB, 4d) + Math.Pow(loadA, 4d)) / 2d / L / L / L;
							z2 = loadVal * (3d * (Math.Pow(loadB, 4d) - Math.Pow(loadA, 4d)) - 4d * L * (Math.Pow(loadB, 3d) - Math.Pow(loadA, 3d))) / 12d / L / L;
							z1 = loadVal * (6d * Math.Pow(L, 2d) * (Math.Pow(loadB, 2d) - Math.Pow(loadA, 2d)) - 8d * L * (Math.Pow(loadB, 3d) - Math.Pow(loadA, 3d)) + 3d * (Math.Pow(loadB, 4d) - Math.Pow(loadA, 4d))) / 12d / L / L;
						}
						x1 = loadVal * (loadB - loadA) - x2;
						f904(beta, loadType, p_ncf, p_mex, BC, Tm1, Tm2, loadBar);
						B0 = 0;
					}
					else if (loadType == 14d)
					{
						// charge répartie
						x2 = Fn1 * loadVal / L * Math.Cos(beta);
						// Type 14 takes the bar's axial coefficient Fn1 (Q37 column 9) times
						// loadVal/L and splits it along beta, with equal and opposite values at
						// the two ends; f948 gets no load type.
						y2 = Fn1 * loadVal / L * Math.Sin(beta);
						x1 = -x2;
						y1 = -y2;
						f948(p_ncf, beta, p_mex, BC, Tm1, Tm2, loadBar);
						B0 = 0;
					}
					else
					{
						// force concentré sur la barre I1 normal à l'axe de la barre
						loadA = loadA * 100d;
						loadB = L - loadA;
						// Example force normal to the bar with loadVal = 10, L = 100, loadA = 30
						// after scaling (loadB = 70). Both ends released: x2 = 3, x1 = 7. Both
						// fixed: x2 = 2.16, x1 = 7.84, z1 = 147, z2 = −63.
						if (Cm1 + Cm2 == 0d)
						{
							// traverse à deux appuis
							x2 = loadVal * loadA / L;
						}
						else if (Cm2 == 0d)
						{
							x2 = loadVal * (3d * Math.Pow(loadA, 2d) * L - Math.Pow(loadA, 3d)) / 2d / L / L / L;
							z1 = loadVal * (loadB * Math.Pow(L, 2d) - Math.Pow(loadB, 3d)) / 2d / L / L;
						}
						else if (Cm1 == 0d)
						{
							x2 = loadVal * (3d * loadA * Math.Pow(L, 2d) - Math.Pow(loadA, 3d)) / 2d / L / L / L;
							z2 = loadVal * (Math.Pow(loadA, 3d) - loadA * Math.Pow(L, 2d)) / 2d / L / L;
						}
						else
						{
							x2 = loadVal * (3d * Math.Pow(loadA, 2d) * L - 2d * Math.Pow(loadA, 3d)) / L / L / L;
							z1 = loadVal * Math.Pow(loadB, 2d) * loadA / L / L;
							z2 = -(loadVal * Math.Pow(loadA, 2d) * loadB / L / L);
						}
						x1 = loadVal - x2;
						f904(beta, loadType, p_ncf, p_mex, BC, Tm1, Tm2, loadBar);
						B0 = 0;
					}
				} // FIN du traitement de toutes les charges du cas

				// stockage du second membre
				i2 = 1;
				// Each case's three values per node are appended to CmTm, so case k fills
				// CmTm[(k−1)·3·N1i+1 .. k·3·N1i]. The six p_mex terms per bar go to Cci through
				// C3h, which counts from 0 across all cases.
				lim = N1i;
				while (i2 <= lim)
				{
					CmTm[B1] = BC[i2, 1];
					CmTm[checked(B1 + 1)] = BC[i2, 2];
					CmTm[checked(B1 + 2)] = BC[i2, 3];
					B1 = checked(B1 + 3);
					checked { ++i2; }
				}
				i2 = 1;
				lim = B1i;
				while (i2 <= lim)
				{
					C3h = checked(C3h + 1);
					Cci[C3h] = p_mex[i2, 1];
					C3h = checked(C3h + 1);
					Cci[C3h] = p_mex[i2, 2];
					C3h = checked(C3h + 1);
					Cci[C3h] = p_mex[i2, 3];
					C3h = checked(C3h + 1);
					Cci[C3h] = p_mex[i2, 4];
					C3h = checked(C3h + 1);
					Cci[C3h] = p_mex[i2, 5];
					C3h = checked(C3h + 1);
					Cci[C3h] = p_mex[i2, 6];
					checked { ++i2; }
				}
				checked { ++i1; }
			}

			// conditions aux appuis pour la résolution
			pos = 1;
			band = Ki;
			ptr = 1d;
			i1 = 1;
			N3sw = N1i;
			while (i1 <= N3sw)
			{
				// Fr is the per-DOF form of the prescribed values, with the same 1000 marker for
				// free DOFs and zeros at supports.
				Fr[(int)Math.Round(ptr)] = DN1[i1, 1];
				Fr[(int)Math.Round(ptr + 1d)] = DN1[i1, 2];
				Fr[(int)Math.Round(ptr + 2d)] = 1000d;
				ptr = ptr + 3d;
				checked { ++i1; }
			}
			i1 = 1;
			N3sw = S1i;
			while (i1 <= N3sw)
			{
				ptr = NS1[i1];
				ptr = (ptr - 1d) * 3d + 1d;
				Fr[(int)Math.Round(ptr)] = 0d;
				Fr[(int)Math.Round(ptr + 1d)] = 0d;
				Fr[(int)Math.Round(ptr + 2d)] = 0d;
				checked { ++i1; }
			}
			// band is now the half-bandwidth in nodes. Each pass copies up to Plage nodes of A
			// into BC and their right-hand sides into FA, and corrects them for imposed values. It
			// then appends rows not yet stored to BA, each as 3·band matrix terms followed by C1i
			// right-hand-side terms.
			band = checked(band + 1);
			nodeA = 1d;
			first = 1d;
			nodeB = 1d;
			remain = N1i;
			while (true)
			{
				// Example with N1i = 30 and Ki = 4 (band 5, Plage 13). The first block covers
				// nodes 1–13 and stores all of them; remain becomes 17 and first becomes 5. The
				// next block spans nodes 10–22 but stores only 14–22. The last covers 19–30 with
				// blk = 12, stores 23–30 and leaves remain = 0.
				blk = Plage;
				if (blk > remain + first - 1d)
					blk = remain + first - 1d;
				ii = checked((int)Math.Round((nodeA - first) * 9d * band + 1d));
				i1 = 1;
				N3sw = checked((int)Math.Round(3d * blk));
				while (i1 <= N3sw)
				{
					i2 = 1;
					lim = checked(3 * band);
					while (i2 <= lim)
					{
						BC[i1, i2] = A[ii];
						ii = checked(ii + 1);
						checked { ++i2; }
					}
					checked { ++i1; }
				}
				i1 = 1;
				N3sw = C1i;
				while (i1 <= N3sw)
				{
					idx = checked(1 + (i1 - 1) * 3 * N1i) + (nodeA - first) * 3d;
					i2 = 1;
					lim = checked((int)Math.Round(3d * blk));
					while (i2 <= lim)
					{
						FA[i2, i1] = CmTm[(int)Math.Round(idx)];
						idx = idx + 1d;
						checked { ++i2; }
					}
					checked { ++i1; }
				}
				// report des déplacements imposés dans le second membre
				i1 = checked((int)Math.Round(first));
				// This handles every free DOF of a non-support node. Imposed values in Fr times
				// the matching matrix terms are subtracted from all right-hand sides: first the
				// terms left of the diagonal, read from earlier rows by symmetry, then those along
				// the row.
				N3sw = checked((int)Math.Round(blk));
				while (i1 <= N3sw)
				{
					isSupport = false;
					i2 = 1;
					lim = S1i;
					while (i2 <= lim)
					{
						if (NS1[i2] == nodeA)
						{
							isSupport = true;
							break;
						}
						checked { ++i2; }
					}
					if (!isSupport)
					{
						i2 = 1;
						do
						{
							x = checked(3 * (i1 - band) + 1);
							if (x <= 0d)
								x = 1d;
							y = 3d * (nodeA - band) + 1d;
							if (y <= 0d)
								y = 1d;
							sum = 0d;
							row = checked(3 * (i1 - 1) + i2);
							I = checked((int)Math.Round(row - x + 1d));
							while (I >= 1)
							{
								if (Fr[(int)Math.Round(y)] != 1000d)
								{
									sum = sum + Fr[(int)Math.Round(y)] * BC[(int)Math.Round(x), I];
								}
								y = y + 1d;
								x = x + 1d;
								I = checked(I - 1);
							}
							I = 2;
							lim = checked(3 * band);
							while (I <= lim)
							{
								if (y > checked(3 * N1i))
									break;
								if (Fr[(int)Math.Round(y)] != 1000d)
								{
									sum = sum + Fr[(int)Math.Round(y)] * BC[(int)Math.Round(row), I];
								}
								y = y + 1d;
								I = checked(I + 1);
							}
							if (!(Fr[(int)Math.Round(3d * (nodeA - 1d) + i2)] < 1000d))
							{
								I = 1;
								lim = C1i;
								while (I <= lim)
								{
									FA[(int)Math.Round(row), I] = FA[(int)Math.Round(row), I] - sum;
									I = checked(I + 1);
								}
							}
							checked { ++i2; }
						}
						while (i2 <= 3);
					}
					nodeA = nodeA + 1d;
					checked { ++i1; }
				}
				// mise à zéro des lignes des déplacements imposés
				i1 = checked((int)Math.Round(first));
				// Rows of non-support nodes lose every column that refers to an imposed DOF. When
				// the row's own DOF is imposed, the whole row is cleared and its right-hand sides
				// set to the imposed value; the elimination skips rows with a zero pivot.
				N3sw = checked((int)Math.Round(blk));
				while (i1 <= N3sw)
				{
					isSupport = false;
					i2 = 1;
					lim = S1i;
					while (i2 <= lim)
					{
						if (NS1[i2] == nodeB)
						{
							isSupport = true;
							break;
						}
						checked { ++i2; }
					}
					if (!isSupport)
					{
						y = 3d * (nodeB - 1d);
						i2 = checked(3 * (i1 - 1) + 1);
						N3 = checked(3 * i1);
						while (i2 <= N3)
						{
							y = y + 1d;
							x = y;
							I = 1;
							lim = checked(3 * band);
							while (I <= lim)
							{
								if (x > checked(3 * N1i))
									break;
								if (Fr[(int)Math.Round(x)] != 1000d)
								{
									if (I > 1)
									{
										BC[i2, I] = 0d;
									}
									else
									{
										f = 1d;
										while (f <= checked(3 * band))
										{
											BC[i2, (int)Math.Round(f)] = 0d;
											f = f + 1d;
										}
										f = 1d;
										while (f <= C1i)
										{
											FA[i2, (int)Math.Round(f)] = Fr[(int)Math.Round(x)];
											f = f + 1d;
										}
										break;
									}
								}
								x = x + 1d;
								I = checked(I + 1);
							}
							checked { ++i2; }
						}
					}
					nodeB = nodeB + 1d;
					checked { ++i1; }
				}
				// stockage du bloc dans le tableau des raideurs
				i1 = checked((int)Math.Round(3d * (first - 1d) + 1d));
				N3sw = checked((int)Math.Round(3d * blk));
				while (i1 <= N3sw)
				{
					i2 = 1;
					lim = checked(3 * band);
					while (i2 <= lim)
					{
						BA[pos] = BC[i1, i2];
						pos = checked(pos + 1);
						checked { ++i2; }
					}
					i2 = 1;
					lim = C1i;
					while (i2 <= lim)
					{
						BA[pos] = FA[i1, i2];
						pos = checked(pos + 1);
						checked { ++i2; }
					}
					checked { ++i1; }
				}
				// remain counts nodes still to be copied; each later block reuses band − 1 nodes
				// of the previous one, hence + first − 1.
				remain = remain - blk + first - 1d;
				if (remain == 0d)
					break;
				first = band;
			}

			// résolution du système  [A]{x}={r}
			jj = 1;
			// The first 3·N1i·C1i entries of Cfi are reset from Fri before results are written.
			N3sw = checked(C1i * N1i * 3);
			while (jj <= N3sw)
			{
				Cfi[jj] = Fri[jj];
				checked { ++jj; }
			}
			NC = N1i;
			// From here band counts equations: 3·(Ki+1) matrix columns per row, with the C1i
			// right-hand sides in BC columns band+1 to band+C1i.
			band = checked(3 * Ki + 3);
			neq = 3d * NC;
			offs = 0d;
			backOnly = false;
			while (true)
			{
				// Forward pass: each block loads up to 3·Plage equations from BA after offs and
				// eliminates brows = bend − band + 3 of them; the last band − 3 rows are carried
				// into the next block. f1464 gets the same arguments in every phase; only the
				// field y set before it differs (0, 1 or 2).
				bend = Plage * 3d;
				brows = bend - band + 3d;
				cnt = 0d;
				if (bend < neq)
				{
					y = 0d;
				}
				else
				{
					bend = neq;
					brows = neq;
					y = 0d;
				}
				f1464(bend, band, BC, offs, BA);
				// triangularisation de [A]
				i1 = 1;
				N3sw = checked((int)Math.Round(brows));
				while (i1 <= N3sw)
				{
					i2 = i1;
					N3 = checked(i1 + 2);
					while (i2 <= N3)
					{
						cnt = cnt + 1d;
						if (BC[i2, 1] != 0d)
						{
							x = checked(band + i1 - i2);
							if (cnt - 1d + x >= NC * 3d)
								x = NC * 3d - cnt + 1d;
							I = 2;
							lim = checked((int)Math.Round(x));
							while (I <= lim)
							{
								if (BC[i2, I] != 0d)
								{
									y = checked(i2 + I - 1);
									if (BC[(int)Math.Round(y), 1] != 0d)
									{
										D = BC[i2, I] / BC[i2, 1];
										f = 1d;
										while (f <= x + 1d - I)
										{
											HP = BC[(int)Math.Round(y), (int)Math.Round(f)] - BC[i2, (int)Math.Round(y - i2 + f)] * D;
											BC[(int)Math.Round(y), (int)Math.Round(f)] = HP;
											f = f + 1d;
										}
										// multiplication du second membre par la raideur
										f = checked(band + 1);
										while (f <= checked(band + C1i))
										{
											HP = BC[(int)Math.Round(y), (int)Math.Round(f)] - BC[i2, (int)Math.Round(f)] * D;
											BC[(int)Math.Round(y), (int)Math.Round(f)] = HP;
											f = f + 1d;
										}
									}
									BC[i2, I] = D;
								}
								I = checked(I + 1);
							}
							I = checked(band + 1);
							lim = checked(band + C1i);
							while (I <= lim)
							{
								HP = BC[i2, I] / BC[i2, 1];
								BC[i2, I] = HP;
								I = checked(I + 1);
							}
							BC[i2, 1] = 1d;
						}
						checked { ++i2; }
					}
					i1 = checked(i1 + 3);
				}
				// FIN de la triangularisation de A
				if (NC < 14d)
				{
					// With fewer than 14 nodes the whole system fits in one block, since Plage is
					// at least 13. The result stays in BC, and back substitution starts without
					// reloading.
					backOnly = true;
					break;
				}
				y = 1d;
				f1464(bend, band, BC, offs, BA);
				neq = neq - brows;
				if (neq == 0d)
					break;
				offs = offs + brows;
			}
			if (!backOnly)
				neq = 3d * NC;
			while (true)
			{
				if (!backOnly)
				{
					// Backward pass, from the last block up: each block covers up to 3·Plage
					// equations ending at row neq and finishes its bottom brows = bend + 3 − band
					// rows; band − 3 rows overlap with the block above.
					offs = neq - Plage * 3d;
					bend = Plage * 3d;
					brows = bend + 3d - band;
					if (offs > 0d)
					{
						y = 0d;
					}
					else
					{
						offs = 0d;
						bend = neq;
						brows = bend;
						y = 0d;
					}
					f1464(bend, band, BC, offs, BA);
				}
				backOnly = false;
				// calcul des inconnues par remontée
				i1 = checked((int)Math.Round(bend - 1d));
				N3sw = checked((int)Math.Round(bend - brows));
				// Row y = i1 + 1 is final. Its right-hand sides times the stored ratio in column y
				// − i2 + 1 are subtracted from rows above within the band. Clearing BC[y,1] marks
				// row y used, and rows with a zero pivot never feed the rows above.
				while (i1 >= N3sw)
				{
					if (i1 != 0)
					{
						y = checked(i1 + 1);
						if (BC[(int)Math.Round(y), 1] != 0d)
						{
							BC[(int)Math.Round(y), 1] = 0d;
							i2 = i1;
							while (i2 >= 1)
							{
								colP = y - i2 + 1d;
								if (colP > band)
									break;
								if (BC[i2, (int)Math.Round(colP)] != 0d)
								{
									I = checked(band + 1);
									lim = checked(band + C1i);
									while (I <= lim)
									{
										if (BC[(int)Math.Round(y), I] != 0d)
										{
											HP = BC[i2, I] - BC[i2, (int)Math.Round(colP)] * BC[(int)Math.Round(y), I];
											BC[i2, I] = HP;
										}
										I = checked(I + 1);
									}
								}
								i2 = checked(i2 - 1);
							}
						}
					}
					i1 = checked(i1 - 1);
				}
				neq = neq - brows;
				// Results go to Cfi node by node, each node holding its three values for case 1,
				// then case 2, and so on; Biz is where the block's rows start. With C1i = 2, node
				// 1 fills Cfi[1..6] and node 2 starts at Cfi[7].
				Biz = checked((int)Math.Round(1d + neq * C1i));
				C6h = Biz;
				// restockage des forces de liaison dans tableau définitif
				i1 = checked((int)Math.Round(bend - brows + 1d));
				N3sw = checked((int)Math.Round(bend));
				while (i1 <= N3sw)
				{
					i2 = checked(band + 1);
					N3 = checked(band + C1i);
					while (i2 <= N3)
					{
						I = i1;
						lim = checked(i1 + 2);
						while (I <= lim)
						{
							Cfi[C6h] = BC[I, i2];
							C6h = checked(C6h + 1);
							I = checked(I + 1);
						}
						checked { ++i2; }
					}
					i1 = checked(i1 + 3);
				}
				if (offs == 0d)
					break;
				// The loop ends once offs reaches 0, after the first block; otherwise the block
				// above is loaded next.
				y = 2d;
				f1464(bend, band, BC, offs, BA);
			}
		}
	}
}
