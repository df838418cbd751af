namespace DravaVia
{
	#region Usings

	using System;
	using System.Runtime.CompilerServices;
	using System.Timers;
	using System.Windows.Forms;
	using Microsoft.VisualBasic;
	using Microsoft.VisualBasic.CompilerServices;

	#endregion


    public partial class Form1 : System.Windows.Forms.Form
	{
		#region Methods
		private void MSJfait()
		{
			Label169.Visible = false;
			if (NoeudsFait == 1)
			{
				Label169.Text = Conversions.ToString(N1i);
				Label169.Visible = true;
			}
			Label171.Visible = false;
			if (BarresFait == 1)
			{
				Label171.Text = Conversions.ToString(B1i);
				Label171.Visible = true;
			}
			Label172.Visible = false;
			if (DirIsiFait == 1)
			{
				Label172.Text = "Fait";
				Label172.Visible = true;
			}
			Label176.Visible = false;
			if (SupportsFait == 1)
			{
				Label176.Text = Conversions.ToString(S1i);
				Label176.Visible = true;
			}
			Label174.Visible = false;
			if (ArticFait == 1)
			{
				Label174.Text = "Fait";
				Label174.Visible = true;
			}
			Label173.Visible = false;
			if (CaracFait == 1)
			{
				Label173.Text = "Fait";
				Label173.Visible = true;
			}
			Label183.Visible = false;
			if (ChaFait == 1)
			{
				Label183.Text = Conversions.ToString(C1i) + " cc  " + Conversions.ToString(C4i) + " cha";
				Label183.Visible = true;
			}
			Label180.Visible = false;
			if (CombiFait == 1)
			{
				Label180.Text = Conversions.ToString(C2i) + " cb  " + Conversions.ToString(C5i) + " élé";
				Label180.Visible = true;
			}
		}

		private void stockeisical()
		{

			q = Isical;
			Ns = 1;
			Ns++;
			Sisi[checked((int)Math.Round(q)), Ns] = 3.0;
			Ns++;
			Sisi[checked((int)Math.Round(q)), Ns] = (double)NoeudsFait;
			Ns++;
			Sisi[checked((int)Math.Round(q)), Ns] = (double)BarresFait;
			Ns++;
			Sisi[checked((int)Math.Round(q)), Ns] = (double)DirIsiFait;
			Ns++;
			Sisi[checked((int)Math.Round(q)), Ns] = (double)SupportsFait;
			Ns++;
			Sisi[checked((int)Math.Round(q)), Ns] = (double)ArticFait;
			Ns++;
			Sisi[checked((int)Math.Round(q)), Ns] = (double)CaracFait;
			Ns++;
			Sisi[checked((int)Math.Round(q)), Ns] = (double)ChaFait;
			Ns++;
			Sisi[checked((int)Math.Round(q)), Ns] = (double)CombiFait;
			Ns++;
			Sisi[checked((int)Math.Round(q)), Ns] = (double)N1i;
			int num = N1i;
			for (j = 1; j <= num; j++)
			{
				for (jj = 1; jj <= 3; jj++)
				{
					Ns++;
					Sisi[checked((int)Math.Round(q)), Ns] = NN3d[j, jj];
				}
			}
			Sisi[checked((int)Math.Round(q)), Ns + 1] = Stx0;
			Sisi[checked((int)Math.Round(q)), Ns + 2] = Sty0;
			Sisi[checked((int)Math.Round(q)), Ns + 3] = Stz0;
			Sisi[checked((int)Math.Round(q)), Ns + 4] = Stx1;
			Sisi[checked((int)Math.Round(q)), Ns + 5] = Sty1;
			Sisi[checked((int)Math.Round(q)), Ns + 6] = Stz1;
			Sisi[checked((int)Math.Round(q)), Ns + 7] = Stx2;
			Sisi[checked((int)Math.Round(q)), Ns + 8] = Sty2;
			Sisi[checked((int)Math.Round(q)), Ns + 9] = Stz2;
			checked
			{
				Ns += 9;
				int num2 = N1i;
				for (j = 1; j <= num2; j++)
				{
					for (jj = 1; jj <= 2; jj++)
					{
						Ns++;
						Sisi[checked((int)Math.Round(q)), Ns] = NN2d[j, jj];
					}
				}
				int num3 = N1i;
				for (j = 1; j <= num3; j++)
				{
					for (jj = 1; jj <= 2; jj++)
					{
						Ns++;
						Sisi[checked((int)Math.Round(q)), Ns] = NN1[j, jj];
					}
				}
				Ns++;
				Sisi[checked((int)Math.Round(q)), Ns] = (double)B1i;
				int num4 = B1i;
				for (j = 1; j <= num4; j++)
				{
					for (jj = 1; jj <= 2; jj++)
					{
						Ns++;
						Sisi[checked((int)Math.Round(q)), Ns] = BB1[j, jj];
					}
				}
				int num5 = B1i;
				for (j = 1; j <= num5; j++)
				{
					for (jj = 1; jj <= 2; jj++)
					{
						Ns++;
						Sisi[checked((int)Math.Round(q)), Ns] = TEN[j, jj];
					}
				}
				Ns++;
				Sisi[checked((int)Math.Round(q)), Ns] = (double)S1i;
				int num6 = S1i;
				for (j = 1; j <= num6; j++)
				{
					Ns++;
					Sisi[checked((int)Math.Round(q)), Ns] = NS1[j];
				}
				int num7 = N1i;
				for (j = 1; j <= num7; j++)
				{
					for (jj = 1; jj <= 2; jj++)
					{
						Ns++;
						Sisi[checked((int)Math.Round(q)), Ns] = DN1[j, jj];
					}
				}
				int num8 = B1i;
				for (j = 1; j <= num8; j++)
				{
					for (jj = 1; jj <= 2; jj++)
					{
						Ns++;
						Sisi[checked((int)Math.Round(q)), Ns] = AR1[j, jj];
					}
				}
				Ns++;
				Sisi[checked((int)Math.Round(q)), Ns] = (double)C3i;
				int num9 = C3i;
				for (j = 1; j <= num9; j++)
				{
					for (jj = 1; jj <= 30; jj++)
					{
						Ns++;
						Sisi[checked((int)Math.Round(q)), Ns] = CR1[j, jj];
					}
				}
				int num10 = B1i;
				for (j = 1; j <= num10; j++)
				{
					Ns++;
					Sisi[checked((int)Math.Round(q)), Ns] = TB1[j];
				}
				Ns++;
				Sisi[checked((int)Math.Round(q)), Ns] = (double)C1i;
				Ns++;
				Sisi[checked((int)Math.Round(q)), Ns] = (double)C4i;
				int num11 = C4i * 6;
				for (j = 1; j <= num11; j++)
				{
					Ns++;
					Sisi[checked((int)Math.Round(q)), Ns] = CH1[j];
				}
				Ns++;
				Sisi[checked((int)Math.Round(q)), Ns] = (double)C2i;
				Ns++;
				Sisi[checked((int)Math.Round(q)), Ns] = (double)C5i;
				int num12 = C5i;
				for (j = 1; j <= num12; j++)
				{
					for (jj = 1; jj <= 3; jj++)
					{
						Ns++;
						Sisi[checked((int)Math.Round(q)), Ns] = CB1[j, jj];
					}
				}
				for (j = 1; j <= 10; j++)
				{
					for (jj = 1; jj <= 50; jj++)
					{
						for (jjj = 1; jjj <= 40; jjj++)
						{
							Ns++;
							Sisi[checked((int)Math.Round(q)), Ns] = Ana[j, jj, jjj];
						}
					}
				}
				Ns++;
				Sisi[checked((int)Math.Round(q)), Ns] = (double)TypCal;
				Ns++;
				Sisi[checked((int)Math.Round(q)), Ns] = (double)Plancot;
				GeoIsi[1] = rapixS;
				GeoIsi[2] = XgmmS;
				GeoIsi[3] = XdmmS;
				GeoIsi[4] = YhmmS;
				GeoIsi[5] = YbmmS;
				GeoIsi[6] = rapixP;
				GeoIsi[7] = XgmmP;
				GeoIsi[8] = XdmmP;
				GeoIsi[9] = YhmmP;
				GeoIsi[10] = YbmmP;
				for (j = 1; j <= 20; j++)
				{
					Ns++;
					Sisi[checked((int)Math.Round(q)), Ns] = GeoIsi[j];
				}
				if (TypCal == 2)
				{
					for (j = 1; j <= 10; j++)
					{
						for (jj = 1; jj <= 12; jj++)
						{
							Ns++;
							Sisi[checked((int)Math.Round(q)), Ns] = Cs[j, jj];
						}
					}
				}
				else
				{
					for (j = 1; j <= 6; j++)
					{
						for (jj = 1; jj <= 12; jj++)
						{
							Ns++;
							Sisi[checked((int)Math.Round(q)), Ns] = Cs[j, jj];
						}
					}
				}
				if (TypCal == 2)
				{
					int num13 = C5i;
					for (j = 1; j <= num13; j++)
					{
						Ns++;
						Sisi[checked((int)Math.Round(q)), Ns] = CbE[j];
					}
				}
				Sisi[checked((int)Math.Round(q)), 1] = (double)Ns;
				for (j = 1; j <= 30; j++)
				{
					SisiCcdo[checked((int)Math.Round(q)), j] = Ccdo[j];
				}
				for (j = 1; j <= 100; j++)
				{
					SisiHypodo[checked((int)Math.Round(q)), j] = Module1.Hypodo[j];
				}
			}
		}

		private void relireisical()
		{
			Module1.SismiqEnCours = 0;
			N1i = 0;
			B1i = 0;
			S1i = 0;
			C3i = 0;
			C1i = 0;
			C4i = 0;
			C2i = 0;
			C5i = 0;
			NoeudsFait = 0;
			BarresFait = 0;
			DirIsiFait = 0;
			SupportsFait = 0;
			ArticFait = 0;
			CaracFait = 0;
			ChaFait = 0;
			CombiFait = 0;
			Stx0 = -1.0;
			Stx1 = -1.0;
			for (j = 1; j <= 200; j++)
			{
				DN1[j, 1] = 1000.0;
				DN1[j, 2] = 1000.0;
				NN1[j, 1] = 0.0;
				NN1[j, 2] = 0.0;
			}
			for (j = 1; j <= 300; j++)
			{
				BB1[j, 1] = 0.0;
				BB1[j, 2] = 0.0;
				TEN[j, 1] = 0.0;
				TEN[j, 2] = 0.0;
				AR1[j, 1] = 1.0;
				AR1[j, 2] = 1.0;
				TB1[j] = 0.0;
			}
			for (j = 1; j <= 30; j++)
			{
				NS1[j] = 0.0;
			}
			for (j = 1; j <= 100; j++)
			{
				for (jj = 1; jj <= 30; jj++)
				{
					CR1[j, jj] = 0.0;
				}
			}
			for (j = 1; j <= 4800; j++)
			{
				CH1[j] = 0.0;
			}
			for (j = 1; j <= 10000; j++)
			{
				for (jj = 1; jj <= 3; jj++)
				{
					CB1[j, jj] = 0.0;
				}
			}
			for (j = 1; j <= 10; j++)
			{
				for (jj = 1; jj <= 50; jj++)
				{
					for (jjj = 1; jjj <= 40; jjj++)
					{
						Ana[j, jj, jjj] = 0.0;
					}
				}
			}
			for (j = 1; j <= 20; j++)
			{
				GeoIsi[j] = 0.0;
			}
			q = Isical;
			Ns = 1;
			Ns++;
			ModeSaisie = checked((int)Math.Round(Sisi[(int)Math.Round(q), Ns]));
			Ns++;
			NoeudsFait = checked((int)Math.Round(Sisi[(int)Math.Round(q), Ns]));
			Ns++;
			BarresFait = checked((int)Math.Round(Sisi[(int)Math.Round(q), Ns]));
			Ns++;
			DirIsiFait = checked((int)Math.Round(Sisi[(int)Math.Round(q), Ns]));
			Ns++;
			SupportsFait = checked((int)Math.Round(Sisi[(int)Math.Round(q), Ns]));
			Ns++;
			ArticFait = checked((int)Math.Round(Sisi[(int)Math.Round(q), Ns]));
			Ns++;
			CaracFait = checked((int)Math.Round(Sisi[(int)Math.Round(q), Ns]));
			Ns++;
			ChaFait = checked((int)Math.Round(Sisi[(int)Math.Round(q), Ns]));
			Ns++;
			CombiFait = checked((int)Math.Round(Sisi[(int)Math.Round(q), Ns]));
			Ns++;
			N1i = checked((int)Math.Round(Sisi[(int)Math.Round(q), Ns]));
			int num = N1i;
			for (j = 1; j <= num; j++)
			{
				for (jj = 1; jj <= 3; jj++)
				{
					Ns++;
					NN3d[j, jj] = Sisi[checked((int)Math.Round(q)), Ns];
				}
			}
			Stx0 = checked(Sisi[(int)Math.Round(q), Ns + 1]);
			Sty0 = checked(Sisi[(int)Math.Round(q), Ns + 2]);
			Stz0 = checked(Sisi[(int)Math.Round(q), Ns + 3]);
			Stx1 = checked(Sisi[(int)Math.Round(q), Ns + 4]);
			Sty1 = checked(Sisi[(int)Math.Round(q), Ns + 5]);
			Stz1 = checked(Sisi[(int)Math.Round(q), Ns + 6]);
			Stx2 = checked(Sisi[(int)Math.Round(q), Ns + 7]);
			Sty2 = checked(Sisi[(int)Math.Round(q), Ns + 8]);
			Stz2 = checked(Sisi[(int)Math.Round(q), Ns + 9]);
			checked
			{
				Ns += 9;
				int num2 = N1i;
				for (j = 1; j <= num2; j++)
				{
					for (jj = 1; jj <= 2; jj++)
					{
						Ns++;
						NN2d[j, jj] = Sisi[checked((int)Math.Round(q)), Ns];
					}
				}
				int num3 = N1i;
				for (j = 1; j <= num3; j++)
				{
					for (jj = 1; jj <= 2; jj++)
					{
						Ns++;
						NN1[j, jj] = Sisi[checked((int)Math.Round(q)), Ns];
					}
				}
				Ns++;
				B1i = checked((int)Math.Round(Sisi[(int)Math.Round(q), Ns]));
				int num4 = B1i;
				for (j = 1; j <= num4; j++)
				{
					for (jj = 1; jj <= 2; jj++)
					{
						Ns++;
						BB1[j, jj] = Sisi[checked((int)Math.Round(q)), Ns];
					}
				}
				int num5 = B1i;
				for (j = 1; j <= num5; j++)
				{
					for (jj = 1; jj <= 2; jj++)
					{
						Ns++;
						TEN[j, jj] = Sisi[checked((int)Math.Round(q)), Ns];
					}
				}
				Ns++;
				S1i = checked((int)Math.Round(Sisi[(int)Math.Round(q), Ns]));
				int num6 = S1i;
				for (j = 1; j <= num6; j++)
				{
					Ns++;
					NS1[j] = Sisi[checked((int)Math.Round(q)), Ns];
				}
				int num7 = N1i;
				for (j = 1; j <= num7; j++)
				{
					for (jj = 1; jj <= 2; jj++)
					{
						Ns++;
						DN1[j, jj] = Sisi[checked((int)Math.Round(q)), Ns];
					}
				}
				int num8 = B1i;
				for (j = 1; j <= num8; j++)
				{
					for (jj = 1; jj <= 2; jj++)
					{
						Ns++;
						AR1[j, jj] = Sisi[checked((int)Math.Round(q)), Ns];
					}
				}
				Ns++;
				C3i = checked((int)Math.Round(Sisi[(int)Math.Round(q), Ns]));
				int num9 = C3i;
				for (j = 1; j <= num9; j++)
				{
					for (jj = 1; jj <= 30; jj++)
					{
						Ns++;
						CR1[j, jj] = Sisi[checked((int)Math.Round(q)), Ns];
					}
				}
				int num10 = B1i;
				for (j = 1; j <= num10; j++)
				{
					Ns++;
					TB1[j] = Sisi[checked((int)Math.Round(q)), Ns];
				}
				Ns++;
				C1i = checked((int)Math.Round(Sisi[(int)Math.Round(q), Ns]));
				Ns++;
				C4i = checked((int)Math.Round(Sisi[(int)Math.Round(q), Ns]));
				int num11 = C4i * 6;
				for (j = 1; j <= num11; j++)
				{
					Ns++;
					CH1[j] = Sisi[checked((int)Math.Round(q)), Ns];
				}
				Ns++;
				C2i = checked((int)Math.Round(Sisi[(int)Math.Round(q), Ns]));
				Ns++;
				C5i = checked((int)Math.Round(Sisi[(int)Math.Round(q), Ns]));
				int num12 = C5i;
				for (j = 1; j <= num12; j++)
				{
					for (jj = 1; jj <= 3; jj++)
					{
						Ns++;
						CB1[j, jj] = Sisi[checked((int)Math.Round(q)), Ns];
					}
				}
				for (j = 1; j <= 10; j++)
				{
					for (jj = 1; jj <= 50; jj++)
					{
						for (jjj = 1; jjj <= 40; jjj++)
						{
							Ns++;
							Ana[j, jj, jjj] = Sisi[checked((int)Math.Round(q)), Ns];
						}
					}
				}
				Ns++;
				TypCal = checked((int)Math.Round(Sisi[(int)Math.Round(q), Ns]));
				Ns++;
				NcotaIsi = checked((int)Math.Round(Sisi[(int)Math.Round(q), Ns]));
				for (j = 1; j <= 20; j++)
				{
					Ns++;
					GeoIsi[j] = Sisi[checked((int)Math.Round(q)), Ns];
				}
				if (GeoIsi[1] != 0.0)
				{
					rapixS = GeoIsi[1];
					XgmmS = GeoIsi[2];
					XdmmS = GeoIsi[3];
					YhmmS = GeoIsi[4];
					YbmmS = GeoIsi[5];
					rapixP = GeoIsi[6];
					XgmmP = GeoIsi[7];
					XdmmP = GeoIsi[8];
					YhmmP = GeoIsi[9];
					YbmmP = GeoIsi[10];
				}
				if (TypCal == 2)
				{
					for (j = 1; j <= 10; j++)
					{
						for (jj = 1; jj <= 12; jj++)
						{
							Ns++;
							Cs[j, jj] = Sisi[checked((int)Math.Round(q)), Ns];
						}
					}
				}
				else
				{
					for (j = 1; j <= 6; j++)
					{
						for (jj = 1; jj <= 12; jj++)
						{
							Ns++;
							Cs[j, jj] = Sisi[checked((int)Math.Round(q)), Ns];
						}
					}
				}
				if (TypCal == 2)
				{
					int num13 = C5i;
					for (j = 1; j <= num13; j++)
					{
						Ns++;
						CbE[j] = Sisi[checked((int)Math.Round(q)), Ns];
					}
				}
				for (j = 1; j <= 30; j++)
				{
					Ccdo[j] = SisiCcdo[checked((int)Math.Round(q)), j];
				}
				for (j = 1; j <= 10; j++)
				{
					for (jj = 1; jj <= 12; jj++)
					{
						if (Cs[j, jj] == 0.0)
						{
							Csdo[j, jj] = "";
						}
						else
						{
							Csdo[j, jj] = Ccdo[checked((int)Math.Round(Cs[j, jj]))];
						}
					}
				}
				for (j = 1; j <= 100; j++)
				{
					Module1.Hypodo[j] = SisiHypodo[checked((int)Math.Round(q)), j];
				}
				if (TypCal == 2)
				{
					if (Operators.CompareString(Module1.Hypodo[26], "", false) == 0 | Operators.CompareString(Module1.Hypodo[26], "0", false) == 0)
					{
						Module1.SismiqEnCours = 0;
					}
					else
					{
						Module1.SismiqEnCours = checked((int)Math.Round(Conversion.Val(Module1.Hypodo[26])));
					}
					if (Module1.SismiqEnCours != 1 && Operators.CompareString(Module1.Hypodo[67], "", false) == 0)
					{
						Module1.Hypodo[67] = "1";
					}
				}
				if (Module1.SismiqEnCours == 1)
				{
					Label327.Visible = true;
				}
				else
				{
					Label327.Visible = false;
				}
			}
		}

		private void panel37boutons()
		{
			Button283.Text = "";
			Button283.Visible = false;
			Button282.Text = "";
			Button282.Visible = false;
			Button281.Text = "";
			Button281.Visible = false;
			Button280.Text = "";
			Button280.Visible = false;
			Button279.Text = "";
			Button279.Visible = false;
		}

		private void panel37labels()
		{
			Label169.Visible = false;
			Label171.Visible = false;
			Label172.Visible = false;
			Label176.Visible = false;
			Label174.Visible = false;
			Label173.Visible = false;
			Label183.Visible = false;
			Label180.Visible = false;
		}
		#endregion
	}
}
