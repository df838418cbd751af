/*
 * Cuts and trims the bars stored as rows of the Pex table, using the radio buttons to choose the
 * operation and Qpex as the row being worked on. DecoupeBarre reads the row's section size, then
 * does one of four things: splits the row into a new row at index Pex1, sets its end heights to
 * Zdec, builds a cutting plane in the shared fields x3..z5 for DecoupePlan, or hands sloped bars
 * to the Coupe* routines. The joint cuts (DecPoutreContrePoteau, DecPoutreSurPoteau,
 * DecoupeBissec) first use SRdecoupe1 to pick which end of Qpex is cut. They then search the table
 * for another row meeting that end and cut both rows, setting Nqpex before each
 * DecoupePlanDeb/DecoupePlanFin call to choose the row. Form fields such as Qpex, Pex1, j, q, Lg
 * and x1..z5 carry values between the methods, so the order of assignments and calls matters.
 */
using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;

namespace DravaVia
{
	public partial class Form1 : Form
	{
		/// <summary>
		/// Ly and Lz hold the direction vector built in SRbissec; Htp and Lgp are the height and
		/// width divided by the sine of the bar's slope.
		/// </summary>
		double Ly, Lz,Htp,Lgp ;
        /// <summary>
        /// Points 1 and 2 are the chosen end and the other end of bar Qpex, point 6 is the far end
        /// of the matched bar, and points 3 to 5 are built by SRbissec.
        /// </summary>
        double Xdec, Ydec, Zdec, Lgper, x1pex, y1pex, z1pex, x2pex, y2pex, z2pex, x3pex, y3pex, z3pex, x4pex, y4pex, z4pex, x5pex, y5pex, z5pex, x6pex, y6pex, z6pex;

		/// <summary>
		/// DebFin is 1 when the matched bar touches at its start (columns 15-17) and 2 when it
		/// touches at its end (columns 18-20); Qpexsos saves Qpex while AnglesBarre runs on the
		/// other row.
		/// </summary>
		int Qpex2, Qpexsos, DebFin, Lg7, Lg77 ;
		/// <summary>
		/// One row per bar; the code reads and copies columns 1 to 100, with 15-17 the start point,
		/// 18-20 the end point, 2 the profile code, 3 the shape code and 7 the angle.
		/// </summary>
		double[,] Pex = new double[10001, 101];
        
