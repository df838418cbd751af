/*
 * Turns one 3D segment, held in Rx1..Rz2, into output for the current view. ligne first filters
 * the segment against the active slice. It then maps the segment's ends to pixels for the plan,
 * long, transverse, arbitrary-plane (QQ) or 3D view. Finally it writes the segment to the OpenGL
 * text stream, appends it to the 3D command list or DXF table, draws it, or queues it in LigneP,
 * and records its ends and midpoint in axy and axym. PointSurQQ supplies plane coordinates for the
 * QQ view and conversion3d2d the 2D position for the 3D view; both exchange values through shared
 * fields rather than parameters, so callers must set typdess, the R coordinates, colour, line type
 * and output flags before calling ligne.
 */
using System;
using System.Windows.Forms;
using System.IO;
using System.Drawing.Drawing2D;
using System.Drawing;
using System.Xml.XPath;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
	public partial class Form1 : Form
	{
		/// <summary>
		/// Ra2 and Ra1 are the two axonometric angles in degrees read by conversion3d2d; Ra3
		/// multiplies z there as a vertical scale.
		/// </summary>
		private double Ra2;
		private double Ra1;
		private double Ra3;
		/// <summary>
		/// Copies of the plane's first two defining points, kept by PointSurQQ because the x1..z3
		/// fields it feeds to Ht_triangle and Triangle_3d are overwritten on every pass of its
		/// loop.
		/// </summary>
		private double x1sos;
		private double y1sos;
		private double z1sos;
		private double x2sos;
		private double y2sos;
		private double z2sos;
		/// <summary>
		/// Projected second end from conversion3d2d, in view units before pixel scaling; the first
		/// end goes to x1pp/y1pp.
		/// </summary>
		private double x2pp;
		private double y2pp;
		/// <summary>
		/// Input point for PointSurQQ; ligne loads each segment end here in turn.
		/// </summary>
		private double QQrx0;
		private double QQry0;
		private double QQrz0;
		/// <summary>
		/// Position Perpendi_plan returns for the input point; QQy is measured from the axis foot
		/// to it.
		/// </summary>
		private double QQrx1;
		private double QQry1;
		private double QQrz1;
		/// <summary>
		/// Distance from the input point to QQrx1..QQrz1; compared with TrancheQQ to set HorsQQ.
		/// </summary>
		private double QQL;
		/// <summary>
		/// Signed plane coordinates produced by PointSurQQ; QQxA, QQxB, QQxC, QQyA and QQyB are the
		/// distances used to choose their signs.
		/// </summary>
		private double QQx;
		private double QQxA;
		private double QQxB;
		private double QQxC;
		private double QQy;
		private double QQyA;
		private double QQyB;
		private double TrancheQQ;
		/// <summary>
		/// 1.0 when the last point handled by PointSurQQ lay farther than TrancheQQ from QQrx1,
		/// else 0.0; HorsQQ1 and HorsQQ2 keep the flag for each end.
		/// </summary>
		private double HorsQQ;
		private double HorsQQ1;
		private double HorsQQ2;
		/// <summary>
		/// 0 on the first pass of PointSurQQ's axis loop and 1 on the retry with the axis reversed,
		/// so the loop runs at most twice.
		/// </summary>
		private int Passage;
		/// <summary>
		/// Result slots written by Perpendi_plan and Ht_triangle.
		/// </summary>
		private double Xx;
		private double Yy;
		private double Zz;
		/// <summary>
		/// Diameter of the end circles drawn for Style1Cote, before zoom scaling.
		/// </summary>
		private int TailleS1;
		/// <summary>
		/// Colour and line type last written into Cob3D, so "pe" and "li" commands appear only when
		/// they change.
		/// </summary>
		private int CoulO3D;
		private int TyliO3D;
		private int rapiLP;
		private int rapiLP2;
		/// <summary>
		/// 3D command buffer: each command fills six consecutive slots (code, four values, empty
		/// separator). Nli3D is the last filled slot, so the next command starts at Nli3D + 1.
		/// </summary>
		private string[] Cob3D;
		private int Nli3D;
		/// <summary>
		/// When whOK is 1 and pasWH is 0, a "wh" command numbered Nwh + 1 follows each "mo" and
		/// "dr", and Nwh counts them.
		/// </summary>
		private int whOK;
		private int Nwh;
		private int pasWH;
		/// <summary>
		/// Itisbarre marks the segment as part of a bar; Itisbarre2 decides whether its axym row
		/// stores Npex or i1.
		/// </summary>
		private int Itisbarre;
		private int Itisbarre2;
		private int PointSecond;
		private int PasSelLig;
		private int ItisCALEPI;
		/// <summary>
		/// Coordinates handed to ConiqueSR1 for the conique projection.
		/// </summary>
		private double Wxco;
		private double Wyco;
		private double Wzco;

		/// <summary>
		/// Only the block for the matching typdess sets x1p..y2p, so any other value leaves the
		/// pixel fields from the previous call. Every early return also leaves axy and axym
		/// untouched.
		/// </summary>
		private void ligne()
		{
			// versAxy skips all drawing and export and goes straight to the axy record (3D
			// second-point pass); versAxym skips straight to the bar row in axym.
			bool versAxy = false;
			bool versAxym = false;
			if (Operators.CompareString(typdess, "PLAN", false) == 0)
			{
				// For extruded bars the segment is dropped when Pex column 20 is below Niveaub or
				// column 17 above Niveauh. Other segments need both ends' z strictly between the
				// bounds, so an end lying exactly on a bound is dropped.
				bool trancheActive = DesacTranche == 0 && TrancheV == 1;
				if (trancheActive)
				{
					bool barreExtrudee = Itisbarre == 1 && Pex[Npex, 1] == 1.0;
					if (barreExtrudee)
					{
						bool horsTranche = Pex[Npex, 20] < (double)Niveaub || Pex[Npex, 17] > (double)Niveauh;
						if (horsTranche)
						{
							return;
						}
					}
					else
					{
						bool dansTranche = Rz1 < (double)Niveauh && Rz1 > (double)Niveaub && Rz2 < (double)Niveauh && Rz2 > (double)Niveaub;
						if (!dansTranche)
						{
							return;
						}
					}
				}
				// Shifts the origin so the left edge XgmmP lands at pixel 0 and flips y because
				// screen y grows downward. Example: XgmmP 100, rapixP 2, Rx1 150 gives x1p = -200
				// + 300 = 100; YhmmP 500, Ry1 450 gives y1p = 1000 - 900 = 100.
				this.Xgpix = -this.XgmmP * this.rapixP;
				this.Yhpix = this.YhmmP * this.rapixP;
				this.x1p = checked((int)Math.Round(this.Xgpix + this.Rx1 * this.rapixP));
				this.y1p = checked((int)Math.Round(this.Yhpix - this.Ry1 * this.rapixP));
				this.x2p = checked((int)Math.Round(this.Xgpix + this.Rx2 * this.rapixP));
				this.y2p = checked((int)Math.Round(this.Yhpix - this.Ry2 * this.rapixP));
			}
			bool estQQ = Operators.CompareString(typdess, "QQ", false) == 0;
			if (estQQ)
			{
				this.Xgpix = -this.XgmmQ * this.rapixQ;
				this.Yhpix = this.YhmmQ * this.rapixQ;
				// Grid lines and dimensions are already in plane coordinates and skip projection.
				bool traceDirect = this.LigneGrille == 1 || this.ItIsCote == 1;
				if (traceDirect)
				{
					try
					{
						// The checked casts throw OverflowException when a point maps outside int
						// range, and the segment is then skipped.
						this.x1p = checked((int)Math.Round(this.Xgpix + this.Rx1 * this.rapixQ));
						this.y1p = checked((int)Math.Round(this.Yhpix - this.Ry1 * this.rapixQ));
						this.x2p = checked((int)Math.Round(this.Xgpix + this.Rx2 * this.rapixQ));
						this.y2p = checked((int)Math.Round(this.Yhpix - this.Ry2 * this.rapixQ));
					}
					catch (Exception ex)
					{
						ProjectData.SetProjectError(ex);
						ProjectData.ClearProjectError();
						return;
					}
				}
				else
				{
					// Each end is converted to plane coordinates, which overwrite Rx and Ry. Every
					// later output for this segment (OpenGL, Cob3D, DXF, axy) therefore uses plane
					// coordinates, while Rz keeps the original height.
					this.QQrx0 = this.Rx1;
					this.QQry0 = this.Ry1;
					this.QQrz0 = this.Rz1;
					this.PointSurQQ();
					this.Rx1 = this.QQx;
					this.Ry1 = this.QQy;
					this.HorsQQ1 = this.HorsQQ;
					this.QQrx0 = this.Rx2;
					this.QQry0 = this.Ry2;
					this.QQrz0 = this.Rz2;
					this.PointSurQQ();
					this.Rx2 = this.QQx;
					this.Ry2 = this.QQy;
					this.HorsQQ2 = this.HorsQQ;
					// If either end lies beyond TrancheQQ, the whole segment is dropped.
					bool horsPlan = this.HorsQQ1 == 1.0 || this.HorsQQ2 == 1.0;
					if (horsPlan)
					{
						return;
					}
					try
					{
						this.x1p = checked((int)Math.Round(this.Xgpix + this.Rx1 * this.rapixQ));
						this.y1p = checked((int)Math.Round(this.Yhpix - this.Ry1 * this.rapixQ));
						this.x2p = checked((int)Math.Round(this.Xgpix + this.Rx2 * this.rapixQ));
						this.y2p = checked((int)Math.Round(this.Yhpix - this.Ry2 * this.rapixQ));
					}
					catch (Exception ex)
					{
						ProjectData.SetProjectError(ex);
						ProjectData.ClearProjectError();
						return;
					}
				}
			}
			bool estLong = Operators.CompareString(typdess, "LONG", false) == 0;
			if (estLong)
			{
				// Long view: x across, z up; the slice keeps segments whose ends both have y
				// strictly between Longbas and Longhaut.
				bool trancheActive = DesacTranche == 0 && TrancheH == 1;
				if (trancheActive)
				{
					bool dansTranche = Ry1 < Longhaut && Ry1 > Longbas && Ry2 < Longhaut && Ry2 > Longbas;
					if (!dansTranche)
					{
						return;
					}
				}
				this.Xgpix = -this.XgmmL * this.rapixL;
				this.Yhpix = this.YhmmL * this.rapixL;
				this.x1p = checked((int)Math.Round(this.Xgpix + this.Rx1 * this.rapixL));
				this.y1p = checked((int)Math.Round(this.Yhpix - this.Rz1 * this.rapixL));
				this.x2p = checked((int)Math.Round(this.Xgpix + this.Rx2 * this.rapixL));
				this.y2p = checked((int)Math.Round(this.Yhpix - this.Rz2 * this.rapixL));
			}
			bool estTrans = Operators.CompareString(typdess, "TRANS", false) == 0;
			if (estTrans)
			{
				// Transverse view: y across, z up; the slice tests x between Largau and Lardroi.
				bool trancheActive = DesacTranche == 0 && TrancheT == 1;
				if (trancheActive)
				{
					bool dansTranche = Rx1 < Lardroi && Rx1 > Largau && Rx2 < Lardroi && Rx2 > Largau;
					if (!dansTranche)
					{
						return;
					}
				}
				this.Xgpix = -this.XgmmT * this.rapixT;
				this.Yhpix = this.YhmmT * this.rapixT;
				this.x1p = checked((int)Math.Round(this.Xgpix + this.Ry1 * this.rapixT));
				this.y1p = checked((int)Math.Round(this.Yhpix - this.Rz1 * this.rapixT));
				this.x2p = checked((int)Math.Round(this.Xgpix + this.Ry2 * this.rapixT));
				this.y2p = checked((int)Math.Round(this.Yhpix - this.Rz2 * this.rapixT));
			}
			bool est3D = Operators.CompareString(typdess, "3D", false) == 0;
			if (est3D)
			{
				// In 3D every enabled slice is tested in turn, so a segment must pass all of them.
				bool tranchesActives = DesacTranche == 0;
				if (tranchesActives)
				{
					bool trancheVerticale = TrancheV3D == 1;
					if (trancheVerticale)
					{
						bool dansTranche = Rz1 < Niveauh3D && Rz1 > Niveaub3D && Rz2 < Niveauh3D && Rz2 > Niveaub3D;
						if (!dansTranche)
						{
							return;
						}
					}
					bool trancheHorizontale = TrancheH3D == 1;
					if (trancheHorizontale)
					{
						bool dansTranche = Ry1 < Longhaut3D && Ry1 > Longbas3D && Ry2 < Longhaut3D && Ry2 > Longbas3D;
						if (!dansTranche)
						{
							return;
						}
					}
					bool trancheTransversale = TrancheT3D == 1;
					if (trancheTransversale)
					{
						bool dansTranche = Rx1 < Lardroi3D && Rx1 > Largau3D && Rx2 < Lardroi3D && Rx2 > Largau3D;
						if (!dansTranche)
						{
							return;
						}
					}
				}
				this.Xgpix = -this.XgmmS * this.rapixS;
				this.Yhpix = this.YhmmS * this.rapixS;
				// conversion3d2d fills x1pp..y2pp, which are then scaled by rapixS like a flat
				// view.
				this.conversion3d2d();
				try
				{
					this.x1p = checked((int)Math.Round(this.Xgpix + this.x1pp * this.rapixS));
					this.y1p = checked((int)Math.Round(this.Yhpix - this.y1pp * this.rapixS));
					this.x2p = checked((int)Math.Round(this.Xgpix + this.x2pp * this.rapixS));
					this.y2p = checked((int)Math.Round(this.Yhpix - this.y2pp * this.rapixS));
				}
				catch (Exception ex)
				{
					ProjectData.SetProjectError(ex);
					ProjectData.ClearProjectError();
				}
				// On the second-point pass only the axy rows are written.
				bool secondPoint = this.PointSecond == 1;
				if (secondPoint)
				{
					versAxy = true;
				}
			}
			if (!versAxy)
			{
				// OpenGL record: "5", rb1..rb3, type and width, then both ends shifted by
				// opx/opy/opz and written in the order -x, z, y. The shift changes Rx1..Rz2 in
				// place.
				bool exportOpengl = this.Opgl != 0;
				if (exportOpengl)
				{
					Rx1 = Rx1 - opx;
					Ry1 = Ry1 - opy;
					Rz1 = Rz1 - opz;
					Rx2 = Rx2 - opx;
					Ry2 = Ry2 - opy;
					Rz2 = Rz2 - opz;
					poutxt.WriteLine("5");
					poutxt.WriteLine(rb1);
					poutxt.WriteLine(rb2);
					poutxt.WriteLine(rb3);
					poutxt.WriteLine(TypeLigne);
					poutxt.WriteLine(EpLigne);
					poutxt.WriteLine(-Rx1);
					poutxt.WriteLine(Rz1);
					poutxt.WriteLine(Ry1);
					poutxt.WriteLine(-Rx2);
					poutxt.WriteLine(Rz2);
					poutxt.WriteLine(Ry2);
					return;
				}
				// Dimensions are not output in the 3D view.
				bool coteEn3D = this.ItIsCote == 1 && Operators.CompareString(typdess, "3D", false) == 0;
				if (coteEn3D)
				{
					return;
				}
				// Imprime 0 renders or exports immediately; any other value queues the line in
				// LigneP or records a bar for selection.
				bool affichage = this.Imprime == 0.0;
				if (affichage)
				{
					bool creationObjet3D = this.CreeOb3D == 1;
					if (creationObjet3D)
					{
						// Emits an optional "pe" with the colour, an optional "li" (1 for type 1,
						// 8 otherwise), then "mo" to the start and "dr" to the end, rounded to
						// three decimals. Example: from Nli3D 0 with both colour and type changed,
						// the commands fill slots 1-6, 7-12, 13-18 and 19-24, leaving Nli3D at 24.
						bool changeCouleur = this.CoulO3D != this.coul;
						if (changeCouleur)
						{
							this.CoulO3D = this.coul;
							this.Cob3D[this.Nli3D + 1] = "pe";
							this.Cob3D[this.Nli3D + 2] = Conversions.ToString(0);
							this.Cob3D[this.Nli3D + 3] = Conversions.ToString(0);
							this.Cob3D[this.Nli3D + 4] = Conversions.ToString(0);
							this.Cob3D[this.Nli3D + 5] = Conversions.ToString(this.CoulO3D);
							this.Cob3D[this.Nli3D + 6] = "";
							this.Nli3D += 6;
						}
						bool changeTypeLigne = this.TyliO3D != this.TypeLigne;
						if (changeTypeLigne)
						{
							this.TyliO3D = checked((int)Math.Round(this.TypeLigne));
							this.Cob3D[this.Nli3D + 1] = "li";
							this.Cob3D[this.Nli3D + 2] = Conversions.ToString(0);
							this.Cob3D[this.Nli3D + 3] = Conversions.ToString(0);
							this.Cob3D[this.Nli3D + 4] = Conversions.ToString(0);
							bool ligneContinue = this.TyliO3D == 1;
							if (ligneContinue)
							{
								this.Cob3D[this.Nli3D + 5] = Conversions.ToString(1);
							}
							else
							{
								this.Cob3D[this.Nli3D + 5] = Conversions.ToString(8);
							}
							this.Cob3D[this.Nli3D + 6] = "";
							this.Nli3D += 6;
						}
						this.Cob3D[this.Nli3D + 1] = "mo";
						this.Cob3D[this.Nli3D + 2] = Conversions.ToString(Math.Round(this.Rx1, 3));
						this.Cob3D[this.Nli3D + 3] = Conversions.ToString(Math.Round(this.Ry1, 3));
						this.Cob3D[this.Nli3D + 4] = Conversions.ToString(Math.Round(this.Rz1, 3));
						this.Cob3D[this.Nli3D + 5] = Conversions.ToString(0);
						this.Cob3D[this.Nli3D + 6] = "";
						this.Nli3D += 6;
						bool ajoutWh = this.whOK == 1 && this.pasWH == 0;
						if (ajoutWh)
						{
							this.Cob3D[this.Nli3D + 1] = "wh";
							this.Cob3D[this.Nli3D + 2] = Conversions.ToString(this.Nwh + 1);
							this.Cob3D[this.Nli3D + 3] = Conversions.ToString(0);
							this.Cob3D[this.Nli3D + 4] = Conversions.ToString(0);
							this.Cob3D[this.Nli3D + 5] = Conversions.ToString(0);
							this.Cob3D[this.Nli3D + 6] = "";
							this.Nwh++;
							this.Nli3D += 6;
						}
						this.Cob3D[this.Nli3D + 1] = "dr";
						this.Cob3D[this.Nli3D + 2] = Conversions.ToString(Math.Round(this.Rx2, 3));
						this.Cob3D[this.Nli3D + 3] = Conversions.ToString(Math.Round(this.Ry2, 3));
						this.Cob3D[this.Nli3D + 4] = Conversions.ToString(Math.Round(this.Rz2, 3));
						this.Cob3D[this.Nli3D + 5] = Conversions.ToString(0);
						this.Cob3D[this.Nli3D + 6] = "";
						this.Nli3D += 6;
						ajoutWh = this.whOK == 1 && this.pasWH == 0;
						if (ajoutWh)
						{
							this.Cob3D[this.Nli3D + 1] = "wh";
							this.Cob3D[this.Nli3D + 2] = Conversions.ToString(this.Nwh + 1);
							this.Cob3D[this.Nli3D + 3] = Conversions.ToString(0);
							this.Cob3D[this.Nli3D + 4] = Conversions.ToString(0);
							this.Cob3D[this.Nli3D + 5] = Conversions.ToString(0);
							this.Cob3D[this.Nli3D + 6] = "";
							this.Nwh++;
							this.Nli3D += 6;
						}
						// The 3D command path neither draws nor records axy.
						return;
					}
					bool exportDxf = this.expDXF == 1;
					if (exportDxf)
					{
						// Calepin lines are left out of DXF export.
						bool estCalepin = this.ItisCALEPI == 1;
						if (estCalepin)
						{
							return;
						}
						// TypeLigne values 1, 2 and 3 set the DXF linetype name and pattern scale;
						// any other value keeps lignedo and pas from the previous call.
						bool typeContinu = this.TypeLigne == 1.0;
						if (typeContinu)
						{
							this.lignedo = "CONTINU";
							this.pas = "0.75";
						}
						bool typeAxe = this.TypeLigne == 2.0;
						if (typeAxe)
						{
							this.lignedo = "AXE";
							this.pas = "6";
						}
						bool typeCache = this.TypeLigne == 3.0;
						if (typeCache)
						{
							this.lignedo = "CACHé";
							this.pas = "3";
						}
						// Pdxf1 is pre-incremented, so it indexes the last row written. Column 63
						// holds the entity kind (1 here, 5 for the end circles below), columns 1-6
						// both ends, 7 the colour, and 8-9 the linetype and scale.
						this.Pdxf1++;
						this.Pdxf[this.Pdxf1, 63] = Conversions.ToString(1);
						this.Pdxf[this.Pdxf1, 1] = Conversions.ToString(this.Rx1);
						this.Pdxf[this.Pdxf1, 2] = Conversions.ToString(this.Ry1);
						this.Pdxf[this.Pdxf1, 3] = Conversions.ToString(this.Rz1);
						this.Pdxf[this.Pdxf1, 4] = Conversions.ToString(this.Rx2);
						this.Pdxf[this.Pdxf1, 5] = Conversions.ToString(this.Ry2);
						this.Pdxf[this.Pdxf1, 6] = Conversions.ToString(this.Rz2);
						this.Pdxf[this.Pdxf1, 7] = Conversions.ToString(this.coul);
						this.Pdxf[this.Pdxf1, 8] = this.lignedo;
						this.Pdxf[this.Pdxf1, 9] = this.pas;
						bool styleCote = this.Style1Cote == 1;
						if (styleCote)
						{
							// Each end gets a kind-5 row with its point and TailleS1 in column 6,
							// always continuous.
							this.lignedo = "CONTINU";
							this.pas = "0.75";
							this.Pdxf1++;
							this.Pdxf[this.Pdxf1, 63] = Conversions.ToString(5);
							this.Pdxf[this.Pdxf1, 1] = Conversions.ToString(this.Rx1);
							this.Pdxf[this.Pdxf1, 2] = Conversions.ToString(this.Ry1);
							this.Pdxf[this.Pdxf1, 3] = Conversions.ToString(this.Rz1);
							this.Pdxf[this.Pdxf1, 6] = Conversions.ToString(this.TailleS1);
							this.Pdxf[this.Pdxf1, 7] = Conversions.ToString(this.coul);
							this.Pdxf[this.Pdxf1, 8] = this.lignedo;
							this.Pdxf[this.Pdxf1, 9] = this.pas;
							this.Pdxf1++;
							this.Pdxf[this.Pdxf1, 63] = Conversions.ToString(5);
							this.Pdxf[this.Pdxf1, 1] = Conversions.ToString(this.Rx2);
							this.Pdxf[this.Pdxf1, 2] = Conversions.ToString(this.Ry2);
							this.Pdxf[this.Pdxf1, 3] = Conversions.ToString(this.Rz2);
							this.Pdxf[this.Pdxf1, 6] = Conversions.ToString(this.TailleS1);
							this.Pdxf[this.Pdxf1, 7] = Conversions.ToString(this.coul);
							this.Pdxf[this.Pdxf1, 8] = this.lignedo;
							this.Pdxf[this.Pdxf1, 9] = this.pas;
						}
						return;
					}
					else
					{
						// rapiLP2 draws the line one pixel longer in x at each end and draws bars
						// too; on the normal path bars and calepin lines are not drawn.
						bool traceRapide = this.rapiLP2 == 1;
						if (traceRapide)
						{
							this.graph.DrawLine(this.myPen, this.x1p - 1, this.y1p, this.x2p + 1, this.y2p);
						}
						else
						{
							bool pasBarre = this.Itisbarre != 1;
							if (pasBarre)
							{
								bool estCalepin = this.ItisCALEPI == 1;
								if (estCalepin)
								{
									return;
								}
								this.graph.DrawLine(this.myPen, this.x1p, this.y1p, this.x2p, this.y2p);
							}
						}
						bool styleCote = this.Style1Cote == 1;
						if (styleCote)
						{
							// ZoomTxt is Xtotmm divided by the visible width of the current view,
							// so the circle size follows the zoom.
							bool vuePlan = Operators.CompareString(this.typdess, "PLAN", false) == 0;
							if (vuePlan)
							{
								this.ZoomTxt = this.Xtotmm / (this.XdmmP - this.XgmmP);
							}
							bool vueLong = Operators.CompareString(this.typdess, "LONG", false) == 0;
							if (vueLong)
							{
								this.ZoomTxt = this.Xtotmm / (this.XdmmL - this.XgmmL);
							}
							bool vueTrans = Operators.CompareString(this.typdess, "TRANS", false) == 0;
							if (vueTrans)
							{
								this.ZoomTxt = this.Xtotmm / (this.XdmmT - this.XgmmT);
							}
							bool vue3D = Operators.CompareString(this.typdess, "3D", false) == 0;
							if (vue3D)
							{
								this.ZoomTxt = this.Xtotmm / (this.XdmmS - this.XgmmS);
							}
							bool vueQQ = Operators.CompareString(this.typdess, "QQ", false) == 0;
							if (vueQQ)
							{
								this.ZoomTxt = this.Xtotmm / (this.XdmmQ - this.XgmmQ);
							}
							this.TailleS10 = this.TailleS1;
							// Example: TailleS1 4, ZoomTxt 2, ZoomTxt2 1, RatioBase 1.5 gives
							// TailleS10 12 and a box starting at x1p - 6. The offsets are computed
							// before TailleS10 is raised to at least 1.
							this.TailleS10 = checked((int)Math.Round(this.TailleS10 * this.ZoomTxt * this.ZoomTxt2 * this.RatioBase));
							this.xp = checked((int)Math.Round(this.x1p - (double)this.TailleS10 / 2.0));
							this.yp = checked((int)Math.Round(this.y1p - (double)this.TailleS10 / 2.0));
							bool tropPetit = this.TailleS10 < 1;
							if (tropPetit)
							{
								this.TailleS10 = 1;
							}
							this.graph.DrawArc(this.myPen, this.xp, this.yp, this.TailleS10, this.TailleS10, 0, 360);
							this.xp = checked((int)Math.Round(this.x2p - (double)this.TailleS10 / 2.0));
							this.yp = checked((int)Math.Round(this.y2p - (double)this.TailleS10 / 2.0));
							this.graph.DrawArc(this.myPen, this.xp, this.yp, this.TailleS10, this.TailleS10, 0, 360);
						}
					}
				}
				else
				{
					// In queued mode, colour 0 lines are dropped.
					bool sansCouleur = this.coul == 0;
					if (sansCouleur)
					{
						return;
					}
					bool estBarre = this.Itisbarre == 1;
					if (estBarre)
					{
						// Bars register for selection only on the first-point pass and skip all
						// other output.
						bool premierPoint = this.PointSecond == 0;
						if (!premierPoint)
						{
							return;
						}
						versAxym = true;
					}
					else
					{
						// Non-bar lines go to LigneP row LigneP1 + 1: colour, pixel ends, type,
						// width and style, plus ItisTOL in column 9 only when it is nonzero.
						// Calepin lines are not queued, and ligne ends here either way.
						bool estCalepin = this.ItisCALEPI == 1;
						if (!estCalepin)
						{
							this.LigneP1 += 1.0;
							this.LigneP[(int)Math.Round(this.LigneP1), 1] = (double)this.coul;
							this.LigneP[(int)Math.Round(this.LigneP1), 2] = (double)this.x1p;
							this.LigneP[(int)Math.Round(this.LigneP1), 3] = (double)this.y1p;
							this.LigneP[(int)Math.Round(this.LigneP1), 4] = (double)this.x2p;
							this.LigneP[(int)Math.Round(this.LigneP1), 5] = (double)this.y2p;
							this.LigneP[(int)Math.Round(this.LigneP1), 6] = (double)this.TypeLigne;
							this.LigneP[(int)Math.Round(this.LigneP1), 7] = (double)this.EpLigne;
							this.LigneP[(int)Math.Round(this.LigneP1), 8] = (double)this.Style1Cote;
							bool tolerance = this.ItisTOL != 0;
							if (tolerance)
							{
								this.LigneP[(int)Math.Round(this.LigneP1), 9] = (double)this.ItisTOL;
							}
							return;
						}
						return;
					}
				}
				if (!versAxym)
				{
					// On the drawing path, AxyCe 1, or rapiLP without rapiLP2, stops before the
					// selection records.
					bool centre = this.AxyCe == 1.0;
					if (centre)
					{
						return;
					}
					bool rapide = this.rapiLP == 1;
					if (rapide)
					{
						bool sansTrace = this.rapiLP2 == 0;
						if (sansTrace)
						{
							return;
						}
					}
				}
			}
			if (!versAxym)
			{
				// Two axy rows per segment, one per end: pixel position, world position (plane
				// coordinates in QQ), i1 and 0; axy1 is left on the second row.
				this.axy1++;
				this.axy[this.axy1, 1] = (double)this.x1p;
				this.axy[this.axy1, 2] = (double)this.y1p;
				this.axy[this.axy1, 3] = this.Rx1;
				this.axy[this.axy1, 4] = this.Ry1;
				this.axy[this.axy1, 5] = this.Rz1;
				this.axy[this.axy1, 6] = (double)this.i1;
				this.axy[this.axy1, 7] = 0.0;
				this.axy1++;
				this.axy[this.axy1, 1] = (double)this.x2p;
				this.axy[this.axy1, 2] = (double)this.y2p;
				this.axy[this.axy1, 3] = this.Rx2;
				this.axy[this.axy1, 4] = this.Ry2;
				this.axy[this.axy1, 5] = this.Rz2;
				this.axy[this.axy1, 6] = (double)this.i1;
				this.axy[this.axy1, 7] = 0.0;
				bool secondPoint = this.PointSecond == 1;
				if (secondPoint)
				{
					return;
				}
				// No axym row is added on the second-point pass, when No is nonzero, or in rapiLP
				// mode.
				bool sansSelection = this.No != 0;
				if (sansSelection)
				{
					return;
				}
				bool rapide = this.rapiLP == 1;
				if (rapide)
				{
					return;
				}
			}
			bool barre = this.Itisbarre == 1;
			if (barre)
			{
				// The bar row stores the pixel midpoint, the tag 996 in column 3 in place of a
				// world coordinate, and the start pixel in columns 7-8.
				this.axy1m++;
				this.axym[this.axy1m, 1] = ((double)this.x1p + (double)this.x2p) / 2.0;
				this.axym[this.axy1m, 2] = ((double)this.y1p + (double)this.y2p) / 2.0;
				this.axym[this.axy1m, 3] = 996.0;
				this.axym[this.axy1m, 4] = 0.0;
				this.axym[this.axy1m, 5] = 0.0;
				bool barre2 = this.Itisbarre2 == 1;
				if (barre2)
				{
					this.axym[this.axy1m, 6] = (double)this.Npex;
				}
				else
				{
					this.axym[this.axy1m, 6] = (double)this.i1;
				}
				this.axym[this.axy1m, 7] = (double)this.x1p;
				this.axym[this.axy1m, 8] = (double)this.y1p;
				return;
			}
			// Other lines store the pixel and world midpoints unless PasSelLig is 1.
			bool pasSelection = this.PasSelLig == 1;
			if (!pasSelection)
			{
				this.axy1m++;
				this.axym[this.axy1m, 1] = ((double)this.x1p + (double)this.x2p) / 2.0;
				this.axym[this.axy1m, 2] = ((double)this.y1p + (double)this.y2p) / 2.0;
				this.axym[this.axy1m, 3] = (this.Rx1 + this.Rx2) / 2.0;
				this.axym[this.axy1m, 4] = (this.Ry1 + this.Ry2) / 2.0;
				this.axym[this.axy1m, 5] = (this.Rz1 + this.Rz2) / 2.0;
				this.axym[this.axy1m, 6] = (double)this.i1;
			}
		}

		/// <summary>
		/// Converts point QQrx0..QQrz0 to coordinates in the plane through QQ1, QQ2 and QQ3. QQx
		/// runs along the line QQ1-QQ2 measured from QQ1, QQy runs across it, and HorsQQ flags
		/// points farther than TrancheQQ. Perpendi_plan, Ht_triangle and Triangle_3d are fed only
		/// through shared fields (x1..z5, Xx..Zz, A), so the order of the assignments before each
		/// call matters.
		/// </summary>
		private void PointSurQQ()
		{
			this.x3 = this.QQ1x;
			this.y3 = this.QQ1y;
			this.z3 = this.QQ1z;
			this.x4 = this.QQ2x;
			this.y4 = this.QQ2y;
			this.z4 = this.QQ2z;
			this.x5 = this.QQ3x;
			this.y5 = this.QQ3y;
			this.z5 = this.QQ3z;
			this.x1 = this.QQrx0;
			this.y1 = this.QQry0;
			this.z1 = this.QQrz0;
			this.Perpendi_plan();
			this.QQrx1 = this.Xx;
			this.QQry1 = this.Yy;
			this.QQrz1 = this.Zz;
			this.QQL = Math.Sqrt(Math.Pow(this.QQrx1 - this.QQrx0, 2.0) + Math.Pow(this.QQry1 - this.QQry0, 2.0) + Math.Pow(this.QQrz1 - this.QQrz0, 2.0));
			this.HorsQQ = 0.0;
			bool condition = this.QQL > this.TrancheQQ;
			if (condition)
			{
				this.HorsQQ = 1.0;
			}
			this.x1 = this.QQ1x;
			this.y1 = this.QQ1y;
			this.z1 = this.QQ1z;
			this.x2 = this.QQ2x;
			this.y2 = this.QQ2y;
			this.z2 = this.QQ2z;
			this.x1sos = this.x1;
			this.y1sos = this.y1;
			this.z1sos = this.z1;
			this.x2sos = this.x2;
			this.y2sos = this.y2;
			this.z2sos = this.z2;
			this.Passage = 0;
			// Ht_triangle gets the axis in x1..z2 and the plane point in x3..z3 and returns a
			// candidate foot in Xx..Zz. The candidate is accepted when Triangle_3d gives an angle
			// A that rounds to 90.0; otherwise the axis is reversed and tried once more, and the
			// second result is kept either way.
			for (;;)
			{
				this.x3 = this.QQrx1;
				this.y3 = this.QQry1;
				this.z3 = this.QQrz1;
				this.Ht_triangle();
				this.x1 = this.x3;
				this.y1 = this.y3;
				this.z1 = this.z3;
				this.x2 = this.Xx;
				this.y2 = this.Yy;
				this.z2 = this.Zz;
				// The third vertex is QQ1 unless the candidate shares any coordinate with it, in
				// which case QQ2 is used.
				condition = this.x1sos != this.Xx && this.y1sos != this.Yy && this.z1sos != this.Zz;
				if (condition)
				{
					this.x3 = this.x1sos;
					this.y3 = this.y1sos;
					this.z3 = this.z1sos;
				}
				else
				{
					this.x3 = this.x2sos;
					this.y3 = this.y2sos;
					this.z3 = this.z2sos;
				}
				this.Triangle_3d();
				this.A = Math.Abs(this.A);
				condition = Math.Round(this.A, 1) == 90.0;
				if (condition)
				{
					break;
				}
				condition = this.Passage == 1;
				if (condition)
				{
					break;
				}
				this.x1 = this.x2sos;
				this.y1 = this.y2sos;
				this.z1 = this.z2sos;
				this.x2 = this.x1sos;
				this.y2 = this.y1sos;
				this.z2 = this.z1sos;
				this.Passage = 1;
			}
			// The foot's distance from QQ1 becomes QQx, negative only when it lies outside the
			// QQ1-QQ2 span on QQ1's side. Example: QQ1 at 0, QQ2 at 10 on the axis, foot at -3
			// gives QQxA 3, QQxB 13, QQxC 10, so QQx = -3. A foot at 13 gives +13 and a foot at 4
			// gives +4.
			this.QQxA = Math.Sqrt(Math.Pow(this.Xx - this.QQ1x, 2.0) + Math.Pow(this.Yy - this.QQ1y, 2.0) + Math.Pow(this.Zz - this.QQ1z, 2.0));
			this.QQxB = Math.Sqrt(Math.Pow(this.Xx - this.QQ2x, 2.0) + Math.Pow(this.Yy - this.QQ2y, 2.0) + Math.Pow(this.Zz - this.QQ2z, 2.0));
			this.QQxC = Math.Sqrt(Math.Pow(this.QQ1x - this.QQ2x, 2.0) + Math.Pow(this.QQ1y - this.QQ2y, 2.0) + Math.Pow(this.QQ1z - this.QQ2z, 2.0));
			this.QQx = this.QQxA;
			bool entreLesPoints = this.QQxA < this.QQxC && this.QQxB < this.QQxC;
			if (entreLesPoints)
			{
				this.QQx = this.QQxA;
			}
			else
			{
				bool coteNegatif = this.QQxB > this.QQxA;
				if (coteNegatif)
				{
					this.QQx = -this.QQxA;
				}
			}
			// QQy is negative when the plane point is farther from QQ3 than the foot is. Example:
			// foot at origin, QQ3 at (0,5), point at (0,-2) gives QQyA 7 > QQyB 5, so QQy = -2; a
			// point at (0,2) gives 3 < 5, so QQy = +2.
			this.QQyA = Math.Sqrt(Math.Pow(this.QQ3x - this.QQrx1, 2.0) + Math.Pow(this.QQ3y - this.QQry1, 2.0) + Math.Pow(this.QQ3z - this.QQrz1, 2.0));
			this.QQyB = Math.Sqrt(Math.Pow(this.Xx - this.QQ3x, 2.0) + Math.Pow(this.Yy - this.QQ3y, 2.0) + Math.Pow(this.Zz - this.QQ3z, 2.0));
			bool ordonneeNegative = this.QQyA > this.QQyB;
			if (ordonneeNegative)
			{
				this.QQy = -Math.Sqrt(Math.Pow(this.Xx - this.QQrx1, 2.0) + Math.Pow(this.Yy - this.QQry1, 2.0) + Math.Pow(this.Zz - this.QQrz1, 2.0));
			}
			else
			{
				this.QQy = Math.Sqrt(Math.Pow(this.Xx - this.QQrx1, 2.0) + Math.Pow(this.Yy - this.QQry1, 2.0) + Math.Pow(this.Zz - this.QQrz1, 2.0));
			}
		}

		/// <summary>
		/// With conique 0, both ends get the axonometric formula from Ra1, Ra2 and Ra3; otherwise
		/// each end goes through ConiqueSR1, which returns its result in x and y.
		/// </summary>
		private void conversion3d2d()
		{
			bool axonometrie = this.conique == 0;
			if (axonometrie)
			{
				// Example with Ra1 = Ra2 = 30 and Ra3 1: point (1,0,0) maps to x 0.75, y 0.433,
				// and (0,1,0) to x -0.75, y 0.433, since cos²30 = 0.75 and cos30·sin30 ≈ 0.433.
				double angle1 = this.Ra1 * 3.1415926535897931 / 180.0;
				double angle2 = this.Ra2 * 3.1415926535897931 / 180.0;
				double rx = this.Rx1;
				double ry = this.Ry1;
				double rz = this.Rz1;
				// The x sign flips when Ra2 is negative or Ra1 is below -90, and the y sign when
				// Ra2 exceeds 90 while Ra1 is negative; the same tests are repeated for the second
				// end.
				bool inverseX = this.Ra2 < 0.0 || this.Ra1 < -90.0;
				if (inverseX)
				{
					rx = -rx;
				}
				bool inverseY = this.Ra2 > 90.0 && this.Ra1 < 0.0;
				if (inverseY)
				{
					ry = -ry;
				}
				rz *= this.Ra3;
				this.x1pp = rx * Math.Cos(angle1) * Math.Cos(angle1) - ry * Math.Cos(angle2) * Math.Cos(angle2);
				this.y1pp = rx * Math.Cos(angle1) * Math.Sin(angle1) + rz + ry * Math.Cos(angle2) * Math.Sin(angle2);
				rx = this.Rx2;
				ry = this.Ry2;
				rz = this.Rz2;
				inverseX = this.Ra2 < 0.0 || this.Ra1 < -90.0;
				if (inverseX)
				{
					rx = -rx;
				}
				inverseY = this.Ra2 > 90.0 && this.Ra1 < 0.0;
				if (inverseY)
				{
					ry = -ry;
				}
				rz *= this.Ra3;
				this.x2pp = rx * Math.Cos(angle1) * Math.Cos(angle1) - ry * Math.Cos(angle2) * Math.Cos(angle2);
				this.y2pp = rx * Math.Cos(angle1) * Math.Sin(angle1) + rz + ry * Math.Cos(angle2) * Math.Sin(angle2);
				return;
			}
			this.Wxco = this.Rx1;
			this.Wyco = this.Ry1;
			this.Wzco = this.Rz1;
			// A point with x exactly 0 and a nonzero y is moved to x 0.1 before ConiqueSR1, so
			// that call never receives that combination.
			bool surAxe = this.Wxco == 0.0 && this.Wyco != 0.0;
			if (surAxe)
			{
				this.Wxco = 0.1;
			}
			this.ConiqueSR1();
			this.x1pp = this.x;
			this.y1pp = this.y;
			this.Wxco = this.Rx2;
			this.Wyco = this.Ry2;
			this.Wzco = this.Rz2;
			surAxe = this.Wxco == 0.0 && this.Wyco != 0.0;
			if (surAxe)
			{
				this.Wxco = 0.1;
			}
			this.ConiqueSR1();
			this.x2pp = this.x;
			this.y2pp = this.y;
		}
	}
}
