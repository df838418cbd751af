/*
 * Splits the 3D segments held in the shared epu table wherever a point, another segment's end or a
 * crossing of two segments lies on them. It also provides help features: a steel profile lookup
 * dialog, launchers for help videos, and help bitmaps shown over the drawing. The split command
 * rescans the whole table after every single cut, so each cut is made against the current rows,
 * and it appends new rows at Epucop, which it keeps in step with epu1. Help bitmaps go through
 * Aide, which reads the file name from AideDO, so each menu handler sets AideDO before calling it.
 */
namespace DravaVia {
	using Microsoft.VisualBasic;
	using Microsoft.VisualBasic.CompilerServices;
	using System;
    using System.IO;
	using System.Drawing;
	using System.Windows.Forms;

	public partial class Form1 : System.Windows.Forms.Form {



		/// <summary>
		/// Index of the last row written to epu during a split pass; each cut bumps it and copies
		/// it back into epu1, so new rows land right after the existing ones.
		/// </summary>
		private int Epucop;
		/// <summary>
		/// Distances from a candidate point to segment endpoints: Seg1 and Seg2 for the segment at
		/// i1, Seg3 and Seg4 for the one at i2. Being fields, they hold the values of the last test
		/// made.
		/// </summary>
		private double Seg1;
		private double Seg2;
		private double Seg3;
		private double Seg4;

		/// <summary>
		/// Last profile code typed in Button488_Click; it survives between clicks and becomes the
		/// default answer of the next prompt, with 0 meaning none.
		/// </summary>
		private int QProfil;




		