		#region "DECOUPE CANADIENNES"
		private void DecoupeBarre()
		{
			// A profile code of 1000 means the height and width are stored in columns 4 and 5 of
			// the row instead of coming from the profile table.
			if (!(Pex[Qpex, 2] == 1000.0)) {
			  CodeProfil = (int)Math.Round(Pex[Qpex, 2]);
			  
         Htpex = Module1.TableauDeStruct[CodeProfil].hauteur ;
				 Lgpex = Module1.TableauDeStruct[CodeProfil].largeur ;
               
         } else {
         Htpex = Pex[Qpex, 4];
         Lgpex = Pex[Qpex, 5];
      }
		
      Lg = Lgpex ;
      // For shape codes 1, 2 and 9 half the width is used, e.g. a width of 100 gives Lg = 50.
      if (Pex[Qpex, 3] == 1 | Pex[Qpex, 3] == 2 | Pex[Qpex, 3] == 9) Lg = Lgpex / 2;
      
      if (RadioButton76.Checked) {
        if (Pex[Qpex, 1] == 1) {
           Pex1 = Pex1 + 1;
           j = 1;
           // The copy goes to the next free row Pex1, so Pex1 must stay below 10001.
           do{ Pex[Pex1, j] = Pex[Qpex, j] ; j = j + 1 ; } while (!(j > 100));
         // The original keeps its start and has its end-side heights set to Zdec, while the copy
         // has its start-side heights set to Zdec, so together they span the bar split at Zdec;
         // only Z is changed for kind 1.
         Pex[Qpex, 20] = Zdec ;   
         Pex[Qpex, 23] = Zdec ;
         Pex[Qpex, 32] = Zdec ;
         Pex[Qpex, 35] = Zdec ;
         Pex[Qpex, 44] = Zdec ;
         Pex[Qpex, 47] = Zdec ; 
         Pex[Pex1, 17] = Zdec ;
         Pex[Pex1, 26] = Zdec ;
         Pex[Pex1, 29] = Zdec ;
         Pex[Pex1, 38] = Zdec ;
         Pex[Pex1, 41] = Zdec ;
         Pex[Pex1, 50] = Zdec ;
        }
      
      if (Pex[Qpex, 1] == 2) {
           Pex1 = Pex1 + 1;
           j = 1;
           do{ Pex[Pex1, j] = Pex[Qpex, j] ; j = j + 1 ; } while (!(j > 100));
            // ContourPex reads Agpex and Npex, so both are set before each call to rebuild the
            // outline of the original and then of the copy.
            Pex[Qpex, 18] = Xdec ;
            Pex[Qpex, 19] = Ydec ;
            Pex[Qpex, 20] = Zdec ;
            Agpex = Pex[Qpex, 7];
            Npex = Qpex;
           ContourPex() ;
           Pex[Pex1, 15] = Xdec ;
            Pex[Pex1, 16] = Ydec ;
            Pex[Pex1, 17] = Zdec ;
            Agpex = Pex[Pex1, 7];
            Npex = Pex1;
           ContourPex();
           }
      } else if (RadioButton77.Checked){

         if (RadioButton43.Checked)
			    {
				// Start-side height columns; round shapes (code 9) carry four more.
				Pex[Qpex, 17] = Zdec;
				Pex[Qpex, 26] = Zdec;
				Pex[Qpex, 29] = Zdec;
				Pex[Qpex, 38] = Zdec;
				Pex[Qpex, 41] = Zdec;
				Pex[Qpex, 50] = Zdec;
				if (Pex[Qpex, 3] == 9) {
				   Pex[Qpex, 57] = Zdec;
				   Pex[Qpex, 63] = Zdec;
				   Pex[Qpex, 69] = Zdec;
				   Pex[Qpex, 75] = Zdec;
				}
			    }

		  if (RadioButton44.Checked)
			    {
				Pex[Qpex, 20] = Zdec;
				Pex[Qpex, 23] = Zdec;
				Pex[Qpex, 32] = Zdec;
				Pex[Qpex, 35] = Zdec;
				Pex[Qpex, 44] = Zdec;
				Pex[Qpex, 47] = Zdec;
				if (Pex[Qpex, 3] == 9) {
				   Pex[Qpex, 60] = Zdec;
				   Pex[Qpex, 66] = Zdec;
				   Pex[Qpex, 72] = Zdec;
				   Pex[Qpex, 78] = Zdec;
				}
			    }
                
          } else if (RadioButton49.Checked){

	        // A plane cut applies to one side only, so checking both sides only shows a message.
	        if (RadioButton50.Checked)
			        Interaction.MsgBox(" Ne pas cocher les 2 côtés ! ", MsgBoxStyle.OkOnly, "Dorvivel");
		    else {
				DecoupePlan();
			}

          } else if (RadioButton51.Checked){

		    if (RadioButton50.Checked) {
			    Interaction.MsgBox(" Ne pas cocher les 2 côtés ! ", MsgBoxStyle.OkOnly, "Dorvivel");
		    } else {
			   // Point 5 is placed at distance q from point 3, perpendicular to 3-4 in plan, e.g.
			   // 3 = (0,0), 4 = (10,0) gives Agx = 0 and 5 = (0,-10).
			   q = Math.Sqrt(Math.Pow(x4 - x3, 2) + Math.Pow(y4 - y3, 2) + Math.Pow(z4 - z3, 2));
			
				// When x3 equals x4 the arctangent would divide by zero, so point 5 is simply put
				// q along X.
				if (x3 == x4) {
				   x5 = x3 + q;
				   y5 = y3;
				} else {
				  Agx = Math.Atan((y4 - y3) / (x4 - x3));
				  x5 = x3 + q * Math.Sin(Agx);
				  y5 = y3 - q * Math.Cos(Agx);
				}

			 z5 = z3;
    			 DecoupePlan();
		    }
                    } else if (RadioButton47.Checked)
		    {
			if (RadioButton50.Checked) {
			    Interaction.MsgBox(" Ne pas cocher les 2 côtés ! ", MsgBoxStyle.OkOnly, "Dorvivel");
			} else {
				DecoupeBissec();
			}
                    } else if (RadioButton39.Checked)
		    {
			if (Pex[Qpex, 3] == 9) {
				Interaction.MsgBox("PAS pour les tubes ROND !", MsgBoxStyle.OkOnly, "Dorvivel");
			} else {
				DecPoutreContrePoteau();
			}
                    } else if (RadioButton40.Checked)
		    {
			if (Pex[Qpex, 3] == 9) {
				Interaction.MsgBox("PAS pour les tubes ROND !", MsgBoxStyle.OkOnly, "Dorvivel");
			} else {
				 DecPoutreSurPoteau();
			}
                    } else if (Pex[Qpex, 1] == 2)
		    {
			     if (RadioButton45.Checked | RadioButton75.Checked)
		    {
					// Only sloped bars (start and end heights differ) are cut here; level bars are
					// left as they are.
					if (!(Pex[Qpex, 17] == Pex[Qpex, 20])) {
						// Agz is the slope angle: rise over plan length, or over the Y difference
						// alone when X is equal, so it keeps the sign of that difference.
						if (Pex[Qpex, 15] == Pex[Qpex, 18])
							Agz = Math.Atan((Pex[Qpex, 20] - Pex[Qpex, 17]) / (Pex[Qpex, 19] - Pex[Qpex, 16]));
						else {
							q = Math.Sqrt(Math.Pow(Pex[Qpex, 19] - Pex[Qpex, 16], 2) + Math.Pow(Pex[Qpex, 18] - Pex[Qpex, 15], 2));
							Agz = Math.Atan((Pex[Qpex, 20] - Pex[Qpex, 17]) / q);
						}

						if (Pex[Qpex, 3] == 9) {
							// E.g. Lg = 50 gives Lg7 = round(35.35) = 35.
							Lg7 = (int)Math.Round(Lg * 0.707);
							S1 = 1;
							if (Pex[Qpex, 15] == Pex[Qpex, 18]) {
								Agpl = Math.PI / 2;
								if (Pex[Qpex, 19] > Pex[Qpex, 16])
									S1 = 1;
								else {
									S1 = -1;
								}
							} else {
								Agpl = Math.Atan((Pex[Qpex, 19] - Pex[Qpex, 16]) / (Pex[Qpex, 18] - Pex[Qpex, 15]));
								if (Pex[Qpex, 18] > Pex[Qpex, 15])
									S1 = 1;
								else {
									S1 = -1;
								}
							}
						}
						if (Pex[Qpex, 7] == 0) {
							if (RadioButton43.Checked) {
								if (RadioButton75.Checked) {
									// The start point moves to the cut point and columns 27-29 and
									// 36-38 are shifted by the same offset, so they keep their
									// position relative to the start.
									x = Xdec - Pex[Qpex, 15];
									y = Ydec - Pex[Qpex, 16];
									z = Zdec - Pex[Qpex, 17];
									Pex[Qpex, 15] = Xdec;
									Pex[Qpex, 16] = Ydec;
									Pex[Qpex, 17] = Zdec;
									Pex[Qpex, 27] += x;
									Pex[Qpex, 28] += y;
									Pex[Qpex, 29] += z;
									Pex[Qpex, 36] += x;
									Pex[Qpex, 37] += y;
									Pex[Qpex, 38] += z;
								}
								CoupeVdeb0();
								// Returning here skips the angle-90 and error checks below.
								return;
							} else if (RadioButton44.Checked) {
								if (RadioButton75.Checked) {
									x = Xdec - Pex[Qpex, 18];
									y = Ydec - Pex[Qpex, 19];
									z = Zdec - Pex[Qpex, 20];
									Pex[Qpex, 18] = Xdec;
									Pex[Qpex, 19] = Ydec;
									Pex[Qpex, 20] = Zdec;
									Pex[Qpex, 30] += x;
									Pex[Qpex, 31] += y;
									Pex[Qpex, 32] += z;
									Pex[Qpex, 33] += x;
									Pex[Qpex, 34] += y;
									Pex[Qpex, 35] += z;
								}
								CoupeVfin0();
								return;
							} else if (RadioButton50.Checked) {
								CoupeVdeb0();
								CoupeVfin0();
							}
						}
						// Reached when option 75 is used on a bar whose angle is not 0, or with
						// both sides checked.
						if (RadioButton75.Checked) {
							Interaction.MsgBox("UNIQUEMENT pour les poutres DEBOUT", MsgBoxStyle.OkOnly, "Dorvivel");
							return;
						}

                        // Lg is negated for -90 so the same Coupe*90 routines work mirrored, e.g.
                        // 50 becomes -50.
                        if (Pex[Qpex, 7] == 90 | Pex[Qpex, 7] == -90) {
							if (!(Pex[Qpex, 7] == 90))
								Lg = -Lg;
							if (RadioButton43.Checked)
								CoupeVdeb90();
							if (RadioButton44.Checked)
								CoupeVfin90();
							if (RadioButton50.Checked) {
								CoupeVdeb90();
								CoupeVfin90();
							}
						}
					}
				}

				if (RadioButton46.Checked | RadioButton74.Checked) {
					if (!(Pex[Qpex, 17] == Pex[Qpex, 20])) {
						if (Pex[Qpex, 15] == Pex[Qpex, 18]) {
							Agz = Math.Atan((Pex[Qpex, 20] - Pex[Qpex, 17]) / (Pex[Qpex, 19] - Pex[Qpex, 16]));
							if (Pex[Qpex, 19] > Pex[Qpex, 16])
								S2 = 1;
							else {
								S2 = -1;
							}
						} else {
							q = Math.Sqrt(Math.Pow(Pex[Qpex, 19] - Pex[Qpex, 16], 2) + Math.Pow(Pex[Qpex, 18] - Pex[Qpex, 15], 2));
							Agz = Math.Atan((Pex[Qpex, 20] - Pex[Qpex, 17]) / q);
							if (Pex[Qpex, 18] > Pex[Qpex, 15])
								S2 = 1;
							else {
								S2 = -1;
							}
						}

						// Dividing by the sine of the slope stretches the section along the plumb
						// cut, e.g. Htpex = 200 at 30 degrees gives Htp = 400.
						Htp = Htpex / Math.Sin(Agz);
						Lgp = Lg / Math.Sin(Agz);
						Lg7 = (int)Math.Round(Lg * 0.707);
						Lg77 = (int)Math.Round(Lgp * 0.707);

						S1 = 1;
						if (Pex[Qpex, 15] == Pex[Qpex, 18]) {
							Agpl = Math.PI / 2;
							S1 = 1;
						} else {
							Agpl = Math.Atan((Pex[Qpex, 19] - Pex[Qpex, 16]) / (Pex[Qpex, 18] - Pex[Qpex, 15]));
							if (Pex[Qpex, 18] > Pex[Qpex, 15])
								S1 = 1;
							else {
								S1 = -1;
							}
						}

						if (Pex[Qpex, 7] == 0) {
							if (RadioButton43.Checked) {
								if (RadioButton74.Checked) {
									x = Xdec - Pex[Qpex, 15];
									y = Ydec - Pex[Qpex, 16];
									z = Zdec - Pex[Qpex, 17];
									Pex[Qpex, 15] = Xdec;
									Pex[Qpex, 16] = Ydec;
									Pex[Qpex, 17] = Zdec;
									Pex[Qpex, 27] += x;
									Pex[Qpex, 28] += y;
									Pex[Qpex, 29] += z;
									Pex[Qpex, 36] += x;
									Pex[Qpex, 37] += y;
									Pex[Qpex, 38] += z;
								}
								CoupeHdeb0();
								return;
							} else if (RadioButton44.Checked) {
								if (RadioButton74.Checked) {
									x = Xdec - Pex[Qpex, 18];
									y = Ydec - Pex[Qpex, 19];
									z = Zdec - Pex[Qpex, 20];
									Pex[Qpex, 18] = Xdec;
									Pex[Qpex, 19] = Ydec;
									Pex[Qpex, 20] = Zdec;
									Pex[Qpex, 30] += x;
									Pex[Qpex, 31] += y;
									Pex[Qpex, 32] += z;
									Pex[Qpex, 33] += x;
									Pex[Qpex, 34] += y;
									Pex[Qpex, 35] += z;
								}
								CoupeHfin0();
								return;
							} else if (RadioButton50.Checked) {
								CoupeHdeb0();
								CoupeHfin0();
							}
						}
						if (RadioButton74.Checked) {
							Interaction.MsgBox("UNIQUEMENT pour les poutres DEBOUT", MsgBoxStyle.OkOnly, "Dorvivel");
							return;
						}
						if (Pex[Qpex, 7] == 90 | Pex[Qpex, 7] == -90) {
							if (!(Pex[Qpex, 7] == 90))
								Lg = -Lg;
							if (RadioButton43.Checked)
								CoupeHdeb90();
							if (RadioButton44.Checked)
								CoupeHfin90();
							if (RadioButton50.Checked) {
								CoupeHdeb90();
								CoupeHfin90();
							}
						}
					}
				}

			}
		}
		#endregion

