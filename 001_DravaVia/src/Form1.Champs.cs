/*
 * Declares the instance fields of one part of the partial Form1 class. It holds a drawing surface,
 * native handles, pens and a brush, single-precision points, long runs of double and int scalars,
 * rectangular and flat arrays, and strings. No logic lives here. Because every field is private to
 * Form1, the code in every other part of the class can read and write them, so they act as that
 * code's shared state. Each field holds its C# default until something assigns it.
 */
using System;
using System.Drawing;

namespace DravaVia
{
	public partial class Form1
	{
		/// <summary>
		/// Graphics, Pen and SolidBrush wrap unmanaged GDI+ resources that are released through
		/// Dispose.
		/// </summary>
		private Graphics srcMem, graphst, graph2;
		/// <summary>
		/// An IntPtr field starts as IntPtr.Zero, so zero means no handle has been stored yet.
		/// </summary>
		private IntPtr HDC1, HDC2;
		private Pen PlumeBarre, PenFlash, PlumePolyg, myPenSOS, PlumePTs;
		/// <summary>
		/// PointF is a struct of two floats. These points start at (0, 0) and are copied on
		/// assignment, unlike the reference-type fields above.
		/// </summary>
		private PointF a, p, s, t, u, w, aa, ab, ac, b;
		private PointF c, d, e, g, k, l, m, n, o, r;
		private SolidBrush FillBrush;
		private System.ComponentModel.IContainer components;
		/// <summary>
		/// Doubles start at 0.0. Dividing by one before it is set gives Infinity or NaN rather than
		/// an exception, for example 5.0 / 0.0 gives PositiveInfinity.
		/// </summary>
		private double Zx1, Zy1, Zx2, Zy2, PosiX, PosiY, PosiZ, Deplx, Deply, rs;
		private double iiq, CodePosi, TypetableauZ, LgtoleX, LgtoleY, Hpo2, Deplz, DecatoleY, DecatoleX;
		private double Alter, ItisBardCou, Esur10, hEC, EpUnif, Fintoles, Fbiac1, PosiX2, PosiY2, CoteCalepi;
		private double Posidebtole, NoPB, TypeCopie, PosiCopie, eB2H, NXYracc, EpLiPonc, PotPou, Rapptol, Debtoles;
		private double Pex1ListVu, Esur4, VmuA, VmuB, Posifintole, IndexCB7, IndexCB6, dEC, Echcc, SsisV;
		private double Depanime, PosiZ2, Flash1, Flash2, opxOB, opyOB, opzOB, DepG, DepD, Qgliss;
		private double AgVD, MedD, MedA, Alterne, Esur2, Cdim, EcVmu, VmuC, Plage, LgT39;
		private double psi0, psi2, trxx, tryy, trzz, coulEdge, VentGD, Hred, T38bx, ArticFait;
		private double Degrade, Xtop, MirX, MirY, MirZ, DeplXYZ, ps4, T221y, T221x, Hred1;
		private double NedD, Isw, Ise, C1iRacc, ImprCompo, i5, PanelCoul, PanelTranche, Agy, FaireClip;
		private double AffiProfils, Zcvh, Esur5, Hacro, NedA, Ls, Iss, K2c, T39bx, Dir1x;
		private double Dir1y, FaitDeplx, PlumeBard, Btn49, Btn85, Panel3dDyna, trx1, try1, trz1, psec;
		private double taillePTs, Ruse1, myValue, Cred, Rx3, Ry3, K21, K22, LgT38, EnchTra;
		private double Dir2x, Dir2y, IncJoint, largetot, Pointseul, Depepur, Changecoutrait, Effepu, FaitDeplz, DunCoup;
		private double PanelParam, trx2, try2, trz2, sxa, sya, sza, sxa1, sya1, sza1;
		private double m3dxyz, CoteCalepi1, Deptol, Tol1a, Tol1b, LgIsiHT, HtIsiHT, StyleArtic, FlXY, FillEdge;
		private double Stx2, Sty2, Stz2, TailleUnif, BGxOri, HDxOri, FaitDeply, Xtotmmori, rapixPori, rapixLori;
		private double rapixTori, rapixSori, rapixQori, XgmmPori, XdmmPori, YhmmPori, YbmmPori, XgmmQori, XdmmQori, YhmmQori;
		private double YbmmQori, XgmmLori, XdmmLori, YhmmLori, YbmmLori, XgmmTori, XdmmTori, YhmmTori, YbmmTori, XgmmSori;
		private double XdmmSori, YhmmSori, YbmmSori, Xtotmmvisu, rapixPvisu, rapixLvisu, rapixTvisu, rapixSvisu, rapixQvisu, XgmmPvisu;
		private double XdmmPvisu, YhmmPvisu, YbmmPvisu, XgmmQvisu, XdmmQvisu, YhmmQvisu, YbmmQvisu, XgmmLvisu, XdmmLvisu, YhmmLvisu;
		private double YbmmLvisu, XgmmTvisu, XdmmTvisu, YhmmTvisu, YbmmTvisu, XgmmSvisu, XdmmSvisu, YhmmSvisu, YbmmSvisu, O3d11;
		private double RajOuv, Lmm, Lpix, NormeE3, rapixPsos, Vgd1, Lpo2, Ampo2, t10, t11;
		private double t12, t13, t14, t15, t16, t17, t18, t19, t20, t21;
		private double u10, u11, u12, u13, u14, u15, u16, u17, u18, u19;
		private double u20, u21, Pasapas, ModeSaisie, rech2, taillePT, taillePTi, taillePT_gl, RodX2, RodY2;
		private double RodZ2, Npa, PosiCalepiL, PosiCalepiT, RajNoeud, AltiNoeud, Echd, Posicc, CtabX, CtabY;
		private double SeTCsis;
		/// <summary>
		/// A three-dimensional rectangular array. Its three bounds are fixed when it is created,
		/// and any access before that throws NullReferenceException.
		/// </summary>
		private double[,,] Faces;
		/// <summary>
		/// Two-dimensional rectangular arrays. GetLength(0) and GetLength(1) give their two
		/// extents, and they stay null until created.
		/// </summary>
		private double[,] py, Sisi, TopCla1, Nxya, CatPsi, TopCla2, NN3dSOS, Vgs, Nxyb, Vg;
		private double[,] epuAR1, PexAR1, epuAR2, PexAR2, Vgd, TransTekla, Inter, PexBloc;
		private double[] GeoIsi, CcRacc2, PolygAR1, Co3sAR1, PolygAR2, Co3sAR2;
		/// <summary>
		/// Single-precision values, so doubles assigned here need an explicit cast.
		/// </summary>
		private float TailleArtic, TailleGliss, TailleSupport, TaillePonc3;
		/// <summary>
		/// Int arithmetic is unchecked unless the build says otherwise, so overflow wraps silently.
		/// </summary>
		private int Ns, BGx, BGy, HDx, HDy, Nfaces, Senspose, Qi, Itop, wh1;
		private int LtabZ, HtabZ, Ltab2, Htab2, C3h, IndexCB2, TailleSupport2, coulBarre, CombiFait, Ntop;
		private int Ivg, TopCon3, PlumeSOS, LigneS4, DiagDef, CombiFull, NoPlanch, Vgs1, Afficeci, SupportsFait;
		private int C5i2, i6, epu1AR1, Nco3sAR1, Pex1AR1, Nlab1, NcotaIsi, Polyg1AR1, Vg1, C6h;
		private int NtolesSOS, epu1AR2, Polyg1AR2, Nco3sAR2, Pex1AR2, PointiBarreDXF, pendefaut, TaillePonc, TaFl, Epu1ori;
		private int Axy1ori, Pex1ori, Ytotpixori, Xtotpixvisu, Ytotpixvisu, TrancheVori, TrancheHori, TrancheTori, TrancheV3Dori, TrancheH3Dori;
		private int TrancheT3Dori, PexFilaireSOS, Edge1sos, Edge2sos, ItIsPoteau, FullPexSos, Qgliss2;
		private int[] convrgb;
		/// <summary>
		/// Strings start as null, not empty, so calling a method on one before assignment throws.
		/// </summary>
		private string psdo, RepTra, RepPa, NomTranche, FontEnCours, RepLa, RepBa, RepCr, RepCb, RepRa;
		private string Gamprofil, Gamprofil2, cheminBack, psdocar0, ClasseDCdo, SensDupli, cheminAR1, QdoMacro, cheminAR2, typdessori;
		/// <summary>
		/// Two-dimensional string arrays. Every element starts as null after the array is created.
		/// </summary>
		private string[,] Nlab, SisiCcdo, SisiHypodo;
		private string[] Libe;
	}
}
