/*
 * Turns successive clicks on the drawing into measurements, and handles mouse-up in the picture
 * box for zooming and panning. mesures is a click-driven state machine keyed on TypMesure: each
 * call reads the clicked point from x, y, z, stores it, advances TypMesure and prompts in
 * StatusBarPanel1, and on the last click of a sequence writes the result to StatusBarPanel2.
 * Single-point picks can instead feed the import mirror, rotation or displacement routines, or the
 * GenSpt point. Zoom and pan change the window edges and pixel ratio of the current view named by
 * typdess, and the *sos fields hold the window that is restored when a zoom is cleared.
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
		/// Magnification of the fixed zoom: CreeZoomF8 shrinks the window to 1/Loupe of its size.
		/// </summary>
		private double Loupe;
		/// <summary>
		/// Only ever cleared here, after a middle-button release.
		/// </summary>
		private string ZoomMid;
		/// <summary>
		/// Drawing coordinates of the midpoint between mouse press and release, the centre of the
		/// fixed zoom.
		/// </summary>
		private double XmilF;
		private double YmilF;


		/// <summary>
		/// Window edges of the PLAN view saved before a fixed zoom, which EffaceZoomF copies back.
		/// The Q, L, T and S groups below do the same for QQ, LONG, TRANS and 3D.
		/// </summary>
		private double XgPsos;
		private double XdPsos;
		private double YhPsos;
		private double YbPsos;


		private double XgQsos;
		private double XdQsos;
		private double YhQsos;
		private double YbQsos;


		private double XgLsos;
		private double XdLsos;
		private double YhLsos;
		private double YbLsos;


		private double XgTsos;
		private double XdTsos;
		private double YhTsos;
		private double YbTsos;


		private double XgSsos;
		private double XdSsos;
		private double YhSsos;
		private double YbSsos;

		private double Xmil;
		private double Ymil;
		/// <summary>
		/// First point of a two-point line, held until the second click.
		/// </summary>
		private double xl1;
		private double yl1;
		private double zl1;
		/// <summary>
		/// Slope text appended to the line result; it is empty when both points share the same plan
		/// position.
		/// </summary>
		private string Sdo;
		/// <summary>
		/// Horizontal length of the line, ignoring Z.
		/// </summary>
		private double Lx;
		/// <summary>
		/// Slope as a percentage: the tangent of the line's angle to the horizontal, times 100.
		/// </summary>
		private double Pte;
		/// <summary>
		/// Signed X, Y and Z differences (second point minus first), rounded to 0.1.
		/// </summary>
		private double Lxx;
		private double Lyy;
		private double Lzz;
		private double L3;
		/// <summary>
		/// The four picks of a plane-angle measure: A and B on the hinge, C on the first plane, D
		/// on the second.
		/// </summary>
		private double Xa;
		private double Ya;
		private double Za;
		private double Xb;
		private double Yb;
		private double Zb;
		private double Xc;
		private double Yc;
		private double Zc;
		private double Xd;
		private double Yd;
		private double Zd;
		/// <summary>
		/// Points that Ht_triangle returns for C and for D against the hinge.
		/// </summary>
		private double Xc1;
		private double Yc1;
		private double Zc1;
		private double Xd1;
		private double Yd1;
		private double Zd1;
		/// <summary>
		/// Offset between those two points, used to slide D so it hangs from the same hinge point
		/// as C.
		/// </summary>
		private double Dx;
		private double Dy;
		private double Dz;
		/// <summary>
		/// Arc length, chord and rise of the three-point arc measure.
		/// </summary>
		private double Larc;
		private double Corde;
		private double Fleche;
		private double Longueur;
		private double Surbaisse;
		/// <summary>
		/// When 1, a single picked point is stored in GXd..GZd and GXsos..GZsos and passed to
		/// Bt129SR instead of being shown.
		/// </summary>
		private int GenSpt;
		private double GXd;
		private double GYd;
		private double GZd;
		private double GXsos;
		private double GYsos;
		private double GZsos;

		/// <summary>
		/// Each call consumes one click. TypMesure 1 is a one-click pick; 2 then 20 measure a line;
		/// 3, 30 and 300 take three points for an angle, arc or hip drop according to mesure3; 4,
		/// 40, 400 and 4000 take four points for the angle between two planes. After a result the
		/// line measure returns to 2 so lines can be chained, while the other sequences end at 0.
		/// </summary>
		private void mesures()
		{
			if (TypMesure == 1) {
				x1 = x;
				y1 = y;
				z1 = z;
				// When the import mirror or rotation is waiting for a centre point, the click
				// becomes that centre. The measure is then reset and the view redrawn before
				// OKDeplaImp.
				if (ImpSym1pt == 1 | ImpRot1pt == 1) {
					ImpSRX = x1;
					ImpSRY = y1;
					ImpSRZ = z1;
					if (ImpSym1pt == 1)
						MirImporXYZ();
					else
						RotImporXYZ();
					TypMesure = 0;
					Qec1 = 0;
					StatusBarPanel1.Text = "";
					regenere();
					OKDeplaImp();
				} else {
					if (GenSpt == 1) {
						GXd = x1;
						GYd = y1;
						GZd = z1;
						GXsos = GXd;
						GYsos = GYd;
						GZsos = GZd;
						TypMesure = 0;
						Qec1 = 0;
						StatusBarPanel1.Text = "";
						regenere();
						Bt129SR();
					} else {
						// The coordinates shown depend on the view: QQ gives local X and Y, 3D all
						// three, PLAN X and Y, LONG X and Z, TRANS Y and Z, each rounded to 0.1.
						if (string.Compare(typdess, "QQ", false) == 0)
							StatusBarPanel2.Text = " X local= " + Conversions.ToString(Math.Round(x1, 1)) + "  Y local= " + Conversions.ToString(Math.Round(y1, 1));
						if (string.Compare(typdess, "3D", false) == 0)
							StatusBarPanel2.Text = " X=" + Conversions.ToString(Math.Round(x1, 1)) + "  Y=" + Conversions.ToString(Math.Round(y1, 1)) + "  Z=" + Conversions.ToString(Math.Round(z1, 1));
						if (string.Compare(typdess, "PLAN", false) == 0)
							StatusBarPanel2.Text = " X=" + Conversions.ToString(Math.Round(x1, 1)) + "  Y=" + Conversions.ToString(Math.Round(y1, 1));
						if (string.Compare(typdess, "LONG", false) == 0)
							StatusBarPanel2.Text = " X=" + Conversions.ToString(Math.Round(x1, 1)) + "  Z=" + Conversions.ToString(Math.Round(z1, 1));
						if (string.Compare(typdess, "TRANS", false) == 0)
							StatusBarPanel2.Text = "  Y=" + Conversions.ToString(Math.Round(y1, 1)) + "  Z=" + Conversions.ToString(Math.Round(z1, 1));

					}

				}


			} else {
				if (TypMesure == 2) {
					xl1 = x;
					yl1 = y;
					zl1 = z;
					// The first point waits in xl1..zl1; x1..z1 are filled from it only when the
					// second click arrives.
					TypMesure = 20;
					if (ImpDep2pt == 1)
						StatusBarPanel1.Text = " Cliquer sur ARRIVEE DEPLACEMENT ... ";
					else
						StatusBarPanel1.Text = " Cliquer sur 2ème point LIGNE ... ";
				} else {
					if (TypMesure == 20) {
						x1 = xl1;
						y1 = yl1;
						z1 = zl1;
						x2 = x;
						y2 = y;
						z2 = z;
						// L is the 3D distance and Lx the distance in plan, both rounded to 0.1.
						// For example, differences of 300, 400 and 50 give L = 502.5 and Lx =
						// 500.0.
						L = Math.Sqrt(Math.Pow(x2 - x1, 2.0) + Math.Pow(y2 - y1, 2.0) + Math.Pow(z2 - z1, 2.0));
						L = Math.Round(L, 1);
						Lx = Math.Sqrt(Math.Pow(x2 - x1, 2.0) + Math.Pow(y2 - y1, 2.0));
						Lx = Math.Round(Lx, 1);
						Lxx = Math.Round(x2 - x1, 1);
						Lyy = Math.Round(y2 - y1, 1);
						Lzz = Math.Round(z2 - z1, 1);
						// In two-point import displacement the rounded differences become the move
						// vector, and the measure ends instead of chaining.
						if (ImpDep2pt == 1) {
							ImpX = Lxx;
							ImpY = Lyy;
							ImpZ = Lzz;
							DeplaImporXYZ();
							TypMesure = 0;
							Qec1 = 0;
							StatusBarPanel1.Text = "";
							regenere();
							OKDeplaImp();
						} else {
							// The same plan position to 8 decimals means a vertical line, whose
							// slope tangent would be infinite, so no slope is shown.
							if (Math.Round(x1, 8) == Math.Round(x2, 8) & Math.Round(y1, 8) == Math.Round(y2, 8)) {
								Sdo = "";
							} else {
								// The slope is tan(asin(dz / L)) as a percentage, plus the angle
								// in degrees. With dz = 50 and L = 502.5, asin gives about 0.0997
								// rad and its tangent about 0.1, so Pte = 10.0% and Ag = 5.7°.
								Pte = Math.Asin((z2 - z1) / L);
								Pte = Math.Abs(Math.Tan(Pte) * 100.0);
								Sdo = Conversions.ToString(Math.Round(Pte, 1));
								Sdo = " Pte=" + Sdo + "%";
								Ag = Math.Asin((z2 - z1) / L) * 180.0 / 3.141592653589793;
								Ag = Math.Round(Ag, 1);
								Sdo = Sdo + " (" + Conversions.ToString(Ag) + "°)";
							}
							if (string.Compare(typdess, "QQ", false) == 0)
								StatusBarPanel2.Text = " Longueur locale= " + Conversions.ToString(Lx);
							else
								StatusBarPanel2.Text = " L=" + Conversions.ToString(L) + " L/plan=" + Conversions.ToString(Lx)

									+ " LX=" + Conversions.ToString(Lxx) + " LY=" + Conversions.ToString(Lyy) +

									" LZ=" + Conversions.ToString(Lzz) + Sdo;
							// Returning to state 2 lets the next click start a new line without
							// reselecting the tool.
							TypMesure = 2;
							StatusBarPanel1.Text = " Cliquer sur 1er point LIGNE ... ";
						}

					} else {
						if (TypMesure == 3) {
							x1 = x;
							y1 = y;
							z1 = z;
							TypMesure = 30;
							// The prompt for the next point depends on mesure3; an unknown value
							// leaves the prompt unchanged but the state still advances.
							if (string.Compare(mesure3, "angle", false) == 0)
								StatusBarPanel1.Text = " Cliquer sur SOMMET ANGLE ... ";
							if (string.Compare(mesure3, "arc", false) == 0)
								StatusBarPanel1.Text = " Cliquer sur CENTRE ARC ... ";
							if (string.Compare(mesure3, "surb", false) == 0)
								StatusBarPanel1.Text = " Cliquer sur 2ème point LIGNE ARETIER ... ";
						} else {
							if (TypMesure == 30) {
								x2 = x;
								y2 = y;
								z2 = z;
								TypMesure = 300;
								if (string.Compare(mesure3, "angle", false) == 0)
									StatusBarPanel1.Text = " Cliquer sur 3ème point ANGLE ... ";
								if (string.Compare(mesure3, "arc", false) == 0)
									StatusBarPanel1.Text = " Cliquer sur 3ème point ARC ... ";
								if (string.Compare(mesure3, "surb", false) == 0)
									StatusBarPanel1.Text = " Cliquer sur un POINT du PLAN de l'ARETIER ... ";
							} else {
								if (TypMesure == 300) {
									x3 = x;
									y3 = y;
									z3 = z;
									// Triangle_3d works on the points in x1..z3, and A, L1, L2 and
									// L3 are read after it. The prompts make the second click the
									// vertex, so A is the angle at that point, shown to 0.01.
									if (string.Compare(mesure3, "angle", false) == 0) {
										Triangle_3d();
										StatusBarPanel2.Text = " ANGLE = " + Conversions.ToString(Math.Round(A, 2)) + "° ";
									}
									if (string.Compare(mesure3, "arc", false) == 0) {
										Triangle_3d();
										// For an arc the second click is the centre, so L1 and L2
										// are compared as radii to 0.1. If they differ, the
										// measure is abandoned and GroupBox4 is enabled again.
										if (Math.Round(L1, 1) != Math.Round(L2, 1)) {
											Interaction.MsgBox(" Les 2 POINTS de l'angle n'ont pas le même RAYON : ("
											+ Conversions.ToString(Math.Round(L1, 1)) + "<>" + Conversions.ToString(Math.Round(L2, 1)) + ")", MsgBoxStyle.OkOnly, "Dorvivel");
											TypMesure = 0;
											GroupBox4.Enabled = true;
											StatusBarPanel1.Text = "";
											return;
										}
										// Arc length is pi*R*A/180 with A in degrees, so R = 1000
										// and A = 90 give 1570.8. Displayed values are cut to 0.1
										// by Int(v*10)/10, not rounded.
										Larc = 3.141592653589793 * L1 * A / 180.0;
										Corde = L3;
										// Math.Cos takes radians and A is in degrees, so the half
										// angle is turned to radians: R = 1000, A = 90 give ≈ 292.9.
										Fleche = L1 * (1.0 - Math.Cos(A / 2.0 * 3.141592653589793 / 180.0));
										StatusBarPanel2.Text = "Angle=" + Conversions.ToString(Math.Round(A, 1)) + " Rayon=" + Conversions.ToString(Conversion.Int(L1 * 10.0) / 10.0)

										+ " Arc=" + Conversions.ToString(Conversion.Int(Larc * 10.0) / 10.0) + " Corde=" + Conversions.ToString(Conversion.Int(Corde * 10.0) / 10.0)

											+ " Flèche=" + Conversions.ToString(Conversion.Int(Fleche * 10.0) / 10.0);
									}

									if (string.Compare(mesure3, "surb", false) == 0) {
										// Two hip-line points that share a plan position to 0.1
										// are rejected with a message, and the measure is reset.
										if (Math.Round(x1, 1) == Math.Round(x2, 1) & Math.Round(y1, 1) == Math.Round(y2, 1)) {
											Interaction.MsgBox(" Pas sur ligne verticale ", MsgBoxStyle.OkOnly, "Dorvivel");
											TypMesure = 0;
											Qec1 = 0;
											StatusBarPanel1.Text = "";
											regenere();
											return;
										}
										// The hip line is copied to x4..z5 before Surbaissement
										// runs; its result is read from Surbaisse.
										x4 = x1;
										y4 = y1;
										z4 = z1;
										x5 = x2;
										y5 = y2;
										z5 = z2;
										Surbaissement();
										StatusBarPanel2.Text = " SURBAISSEMENT ARETIER = " + Conversions.ToString(Math.Round(Surbaisse, 2));
									}

									// TypMesure still holds 300 here, so control falls through to
									// the final else below, which clears the prompt and sets
									// TypMesure to 0.
									Qec1 = 0;
									regenere();
								}
								// The four-point plane-angle chain is reached for any value other
								// than 1, 2, 20, 3 and 30, including the 300 just handled.
								if (TypMesure == 4) {
									Xa = x;
									Ya = y;
									Za = z;
									TypMesure = 40;
									StatusBarPanel1.Text = " Cliquer sur 2ème point CHARNIERE ... ";
								} else {
									if (TypMesure == 40) {
										Xb = x;
										Yb = y;
										Zb = z;
										TypMesure = 400;
										StatusBarPanel1.Text = " Cliquer 1 point du 1er PLAN ... ";
									} else {
										if (TypMesure == 400) {
											Xc = x;
											Yc = y;
											Zc = z;
											TypMesure = 4000;
											StatusBarPanel1.Text = " Cliquer 1 point du 2ème PLAN ...";
										} else {
											if (TypMesure == 4000) {
												// Both plane points are referred to the hinge: each
												// loop gets a point on AB for C, then for D, from
												// Ht_triangle using A, B and the plane point.
												Xd = x;
												Yd = y;
												Zd = z;
												x1 = Xa;
												y1 = Ya;
												z1 = Za;
												x2 = Xb;
												y2 = Yb;
												z2 = Zb;
												x3 = Xc;
												y3 = Yc;
												z3 = Zc;
												// The point from Ht_triangle is accepted once
												// Triangle_3d, with that point as the vertex between
												// the plane point and A, gives an angle that rounds
												// to 90.0. Otherwise the hinge ends are swapped to
												// B, A and it is computed again. The loop exits only
												// through that test.
												while (true) {
													Ht_triangle();
													Xc1 = Xx;
													Yc1 = Yy;
													Zc1 = Zz;
													x1 = x3;
													y1 = y3;
													z1 = z3;
													x2 = Xx;
													y2 = Yy;
													z2 = Zz;
													// The third corner is taken from A unless the foot
													// matches A on all three coordinates, in which case
													// it is taken from B.
													if (Xa != Xx | Ya != Yy | Za != Zz) {
														x3 = Xa;
														y3 = Ya;
														z3 = Za;
													} else {
														x3 = Xb;
														y3 = Yb;
														z3 = Zb;
													}

													Triangle_3d();
													A = Math.Abs(A);
													if (Math.Round(A, 1) == 90.0) {
														Xx = Xc1;
														Yy = Yc1;
														Zz = Zc1;
														break;
													}
													x1 = Xb;
													y1 = Yb;
													z1 = Zb;
													x2 = Xa;
													y2 = Ya;
													z2 = Za;
													x3 = Xc;
													y3 = Yc;
													z3 = Zc;
												}
												x1 = Xa;
												y1 = Ya;
												z1 = Za;
												x2 = Xb;
												y2 = Yb;
												z2 = Zb;
												x3 = Xd;
												y3 = Yd;
												z3 = Zd;
												while (true) {
													Ht_triangle();
													Xd1 = Xx;
													Yd1 = Yy;
													Zd1 = Zz;
													x1 = x3;
													y1 = y3;
													z1 = z3;
													x2 = Xx;
													y2 = Yy;
													z2 = Zz;
													if (Xa != Xx | Ya != Yy | Za != Zz) {
														x3 = Xa;
														y3 = Ya;
														z3 = Za;
													} else {
														x3 = Xb;
														y3 = Yb;
														z3 = Zb;
													}


													Triangle_3d();
													A = Math.Abs(A);
													if (Math.Round(A, 1) == 90.0) {
														Xx = Xd1;
														Yy = Yd1;
														Zz = Zd1;
														break;
													}
													x1 = Xb;
													y1 = Yb;
													z1 = Zb;
													x2 = Xa;
													y2 = Ya;
													z2 = Za;
													x3 = Xd;
													y3 = Yd;
													z3 = Zd;
												}

												// Shifting D by D1 − C1 moves it parallel to the
												// hinge so that both plane points hang from C1. The
												// angle at vertex C1 between C and the shifted D is
												// then the angle between the planes.
												Dx = Xd1 - Xc1;
												Dy = Yd1 - Yc1;
												Dz = Zd1 - Zc1;
												x3 = Xd - Dx;
												y3 = Yd - Dy;
												z3 = Zd - Dz;
												x2 = Xc1;
												y2 = Yc1;
												z2 = Zc1;
												x1 = Xc;
												y1 = Yc;
												z1 = Zc;
												Triangle_3d();
												StatusBarPanel2.Text = " ANGLE des 2 PLANS = " + Conversions.ToString(Math.Round(A, 1)) + " °";
												regenere();

											}
											// Reached after states 300 and 4000, and for any value
											// no branch matches, including 0; it ends the measure.
											StatusBarPanel1.Text = "";
											TypMesure = 0;
										}
									}
								}
							}
						}
					}
				}
			}
		}

		/// <summary>
		/// The release position goes to mouseX2/mouseY2 and is compared with mouseX1/mouseY1.
		/// checked makes an overflowing difference throw OverflowException.
		/// </summary>
		private void picturebox1_MouseUp(object sender, MouseEventArgs e)
		{
			Module1.mouseX2 = e.X;
			Module1.mouseY2 = e.Y;
			switch (e.Button) {
				// The middle button toggles zoom. With a zoom active it is cleared; otherwise a
				// drag narrower than rech pixels applies the fixed loupe zoom and a wider one
				// calls CreeZoomF. Nothing happens while Cadre is 1.
				case MouseButtons.Middle:
					if (Cadre == 1.0)
						return;
					if (zoomF != 0.0 | zoomF8 != 0.0)
						EffaceZoomF();
					else {
						if (Math.Abs(checked(Module1.mouseX2 - Module1.mouseX1)) < rech)
							CreeZoomF8();
						else
							CreeZoomF();
					}
					ZoomMid = "";
					break;
				// The right button pans by the drag; the left button does nothing here.
				case MouseButtons.Right:
					deplace();
					break;
				case MouseButtons.Left:
					break;
			}

		}

		/// <summary>
		/// Pans the current view's window by the drag: dividing pixel deltas by the pixels-per-unit
		/// ratio gives drawing units. X edges move opposite to the drag and Y edges move with it,
		/// since screen Y grows downward. For example, a 50 px drag to the right with rapixP = 0.5
		/// lowers XgmmP and XdmmP by 100. The width is unchanged, so rapix stays valid.
		/// </summary>
		private void deplace()
		{
			if (string.Compare(typdess, "PLAN", false) == 0) {
				XgmmP -= checked(Module1.mouseX2 - Module1.mouseX1) / rapixP;
				XdmmP -= checked(Module1.mouseX2 - Module1.mouseX1) / rapixP;
				YbmmP += checked(Module1.mouseY2 - Module1.mouseY1) / rapixP;
				YhmmP += checked(Module1.mouseY2 - Module1.mouseY1) / rapixP;
			}
			if (string.Compare(typdess, "QQ", false) == 0) {
				XgmmQ -= checked(Module1.mouseX2 - Module1.mouseX1) / rapixQ;
				XdmmQ -= checked(Module1.mouseX2 - Module1.mouseX1) / rapixQ;
				YbmmQ += checked(Module1.mouseY2 - Module1.mouseY1) / rapixQ;
				YhmmQ += checked(Module1.mouseY2 - Module1.mouseY1) / rapixQ;
			}
			if (string.Compare(typdess, "LONG", false) == 0) {
				XgmmL -= checked(Module1.mouseX2 - Module1.mouseX1) / rapixL;
				XdmmL -= checked(Module1.mouseX2 - Module1.mouseX1) / rapixL;
				YbmmL += checked(Module1.mouseY2 - Module1.mouseY1) / rapixL;
				YhmmL += checked(Module1.mouseY2 - Module1.mouseY1) / rapixL;
			}
			if (string.Compare(typdess, "TRANS", false) == 0) {
				XgmmT -= checked(Module1.mouseX2 - Module1.mouseX1) / rapixT;
				XdmmT -= checked(Module1.mouseX2 - Module1.mouseX1) / rapixT;
				YbmmT += checked(Module1.mouseY2 - Module1.mouseY1) / rapixT;
				YhmmT += checked(Module1.mouseY2 - Module1.mouseY1) / rapixT;
			}
			if (string.Compare(typdess, "3D", false) == 0) {
				XgmmS -= checked(Module1.mouseX2 - Module1.mouseX1) / rapixS;
				XdmmS -= checked(Module1.mouseX2 - Module1.mouseX1) / rapixS;
				YbmmS += checked(Module1.mouseY2 - Module1.mouseY1) / rapixS;
				YhmmS += checked(Module1.mouseY2 - Module1.mouseY1) / rapixS;
			}
			regenere();
		}

		/// <summary>
		/// Restores the saved window of the current view only and recomputes its ratio as Xtotpix
		/// over the window width. Zeroing zoomF and zoomF8 marks that no zoom is active, for the
		/// next middle click.
		/// </summary>
		private void EffaceZoomF()
		{
			if (string.Compare(typdess, "PLAN", false) == 0) {
				XgmmP = XgPsos;
				XdmmP = XdPsos;
				YbmmP = YbPsos;
				YhmmP = YhPsos;
				rapixP = Module1.Xtotpix / (XdmmP - XgmmP);
			}
			if (string.Compare(typdess, "QQ", false) == 0) {
				XgmmQ = XgQsos;
				XdmmQ = XdQsos;
				YbmmQ = YbQsos;
				YhmmQ = YhQsos;
				rapixQ = Module1.Xtotpix / (XdmmQ - XgmmQ);
			}
			if (string.Compare(typdess, "LONG", false) == 0) {
				XgmmL = XgLsos;
				XdmmL = XdLsos;
				YbmmL = YbLsos;
				YhmmL = YhLsos;
				rapixL = Module1.Xtotpix / (XdmmL - XgmmL);
			}
			if (string.Compare(typdess, "TRANS", false) == 0) {
				XgmmT = XgTsos;
				XdmmT = XdTsos;
				YbmmT = YbTsos;
				YhmmT = YhTsos;
				rapixT = Module1.Xtotpix / (XdmmT - XgmmT);
			}
			if (string.Compare(typdess, "3D", false) == 0) {
				XgmmS = XgSsos;
				XdmmS = XdSsos;
				YbmmS = YbSsos;
				YhmmS = YhSsos;
				rapixS = Module1.Xtotpix / (XdmmS - XgmmS);
			}

			zoomF = 0.0;
			zoomF8 = 0.0;

			regenere();


		}

		/// <summary>
		/// Zooms by Loupe around the midpoint of press and release. With zoomF8 = 1 − 1/Loupe, each
		/// edge keeps (1 − zoomF8) of its distance from the centre.
		/// </summary>
		private void CreeZoomF8()
		{
			zoomF8 = 1.0 - 1.0 / Loupe;

			// The windows of all five views are saved, so EffaceZoomF can restore whichever view
			// is current when the zoom is cleared.
			XgPsos = XgmmP;
			XdPsos = XdmmP;
			YbPsos = YbmmP;
			YhPsos = YhmmP;

			XgQsos = XgmmQ;
			XdQsos = XdmmQ;
			YbQsos = YbmmQ;
			YhQsos = YhmmQ;

			XgLsos = XgmmL;
			XdLsos = XdmmL;
			YbLsos = YbmmL;
			YhLsos = YhmmL;

			XgTsos = XgmmT;
			XdTsos = XdmmT;
			YbTsos = YbmmT;
			YhTsos = YhmmT;

			XgSsos = XgmmS;
			XdSsos = XdmmS;
			YbSsos = YbmmS;
			YhSsos = YhmmS;


			if (string.Compare(typdess, "PLAN", false) == 0) {
				XgPsos = XgmmP;
				XdPsos = XdmmP;
				YbPsos = YbmmP;
				YhPsos = YhmmP;

				// Converts the pixel midpoint to drawing coordinates: X is added to the left edge,
				// and Y is subtracted from the top edge because screen Y grows downward.
				XmilF = checked(Module1.mouseX1 + Module1.mouseX2) / 2.0 / rapixP + XgmmP;
				YmilF = -(checked(Module1.mouseY1 + Module1.mouseY2) / 2.0) / rapixP + YhmmP;
				Xmil = XmilF;
				Ymil = YmilF;
				// For example, Loupe = 4 gives zoomF8 = 0.75. With XgmmP = 0, XdmmP = 1000 and
				// Xmil = 400, the edges become 300 and 550, a width of 250, so rapixP grows
				// fourfold.
				XdmmP = Xmil + (XdmmP - Xmil) - (XdmmP - Xmil) * zoomF8;
				XgmmP = Xmil - (Xmil - XgmmP) + (Xmil - XgmmP) * zoomF8;
				YhmmP = Ymil + (YhmmP - Ymil) - (YhmmP - Ymil) * zoomF8;
				YbmmP = Ymil - (Ymil - YbmmP) + (Ymil - YbmmP) * zoomF8;
				rapixP = Module1.Xtotpix / (XdmmP - XgmmP);
			}
			if (string.Compare(typdess, "QQ", false) == 0) {
				XgQsos = XgmmQ;
				XdQsos = XdmmQ;
				YbQsos = YbmmQ;
				YhQsos = YhmmQ;

				XmilF = checked(Module1.mouseX1 + Module1.mouseX2) / 2.0 / rapixQ + XgmmQ;
				YmilF = -(checked(Module1.mouseY1 + Module1.mouseY2) / 2.0) / rapixQ + YhmmQ;
				Xmil = XmilF;
				Ymil = YmilF;
				XdmmQ = Xmil + (XdmmQ - Xmil) - (XdmmQ - Xmil) * zoomF8;
				XgmmQ = Xmil - (Xmil - XgmmQ) + (Xmil - XgmmQ) * zoomF8;
				YhmmQ = Ymil + (YhmmQ - Ymil) - (YhmmQ - Ymil) * zoomF8;
				YbmmQ = Ymil - (Ymil - YbmmQ) + (Ymil - YbmmQ) * zoomF8;
				rapixQ = Module1.Xtotpix / (XdmmQ - XgmmQ);
			}
			if (string.Compare(typdess, "LONG", false) == 0) {
				XgLsos = XgmmL;
				XdLsos = XdmmL;
				YbLsos = YbmmL;
				YhLsos = YhmmL;

				XmilF = checked(Module1.mouseX1 + Module1.mouseX2) / 2.0 / rapixL + XgmmL;
				YmilF = -(checked(Module1.mouseY1 + Module1.mouseY2) / 2.0) / rapixL + YhmmL;
				Xmil = XmilF;
				Ymil = YmilF;
				XdmmL = Xmil + (XdmmL - Xmil) - (XdmmL - Xmil) * zoomF8;
				XgmmL = Xmil - (Xmil - XgmmL) + (Xmil - XgmmL) * zoomF8;
				YhmmL = Ymil + (YhmmL - Ymil) - (YhmmL - Ymil) * zoomF8;
				YbmmL = Ymil - (Ymil - YbmmL) + (Ymil - YbmmL) * zoomF8;
				rapixL = Module1.Xtotpix / (XdmmL - XgmmL);
			}
			if (string.Compare(typdess, "TRANS", false) == 0) {
				XgTsos = XgmmT;
				XdTsos = XdmmT;
				YbTsos = YbmmT;
				YhTsos = YhmmT;

				XmilF = checked(Module1.mouseX1 + Module1.mouseX2) / 2.0 / rapixT + XgmmT;
				YmilF = -(checked(Module1.mouseY1 + Module1.mouseY2) / 2.0) / rapixT + YhmmT;
				Xmil = XmilF;
				Ymil = YmilF;
				XdmmT = Xmil + (XdmmT - Xmil) - (XdmmT - Xmil) * zoomF8;
				XgmmT = Xmil - (Xmil - XgmmT) + (Xmil - XgmmT) * zoomF8;
				YhmmT = Ymil + (YhmmT - Ymil) - (YhmmT - Ymil) * zoomF8;
				YbmmT = Ymil - (Ymil - YbmmT) + (Ymil - YbmmT) * zoomF8;
				rapixT = Module1.Xtotpix / (XdmmT - XgmmT);
			}
			if (string.Compare(typdess, "3D", false) == 0) {
				XgSsos = XgmmS;
				XdSsos = XdmmS;
				YbSsos = YbmmS;
				YhSsos = YhmmS;

				XmilF = checked(Module1.mouseX1 + Module1.mouseX2) / 2.0 / rapixS + XgmmS;
				YmilF = -(checked(Module1.mouseY1 + Module1.mouseY2) / 2.0) / rapixS + YhmmS;
				Xmil = XmilF;
				Ymil = YmilF;
				XdmmS = Xmil + (XdmmS - Xmil) - (XdmmS - Xmil) * zoomF8;
				XgmmS = Xmil - (Xmil - XgmmS) + (Xmil - XgmmS) * zoomF8;
				YhmmS = Ymil + (YhmmS - Ymil) - (YhmmS - Ymil) * zoomF8;
				YbmmS = Ymil - (Ymil - YbmmS) + (Ymil - YbmmS) * zoomF8;
				rapixS = Module1.Xtotpix / (XdmmS - XgmmS);
			}

			regenere();

		}



	}
}