		#region "DECOUPE Autre programme"


		/// <summary>
		/// Cuts bar Qpex and the kind-1 bar meeting its chosen end against each other, then
		/// recomputes the angles of the other bar.
		/// </summary>
		private void DecPoutreContrePoteau()
		{
			SRdecoupe1();
			j = 1;
			int loopTo = Pex1;
			for (j = 1; j <= loopTo; j++) {
				if (Pex[j, 1] == 1) {
					// Ends count as the same point when all three coordinates agree after rounding
					// to one decimal.
					if (Math.Round(x1pex, 1) == Math.Round(Pex[j, 15], 1) & Math.Round(y1pex, 1) == Math.Round(Pex[j, 16], 1) & Math.Round(z1pex, 1) == Math.Round(Pex[j, 17], 1)) {
						DebFin = 1;
						x6pex = Pex[j, 18];
						y6pex = Pex[j, 19];
						z6pex = Pex[j, 20];
						break;
					} else if (Math.Round(x1pex, 1) == Math.Round(Pex[j, 18], 1) & Math.Round(y1pex, 1) == Math.Round(Pex[j, 19], 1) & Math.Round(z1pex, 1) == Math.Round(Pex[j, 20], 1)) {
						DebFin = 2;
						x6pex = Pex[j, 15];
						y6pex = Pex[j, 16];
						z6pex = Pex[j, 17];
						break;
					}
				}
			}
			// No match leaves j at Pex1 + 1, and nothing is cut.
			if (j > loopTo)
				return;

			Qpex2 = j;
			x3 = x1pex;
			y3 = y1pex;
			z3 = z1pex;
			x4 = x2pex;
			y4 = y2pex;
			z4 = z2pex;
			q = Math.Sqrt(Math.Pow(x4 - x3, 2) + Math.Pow(y4 - y3, 2) + Math.Pow(z4 - z3, 2));

			if (x3 == x4) {
				x5 = x3 + q;
				y5 = y3;
			} else {
				Agx = Math.Atan((y4 - y3) / (x4 - x3));
				x5 = x3 + q * Math.Sin(Agx);
				y5 = y3 - q * Math.Cos(Agx);
			}

			z5 = z3;
			// The first plane goes through bar Qpex's two ends plus the perpendicular point, and
			// cuts the matched row at its touching end.
			Nqpex = Qpex2;

			if (DebFin == 1)
				DecoupePlanDeb();
			else {
				DecoupePlanFin();
			}

			// The second plane takes three points from columns 39-47 of the matched row and cuts
			// bar Qpex at its chosen end.
			x3 = Pex[Qpex2, 39];
			y3 = Pex[Qpex2, 40];
			z3 = Pex[Qpex2, 41];
			x4 = Pex[Qpex2, 42];
			y4 = Pex[Qpex2, 43];
			z4 = Pex[Qpex2, 44];
			x5 = Pex[Qpex2, 45];
			y5 = Pex[Qpex2, 46];
			z5 = Pex[Qpex2, 47];
			Nqpex = Qpex;

			if (RadioButton43.Checked)
				DecoupePlanDeb();
			else {
				DecoupePlanFin();
			}

			// AnglesBarre works on Qpex, so Qpex is switched to the matched row and restored
			// afterwards.
			Qpexsos = Qpex;
            Qpex = Qpex2;
			AnglesBarre();
			Qpex = Qpexsos;
		}