		/// <summary>
		/// Pixel size of PictureBox68, read after a help bitmap is loaded and used to place the box
		/// flush with the right edge of the drawing area.
		/// </summary>
		private int XpixOB;
		private int YpixOB;
		/// <summary>
		/// Top-left position computed for PictureBox68 in Aide.
		/// </summary>
		private int PobLX;
		private int PobLY;

		

	}
	public partial class Form1 {
		/// <summary>
		/// Runs two passes in turn. The first cuts a segment (type 1 or 2 in column 7) where a
		/// visible point or another segment's end lies on it; the second cuts both segments where
		/// they cross. Each cut shortens row i1 to end at the found point and appends a new row
		/// from that point to the old end, copying columns 7 to 9, then the whole scan restarts.
		/// </summary>
		private void Button106_Click(object sender, System.EventArgs e) {
			// Marks the drawing as changed.
			IlyaDesModifs = 1;

			StatusBarPanel1.Text = " Redécoupes EN COURS ... ";

			StatusBarPanel3.Text = "§1 : Epu1= " + epu1;

			AnnuReta();

			// Appended rows start after the last existing row.
			Epucop = epu1;

			bool recommence;

			// The loop stops only after a full scan finds nothing to cut. After a cut, the found
			// point becomes an endpoint of both pieces, so the endpoint checks skip it on every
			// later scan and the same cut is not repeated.
			do {
				recommence = false;
				// The bound is taken at the start of each scan; rows appended during a scan are
				// only visited after the restart.
				int finI1 = epu1;

				for (i1 = 1; i1 <= finI1; i1++) {

					// Rows whose column 7 holds 1 or 2 are treated as segments; rows with other
					// values are never cut here.
					if (epu[i1, 7] == 1 | epu[i1, 7] == 2) {
						x1 = epu[i1, 1];
						y1 = epu[i1, 2];
						z1 = epu[i1, 3];
						x2 = epu[i1, 4];
						y2 = epu[i1, 5];
						z2 = epu[i1, 6];

						// Length of segment i1, computed once per i1. It stays valid only because
						// any cut restarts the scan before L1 could be used again for the
						// shortened row.
						L1 = System.Math.Sqrt(System.Math.Pow((x1 - x2), 2) + System.Math.Pow((y1 - y2), 2) + System.Math.Pow((z1 - z2), 2));

						int finI2 = epu1;

						for (i2 = 1; i2 <= finI2; i2++) {

							if (i2 != i1) {

								// Rows of type 0 are taken as points, and only while PointsVus is
								// 1.
								if (epu[i2, 7] == 0 & PointsVus == 1) {
									Xx = epu[i2, 1];
									Yy = epu[i2, 2];
									Zz = epu[i2, 3];

									// Coordinates are compared after rounding to three decimals,
									// so 1.0004 and 0.9996 both give 1.000 and count as the same
									// place; a point already at an end of i1 leaves nothing to
									// cut.
									if (System.Math.Round(Xx, 3) == System.Math.Round(x1, 3) & System.Math.Round(Yy, 3) == System.Math.Round(y1, 3) & System.Math.Round(Zz, 3) == System.Math.Round(z1, 3))
                                        continue;

									else if (System.Math.Round(Xx, 3) == System.Math.Round(x2, 3) & System.Math.Round(Yy, 3) == System.Math.Round(y2, 3) & System.Math.Round(Zz, 3) == System.Math.Round(z2, 3))
                                        continue;

									else {
										Seg1 = Math.Sqrt(Math.Pow((Xx - x1), 2) + System.Math.Pow((Yy - y1), 2) + System.Math.Pow((Zz - z1), 2));
										Seg2 = Math.Sqrt(Math.Pow((Xx - x2), 2) + System.Math.Pow((Yy - y2), 2) + System.Math.Pow((Zz - z2), 2));

										// A point lies on the segment when its two distances add
										// up to the length within 0.1. Example: segment
										// (0,0,0)-(10,0,0) and point (5,0.2,0) give Seg1 = Seg2 ≈
										// 5.004, a sum of 10.008, inside 9.9 to 10.1, so the
										// segment is cut; point (5,1,0) gives 10.198 and is
										// rejected.
										if (Seg1 + Seg2 > L1 - 0.1 & Seg1 + Seg2 < L1 + 0.1) {

											// Row i1 now ends at the point; the remainder goes to
											// the new row.
											epu[i1, 4] = Xx;
											epu[i1, 5] = Yy;
											epu[i1, 6] = Zz;

											Epucop = Epucop + 1;

											// Columns 1 to 13 of the new row are cleared first, so
											// nothing previously in that row survives besides what
											// is copied below.
											for (jjj = 1; jjj <= 13; jjj++) {
												epu[Epucop, jjj] = 0;
											}

											epu[Epucop, 1] = Xx;
											epu[Epucop, 2] = Yy;
											epu[Epucop, 3] = Zz;

											epu[Epucop, 4] = x2;
											epu[Epucop, 5] = y2;
											epu[Epucop, 6] = z2;

											// The type and columns 8 and 9 go with the new piece,
											// so both halves keep the properties of the original
											// segment.
											epu[Epucop, 7] = epu[i1, 7];
											epu[Epucop, 8] = epu[i1, 8];
											epu[Epucop, 9] = epu[i1, 9];

											epu1 = Epucop;

											// "§1" marks that the last cut came from a point; "§2"
											// and "§3" below mark cuts from a segment end and from
											// a crossing.
											StatusBarPanel3.Text = "§1 : Epu1= " + epu1;

											// The break leaves the i2 loop; the check after the i2
											// loop then leaves i1 too, and the do loop starts
											// over.
											recommence = true;
											break;
										}
									}
								}

								// Here i2 is another segment, and its ends are tried as cut points
								// on i1.
								if (epu[i2, 7] == 1 | epu[i2, 7] == 2) {
									x3 = epu[i2, 1];
									y3 = epu[i2, 2];
									z3 = epu[i2, 3];
									x4 = epu[i2, 4];
									y4 = epu[i2, 5];
									z4 = epu[i2, 6];

									// Any shared end between the two segments skips the pair, so
									// segments that already meet at an end are never cut by each
									// other's ends.
									if (System.Math.Round(x3, 3) == System.Math.Round(x1, 3) & System.Math.Round(y3, 3) == System.Math.Round(y1, 3) & System.Math.Round(z3, 3) == System.Math.Round(z1, 3))

										continue;

									else if (System.Math.Round(x3, 3) == System.Math.Round(x2, 3) & System.Math.Round(y3, 3) == System.Math.Round(y2, 3) & System.Math.Round(z3, 3) == System.Math.Round(z2, 3))

										continue;

									else if (System.Math.Round(x4, 3) == System.Math.Round(x1, 3) & System.Math.Round(y4, 3) == System.Math.Round(y1, 3) & System.Math.Round(z4, 3) == System.Math.Round(z1, 3))

										continue;

									else if (System.Math.Round(x4, 3) == System.Math.Round(x2, 3) & System.Math.Round(y4, 3) == System.Math.Round(y2, 3) & System.Math.Round(z4, 3) == System.Math.Round(z2, 3))

										continue;

									else {
										// Solution sur X3, Y3, Z3
										Xx = x3;
										Yy = y3;
										Zz = z3;

										Seg1 = Math.Sqrt(Math.Pow((Xx - x1), 2) + System.Math.Pow((Yy - y1), 2) + System.Math.Pow((Zz - z1), 2));
										Seg2 = Math.Sqrt(Math.Pow((Xx - x2), 2) + System.Math.Pow((Yy - y2), 2) + System.Math.Pow((Zz - z2), 2));

										// Same on-segment test as for points, with L1 still the
										// length of i1.
										if (Seg1 + Seg2 > L1 - 0.1 & Seg1 + Seg2 < L1 + 0.1) {

											epu[i1, 4] = Xx;
											epu[i1, 5] = Yy;
											epu[i1, 6] = Zz;

											Epucop = Epucop + 1;

											for (jjj = 1; jjj <= 13; jjj++) {
												epu[Epucop, jjj] = 0;
											} // For JJJ

											epu[Epucop, 1] = Xx;
											epu[Epucop, 2] = Yy;
											epu[Epucop, 3] = Zz;

											epu[Epucop, 4] = x2;
											epu[Epucop, 5] = y2;
											epu[Epucop, 6] = z2;

											epu[Epucop, 7] = epu[i1, 7];
											epu[Epucop, 8] = epu[i1, 8];
											epu[Epucop, 9] = epu[i1, 9];

											epu1 = Epucop;

											StatusBarPanel3.Text = "§2 : Epu1= " + epu1;

											recommence = true;
											break;
										}

										// Solution sur X4, Y4, Z4
										Xx = x4;
										// Reached only when the start of i2 was not on i1; the end
										// of i2 then gets the same test.
										Yy = y4;
										Zz = z4;

										Seg1 = Math.Sqrt(Math.Pow((Xx - x1), 2) + System.Math.Pow((Yy - y1), 2) + System.Math.Pow((Zz - z1), 2));
										Seg2 = Math.Sqrt(Math.Pow((Xx - x2), 2) + System.Math.Pow((Yy - y2), 2) + System.Math.Pow((Zz - z2), 2));

										if (Seg1 + Seg2 > L1 - 0.1 & Seg1 + Seg2 < L1 + 0.1) {

											epu[i1, 4] = Xx;
											epu[i1, 5] = Yy;
											epu[i1, 6] = Zz;

											Epucop = Epucop + 1;

											for (jjj = 1; jjj <= 13; jjj++) {
												epu[Epucop, jjj] = 0;
											} // For JJJ

											epu[Epucop, 1] = Xx;
											epu[Epucop, 2] = Yy;
											epu[Epucop, 3] = Zz;

											epu[Epucop, 4] = x2;
											epu[Epucop, 5] = y2;
											epu[Epucop, 6] = z2;

											epu[Epucop, 7] = epu[i1, 7];
											epu[Epucop, 8] = epu[i1, 8];
											epu[Epucop, 9] = epu[i1, 9];

											epu1 = Epucop;

											StatusBarPanel3.Text = "§2 : Epu1= " + epu1;

											recommence = true;
											break;
										}
									}
								}
							}
						}

						// Carries the restart out of the i1 loop.
						if (recommence)
							break;
					}
				}
			} while (recommence);

			// Resyncs the counter before the crossing pass.
			Epucop = epu1;

			do {
				recommence = false;
				int finI1 = epu1;

				for (i1 = 1; i1 <= finI1; i1++) {

					if (epu[i1, 7] == 1 | epu[i1, 7] == 2) {
						x1 = epu[i1, 1];
						y1 = epu[i1, 2];
						z1 = epu[i1, 3];
						x2 = epu[i1, 4];
						y2 = epu[i1, 5];
						z2 = epu[i1, 6];

						int finI2 = epu1;

						for (i2 = 1; i2 <= finI2; i2++) {

							if (i2 != i1) {

								// This pass ignores points and tests only pairs of segments.
								if (epu[i2, 7] == 1 | epu[i2, 7] == 2) {
									x3 = epu[i2, 1];
									y3 = epu[i2, 2];
									z3 = epu[i2, 3];
									x4 = epu[i2, 4];
									y4 = epu[i2, 5];
									z4 = epu[i2, 6];

									// Pairs sharing any end are skipped before a crossing is
									// computed, which also stops a crossing that has already been
									// cut from being found again.
									if (System.Math.Round(x3, 3) == System.Math.Round(x1, 3) & System.Math.Round(y3, 3) == System.Math.Round(y1, 3) & System.Math.Round(z3, 3) == System.Math.Round(z1, 3))

										continue;

									else if (System.Math.Round(x3, 3) == System.Math.Round(x2, 3) & System.Math.Round(y3, 3) == System.Math.Round(y2, 3) & System.Math.Round(z3, 3) == System.Math.Round(z2, 3))

										continue;

									else if (System.Math.Round(x4, 3) == System.Math.Round(x1, 3) & System.Math.Round(y4, 3) == System.Math.Round(y1, 3) & System.Math.Round(z4, 3) == System.Math.Round(z1, 3))

										continue;

									else if (System.Math.Round(x4, 3) == System.Math.Round(x2, 3) & System.Math.Round(y4, 3) == System.Math.Round(y2, 3) & System.Math.Round(z4, 3) == System.Math.Round(z2, 3))

										continue;

									else {
										// x1 to z4 hold both segments at this call; afterwards
										// Trouve and Xx, Yy, Zz are read as its answer, and a
										// Trouve of 0 skips the pair.
										Interlignes_3d();

										if (Trouve == 0)
                                            continue;

										else {
											Seg1 = Math.Sqrt(Math.Pow((Xx - x1), 2) + System.Math.Pow((Yy - y1), 2) + System.Math.Pow((Zz - z1), 2));
											Seg2 = Math.Sqrt(Math.Pow((Xx - x2), 2) + System.Math.Pow((Yy - y2), 2) + System.Math.Pow((Zz - z2), 2));
											Seg3 = Math.Sqrt(Math.Pow((Xx - x3), 2) + System.Math.Pow((Yy - y3), 2) + System.Math.Pow((Zz - z3), 2));
											Seg4 = Math.Sqrt(Math.Pow((Xx - x4), 2) + System.Math.Pow((Yy - y4), 2) + System.Math.Pow((Zz - z4), 2));

											// Both lengths are recomputed here because this pass
											// sets L1 nowhere else.
											L1 = System.Math.Sqrt(System.Math.Pow((x1 - x2), 2) + System.Math.Pow((y1 - y2), 2) + System.Math.Pow((z1 - z2), 2));
											L2 = System.Math.Sqrt(System.Math.Pow((x3 - x4), 2) + System.Math.Pow((y3 - y4), 2) + System.Math.Pow((z3 - z4), 2));

											// The found point must fall inside both segments, each
											// tested the same way as in the first pass.
											if (Seg1 + Seg2 > L1 - 0.1 & Seg1 + Seg2 < L1 + 0.1 & Seg3 + Seg4 > L2 - 0.1 & Seg3 + Seg4 < L2 + 0.1) {

												// i1 is cut at the crossing exactly as in the first
												// pass.
												epu[i1, 4] = Xx;
												epu[i1, 5] = Yy;
												epu[i1, 6] = Zz;

												Epucop = Epucop + 1;

												for (jjj = 1; jjj <= 13; jjj++) {
													epu[Epucop, jjj] = 0;
												} // For JJJ

												epu[Epucop, 1] = Xx;
												epu[Epucop, 2] = Yy;
												epu[Epucop, 3] = Zz;

												epu[Epucop, 4] = x2;
												epu[Epucop, 5] = y2;
												epu[Epucop, 6] = z2;

												epu[Epucop, 7] = epu[i1, 7];
												epu[Epucop, 8] = epu[i1, 8];
												epu[Epucop, 9] = epu[i1, 9];

												// Then i2 is cut the same way; its new row runs from
												// the crossing to i2's old end x4.
												epu[i2, 4] = Xx;
												epu[i2, 5] = Yy;
												epu[i2, 6] = Zz;

												Epucop = Epucop + 1;

												for (jjj = 1; jjj <= 13; jjj++) {
													epu[Epucop, jjj] = 0;
												} // For JJJ

												epu[Epucop, 1] = Xx;
												epu[Epucop, 2] = Yy;
												epu[Epucop, 3] = Zz;

												epu[Epucop, 4] = x4;
												epu[Epucop, 5] = y4;
												epu[Epucop, 6] = z4;

												epu[Epucop, 7] = epu[i2, 7];
												epu[Epucop, 8] = epu[i2, 8];
												epu[Epucop, 9] = epu[i2, 9];

												// Two rows were appended in this case, so epu1 moves
												// up by 2.
												epu1 = Epucop;


												StatusBarPanel3.Text = "§3 : Epu1= " + epu1;

												recommence = true;
												break;
											}
										}
									}
								}
							}
						}

						if (recommence)
							break;
					}
				}
			} while (recommence);



			// Runs once after both passes, when the table no longer changes.
			regenere();

			StatusBarPanel1.Text = "";

			StatusBarPanel3.Text = "";
		}

