using System; 
using System.Drawing; 
using System.Windows.Forms; 
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
namespace DravaVia
{
	public partial class Form1 : System.Windows.Forms.Form
	{
		// -----------------------------------------------------------------------
		// regroupage des barres superposées
		// -----------------------------------------------------------------------
		
		#region PRIVATE Déclarations

//######################
// DECLARATIONS :
            
		// Déclarations
		private double Rapp;
		private double Qdepx;
		private double Qdepy;
		private double Qdepz;
		private int Matri1;
		private int Bt533;
		private double[,] MatPex;
		private double Xtra;
		private double Ytra;
		private double Ztra;
		private double GIdeb;
		private double PIdeb;
		private double GIfin;
		private double PIfin;


//#####################





		private void TriLesBarres()
		{
				// A flat bar left by an earlier single-bar view is still the last row. Removing it
				// first keeps it out of the grouping.
				if (Qtra == 1)
				{
				Qtra = 0;
				Pex1 = Pex1 - 1;
				regenere();
				}
				AnnuReta();
				nettoyage();
				if (qq != 0)
					Interaction.MsgBox(Conversions.ToString(q) + "  barres superposées ont été effacées  -  " + Conversions.ToString(qq) + "  barres effacées ont été compressées", MsgBoxStyle.OkOnly, "Dorvivel");
				regenere();
			FiltreCouleur();
							for (j = 1; j <= 6; j++)
							{
							if (Conversions.ToDouble(FiltreLs[j, 2]) == 0)
							Interaction.MsgBox(" Attention ! ... il y a une couleur 'non pesée' dont tous les éléments concernés seront considérés NEUTRE.", MsgBoxStyle.OkOnly, "Dorvivel");
							}
			for (j = 1; j <= Pex1; j++)
			{
			// Column 97 is cleared first so that every bar ends with either a group number or -1.
			Pex[j, 97] = 0;
			}
				//  TRIAGE des barres non triées
				Matri1 = 1; //Dans la matière !
				Pex1sos = Pex1;
				// Pex1sos freezes the loop bound, because TransfoPexTra raises Pex1 by one inside
				// every pass.
				for (Nepu = 1; Nepu <= Pex1sos; Nepu++)
				{
				TransfoPexTra();
				for (j = 1; j <= 100; j++)
				{
				MatPex[Nepu, j] = Pex[Pex1, j];
				}
				MatPex[Nepu, 14] = 0;
				Pex1 = Pex1 - 1;
				}
				Matri1 = 0;
				for (j = 1; j <= Pex1; j++)
				{
				// Bars whose colour matches a filter row whose second field is 0 are marked as
				// used up front. They are never grouped, and column 97 is set to -1 for them.
				Ut[j] = 0;
				for (jj = 1; jj <= 6; jj++)
				{
				if (MatPex[j, 10] == Conversions.ToDouble(FiltreLs[jj, 4]))
				{
				if (Conversions.ToDouble(FiltreLs[jj, 2]) == 0)
				{
				Ut[j] = 1;
				Pex[j, 97] =  - 1;
				}
				}
				}
				}
				//  - Triturations des barres   -----------------------------------------------------------
				TriPex1 = 0;
				// Each pass opens exactly one new group at the first unused bar and then restarts.
				// The loop stops when a whole pass finds no unused bar, so the number of passes
				// equals the number of groups plus one.
				bool reprise;
				do
				{
				reprise = false;
				for (i1 = 1; i1 <= Pex1; i1++)
				{
				if (Ut[i1] == 1)
				{
				}
				else
				{
				TriPex1 = TriPex1 + 1;
				for (j = 1; j <= 100; j++)
				{
				TriPex[TriPex1, j] = MatPex[i1, j];
				}
				Pex[i1, 97] = TriPex1; // repère Triture pour retrouver les ref. !
				TriPex[TriPex1, 1] = 1; // un de plus en cours repère barres identiques
				Ut[i1] = 1;
					for (i2 = i1 + 1; i2 <= Pex1; i2++)
					{
					if (Ut[i2] == 1)
					{
					}
					else
					{
					bool pareil = true;
					// Bars match when all columns from 2 to 100 agree after rounding to whole
					// units. Column 1 is left out because it holds the count of the group. Values
					// of 2.4 and 2.6 round to 2 and 3 and so do not match, while 2.6 and 3.4 both
					// round to 3 and do match.
					for (j = 2; j <= 100; j++)
					{
					if (Math.Round(MatPex[i2, j], 0) != Math.Round(TriPex[TriPex1, j], 0))
					{
					pareil = false;
					break;
					}
					}
					if (pareil)
					{
					TriPex[TriPex1, 1] = TriPex[TriPex1, 1] + 1; // un de plus
					Pex[i2, 97] = TriPex1; // repère Triture pour retrouver les ref. !
					Ut[i2] = 1;
					}
					}
					}
					reprise = true;
					break;
				}
				}
				}
				while (reprise);
				Interaction.MsgBox(Conversions.ToString(TriPex1) + "  repères de barres", MsgBoxStyle.OkOnly, "Dorvivel");

		}
		#endregion
		/// <summary>
		/// Makes a flat copy of bar Nepu in a new row Pex1+1. The start is put at the origin, the
		/// end at (q,0,0) where q is the 3D length, and the end cuts are then rebuilt from the
		/// stored angles. Bar Nepu itself is left as it was.
		/// </summary>
		private void TransfoPexTra()
		{
			// Barre seule (sans son emplacement)   *
			// Indique les longueurs et degrés d'angles de la barres.
			// le point d'insertion est le point (0;0;0) identique au point de calage du référentiel
			Xtra = 0;
			// When grouping (Matri1 = 1) the copy stays on y = 0 and nothing is redrawn. In the
			// other case it is placed at y = -1000 and Qtra is set, so that TriLesBarres can drop
			// this temporary bar before its next run.
			if (Matri1 == 1)
			{
			Ytra = 0;
			}
			else
			{ 
			Qtra = 1;
			Ytra =  - 1000;
			}
			Ztra = 0;
			Pex1 = Pex1 + 1;
			for (i = 1; i <= 100; i++)
			{
			Pex[Pex1, i] = Pex[Nepu, i];
			}
				Pex[Pex1, 1] = 2; // Code des Barres  >> 2=> Barres
				Pex[Pex1, 7] = 0; // transfo initiale réalisée !
				Pex[Pex1, 12] = 0; // rotation en X
				Pex[Pex1, 13] = 0; // rotation en Z  (voir sub RotationBarres...!  Ok !)
				//----------------------------------------
				q = Math.Sqrt(Math.Pow(Pex[Pex1, 18] - Pex[Pex1, 15], 2) + Math.Pow(Pex[Pex1, 19] - Pex[Pex1, 16], 2) + Math.Pow(Pex[Pex1, 20] - Pex[Pex1, 17], 2));
				Pex[Pex1, 15] = Xtra; //x1
				Pex[Pex1, 16] = Ytra; //y1
				Pex[Pex1, 17] = Ztra; //z1
				Pex[Pex1, 18] = Pex[Pex1, 15] + q; //x2
				Pex[Pex1, 19] = Pex[Pex1, 16]; //y2
				Pex[Pex1, 20] = Pex[Pex1, 17]; //z2
				//----------------------------------
				Npex = Pex1;

				// Column 51..54 angles are read here, before ContourPex runs. The end offsets
				// below are computed from these values and not from anything ContourPex writes.
				GIdeb = Pex[Npex, 51];
				PIdeb = Pex[Npex, 52];
				GIfin = Pex[Npex, 53];
				PIfin = Pex[Npex, 54];
				Agpex = 0;
				ContourPex();
				//                     Passage des angles en radians
				GIdeb = GIdeb * System.Math.PI / 180;
				PIdeb = PIdeb * System.Math.PI / 180;
				GIfin = GIfin * System.Math.PI / 180;
				PIfin = PIfin * System.Math.PI / 180;
				Htpex = Pex[Pex1, 4];
				Lgpex = Pex[Pex1, 5];

				// Largeur de la barre (= en 3D)
							if (Pex[Pex1, 3] == 1 | Pex[Pex1, 3] == 2 | Pex[Pex1, 3] == 9)
							Lg = Lgpex / 2;
							else
							Lg = Lgpex;

				// Les 4 points d'1/2 pour les 4 arêtes sont calculé   (partiel, il y aura rajout d'une longueur auxiliaire !)
				if (Pex[Pex1, 3] < 9)
				{
				   // en X , 1ere barre
				 q = Htpex * (1 / Math.Tan(GIdeb));
				 Pex[Pex1, 24] = Pex[Pex1, 24] + q; // x pour a5,a6,a7 et a8  en hauteur
				 Pex[Pex1, 39] = Pex[Pex1, 39] + q; // x pour a13,a14,a15 et a16 en hauteur
				 Pex[Pex1, 48] = Pex[Pex1, 48] + q; // x pour a21,a22,a23 et a24 en hauteur
				//en X  barre d'en face
				 q = Htpex * (1 / Math.Tan(GIfin));
				 Pex[Pex1, 21] = Pex[Pex1, 21] - q; // x pour a1,a2,a3 et a4 en hauteur
				 Pex[Pex1, 42] = Pex[Pex1, 42] - q; // x pour a9,a10,a11 et a12 en hauteur
				 Pex[Pex1, 45] = Pex[Pex1, 45] - q; // x pour a17,a18,a19 et a20 en hauteur
				//   en X, 1ere barre
				 q = Lg * (1 / Math.Tan(PIdeb));
				 Pex[Pex1, 27] = Pex[Pex1, 15] - q; // x pour a1,a5,a9,a13,a17 et a21 en largeur
				 Pex[Pex1, 36] = Pex[Pex1, 15] + q; // x pour a4,a8,a12,a16,a20 et a24 en largeur
				 Pex[Pex1, 39] = Pex[Pex1, 24] - q; // x pour a13,a14,a15 et a16 en hauteur
				 Pex[Pex1, 48] = Pex[Pex1, 24] + q; // x pour a21,a22,a23 et a24 en hauteur
				//en X  barre d'en face
				 q = Lg * (1 / Math.Tan(PIfin));
				 Pex[Pex1, 30] = Pex[Pex1, 18] + q; // x pour a2,a6,a10,a14,a18 et a22 en largeur
				 Pex[Pex1, 33] = Pex[Pex1, 18] - q; // x pour a3,a7,a11,a15,a19 et a23 en largeur
				 Pex[Pex1, 42] = Pex[Pex1, 21] + q; // x pour a9,a10,a11 et a12 en hauteur
				 Pex[Pex1, 45] = Pex[Pex1, 21] - q; // x pour a17,a18,a19 et a20 en hauteur
				}
				if (Pex[Pex1, 3] == 9)
				{
				 Pex[Pex1, 24] = Pex[Pex1, 15]; // x pour a5,a6,a7 et a8  en hauteur
				 Pex[Pex1, 21] = Pex[Pex1, 18];
				   // en X B(Pex1,39) , 1ere barre
				 Pex[Pex1, 39] = Pex[Pex1, 15] - Lg * (1 / Math.Tan(GIdeb)); // x pour a13,a14,a15 et a16 en hauteur
				   // en X B(Pex1,48) , 1ere barre
				 Pex[Pex1, 48] = Pex[Pex1, 15] + Lg * (1 / Math.Tan(GIdeb)); // x pour a21,a22,a23 et a24 en hauteur
				// sur l'hypoténuse par rapport à la barre en 3D on doit avoir la même longueur   en X  et en Z
				 Pex[Pex1, 55] = Pex[Pex1, 15] - Lg * (1 / Math.Tan(GIdeb)) * 0.707 - Lg * (1 / Math.Tan(PIdeb)) * 0.707;
				 Pex[Pex1, 67] = Pex[Pex1, 15] - Lg * (1 / Math.Tan(GIdeb)) * 0.707 + Lg * (1 / Math.Tan(PIdeb)) * 0.707;
				 Pex[Pex1, 61] = Pex[Pex1, 15] + Lg * (1 / Math.Tan(GIdeb)) * 0.707 - Lg * (1 / Math.Tan(PIdeb)) * 0.707;
				 Pex[Pex1, 73] = Pex[Pex1, 15] + Lg * (1 / Math.Tan(GIdeb)) * 0.707 + Lg * (1 / Math.Tan(PIdeb)) * 0.707;

				   // en X A(Pex1,27) , 1ere barre
				 Pex[Pex1, 27] = Pex[Pex1, 15] - Lg * (1 / Math.Tan(PIdeb)); // x pour a1,a5,a9,a13,a17 et a21 en largeur
				   // en X A(Pex1,36) , 1ere barre
				 Pex[Pex1, 36] = Pex[Pex1, 15] + Lg * (1 / Math.Tan(PIdeb)); // x pour a4,a8,a12,a16,a20 et a24 en largeur
				//en X  barre d'en face
				   // en X B(Pex1,42) ,barre d'en face
				 Pex[Pex1, 42] = Pex[Pex1, 18] + Lg * (1 / Math.Tan(GIfin)); // en hauteur
				   // en X B(Pex1,45) ,barre d'en face
				 Pex[Pex1, 45] = Pex[Pex1, 18] - Lg * (1 / Math.Tan(GIfin)); // en hauteur
				 Pex[Pex1, 58] = Pex[Pex1, 18] + Lg * (1 / Math.Tan(GIfin)) * 0.707 + Lg * (1 / Math.Tan(PIfin)) * 0.707;
				 Pex[Pex1, 70] = Pex[Pex1, 18] + Lg * (1 / Math.Tan(GIfin)) * 0.707 - Lg * (1 / Math.Tan(PIfin)) * 0.707;
				 Pex[Pex1, 64] = Pex[Pex1, 18] - Lg * (1 / Math.Tan(GIfin)) * 0.707 + Lg * (1 / Math.Tan(PIfin)) * 0.707;
				 Pex[Pex1, 76] = Pex[Pex1, 18] - Lg * (1 / Math.Tan(GIfin)) * 0.707 - Lg * (1 / Math.Tan(PIfin)) * 0.707;

				   // en X A(Pex1,30) ,  barre d'en face
				 Pex[Pex1, 30] = Pex[Pex1, 18] + Lg * (1 / Math.Tan(PIfin)); // x pour a2,a6,a10,a14,a18 et a22 en largeur
				   // en X A(Pex1,33) ,  barre d'en face
				 Pex[Pex1, 33] = Pex[Pex1, 18] - Lg * (1 / Math.Tan(PIfin)); // x pour a3,a7,a11,a15,a19 et a23 en largeur
				}
				// AnglesBarre then recomputes columns 51..54 from the rebuilt points of row Pex1,
				// so the copy carries angles measured from its own geometry.
				Qpex = Pex1;
				AnglesBarre();
				if (Matri1 == 1)
				{
				}
				else
					regenere();

		}
		/// <summary>
		/// Measures four end angles by calling Triangle_3d on point triples. Columns 51 and 52 hold
		/// the start end, in height and in width. Columns 53 and 54 hold the far end. Each value is
		/// rounded to 2 decimals, which the exact "== 90" tests in RaccDeb and RaccFin depend on.
		/// </summary>
		private void AnglesBarre()
		{
			// derterminer les angles entre les plans
			// Dans le plan XY   3 points  x1,y1:x2,y2:x3,y3
			x1 = Pex[Qpex, 18];
			y1 = Pex[Qpex, 19];
			z1 = Pex[Qpex, 20];
				x2 = Pex[Qpex, 15];
				y2 = Pex[Qpex, 16];
				z2 = Pex[Qpex, 17];
				// Type 9 bars take their height reference point from different columns (48..50 and
				// 45..47) than other bars.
				if (Pex[Qpex, 3] == 9)
				{
				x3 = Pex[Qpex, 48];
				y3 = Pex[Qpex, 49];
				z3 = Pex[Qpex, 50];
				}
				else
				{
				x3 = Pex[Qpex, 24];
				y3 = Pex[Qpex, 25];
				z3 = Pex[Qpex, 26];
				}
				Triangle_3d();
				Pex[Qpex, 51] = Math.Round(A, 2);

				// Dans le plan XY   3 points
				x1 = Pex[Qpex, 18];
				y1 = Pex[Qpex, 19];
				z1 = Pex[Qpex, 20];
				x2 = Pex[Qpex, 15];
				y2 = Pex[Qpex, 16];
				z2 = Pex[Qpex, 17];
					x3 = Pex[Qpex, 36];
					y3 = Pex[Qpex, 37];
					z3 = Pex[Qpex, 38];
				Triangle_3d();
				Pex[Qpex, 52] = Math.Round(A, 2);
				// angle en fin de barre
				// Dans le plan XY   3 points
				x1 = Pex[Qpex, 15];
				y1 = Pex[Qpex, 16];
				z1 = Pex[Qpex, 17];
				x2 = Pex[Qpex, 18];
				y2 = Pex[Qpex, 19];
				z2 = Pex[Qpex, 20];
				if (Pex[Qpex, 3] == 9)
				{
				x3 = Pex[Qpex, 45];
				y3 = Pex[Qpex, 46];
				z3 = Pex[Qpex, 47];
				}
				else
				{
				x3 = Pex[Qpex, 21];
				y3 = Pex[Qpex, 22];
				z3 = Pex[Qpex, 23];
				}
				Triangle_3d();
				Pex[Qpex, 53] = Math.Round(A, 2);
					// angle en fin de barre
					// Dans le plan XY   3 points
				x1 = Pex[Qpex, 15];
				y1 = Pex[Qpex, 16];
				z1 = Pex[Qpex, 17];
				x2 = Pex[Qpex, 18];
				y2 = Pex[Qpex, 19];
				z2 = Pex[Qpex, 20];
				x3 = Pex[Qpex, 33];
				y3 = Pex[Qpex, 34];
				z3 = Pex[Qpex, 35];
				Triangle_3d();
				Pex[Qpex, 54] = Math.Round(A, 2);

		}