		/// <summary>
		/// Same as DecPoutreContrePoteau, but the two planes come from different columns of each
		/// row.
		/// </summary>
		private void DecPoutreSurPoteau()
		{
			SRdecoupe1();

			j = 1;
			int loopTo = Pex1;
			for (j = 1; j <= loopTo; j++) {
				if (Pex[j, 1] == 1) {
					if (Math.Round(x1pex, 1) == Math.Round(Pex[j, 15], 1) & Math.Round(y1pex, 1) == Math.Round(Pex[j, 16], 1) & Math.Round(z1pex, 1) == Math.Round(Pex[j, 17], 1)) {
						DebFin = 1;
						x6pex = Pex[j, 18];
						y6pex = Pex[j, 19];
						z6pex = Pex[j, 20];
						break;
					} else if (Math.Round(x1pex, 1) == Math.Round(Pex[j, 18], 1) & Math.Round(y1pex, 1) == Math.Round(Pex[j, 19], 1) & Math.Round(z1pex, 1) == Math.Round(Pex[j, 20], 1)) {
						DebFin = 2;
						x6pex = Pex[j, 15];
						y6pex = Pex[j, 16];
						z6pex = Pex[j, 17];
						break;
					}
				}
			}
			if (j > loopTo)
				return;

			Qpex2 = j;
			// The first plane uses points from columns 24-26 and 21-23 of bar Qpex, with point 5
			// built as in the RadioButton51 case.
			x3 = Pex[Qpex, 24];
			y3 = Pex[Qpex, 25];
			z3 = Pex[Qpex, 26];
			x4 = Pex[Qpex, 21];
			y4 = Pex[Qpex, 22];
			z4 = Pex[Qpex, 23];
			q = Math.Sqrt(Math.Pow(x4 - x3, 2) + Math.Pow(y4 - y3, 2) + Math.Pow(z4 - z3, 2));

			if (x3 == x4) {
				x5 = x3 + q;
				y5 = y3;
			} else {
				Agx = Math.Atan((y4 - y3) / (x4 - x3));
				x5 = x3 + q * Math.Sin(Agx);
				y5 = y3 - q * Math.Cos(Agx);
			}

			z5 = z3;
			Nqpex = Qpex2;
			if (DebFin == 1)
				DecoupePlanDeb();
			else {
				DecoupePlanFin();
			}

			// The second plane uses the three points in columns 27-35 of the matched row.
			x3 = Pex[Qpex2, 27];
			y3 = Pex[Qpex2, 28];
			z3 = Pex[Qpex2, 29];
			x4 = Pex[Qpex2, 30];
			y4 = Pex[Qpex2, 31];
			z4 = Pex[Qpex2, 32];
			x5 = Pex[Qpex2, 33];
			y5 = Pex[Qpex2, 34];
			z5 = Pex[Qpex2, 35];
			Nqpex = Qpex;
			if (RadioButton43.Checked)
				DecoupePlanDeb();
			else {
				DecoupePlanFin();
			}

			Qpexsos = Qpex;
            Qpex = Qpex2;
			AnglesBarre();
			Qpex = Qpexsos;
		}