		private void TestsCursor() {
		}

		/// <summary>
		/// Acts only when the form's cursor is not the default one: it moves the screen pointer 50
		/// pixels up and to the left, then confines it to the rectangle given by the form's
		/// Location and Size.
		/// </summary>
		private void MoveCursor() {

			if (!Cursor.Equals(Cursors.Default)) {
				Cursor = new System.Windows.Forms.Cursor(System.Windows.Forms.Cursor.Current.Handle);
				System.Windows.Forms.Cursor.Position = new System.Drawing.Point(System.Windows.Forms.Cursor.Position.X - 50, System.Windows.Forms.Cursor.Position.Y - 50);
				System.Drawing.Rectangle Rect = new System.Drawing.Rectangle(Location, Size);
				System.Windows.Forms.Cursor.Clip = Rect;
			}
		}
		
		/// <summary>
		/// Prompts repeatedly for a profile code. The details of a valid code are built into Qdo
		/// and appear in the next prompt under the profile name, so the user reads one profile's
		/// data while typing the next code.
		/// </summary>
		private void Button488_Click(object sender, System.EventArgs e) {
			while (true) {
				try {

					// With no previous code the prompt is bare; otherwise it also shows the name
					// at index q and the text left in Qdo, which after a valid entry holds the
					// details built below.
					if (QProfil == 0)
						Qdo = Interaction.InputBox("Code PROFIL recherché ? (ou 0 pour sortir)", " Caractéristiques de PROFIL :", QProfil.ToString());

					else
                        Qdo = Interaction.InputBox("Code PROFIL recherché ? (ou 0 pour sortir)" + "\r\n \r\n " + Module1.TableauDeStruct[(int)Math.Round(q)].nom + "   " + Qdo + "\r\n", " Caractéristiques de PROFIL :", QProfil.ToString());

                    // An empty answer, which is what InputBox returns on Cancel, ends the dialog;
                    // QProfil keeps its value.
                    if (Qdo == "")
                        break;


                    // Non-numeric text makes ToInteger throw; the catch below absorbs it and the
                    // loop prompts again.
                    QProfil = Conversions.ToInteger(Qdo);

                    if (QProfil == 0)
                        break;


                    // Codes outside 1 to 999 prompt again without changing q.
                    if (QProfil < 1 | QProfil > 999 | Conversion.Int(QProfil) != QProfil)
                        continue;


                    // q is the catalogue index used by all the lookups below and by the next
                    // prompt.
                    q = QProfil;

                    NomProfil = Module1.TableauDeStruct[(int)Math.Round(q)].nom;

                    // rEc3, Wply, Wplz, It and Iw are read after this call.
                    CataloCOMPLEMENT();


                    // A nonzero rEc3 is appended as "r." after the four dimensions, and it also
                    // adds the Wpl, It and Iw lines below.
                    if (rEc3 == 0)
                        Qdo = "\r\n\n   " + Conversions.ToString(Module1.TableauDeStruct[(int)Math.Round(q)].hauteur) + " x " + Conversions.ToString(Module1.TableauDeStruct[(int)Math.Round(q)].largeur) + " x " + Conversions.ToString(Module1.TableauDeStruct[(int)Math.Round(q)].ame) + " x " + Conversions.ToString(Module1.TableauDeStruct[(int)Math.Round(q)].aile);
                    else
                        Qdo = "\r\n\n   " + Conversions.ToString(Module1.TableauDeStruct[(int)Math.Round(q)].hauteur) + " x " + Conversions.ToString(Module1.TableauDeStruct[(int)Math.Round(q)].largeur) + " x " + Conversions.ToString(Module1.TableauDeStruct[(int)Math.Round(q)].ame) + " x " + Conversions.ToString(Module1.TableauDeStruct[(int)Math.Round(q)].aile) + "  r." + Conversions.ToString(rEc3);

                    Qdo = Qdo + "\r\n\n   Poids: " + Conversions.ToString(Module1.TableauDeStruct[(int)Math.Round(q)].poid) + " kg/ml" + "    Peinture: " + Conversions.ToString(Module1.TableauDeStruct[(int)Math.Round(q)].peinture) + " m²/ml";

                    Qdo = Qdo + "\r\n   Section: " + Conversions.ToString(Module1.TableauDeStruct[(int)Math.Round(q)].section) + " cm²";

                    Qdo = Qdo + "\r\n\n   Ixy: " + Conversions.ToString(Module1.TableauDeStruct[(int)Math.Round(q)].Ix) + " cm4" + "    Ixy/V: " + Conversions.ToString(Module1.TableauDeStruct[(int)Math.Round(q)].IxV) + " cm3";
                    Qdo = Qdo + "\r\n   Iz: " + Conversions.ToString(Module1.TableauDeStruct[(int)Math.Round(q)].Yx) + " cm4" + "    Iz/V: " + Conversions.ToString(Module1.TableauDeStruct[(int)Math.Round(q)].YxV) + " cm3";


                    if (rEc3 != 0) {
                        Qdo = Qdo + "\r\n   Wplxy: " + Conversions.ToString(Wply) + " cm3" + "    Wplz: " + Conversions.ToString(Wplz) + " cm3";
                        Qdo = Qdo + "\r\n   It: " + Conversions.ToString(It) + " cm4" + "    Iw: " + Conversions.ToString(Iw) + " cm6";
                    }
				} catch (Exception ex) {
					// An exception ends only the current iteration; the while loop goes on to the
					// next prompt.
					ProjectData.SetProjectError(ex);

					ProjectData.ClearProjectError();
				}
			}

		}
		
