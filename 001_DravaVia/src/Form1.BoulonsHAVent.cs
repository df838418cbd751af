/*
 * Computes bolt stresses and capacities for eccentrically loaded plate connections, and the wind
 * exposure and peak pressure, using parameterless methods that read and write fields of the form.
 * The bolt methods depend on call order through these shared fields. SR50167 sets Same1 and
 * Saile1, which the geometry methods SR50209 and SR50185 use to fill A1–A6 and Ap1–Ap6, which the
 * Bi, Be and Bc formulas then divide by. VentIndep asks for a terrain category and a confirmed
 * exposure coefficient through the shared MyMsgBox dialog, then calls CalVent and writes the
 * results into Module1.Hypodo.
 */
using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using DravaVia;
namespace DravaVia
{
public partial class Form1 : System.Windows.Forms.Form
{
	
	#region "Code Initial"
	double Rx1;
	double Ry1;
	double Rx2;
	double Ry2;
	double A1;
	double A2;
	/// <summary>
	/// Columns 1 and 2 of the row at NbTabZ give the two NN2d row numbers that SR49510 reads
	/// coordinates from.
	/// </summary>
	double[,] BB1 = new double[256, 3];
	/// <summary>
	/// Holds, per NbTabZ, the CR1 row that SR52447 and SR50050 read Fy from (column 12).
	/// </summary>
	double[] TB1 = new double[256];
	double[,] CR1 = new double[256, 13];
	/// <summary>
	/// SR49510 finds rows here by matching column 1 to NbTabZ and column 2 to NTabZ, then reads the
	/// following C2i rows.
	/// </summary>
	double[,] Mef = new double[20001, 7];
	double Rho;
	double ME3;
	double NnE3;
	double EE3;
	double Sigmaa;
	double Signe;
	double Htendu;
	double Same1;
	double Saile1;
	double A3;
	double A4;
	double A5;
	double A6;
	double Ap1;
	double Ap2;
	double Ap5;
	double Ap6;
	double Ap3;
	double Ap4;
	double Nn0capa;
	double Mcapa1;
	double Nn1capa;
	double Firstbou;
	double Nn2capa;
	double Hsuivant;
	double H1;
	double Tfc;
	double Twc;
	double Bprime;
	double Ts;
	/// <summary>
	/// Element 5 divided by 1000 gives the height z used by the wind methods.
	/// </summary>
	double[] MacroV = new double[181];
	double Zo;
	double Zmin;
	double Zcal;
	double Kr;
	double CrZ;
	double CeZ;
	double CezProvi;
	double Vb;
	double Qpz;
	double Qb;
	double Vb0;
	double VbDom;
	#endregion
	
		#region "Boulon HA diminution axe neutre"
	private void SR51757()
	{
		// Works on magnitudes only, so the sign of Mboul and Nboul does not matter here.
		ME3 = Math.Abs(Mboul);
		
		NnE3 = Math.Abs(Nboul);
		EE3 = (ME3 / NnE3) * 100;
		LE3 = (Eaxecanne / 20) + EE3;
		hE3 = ((Eaxecanne / 2) + LGplat / 2) / 10;
		BE3 = (HTplat / 10);
		AE3E3 = (AsE3 / 100) * (NbouE3 / 2);
		
		Nequi = 15;
		
		// Axe neutre en partie comprime
		for (Hprime = 0; Hprime <= hE3; Hprime += 0.1) {
			
			SR51787();
			if (Hprime == 0)
				Signe = Math.Sign(Zeromini);
			else if (Math.Sign(Zeromini) != Signe)
				break;
		}
		// Sigmab and Sigmaa use the Hprime at which the loop stopped.
		Sigmab = 2 * NnE3 * LE3 / ((BE3 * Hprime) * (hE3 - Hprime / 3));
		Sigmaa = ((NnE3 / (AE3E3 * 100) * (((LE3 * 10) - hE3 * 10 + (Hprime * 10 / 3)) / (hE3 * 10 - Hprime * 10 / 3))));
		// The capacity is the smallest of FtrdE3, FtE3 and NaE3, multiplied by half the bolt count
		// NbouE3.
		q = Math.Min(FtrdE3, FtE3);
		
		Cannecapa = (Math.Min(q, NaE3));
		Cannecapa = Cannecapa * NbouE3 / 2;
		Cannetravaille = ((Sigmaa * AsE3) * NbouE3 / 2);
		Sigmab = Math.Round(Sigmab, 1);
		Sigmaa = Math.Round(Sigmaa, 1);
		// Conversion.Int takes the floor, so 1234.9 becomes 1234.
		Cannecapa = (Conversion.Int((Cannecapa)));
		
		Cannetravaille = (Conversion.Int((Cannetravaille)));
		
	}
	#endregion
	