		/// <summary>
		/// Point 1 is the end being cut and point 2 is the opposite end; if neither side is
		/// checked, both keep their earlier values.
		/// </summary>
		private void SRdecoupe1()
		{
			if (RadioButton43.Checked) {
				x1pex = Pex[Qpex, 15];
				y1pex = Pex[Qpex, 16];
				z1pex = Pex[Qpex, 17];
				x2pex = Pex[Qpex, 18];
				y2pex = Pex[Qpex, 19];
				z2pex = Pex[Qpex, 20];
			}

			if (RadioButton44.Checked) {
				x1pex = Pex[Qpex, 18];
				y1pex = Pex[Qpex, 19];
				z1pex = Pex[Qpex, 20];
				x2pex = Pex[Qpex, 15];
				y2pex = Pex[Qpex, 16];
				z2pex = Pex[Qpex, 17];
			}
		}

		/// <summary>
		/// Cuts bar Qpex and the bar meeting its chosen end with one shared plane from SRbissec, so
		/// both cut faces match.
		/// </summary>
		private void DecoupeBissec()
		{
			SRdecoupe1();
			j = 1;
			int loopTo = Pex1;
			for (j = 1; j <= loopTo; j++) {
				// Any row with a nonzero kind counts, except bar Qpex itself.
				if (Pex[j, 1] != 0) {
					if (!(j == Qpex)) {
						if (Math.Round(x1pex, 1) == Math.Round(Pex[j, 15], 1) & Math.Round(y1pex, 1) == Math.Round(Pex[j, 16], 1) & Math.Round(z1pex, 1) == Math.Round(Pex[j, 17], 1)) {
							DebFin = 1;
							x6pex = Pex[j, 18];
							y6pex = Pex[j, 19];
							z6pex = Pex[j, 20];
							break;
						} else if (Math.Round(x1pex, 1) == Math.Round(Pex[j, 18], 1) & Math.Round(y1pex, 1) == Math.Round(Pex[j, 19], 1) & Math.Round(z1pex, 1) == Math.Round(Pex[j, 20], 1)) {
							DebFin = 2;
							x6pex = Pex[j, 15];
							y6pex = Pex[j, 16];
							z6pex = Pex[j, 17];
							break;
						}
					}
				}
			}
			if (j > loopTo)
				return;

			Qpex2 = j;
			SRbissec();

			// SRbissec leaves the plane in x3..z5, so both DecoupePlan calls reuse it unchanged.
			if (RadioButton43.Checked) {
				Nqpex = Qpex;
				DecoupePlanDeb();
				Nqpex = Qpex2;

				if (DebFin == 1)
					DecoupePlanDeb();
				else {
					DecoupePlanFin();
				}
			}

			if (RadioButton44.Checked) {
				Nqpex = Qpex;
				DecoupePlanFin();
				Nqpex = Qpex2;

				if (DebFin == 1)
					DecoupePlanDeb();
				else {
					DecoupePlanFin();
				}
			}

			Qpexsos = Qpex;
			Qpex = Qpex2;
			AnglesBarre();
			Qpex = Qpexsos;

		}