		//  Accourcissement/Allongement des barres ------------------------
		private void RaccDeb()
		{
			q = Math.Sqrt(Math.Pow(Pex[Qpex, 18] - Pex[Qpex, 15], 2) + Math.Pow(Pex[Qpex, 19] - Pex[Qpex, 16], 2) + Math.Pow(Pex[Qpex, 20] - Pex[Qpex, 17], 2));
				if ((((Pex[Qpex, 51] != 90) & Pex[Qpex, 52] == 90)))
				{
				// When only one start angle is oblique, qd is divided by the cosine of its
				// complement. For an angle of 60 the complement is 30, and qd = 10 becomes about
				// 11.55. When both angles are oblique the bar is left unchanged.
				A = (90 - Pex[Qpex, 51]) * System.Math.PI / 180;
					qd = qd / Math.Cos(A);
					}
				else if ((Pex[Qpex, 51] == 90 & Pex[Qpex, 52] != 90))
					{
								if (Pex[Qpex, 1] == 1)
								{
				A = (90 - Pex[Qpex, 52]) * System.Math.PI / 180;
								qd = qd / Math.Cos(A);
								}
								else
								{
				A = (90 - Pex[Qpex, 52]) * System.Math.PI / 180;
								qd = qd / Math.Cos(A);
								}
					}
					else if ((Pex[Qpex, 51] != 90 & Pex[Qpex, 52] != 90))
						{
						Interaction.MsgBox("Ce type de raccourcissement est impossible pour l'instant... utilisez une autre méthode", MsgBoxStyle.OkOnly, "Dorvivel");
						return;
						}
				 // q is the current axis length. A zero-length bar gives an infinite or NaN Rapp.
				 Rapp =  - qd / q;

				 // The same displacement vector is added to every start-side point, which keeps
				 // the shape of the cut as it slides along the axis.
				 Qdepx = (Pex[Qpex, 18] - Pex[Qpex, 15]) * Rapp;
				 Qdepy = (Pex[Qpex, 19] - Pex[Qpex, 16]) * Rapp;
				 Qdepz = (Pex[Qpex, 20] - Pex[Qpex, 17]) * Rapp;
				Pex[Qpex, 15] = Pex[Qpex, 15] + Qdepx; // x passe au 1/2 point
				Pex[Qpex, 16] = Pex[Qpex, 16] + Qdepy; // y passe au 1/2 point
				Pex[Qpex, 17] = Pex[Qpex, 17] + Qdepz; // z passe au 1/2 point
				Pex[Qpex, 24] = Pex[Qpex, 24] + Qdepx; // x 1/2pt a5,a6,a7 et a8  en hauteur
				Pex[Qpex, 25] = Pex[Qpex, 25] + Qdepy; // y 1/2pt a5,a6,a7 et a8  en hauteur
				Pex[Qpex, 26] = Pex[Qpex, 26] + Qdepz; // z 1/2pt a5,a6,a7 et a8  en hauteur
				Pex[Qpex, 27] = Pex[Qpex, 27] + Qdepx; // x 1/2pt a1,a5,a9,a13,a17 et a21 en largeur
				Pex[Qpex, 28] = Pex[Qpex, 28] + Qdepy; // y 1/2pt a1,a5,a9,a13,a17 et a21 en largeur
				Pex[Qpex, 29] = Pex[Qpex, 29] + Qdepz; // z 1/2pt a1,a5,a9,a13,a17 et a21 en largeur
				Pex[Qpex, 36] = Pex[Qpex, 36] + Qdepx; // x 1/2pt a4,a8,a12,a16,a20 et a24 en largeur
				Pex[Qpex, 37] = Pex[Qpex, 37] + Qdepy; // y 1/2pt a4,a8,a12,a16,a20 et a24 en largeur
				Pex[Qpex, 38] = Pex[Qpex, 38] + Qdepz; // z 1/2pt a4,a8,a12,a16,a20 et a24 en largeur
				Pex[Qpex, 39] = Pex[Qpex, 39] + Qdepx; // x 1/2pt a13,a14,a15 et a16 en hauteur
				Pex[Qpex, 40] = Pex[Qpex, 40] + Qdepy; // y 1/2pt a13,a14,a15 et a16 en hauteur
				Pex[Qpex, 41] = Pex[Qpex, 41] + Qdepz; // z 1/2pt a13,a14,a15 et a16 en hauteur
				Pex[Qpex, 48] = Pex[Qpex, 48] + Qdepx; // x 1/2pt a21,a22,a23 et a24 en hauteur
				Pex[Qpex, 49] = Pex[Qpex, 49] + Qdepy; // y 1/2pt a21,a22,a23 et a24 en hauteur
				Pex[Qpex, 50] = Pex[Qpex, 50] + Qdepz; // z 1/2pt a21,a22,a23 et a24 en hauteur
				if (Pex[Qpex, 3] == 9)
				{
				Pex[Qpex, 55] = Pex[Qpex, 55] + Qdepx; // x hypo 1ere barre
				Pex[Qpex, 56] = Pex[Qpex, 56] + Qdepy; // y hypo 1ere barre
				Pex[Qpex, 57] = Pex[Qpex, 57] + Qdepz; // z hypo 1ere barre
				Pex[Qpex, 61] = Pex[Qpex, 61] + Qdepx; // x 1/2pt a9,a10,a11 et a12 en largeur
				Pex[Qpex, 62] = Pex[Qpex, 62] + Qdepy; // y 1/2pt a9,a10,a11 et a12 en largeur
				Pex[Qpex, 63] = Pex[Qpex, 63] + Qdepz; // z 1/2pt a9,a10,a11 et a12 en largeur
				Pex[Qpex, 67] = Pex[Qpex, 67] + Qdepx; // x 1/2pt a17,a18,a19 et a20 en hauteur
				Pex[Qpex, 68] = Pex[Qpex, 68] + Qdepy; // y 1/2pt a17,a18,a19 et a20 en hauteur
				Pex[Qpex, 69] = Pex[Qpex, 69] + Qdepz; // z 1/2pt a17,a18,a19 et a20 en hauteur
				Pex[Qpex, 73] = Pex[Qpex, 73] + Qdepx; // 'x hypo barre d'en face
				Pex[Qpex, 74] = Pex[Qpex, 74] + Qdepy; // 'y hypo barre d'en face
				Pex[Qpex, 75] = Pex[Qpex, 75] + Qdepz; // 'z hypo barre d'en face
				}

		}
		private void RaccFin()
		{
			q = Math.Sqrt(Math.Pow(Pex[Qpex, 18] - Pex[Qpex, 15], 2) + Math.Pow(Pex[Qpex, 19] - Pex[Qpex, 16], 2) + Math.Pow(Pex[Qpex, 20] - Pex[Qpex, 17], 2));
				if ((Pex[Qpex, 53] != 90 & Pex[Qpex, 54] == 90))
				{
				A = (90 - Pex[Qpex, 53]) * System.Math.PI / 180;
					qf = qf / Math.Cos(A);
					}
				else if ((Pex[Qpex, 53] == 90 & Pex[Qpex, 54] != 90))
					{
								if (Pex[Qpex, 1] == 1)
								{
				A = (90 - Pex[Qpex, 54]) * System.Math.PI / 180;
								qf = qf / Math.Cos(A);
								}
								else
								{
				A = (90 - Pex[Qpex, 54]) * System.Math.PI / 180;
								qf = qf / Math.Cos(A);
								}
					}
					else if ((Pex[Qpex, 53] != 90 & Pex[Qpex, 54] != 90))
						{
						Interaction.MsgBox("Ce type de raccourcissement est impossible pour l'instant... utilisez une autre méthode", MsgBoxStyle.OkOnly, "Dorvivel");
						return;
						}
				 Rapp = qf / q;

				 Qdepx = (Pex[Qpex, 18] - Pex[Qpex, 15]) * Rapp;
				 Qdepy = (Pex[Qpex, 19] - Pex[Qpex, 16]) * Rapp;
				 Qdepz = (Pex[Qpex, 20] - Pex[Qpex, 17]) * Rapp;
				Pex[Qpex, 18] = Pex[Qpex, 18] + Qdepx; // x passe au 1/2 point
				Pex[Qpex, 19] = Pex[Qpex, 19] + Qdepy; // y passe au 1/2 point
				Pex[Qpex, 20] = Pex[Qpex, 20] + Qdepz; // z passe au 1/2 point

				Pex[Qpex, 21] = Pex[Qpex, 21] + Qdepx;    // x 1/2pt a1,a2,a3 et a4 en hauteur
				Pex[Qpex, 22] = Pex[Qpex, 22] + Qdepy;    // y 1/2pt a1,a2,a3 et a4 en hauteur
				Pex[Qpex, 23] = Pex[Qpex, 23] + Qdepz;    // z 1/2pt a1,a2,a3 et a4 en hauteur

				Pex[Qpex, 30] = Pex[Qpex, 30] + Qdepx;    // x 1/2pt a2,a6,a10,a14,a18 et a22 en largeur
				Pex[Qpex, 31] = Pex[Qpex, 31] + Qdepy;    // y 1/2pt a2,a6,a10,a14,a18 et a22 en largeur
				Pex[Qpex, 32] = Pex[Qpex, 32] + Qdepz;    // z 1/2pt a2,a6,a10,a14,a18 et a22 en largeur

				Pex[Qpex, 33] = Pex[Qpex, 33] + Qdepx;    // x 1/2pt a3,a7,a11,a15,a19 et a23 en largeur
				Pex[Qpex, 34] = Pex[Qpex, 34] + Qdepy;    // y 1/2pt a3,a7,a11,a15,a19 et a23 en largeur
				Pex[Qpex, 35] = Pex[Qpex, 35] + Qdepz;    // z 1/2pt a3,a7,a11,a15,a19 et a23 en largeur

				Pex[Qpex, 42] = Pex[Qpex, 42] + Qdepx;    // x 1/2pt a9,a10,a11 et a12 en hauteur
				Pex[Qpex, 43] = Pex[Qpex, 43] + Qdepy;    // y 1/2pt a9,a10,a11 et a12 en hauteur
				Pex[Qpex, 44] = Pex[Qpex, 44] + Qdepz;    // z 1/2pt a9,a10,a11 et a12 en hauteur

				Pex[Qpex, 45] = Pex[Qpex, 45] + Qdepx;    // x 1/2pt a17,a18,a19 et a20 en hauteur
				Pex[Qpex, 46] = Pex[Qpex, 46] + Qdepy;    // y 1/2pt a17,a18,a19 et a20 en hauteur
				Pex[Qpex, 47] = Pex[Qpex, 47] + Qdepz;    // z 1/2pt a17,a18,a19 et a20 en hauteur

				if (Pex[Qpex, 3] == 9)
				{
				Pex[Qpex, 58] = Pex[Qpex, 58] + Qdepx; // x hypo 2eme barre
				Pex[Qpex, 59] = Pex[Qpex, 59] + Qdepy; // y hypo 2eme barre
				Pex[Qpex, 60] = Pex[Qpex, 60] + Qdepz; // z hypo 2eme barre
				Pex[Qpex, 64] = Pex[Qpex, 64] + Qdepx; // x 1/2pt a2,a6,a10,a14,a18 et a22 en largeur
				Pex[Qpex, 65] = Pex[Qpex, 65] + Qdepy; // y 1/2pt a2,a6,a10,a14,a18 et a22 en largeur
				Pex[Qpex, 66] = Pex[Qpex, 66] + Qdepz; // z 1/2pt a2,a6,a10,a14,a18 et a22 en largeur
				Pex[Qpex, 70] = Pex[Qpex, 70] + Qdepx; // x 1/2pt a3,a7,a11,a15,a19 et a23 en largeur
				Pex[Qpex, 71] = Pex[Qpex, 71] + Qdepy; // y 1/2pt a3,a7,a11,a15,a19 et a23 en largeur
				Pex[Qpex, 72] = Pex[Qpex, 72] + Qdepz; // z 1/2pt a3,a7,a11,a15,a19 et a23 en largeur
				Pex[Qpex, 76] = Pex[Qpex, 76] + Qdepx; // x 'x hypo barre d'en face
				Pex[Qpex, 77] = Pex[Qpex, 77] + Qdepy; // y 'x hypo barre d'en face
				Pex[Qpex, 78] = Pex[Qpex, 78] + Qdepz; // z 'x hypo barre d'en face
				}
		}
		//--------------------------------------------------------------------------
		private void GB46ou47()
		{
			if (Matiere == 0)
			{
			// -------------------------------- Si c'est du GB46 GB47                      *
				CodeProfil = Convert.ToInt32(NumericUpDown2.Value);
				// The exception is swallowed. If the table lookup fails or the name is shorter
				// than two characters, Qdo and Q1do keep their previous values and those values
				// drive the branches below.
				try
				{
				NomProfil = Module1.TableauDeStruct[CodeProfil].nom;
				Htpex = Module1.TableauDeStruct[CodeProfil].hauteur;
				Lgpex = Module1.TableauDeStruct[CodeProfil].largeur;
				Aipex = Module1.TableauDeStruct[CodeProfil].aile;
				Ampex = Module1.TableauDeStruct[CodeProfil].ame;
				Qdo = Conversions.ToString(Htpex) + "x" + Conversions.ToString(Lgpex) + "x" + Conversions.ToString(Aipex) + "x" + Conversions.ToString(Ampex);
				Label142.Text = Qdo;
				Qdo = Conversions.ToString(NomProfil[0]);
				Q1do = Conversions.ToString(NomProfil[0]) + Conversions.ToString(NomProfil[1]);
				}
				catch (Exception)
				{
				}
				GroupBox63.Enabled = true;
				GroupBox64.Enabled = true;
				// The "TR" profiles clear and disable the two extra input groups, and also use
				// CodeForme 9.
				if (Operators.CompareString(Q1do, "TR", false) == 0)
				{
				NumericUpDown33.Focus();
				NumericUpDown33.Select(0, 20);
				NumericUpDown62.Value = 0;
				GroupBox63.Enabled = false;
				NumericUpDown63.Value = 0;
				GroupBox64.Enabled = false;
				}
					if ((((Operators.CompareString(Qdo, "I", false) == 0 | Operators.CompareString(Qdo, "H", false) == 0) | Operators.CompareString(Qdo, "T", false) == 0)))
					{
					GroupBox47.Visible = false; // c'est une épure GB46, non voilé,non tordu
					GroupBox46.Visible = true;
					if (Operators.CompareString(Qdo, "I", false) == 0 | Operators.CompareString(Qdo, "H", false) == 0)
					{
					// Image.FromFile throws if the file is missing from the aide folder under the
					// install folder.
					PictureBox55.Image = System.Drawing.Image.FromFile((Module1.dossinstal + @"\aide\gb46Ha.bmp").Replace("\\", "/"));
					CodeForme = 2;
					}
					else
					{
								if (Operators.CompareString(Q1do, "TR", false) == 0)
								{
								PictureBox55.Image = System.Drawing.Image.FromFile((Module1.dossinstal + @"\aide\gb46TRa.bmp").Replace("\\", "/"));
								CodeForme = 9;
								}
								if (Operators.CompareString(Q1do, "TC", false) == 0 | Operators.CompareString(Q1do, "TG", false) == 0)
								{
								PictureBox55.Image = System.Drawing.Image.FromFile((Module1.dossinstal + @"\aide\gb46TGa.bmp").Replace("\\", "/"));
								CodeForme = 1;
								}
								if (Operators.CompareString(Q1do, "TP", false) == 0)
								{
								PictureBox55.Image = System.Drawing.Image.FromFile((Module1.dossinstal + @"\aide\gb46PSB.bmp").Replace("\\", "/"));
								CodeForme = 1;
								}
					}
					}
					else
					{
					// c'est une épure GB47, voilé et tordu
					GroupBox47.Visible = true;
					GroupBox46.Visible = false;
					if (Operators.CompareString(Qdo, "U", false) == 0)
					{
					PictureBox57.Image = System.Drawing.Image.FromFile((Module1.dossinstal + @"\aide\gb47Ua.bmp").Replace("\\", "/"));
					CodeForme = 3; // Intérieur GB47 (repère 533)
					}
					if (Operators.CompareString(Qdo, "Z", false) == 0)
					{
					PictureBox57.Image = System.Drawing.Image.FromFile((Module1.dossinstal + @"\aide\gb47Za.bmp").Replace("\\", "/"));
					CodeForme = 7; // Intérieur GB47
					}
					if (Operators.CompareString(Qdo, "L", false) == 0)
					{
					PictureBox57.Image = System.Drawing.Image.FromFile((Module1.dossinstal + @"\aide\gb47La.bmp").Replace("\\", "/"));
					CodeForme = 5; // Intérieur GB47
					}
					}
			}
			else
			{
				// -------------------------------- Si c'est du bois ou du Métal                      *
				GroupBox47.Visible = false; // c'est une épure GB46, non voilé,non tordu
				GroupBox46.Visible = true;
				PictureBox55.Image = System.Drawing.Image.FromFile((Module1.dossinstal + @"\aide\gb46a.bmp").Replace("\\", "/"));
				CodeForme = 1;
			}
				Bt533 = 0;

		}
		/// <summary>
		/// Sets the radio buttons to match CodeForme for U, Z and L profiles. RadioButton52 is
		/// checked only when CodeForme matches the inner code for that letter (3, 7 or 5), and
		/// RadioButton59 is checked otherwise.
		/// </summary>
		private void ActuMatPex11()
		{
			if (Matiere == 0)
			{
			// -------------------------------- Si c'est du GB46 GB47                      *
				CodeProfil = Convert.ToInt32(NumericUpDown2.Value);
				try
				{
				NomProfil = Module1.TableauDeStruct[CodeProfil].nom;
				Qdo = Conversions.ToString(NomProfil[0]);
				Q1do = Conversions.ToString(NomProfil[0]) + Conversions.ToString(NomProfil[1]);
				}
				catch (Exception)
				{
				}
				if ((((Operators.CompareString(Qdo, "I", false) == 0 | Operators.CompareString(Qdo, "H", false) == 0) | Operators.CompareString(Qdo, "T", false) == 0)))
				{
				}
					else
					{
					if (Operators.CompareString(Qdo, "U", false) == 0)
					{
						if (CodeForme == 3)
						RadioButton52.Checked = true;
						else
						RadioButton59.Checked = true;
					}
					if (Operators.CompareString(Qdo, "Z", false) == 0)
					{
						if (CodeForme == 7)
						RadioButton52.Checked = true;
						else
						RadioButton59.Checked = true;
					}
					if (Operators.CompareString(Qdo, "L", false) == 0)
					{
						if (CodeForme == 5)
						RadioButton52.Checked = true;
						else
						RadioButton59.Checked = true;
					}
					}
			}
			else
			{
				// -------------------------------- Si c'est du bois ou du Métal                      *

			}
		}


	}

}