		/// <summary>
		/// Shows whatever bitmap AideDO names at this moment, since nothing is set here.
		/// </summary>
		private void Button469_Click(object sender, System.EventArgs e) {
			Aide();
		}

		/// <summary>
		/// Launches a help video program from the aide folder of the install directory. If Shell
		/// throws, for example because the file is missing, a message box reports the video as
		/// absent. The handlers below follow the same pattern with other files.
		/// </summary>
		private void MenuItem37_Click(object sender, System.EventArgs e) {
            try {
				Interaction.Shell(Module1.dossinstal + "\\aide\\CAD_prisme_epure.exe", AppWinStyle.NormalFocus);
            }
            catch (Exception ex) {
				ProjectData.SetProjectError(ex);

				Interaction.MsgBox(" Vidéo absente ! ", MsgBoxStyle.Critical, null);
				ProjectData.ClearProjectError();
			}

        }

		private void MenuItem50_Click(object sender, System.EventArgs e) {
			try {
				Interaction.Shell(Module1.dossinstal + "\\aide\\CAD_murs.exe", AppWinStyle.NormalFocus);
			}
			catch (Exception ex) {
				ProjectData.SetProjectError(ex);

				Interaction.MsgBox(" Vidéo absente ! ", MsgBoxStyle.Critical, null);
				ProjectData.ClearProjectError();
			}

		}