		#region "Boulon charge verticale excentree"
	private void SR49510()
	{
		// Ag is the absolute slope angle, in radians, of the line between the two nodes that BB1
		// names for NbTabZ.
		Rx1 = NN2d[System.Convert.ToInt32(Math.Round(BB1[NbTabZ, 1])), 1];
		Ry1 = NN2d[System.Convert.ToInt32(Math.Round(BB1[NbTabZ, 1])), 2];
		
		Rx2 = NN2d[System.Convert.ToInt32(Math.Round(BB1[NbTabZ, 2])), 1];
		Ry2 = NN2d[System.Convert.ToInt32(Math.Round(BB1[NbTabZ, 2])), 2];
		
		Ag = Math.Abs(Math.Atan((Ry2 - Ry1) / (Rx1 - Rx2)));
		
		// If no row matches, j ends at B1i*2*C2i+1 and the scans below start from there.
		for (j = 1; j <= (B1i * 2 * C2i); j++) {
			if (Mef[j, 1] == NbTabZ & Mef[j, 2] == NTabZ)
				break;
		}
		Mboul = 0;
		// Keeps the value with the largest magnitude over the C2i rows starting at j. Example:
		// -50, 30 gives -50, stored as 50 after Abs.
		for (jj = 1; jj <= C2i; jj++) {
			if (Math.Abs(Mboul) < Math.Abs(Mef[j - 1 + jj, 7]))
				Mboul = Mef[j - 1 + jj, 7];
		}
		Mboul = (Math.Abs(Conversion.Int((Mboul))));
		for (j = 1; j <= (B1i * 2 * C2i); j++) {
			if (Mef[j, 1] == NbTabZ & Mef[j, 2] == NTabZ)
				break;
		}
		Tboul = 0;
		for (jj = 1; jj <= C2i; jj++) {
			if (Math.Abs(Tboul) < Math.Abs(Mef[j - 1 + jj, 6]))
				Tboul = Mef[j - 1 + jj, 6];
		}
		Tboul = (Math.Abs(Conversion.Int((Tboul))));
	}
	#endregion
	
		#region "Chargement horizontal excentre de la platine"
		#region "Platine sans talons"
	private void SR52447()
	{
		Fy = CR1[System.Convert.ToInt32(Math.Round(TB1[NbTabZ])), 12];
		Tfb = Aitr;
		Twb = Amtr;
		Bfb = Ltr;
		// Htendu is used by SR50440 as the limit beyond which bolt rows are not counted.
		Htendu = Hass - Aitr - Tfb * Math.Sqrt(Bfb / Twb);
		Acb = Bfb * Tfb + Tfb * Math.Sqrt(Bfb / Twb) * Twb;
	}
	#endregion
	
		#region "Platine comportant des talons "
	private void SR50167()
	{
		// Rounds 0.7*Amtr down and adds 1, then divides by 0.7. Example: Amtr 8 gives 5.6, then 6,
		// then Same1 8.571.
		Same = (Conversion.Int((0.7 * Amtr))) + 1;
		Same1 = Same / 0.7;
		Saile = (Conversion.Int((0.7 * Aitr))) + 1;
		Saile1 = Saile / 0.7;
	}
	
	private void SR50209()
	{
		A2 = (Ebou - Amtr) / 2;
		A1 = A2 - Same1;
		A5 = Bl1 - Aitr - Saile1;
		A6 = Bl1 - Aitr;
		// When Bl0 is 0, A3 and A4 are left unchanged. They are only used by the talon formulas
		// SR50131 and SR50113.
		if (Bl0 == 0) {
		} else {
			A3 = Bl0 - Saile1;
			A4 = Bl0;
		}
	}
	#endregion
	