		/// <summary>
		/// Builds the cutting plane through the joint that splits the angle between bar Qpex and
		/// the matched bar, leaving it in x3..z5.
		/// </summary>
		private void SRbissec()
		{
			// Qsl is the length of bar Qpex.
			Qsl = Math.Sqrt(Math.Pow(x2pex - x1pex, 2) + Math.Pow(y2pex - y1pex, 2) + Math.Pow(z2pex - z1pex, 2));
            x1 = x1pex ;
            y1 = y1pex ;
            z1 = z1pex ;
            x2 = x6pex ;
            y2 = y6pex ;
            z2 = z6pex ;

			// When the other bar is plumb over the joint, point 3 is taken Qsl along it, toward
			// its far end.
			if (Math.Round(x1, 4) == Math.Round(x2, 4) & Math.Round(y1, 4) == Math.Round(y2, 4)) {
				if (z1 > z2)
					z3pex = z1 - Qsl;
				else {
					z3pex = z1 + Qsl;
				}

				x3pex = x1;
				y3pex = y1;
			} else {
				SurLigne();
				x3pex = Ex1;
				y3pex = Ey1;
				z3pex = Ez1;
			}

			// In the plumb case points 2 and 3 both lie Qsl from the joint, so their midpoint lies
			// on the bisector of the angle between the bars.
			x4pex = (x2pex + x3pex) / 2;
			y4pex = (y2pex + y3pex) / 2;
			z4pex = (z2pex + z3pex) / 2;

			Lgper = 500;

			x4 = x4pex;
			y4 = y4pex;
			z4 = z4pex;

			x3 = x2pex;
			y3 = y2pex;
			z3 = z2pex;

			x5 = x1pex;
			y5 = y1pex;
			z5 = z1pex;

			// Offsets the centroid of points 2, 4 and 1 by 100 on each axis and gives that point
			// to Perpendi_plan as x1..z1.
			x1 = (x3 + x4 + x5) / 3 + 100;
			y1 = (y3 + y4 + y5) / 3 + 100;
			z1 = (z3 + z4 + z5) / 3 + 100;

			Perpendi_plan();

			// Lg is overwritten here with the distance from that point to Perpendi_plan's Xx, Yy,
			// Zz.
			Lg = Math.Sqrt(Math.Pow(Xx - x1, 2) + Math.Pow(Yy - y1, 2) + Math.Pow(Zz - z1, 2));
			Lx = x1 - Xx;
			Ly = y1 - Yy;
			Lz = z1 - Zz;
			// Rapp scales the vector to length 500, e.g. Lg = 250 gives Rapp = 2.
			Rapp = Lgper / Lg;

			x5pex = x4pex + Lx * Rapp;
			y5pex = y4pex + Ly * Rapp;
			z5pex = z4pex + Lz * Rapp;

			// The final plane goes through the joint, the midpoint and the offset point 5.
			x3 = x1pex;
			y3 = y1pex;
			z3 = z1pex;

			x4 = x4pex;
			y4 = y4pex;
			z4 = z4pex;

			x5 = x5pex;
			y5 = y5pex;
			z5 = z5pex;
		}
		#endregion
    }
}