		/// <summary>
		/// Before launching, a red loading note is drawn along the bottom of the drawing and
		/// PictureBox1 is refreshed so the note shows during the wait; on failure, regenere is
		/// called after the message.
		/// </summary>
		private void MenuItem51_Click(object sender, System.EventArgs e) {
			try {
				graph.DrawString("         Chargement (2 mn) en cours...", new Font("Arial", 26, FontStyle.Bold), Brushes.Red, 0, Module1.Ytotpix - 52);
				PictureBox1.Refresh();

				Interaction.Shell(Module1.dossinstal + "\\aide\\CAD_calepiToles.exe", AppWinStyle.NormalFocus);
			}
			catch (Exception ex) {
				ProjectData.SetProjectError(ex);

				Interaction.MsgBox(" Vidéo absente ! ", MsgBoxStyle.Critical, null);
				regenere();
				ProjectData.ClearProjectError();
			}

		}

		private void MenuItem52_Click(object sender, System.EventArgs e) {
			try {
				Interaction.Shell(Module1.dossinstal + "\\aide\\CAD_calepiDetails.exe", AppWinStyle.NormalFocus);
			}
			catch (Exception ex) {
				ProjectData.SetProjectError(ex);

				Interaction.MsgBox(" Vidéo absente ! ", MsgBoxStyle.Critical, null);
				ProjectData.ClearProjectError();
			}

		}