		#region "Poutre "
	private void SR50185()
	{
		Ap2 = (Ebou - Ampo) / 2;
		// Rc comes from SR50050, so that method must already have run for Ap1 to use the current
		// value.
		Ap1 = Ap2 - Rc;
		Ap5 = Bl1 - Raid1 - Saile1;
		Ap6 = Bl1 - Raid1;
		if (Bl0 == 0) {
		} else {
			Ap3 = Bl0 - Saile1;
			Ap4 = Bl0;
		}
		
		A2 = (Ebou - Amtr) / 2;
		A1 = A2 - Same1;
		A5 = Bl1 - Aitr - Saile1;
		A6 = Bl1 - Aitr;
		if (Bl0 == 0) {
		} else {
			A3 = Bl0 - Saile1;
			A4 = Bl0;
		}
	}
	#endregion
	
		#region "Platine sans talons"
	private void SR50149()
	{
		// A1 and A5 are divisors, so these formulas rely on SR50209 or SR50185 having set them.
		Bi1 = 375 * Tp * (A2 / A1 + A6 / (2 * A5));
		Bc1 = 375 * Tp * ((A2 / A1) * (Bl2 / (Bl2 + A2)));
		
		Bc3 = 0.5 * Fy * Amtr * Bl2;
	}
	#endregion
	
		#region "Platine comportant des talons"
	private void SR50131()
	{
		Be1 = 375 * Tp * (((A2 / A1) + (A4 / A3)));
		Bi5 = 375 * Tp * (((A2 / A1) + (A6 / A5)));
		Bc1 = 375 * Tp * ((A2 / A1) * (Bl2 / (Bl2 + A2)));
		
		Bc3 = 0.5 * Fy * Amtr * Bl2;
	}
	#endregion
	
		#region "Poutre "
	private void SR50440()
	{
		Mcapa = 0;
		Ncapa = 0;
		// A row at Bl0 is counted only when N0n is nonzero. Each row adds two bolts to Ncapa, and
		// its moment arm is divided by 1000.
		if (N0n != 0) {
			Nn0capa = N0n * Rcapa;
			Mcapa1 = Nn0capa * (Hass + Bl0) / 1000;
			Mcapa = Mcapa + Mcapa1 * 2;
			Ncapa = Ncapa + Nn0capa * 2;
		}
		Nn1capa = N1n * Rcapa;
		Mcapa1 = Nn1capa * (Hass - Bl1 - Tfb) / 1000;
		Mcapa = Mcapa + Mcapa1 * 2;
		Ncapa = Ncapa + Nn1capa * 2;
		Tendu = Bl1;
		// The loop over lower rows starts at row 2 without Bl0 or row 3 with it. Each step moves
		// Tendu down by Bl2, and rows with Tendu at or past Htendu add nothing.
		if (Bl0 == 0)
			Firstbou = 2;
		else {
			Firstbou = 3;
		}
		for (jj = ((int)Math.Round(Firstbou)); jj <= ((int)Math.Round(Nbou)); jj++) {
			Tendu += Bl2;
			if (Tendu < Htendu) {
				// When Hr is 22460, every row takes the full N2n. Otherwise the first row is full
				// and later rows scale by Hsuivant/H1. Example: H1 300 and Bl2 100 gives 200/300 =
				// 0.667 for the second counted row.
				if (Hr == 22460)
					Nn2capa = N2n * Rcapa;
				else if (jj == Firstbou) {
					Nn2capa = N2n * Rcapa;
					H1 = Hass - Aitr - Bl1 - Bl2;
					Hsuivant = H1;
				} else {
					Hsuivant -= Bl2;
					Nn2capa = (N2n * (Hsuivant / H1)) * Rcapa;
				}
				Mcapa1 = Nn2capa * (Hass - Tendu - Tfb) / 1000;
				Mcapa = Mcapa + Mcapa1 * 2;
				Ncapa = Ncapa + Nn2capa * 2;
			}
		}
	}
	#endregion
	
		#region "Platine sans talons"
	private void SR50050()
	{
		Fy = CR1[System.Convert.ToInt32(Math.Round(TB1[NbTabZ])), 12];
		
		Tfc = Aipo;
		Twc = Ampo;
		// Rc, Tfb, Bfb and Twb come from SR52447's assignments, which this method also repeats for
		// Htendu and Acb.
		Rc = Tfc * 1.3;
		Htendu = Hass - Aitr - Tfb * Math.Sqrt(Bfb / Twb);
		Acb = Bfb * Tfb + Tfb * Math.Sqrt(Bfb / Twb) * Twb;
		Bprime = Bfb;
		Ts = Raid2;
		Acc = (Tfb + 2 * Tp + 5 * (Tfc + Rc)) * Twc + Bprime * Ts;
	}
	
	private void SR50086()
	{
		Bi1 = 375 * Tp * (A2 / A1 + A6 / (2 * A5));
		
		// These are the same formulas as SR50149, applied to the second member using Aipo, Ampo
		// and the Ap distances.
		Bi2 = 375 * Aipo * (Ap2 / Ap1 + Ap6 / (2 * Ap5));
		Bc1 = 375 * Tp * ((A2 / A1) * (Bl2 / (Bl2 + A2)));
		Bc2 = 375 * Aipo * ((Ap2 / Ap1) * (Bl2 / (Bl2 + Ap2)));
		Bc3 = 0.5 * Fy * Amtr * Bl2;
		Bc4 = 0.5 * Fy * Ampo * Bl2;
	}
	#endregion
	
		#region "Platine comportant des talons"
	private void SR50113()
	{
		Be1 = 375 * Tp * ((A2 / A1 + A4 / A3));
		Be2 = 375 * Aipo * ((Ap2 / Ap1 + Ap4 / Ap3));
		Bi3 = 375 * Tp * ((A2 / A1 + A6 / A5));
		Bi4 = 375 * Aipo * ((Ap2 / Ap1 + Ap6 / Ap5));
		Bc1 = 375 * Tp * ((A2 / A1) * (Bl2 / (Bl2 + A2)));
		Bc2 = 375 * Aipo * ((Ap2 / Ap1) * (Bl2 / (Bl2 + Ap2)));
		Bc3 = 0.5 * Fy * Amtr * Bl2;
		Bc4 = 0.5 * Fy * Ampo * Bl2;
	}
	#endregion
	#endregion
	