		private void MenuItem34_Click(object sender, System.EventArgs e) {
			try {
				Interaction.Shell(Module1.dossinstal + "\\aide\\CAD_ossaBatiment.exe", AppWinStyle.NormalFocus);
			}
			catch (Exception ex) {
				ProjectData.SetProjectError(ex);

				Interaction.MsgBox(" Vidéo absente ! ", MsgBoxStyle.Critical, null);
				ProjectData.ClearProjectError();
			}
		}

		private void MenuItem56_Click(object sender, System.EventArgs e) {
			try {
				Interaction.Shell(Module1.dossinstal + "\\aide\\CAD_ossaComplexe.exe", AppWinStyle.NormalFocus);
			}
			catch (Exception ex) {
				ProjectData.SetProjectError(ex);

				Interaction.MsgBox(" Vidéo absente ! ", MsgBoxStyle.Critical, null);
				ProjectData.ClearProjectError();
			}
		}
        
		private void MenuItem57_Click(object sender, System.EventArgs e) {
			try {
				Interaction.Shell(Module1.dossinstal + "\\aide\\CAD_ISICALapercus.exe", AppWinStyle.NormalFocus);
			}
			catch (Exception ex) {
				ProjectData.SetProjectError(ex);

				Interaction.MsgBox(" Vidéo absente ! ", MsgBoxStyle.Critical, null);
				ProjectData.ClearProjectError();
			}

		}

		private void MenuItem58_Click(object sender, System.EventArgs e) {
			try {
				Interaction.Shell(Module1.dossinstal + "\\aide\\CAD_leDefi_2.exe", AppWinStyle.NormalFocus);
			}
			catch (Exception ex) {
				ProjectData.SetProjectError(ex);

				Interaction.MsgBox(" Vidéo absente ! ", MsgBoxStyle.Critical, null);
				ProjectData.ClearProjectError();
			}
		}

		/// <summary>
		/// Checks that the file exists, then opens it through the Shell.Application COM object with
		/// a late-bound ShellExecute call using the "open" verb and window style 1, so the file
		/// opens in the program the system associates with it.
		/// </summary>
		private void MenuItem96_Click(object sender, System.EventArgs e) {
			if (System.IO.File.Exists(Module1.dossinstal + "\\aide\\testavi.avi")) {
				object shell = Interaction.CreateObject("Shell.Application", "");
				NewLateBinding.LateCall(shell, null, "ShellExecute", new object[] {
                    Module1.dossinstal + "\\aide\\testavi.avi",
                    "",
                    "",
                    "open",
                    1
                }, null, null, null, true);
			} else {
				Interaction.MsgBox("Absent !", MsgBoxStyle.OkOnly, "Dorvivel");
			}
        }