		#region "Boucle sur la direction du vent"
	private void VentIndep()
	{
		AideDO = "Isical_vent_terrain.bmp";
		Aide();
		
		Module1.MsStyle = (Conversions.ToString(0));
		Module1.MsQuest = "Catégorie de terrain :";
		Module1.MsNBt = 5;
		Module1.MsBtLab[1] = "0";
		Module1.MsBtLab[2] = "2";
		Module1.MsBtLab[3] = "3a";
		Module1.MsBtLab[4] = "3b";
		Module1.MsBtLab[5] = "4";
		Module1.MsBtFocus = 3;
		My.MyProject.Forms.MyMsgBox.ShowDialog();
		
		// For a result outside 1–5, Zo, Zmin and CezProvi keep their earlier values. A CezProvi of
		// 0 means no fixed coefficient for that category.
		if (Module1.MsBtResu == 1) {
			Module1.Hypodo[35] = "0";
			Zo = 0.005;
			Zmin = 1;
			
			CezProvi = 0;
		}
				
			if (Module1.MsBtResu == 2) {
			Module1.Hypodo[35] = "2";
			Zo = 0.05;
			Zmin = 2;
			CezProvi = 0;
		}
			
			if (Module1.MsBtResu == 3) {
			Module1.Hypodo[35] = "3a";
			Zo = 0.2;
			Zmin = 5;
			CezProvi = 1.41;
		}
		
		if (Module1.MsBtResu == 4) {
			Module1.Hypodo[35] = "3b";
			Zo = 0.5;
			Zmin = 9;
			CezProvi = 1.35;
		}
		
		if (Module1.MsBtResu == 5) {
			Module1.Hypodo[35] = "4";
			Zo = 1;
			Zmin = 15;
			CezProvi = 1.29;
		}
		Qdo = Module1.Hypodo[35];
		z = MacroV[5] / 1000;
		// Heights below Zmin are raised to Zmin before taking the logarithm.
		if (z <= Zmin)
			Zcal = Zmin;
		else {
			Zcal = z;
		}
		// Example: category 2 (Zo 0.05) at z 10 gives Kr 0.19 and CrZ 0.19*ln(200) = 1.007. CeZ is
		// then 1.013*(1+1.321) = 2.35.
		Kr = 0.19 * Math.Pow((Zo / 0.05), 0.07);
		CrZ = Kr * (Math.Log(Zcal / Zo));
		CeZ = (Math.Pow(CrZ, 2) * (1 + 7 * (Kr / CrZ)));
		CeZ = Math.Round(CeZ, 2);
		
		// At or below Zmin, categories with a fixed CezProvi replace the computed coefficient.
		if (z <= Zmin & CezProvi != 0)
			CeZ = CezProvi;
		
		AideDO = "Isical_vent_Cez.bmp";
		Aide();
		
		// The dialog repeats until the entered value lies between 1 and 4.5.
		do {
			Module1.MsStyle = (Conversions.ToString(22));
			Module1.MsQuest = "Confirmez le coefficient d\'exposition = " + Conversions.ToString(CeZ) + " pour le Vent région " + Module1.Hypodo[24];
			Module1.MsInputSt = Conversions.ToString(CeZ);
			My.MyProject.Forms.MyMsgBox.ShowDialog();
			CeZ = Conversions.ToDouble(Module1.MsInputSt);
		} while (CeZ < 1 | CeZ > 4.5);
		
		PictureBox68.Visible = false;
		
		Qdo = Module1.Hypodo[24];
		z = MacroV[5] / 1000;
		// Resetting VbDom to 0 makes CalVent prompt again when the region is 5.
		VbDom = 0;
		CalVent();
		Module1.Hypodo[31] = Conversions.ToString(Vb);
		Module1.Hypodo[32] = Conversions.ToString(CrZ);
		Module1.Hypodo[33] = Conversions.ToString(1);
		Module1.Hypodo[34] = Conversions.ToString(z);
		Module1.Hypodo[36] = Conversions.ToString(Qb);
		Module1.Hypodo[37] = Conversions.ToString(CeZ);
		Module1.Hypodo[38] = Conversions.ToString(Qpz);
		Module1.Hypodo[39] = Conversions.ToString(Zo);
		Module1.Hypodo[40] = Conversions.ToString(Zmin);
	}
	
	#endregion
	
		#region "Calcul vent V ref V"
	private void CalVent()
	{
		Exception ex;
		// Regions "1" to "4" map to fixed Vb0 values. Any other region text leaves Vb0 unchanged.
		switch (Qdo) {
			case var @case when @case == Conversions.ToString(1):
				Vb0 = 22;
				break;
			case var case1 when case1 == Conversions.ToString(2):
				Vb0 = 24;
				break;
			case var case2 when case2 == Conversions.ToString(3):
				Vb0 = 26;
				break;
			case var case3 when case3 == Conversions.ToString(4):
				Vb0 = 28;
				break;
			case var case4 when case4 == Conversions.ToString(5):
				if (VbDom == 0) {
					// The prompt repeats on 0, on a value outside 10–40, or on text that fails
					// conversion, because the exception is caught and the loop continues.
					do {
						try {
							VbDom = Conversions.ToDouble(Interaction.InputBox("Guadeloupe=36, Guyane=17, Martinique=32, Réunion=34 m/s : ", "Département DOM : ", Conversions.ToString(VbDom), -1, -1));
							if (VbDom == 0) {
								
							} else if (VbDom < 10 | VbDom > 40)
								Interaction.MsgBox(" de 10 à 40 m/s ", MsgBoxStyle.OkOnly, "Dorvivel");
							else {
								break;
							}
						} catch (Exception ex1) {
							ProjectData.SetProjectError(ex1);
							ex = ex1;
							
							ProjectData.ClearProjectError();
						}
					} while (true);
					Vb0 = VbDom;
				}
				break;
		}
		
		//vent Site normal
		Vb = Vb0;
		Rho = 1.225;
		// Example: Vb 24 gives Qb 0.5*1.225*576/10 = 35.28, and with CeZ 2.35 Qpz is 82.9.
		Qb = 0.5 * Rho * Math.Pow(Vb, 2) / 10;
		Qpz = Math.Round(CeZ * Qb, 1);
	}
	#endregion
}
}