		/// <summary>
		/// Each of these handlers only picks the bitmap name and lets Aide show it.
		/// </summary>
		private void Button48_Click(object sender, System.EventArgs e) {
			AideDO = "Aide_souris.bmp";
            Aide();
		}

		private void MenuItem44_Click(object sender, System.EventArgs e) {
			AideDO = "Aide_souris.bmp";
			Aide();
		}

		private void MenuItem29_Click(object sender, System.EventArgs e) {
			AideDO = "AideImprime.bmp";
			Aide();
		}

		private void MenuItem46_Click(object sender, System.EventArgs e) {
			AideDO = "AideQQ.bmp";
			Aide();
		}

		private void MenuItem47_Click(object sender, System.EventArgs e) {
            AideDO = "AideIOatom.bmp";
			Aide();
		}

		private void MenuItem94_Click(object sender, System.EventArgs e) {
			AideDO = "Aide_MemoCompo.bmp";
			Aide();
		}


		/// <summary>
		/// Loads the bitmap named by AideDO into PictureBox68 and places the box at the top right
		/// of the drawing area; a missing or unreadable file is reported in red text on the drawing
		/// instead.
		/// </summary>
		private void Aide() {
			
			try {

				// Image.FromFile throws if the file is missing or not an image, which sends
				// control to the catch.
				PictureBox68.Image = Image.FromFile((Module1.dossinstal + "\\aide\\" + AideDO).Replace("\\", "/")); 

                XpixOB = PictureBox68.Size.Width;
                YpixOB = PictureBox68.Size.Height;


                // Lines up the box's right edge with the drawing's right edge: with Pb1LX 10,
                // Xtotpix 800 and a width of 300, PobLX is 510 and the box is placed at x 509.
                PobLX = Pb1LX + Module1.Xtotpix - XpixOB;
				PobLY = Pb1LY;

				PictureBox68.Location = new System.Drawing.Point(PobLX - 1, PobLY + 1);
				PictureBox68.Visible = true;

            }
            catch (Exception ex) {
                ProjectData.SetProjectError(ex);

                Qdo = "L'aide '" + AideDO + "'  est absente";
				var Stringformat1 = new StringFormat();
				// Right-to-left layout, drawn from x = Xtotpix - 10, keeps the message against the
				// right edge whatever its length.
				Stringformat1.FormatFlags = StringFormatFlags.DirectionRightToLeft;
				graph.DrawString(Qdo, new Font("Arial", 14, FontStyle.Bold), Brushes.Red, Module1.Xtotpix - 10, 10, Stringformat1);
                PictureBox1.Refresh();
                ProjectData.ClearProjectError();

            }


        }

        /// <summary>
        /// Hovering over the help bitmap hides it again.
        /// </summary>
        private void PictureBox68_MouseHover(object sender, EventArgs e) {
			PictureBox68.Visible = false;
        }

    }
}
