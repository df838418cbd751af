using System.Runtime.CompilerServices;
using DravaVia.My;
using System;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Drawing;
using System.Windows.Forms;
using System.Data;
using Microsoft.Win32;

namespace DravaVia
{
	public partial class Form1 : Form
	{
		private void TravaillerCePlan()
		{
			Button216.Enabled = false;
			Panel22.Visible = false;
			// Trouver le plan à travailler
			if (Bd[NOcalepi, 2] == 1.0)
			{
				Qdo = "longitudinal";
				Button216.Enabled = true;
			}
			if (Bd[NOcalepi, 2] == 2.0)
			{
				Qdo = "transversal";
				Button216.Enabled = true;
			}
			if (Bd[NOcalepi, 2] == 3.0)
				Qdo = "quelconque";
			
			// mise à jour des Labels de description écran
			Label62.Text = "Plan " + Qdo + " N° " + Conversions.ToString(NOcalepi);
			
			// Trouver les tôles déjà existantes sur ce plan
			Ntoles = 0;
			i = 1;
			int _Loop = TOL1;
			while (_Loop >= i)
			{
				if (Tol[i, 1] == NOcalepi)
				{
					Ntoles = checked(Ntoles + 1);
					if (Tol[i, 7] == 0.0)
					{
						// Tôle non découpée
						Nqto = i;
						initialisedecoupes();
					}
				}
				i = checked(i + 1);
			}
			// mise à jour des autres Labels de description écran
			Label67.Text = " Tôles + accessoires = " + Conversions.ToString(Ntoles) + " / " + Conversions.ToString(TOL1);
			
			if (CoulInt == 0)
				CoulInt = 251;
			rb1 = checked((int)Math.Round(rgbstand[CoulInt, 1]));
			rb2 = checked((int)Math.Round(rgbstand[CoulInt, 2]));
			rb3 = checked((int)Math.Round(rgbstand[CoulInt, 3]));
			PictureBox69.BackColor = Color.FromArgb(rb1, rb2, rb3);
			
			if (CoteCalepi == 1)
				Label122.Text = "Face orientée au SUD";
			if (CoteCalepi == 2)
				Label122.Text = "Face orientée au NORD";
			if (CoteCalepi == 3)
				Label122.Text = "Face orientée à l'OUEST";
			if (CoteCalepi == 4)
				Label122.Text = "Face orientée à l'EST";
			if (CoteCalepi == 0)
				Label122.Text = "Face considérée VERSANT";
			Panel25.Visible = true;
			PanneauDevant(Panel25, EventArgs.Empty);
		}
		
		private void Button216_Click(object sender, EventArgs e)
		{
			Panel25.Visible = false;
			// modification du bâtiment en Z
			if (Bd[NOcalepi, 2] == 1.0)
			{
				// Désigne un plan longitudinal
				Qdo = Conversions.ToString(Bd[NOcalepi, 22]);
				try
				{
					myValue = Conversions.ToDouble(Interaction.InputBox("Modifier ou Confirmer position Y ", "Réalignement de ce plan en Y", Qdo, -1, -1));
					
					q = Conversion.Val(myValue);
					
					// Mise à jour de B3d
					i = 1;
					int _Loop = B3d1;
					while (_Loop >= i)
					{
						B3d[i, 2] = q;
						i = checked(i + 1);
					}
					
					// Mise à jour de O3d
					i = 1;
					int _Loop1 = O3d1;
					while (_Loop1 >= i)
					{
						Nq = 2;
						j = 1;
						do
						{
							O3d[i, Nq] = q;
							Nq = checked(Nq + 3);
							j = checked(j + 1);
						}
						while (j <= 4);
						i = checked(i + 1);
					}
					
					// mise à jour des Bd
					enregistrePlanCalepi();
					
					// mise à jour des tôles
					i = 1;
					int _Loop2 = TOL1;
					while (_Loop2 >= i)
					{
						if (Tol[i, 1] == NOcalepi)
						{
							Nq = 11;
							j = 1;
							do
							{
								Tol[i, Nq] = q;
								Nq = checked(Nq + 3);
								j = checked(j + 1);
							}
							while (j <= 10);
						}
						i = checked(i + 1);
					}
					
					// Pour rafraîchir l'affichage
					Panel25.Visible = true;
				}
				catch (Exception excep)
				{
					ProjectData.SetProjectError(excep);
					Panel25.Visible = true;
					ProjectData.ClearProjectError();
					return;
				}
			}
			
			// modification du bâtiment en X
			if (Bd[NOcalepi, 2] == 2.0)
			{
				// Désigne un plan transversal
				Qdo = Conversions.ToString(Bd[NOcalepi, 21]);
				try
				{
					myValue = Conversions.ToDouble(Interaction.InputBox("Modifier ou Confirmer position X ", "Réalignement de ce plan en X", Qdo, -1, -1));
					
					q = Conversion.Val(myValue);
					
					// Mise à jour de B3d
					i = 1;
					int _Loop = B3d1;
					while (_Loop >= i)
					{
						B3d[i, 1] = q;
						i = checked(i + 1);
					}
					
					// Mise à jour de O3d
					i = 1;
					int _Loop1 = O3d1;
					while (_Loop1 >= i)
					{
						Nq = 1;
						j = 1;
						do
						{
							O3d[i, Nq] = q;
							Nq = checked(Nq + 3);
							j = checked(j + 1);
						}
						while (j <= 4);
						i = checked(i + 1);
					}
					
					// mise à jour des Bd
					enregistrePlanCalepi();
					
					// mise à jour des tôles
					i = 1;
					int _Loop2 = TOL1;
					while (_Loop2 >= i)
					{
						if (Tol[i, 1] == NOcalepi)
						{
							Nq = 10;
							j = 1;
							do
							{
								Tol[i, Nq] = q;
								Nq = checked(Nq + 3);
								j = checked(j + 1);
							}
							while (j <= 10);
						}
						i = checked(i + 1);
					}
					
					// Pour rafraîchir l'affichage
					Panel25.Visible = true;
				}
				catch (Exception excep)
				{
					ProjectData.SetProjectError(excep);
					Panel25.Visible = true;
					ProjectData.ClearProjectError();
					return;
				}
			}
			
			regenere();
		}
		
		private void Button175_Click(object sender, EventArgs e)
		{
			// Validation du calepinage
			enregistrePlanCalepi();
			
			StatusBarPanel1.Text = "";
			StatusBarPanel2.Text = "";
			
			TypMesure = 0;
			TypModif = "";
			TypSaisie = "";
			Qec1 = 0;
			
			regenere();
			Panel25.Visible = false;
			Panel26.Visible = false;
			Panel27.Visible = false;
			Panel22.Visible = true;
		}
		
		private void Button179_Click(object sender, EventArgs e)
		{
			// Supprimer une ouverture à clic
			selectOU = 1;
			selectionligne();
			selectOU = 0;
			TypModif = "EFOUV";
			Question();
			StatusBarPanel1.Text = " Cliquer sur OUVERTURE à EFFACER ... ";
		}
		
		private void Button180_Click(object sender, EventArgs e)
		{
			// Activer mode création ouverture Z cons
			RajOuv = 1;
			O3d11 = 0; // Pas obligatoire, mais plus sûr
			TypSaisie = "OUV";
			
			Question();
			StatusBarPanel1.Text = " Cliquer 1er POINT d'une OUVERTURE ... ou dans le vide pour FIN";
		}
		
		private void Button182_Click(object sender, EventArgs e)
		{
			// Supprimer une tôle à clic
			selectTO = 1;
			selectionligne();
			selectTO = 0;
			TypModif = "EFTOL";
			
			Question();
			StatusBarPanel1.Text = " Cliquer sur TOLE à SUPPRIMER ... ";
		}
		
		private void Button183_Click(object sender, EventArgs e)
		{
			// Modifier le début d'une tôle et
			selectTO = 1;
			selectionligne();
			selectTO = 0;
			
			TypModif = "RACCTOL";
			Rtolesens = 1;
			Question();
			StatusBarPanel1.Text = " Cliquer sur TOLE à MODIFIER le DEBUT ... ";
		}
		
		private void Button184_Click(object sender, EventArgs e)
		{
			// Modifier la fin d'une tôle et
			selectTO = 1;
			selectionligne();
			selectTO = 0;
			
			TypModif = "RACCTOL";
			Rtolesens = 2;
			Question();
			StatusBarPanel1.Text = " Cliquer sur TOLE à MODIFIER la FIN ... ";
		}
		
		private void NumericUpDown40_KeyPress(object sender, KeyPressEventArgs e)
		{
			int keyAscii = Strings.Asc(e.KeyChar);
			if (keyAscii == 13)
			{
				Rtole = Convert.ToInt32(NumericUpDown40.Value);
				Panel26.Visible = false;
				Panel25.Visible = true;
				// raccourcir une tôle et toutes celles qui jouxtent
				racctoles();
				regenere();
				
				// Lancer la proposition de modif d'une autre tôle
				selectTO = 1;
				selectionligne();
				selectTO = 0;
				
				TypModif = "RACCTOL1";
				Question();
				StatusBarPanel1.Text = " Cliquer sur AUTRE TOLE à MODIFIER idem ... ";
			}
		}
		
		private void Button195_Click(object sender, EventArgs e)
		{
			// Modifier le début d'une tôle réelle
			selectTO = 1;
			selectionligne();
			selectTO = 0;
			
			TypModif = "MODITOL";
			Rtolesens = 1;
			Question();
			StatusBarPanel1.Text = " Cliquer sur TOLE à MODIFIER le DEBUT ... ";
		}
		
		private void Button196_Click(object sender, EventArgs e)
		{
			// Modifier la fin d'une tôle réelle
			selectTO = 1;
			selectionligne();
			selectTO = 0;
			
			TypModif = "MODITOL";
			Rtolesens = 2;
			Question();
			StatusBarPanel1.Text = " Cliquer sur TOLE à MODIFIER la FIN ... ";
		}
		
		private void Button194_Click(object sender, EventArgs e)
		{
			// Valider la nouvelle position de début ou fin d'une tôle
			Question();
			TypSaisie = "CLIC194";
			StatusBarPanel1.Text = " Cliquer NOUVELLE POSITION début ou fin TOLE ... ";
		}
		
		private void NumericUpDown43_KeyPress(object sender, KeyPressEventArgs e)
		{
			int keyAscii = Strings.Asc(e.KeyChar);
			if (keyAscii == 13)
			{
				Rtole = Convert.ToInt32(NumericUpDown43.Value);
				Panel26.Visible = false;
				Panel25.Visible = true;
				// prolonger une tôle réelle et toutes celles qui jouxtent
				racctoles2();
				regenere();
				// Lancer la proposition de modif d'une autre tôle
				selectTO = 1;
				selectionligne();
				selectTO = 0;
				
				TypModif = "MODITOL1";
				Question();
				StatusBarPanel1.Text = " Cliquer sur AUTRE TOLE à MODIFIER idem ... ";
			}
		}
		
		private void Button512_Click(object sender, EventArgs e)
		{
			while (true)
			{
				checked
				{
					try
					{
						Qdo = Interaction.InputBox("LARGEUR des plateaux concernés par la modification du JEU ?", "Jeu des plateaux", "", -1, -1);
						if (Operators.CompareString(Qdo, "", false) == 0)
						{
							return;
						}
						
						qq = Conversions.ToDouble(Qdo);
						if (qq < 100.0 | qq > 600.0)
							continue;
					}
					catch (Exception excep)
					{
						ProjectData.SetProjectError(excep);
						ProjectData.ClearProjectError();
						continue;
					}
					break;
				}
			}
			
			while (true)
			{
				checked
				{
					try
					{
						Qdo = Interaction.InputBox("JEU entre plateaux de 0 à 10 mm ? (valeur paire)", "Jeu des plateaux", "", -1, -1);
						if (Operators.CompareString(Qdo, "", false) == 0)
						{
							return;
						}
						
						qqq = Conversions.ToDouble(Qdo);
						if (qqq < 0.0 | qqq > 10.0)
							continue;
					}
					catch (Exception excep)
					{
						ProjectData.SetProjectError(excep);
						ProjectData.ClearProjectError();
						continue;
					}
					break;
				}
			}
			
			Reponse = Interaction.MsgBox("JEU=" + Conversions.ToString(qqq) + "  'Oui' pour TOUS les plateaux de ce bâtiment ?  'Non' = uniquement pour cette face ?", MsgBoxStyle.YesNo, "Jeu des plateaux");
			q = 0.0;
			if (Reponse == MsgBoxResult.Yes)
			{
				// Modifier tous
				i = 1;
				int _Loop = TOL1;
				while (_Loop >= i)
				{
					checked
					{
						if (Tol[i, 3] == qq & Tol[i, 4] == 2.0)
						{
							Tol[i, 5] = qqq;
							q = 1.0;
						}
					}
					i = checked(i + 1);
				}
			}
			else
			{
				// Modifier seulement sur ce plan
				i = 1;
				int _Loop1 = TOL1;
				while (_Loop1 >= i)
				{
					checked
					{
						if (Tol[i, 3] == qq & Tol[i, 4] == 2.0)
						{
							if (Tol[i, 1] == NOcalepi)
							{
								Tol[i, 5] = qqq;
								q = 1.0;
							}
						}
					}
					i = checked(i + 1);
				}
			}
			if (q == 0.0)
				Interaction.MsgBox("Pas trouvé de plateaux largeur " + Conversions.ToString(qq) + " !", MsgBoxStyle.OkOnly, "Jeu des plateaux");
		}
		
		private void Button181_Click(object sender, EventArgs e)
		{
			// Supprimer un plan Z cons ou effacement du plan en cours d'édition
			Reponse = Interaction.MsgBox("CONFIRMER cette opération :", MsgBoxStyle.YesNo, "SUPPRIME ce PLAN et TOUT son CONTENU :");
			
			if (Reponse == MsgBoxResult.Yes)
			{
				// On détruit tout
				i = 1;
				int _Loop = TOL1;
				while (_Loop >= i)
				{
					if (Tol[i, 1] == NOcalepi)
					{
						jj = i;
						int _Loop1 = checked(TOL1 - 1);
						while (_Loop1 >= jj)
						{
							jjj = 1;
							do
							{
								Tol[jj, jjj] = Tol[checked(jj + 1), jjj];
								jjj = checked(jjj + 1);
							}
							while (jjj <= 70);
							jj = checked(jj + 1);
						}
						TOL1 = checked(TOL1 - 1);
						// Reprendre la recherche depuis le début
						i = 1;
						_Loop = TOL1;
						continue;
					}
					i = checked(i + 1);
				}
				
				// Effacer le plan sauf s'il est le dernier utile
				if (NOcalepi == Ncalepi)
				{
					i = 1;
					do
					{
						Bd[NOcalepi, i] = 0.0;
						i = checked(i + 1);
					}
					while (i <= 660);
					Ncalepi = checked(Ncalepi - 1);
				}
				else
				{
					Bd[NOcalepi, 1] = 0.0;
				}
				AffiB3d = 0;
				NOcalepi = 0;
				regenere();
				Panel25.Visible = false;
				Panel22.Visible = true;
			}
		}
		
		private void Button234_Click(object sender, EventArgs e)
		{
			// Supprimer toutes les tôles du plan
			Reponse = Interaction.MsgBox("CONFIRMER cette opération :", MsgBoxStyle.YesNo, "SUPPRIME TOUTE les TOLES de ce PLAN :");
			
			if (Reponse == MsgBoxResult.Yes)
			{
				// On détruit tout
				i = 1;
				int _Loop = TOL1;
				while (_Loop >= i)
				{
					if (Tol[i, 1] == NOcalepi)
					{
						jj = i;
						int _Loop1 = checked(TOL1 - 1);
						while (_Loop1 >= jj)
						{
							jjj = 1;
							do
							{
								Tol[jj, jjj] = Tol[checked(jj + 1), jjj];
								jjj = checked(jjj + 1);
							}
							while (jjj <= 70);
							jj = checked(jj + 1);
						}
						TOL1 = checked(TOL1 - 1);
						// Reprendre la recherche depuis le début
						i = 1;
						_Loop = TOL1;
						continue;
					}
					i = checked(i + 1);
				}
				
				regenere();
				Panel25.Visible = false;
				Panel22.Visible = true;
			}
		}
		
		private void Button178_Click(object sender, EventArgs e)
		{
			// Modifier les pt du contour plateau à clic
			TypSaisie = "";
			TypModif = "MODICONTOUR";
			Question();
			StatusBarPanel1.Text = " Cliquer sur un POINT du CONTOUR à MODIFIER ... ";
		}
		
		private void Button185_Click(object sender, EventArgs e)
		{
			// définir la ligne de créneau 1er pt (Z-sens1=Sud, 2=Nord)
			TypSaisie = "";
			TypModif = "LGCRENE";
			Lcrene = Convert.ToDouble(NumericUpDown41.Value);
			SensCrene = 1;
			Question();
			StatusBarPanel1.Text = " Cliquer sur 1er POINT de la LIGNE de CRENELAGE ... ";
		}

		
		private void Button186_Click(object sender, EventArgs e)
		{
			// définir la ligne de créneau 1er pt (Z-sens1=Sud, 2=Nord)
			TypSaisie = "";
			TypModif = "LGCRENE";
			Lcrene = Convert.ToDouble(NumericUpDown41.Value);
			SensCrene = 2;
			Question();
			StatusBarPanel1.Text = " Cliquer sur 1er POINT de la LIGNE de CRENELAGE ... ";
		}

		
		private void Button187_Click(object sender, EventArgs e)
		{
			// définir la ligne de créneau 1er pt (Z-sens1=Sud, 2=Nord)
			TypSaisie = "";
			TypModif = "LGCRENE";
			Lcrene = Convert.ToDouble(NumericUpDown41.Value);
			SensCrene = 3;
			Question();
			StatusBarPanel1.Text = " Cliquer sur 1er POINT de la LIGNE de CRENELAGE ... ";
		}

		
		private void Button188_Click(object sender, EventArgs e)
		{
			// définir la ligne de créneau 1er pt (Z-sens1=Sud, 2=Nord)
			TypSaisie = "";
			TypModif = "LGCRENE";
			Lcrene = Convert.ToDouble(NumericUpDown41.Value);
			SensCrene = 4;
			Question();
			StatusBarPanel1.Text = " Cliquer sur 1er POINT de la LIGNE de CRENELAGE ... ";
		}

		
		private void Button189_Click(object sender, EventArgs e)
		{
			// Traverser une ouverture à clic pour la transporter
			selectOU = 1;
			selectionligne();
			selectOU = 0;
			TypModif = "TRAOUV";
			Question();
			StatusBarPanel1.Text = " Cliquer sur OUVERTURE à TRAVERSER ... ";
		}
		
		private void Button190_Click(object sender, EventArgs e)
		{
			// Recontituer avec une autre à cheval obligatoire ETAPE1
			selectTO = 1;
			selectionligne();
			selectTO = 0;
			TypModif = "RECONTOL";
			Question();
			StatusBarPanel1.Text = " Cliquer sur 1ère TOLE à RECONSTITUER avec une AUTRE ... ";
		}
		
		private void Button191_Click(object sender, EventArgs e)
		{
			// déplacer la suite des tôles dans le plan (Z cons)
			if (Bd[NOcalepi, 2] == 1.0 | Bd[NOcalepi, 2] == 2.0)
			{
				if (Bd[NOcalepi, 2] == 1.0)
					GroupBox56.Text = "Déplace tôles en X";
				if (Bd[NOcalepi, 2] == 2.0)
					GroupBox56.Text = "Déplace tôles en Y";
				Panel25.Visible = false;
				Panel27.Visible = true;
				NumericUpDown42.Focus();
				NumericUpDown42.Select(0, 10);
			}
			else
			{
				Interaction.MsgBox(" Uniquement sur plans LONGITUDINAL ou TRANSVERSAL !", MsgBoxStyle.OkOnly, "Calepinage");
			}
		}
		
		private void NumericUpDown42_KeyPress(object sender, KeyPressEventArgs e)
		{
			int keyAscii = Strings.Asc(e.KeyChar);
			if (keyAscii == 13)
			{
				Deptol = Convert.ToInt32(NumericUpDown42.Value);
				i = 1;
				int _Loop = TOL1;
				while (_Loop >= i)
				{
					if (Tol[i, 1] == NOcalepi)
					{
						if (Bd[NOcalepi, 2] == 1.0)
						{
							jj = 10;
							do
							{
								Tol[i, jj] = Tol[i, jj] + Deptol;
								jj = checked(jj + 3);
							}
							while (jj <= 67);
						}
						if (Bd[NOcalepi, 2] == 2.0)
						{
							jj = 11;
							do
							{
								Tol[i, jj] = Tol[i, jj] + Deptol;
								jj = checked(jj + 3);
							}
							while (jj <= 68);
						}
					}
					i = checked(i + 1);
				}
				regenere();
				Panel27.Visible = false;
				Panel25.Visible = true;
			}
		}

		
		private void Button176_Click(object sender, EventArgs e)
		{
			// Définir la couleur du bord
			Panel25.Visible = false;
			Button109.Enabled = false;
			Panel8.Visible = true;
			ItisBardCou = 1; //1=bord 2=interieur
			DunCoup = 1; // s'applique au bord
		}
		
		private void Button177_Click(object sender, EventArgs e)
		{
			// Affecter une couleur à une tôle à clic
			Panel25.Visible = false;
			Button109.Enabled = false;
			Panel8.Visible = true;
			
			ItisBardCou = 1; //1=bord 2=interieur
			DunCoup = 0; // s'applique à une tole
			
			// Clic sur la tôle à modifier
			selectTO = 1;
			selectionligne();
			selectTO = 0;
			
			TypModif = "COLORTOL";
			Question();
			StatusBarPanel1.Text = " Cliquer sur TOLE à COLORER ... ";
		}
		
		private void Button202_Click(object sender, EventArgs e)
		{
			// Définir la ligne de découpe 1er pt (Z-sens1=Sud, 2=Nord)
			TypSaisie = "";
			TypModif = "LGDEC";
			SensDec = 1;
			Question();
			StatusBarPanel1.Text = " Cliquer sur 1er POINT de la LIGNE de DECOUPE ... ";
		}
		
		private void Button201_Click(object sender, EventArgs e)
		{
			// Définir la ligne de découpe 1er pt (Z-sens1=Sud, 2=Nord)
			TypSaisie = "";
			TypModif = "LGDEC";
			SensDec = 2;
			Question();
			StatusBarPanel1.Text = " Cliquer sur 1er POINT de la LIGNE de DECOUPE ... ";
		}
		
		private void Button200_Click(object sender, EventArgs e)
		{
			// Définir la ligne de découpe 1er pt (Z-sens1=Sud, 2=Nord)
			TypSaisie = "";
			TypModif = "LGDEC";
			SensDec = 3;
			Question();
			StatusBarPanel1.Text = " Cliquer sur 1er POINT de la LIGNE de DECOUPE ... ";
		}
		
		private void Button199_Click(object sender, EventArgs e)
		{
			// Définir la ligne de découpe 1er pt (Z-sens1=Sud, 2=Nord)
			TypSaisie = "";
			TypModif = "LGDEC";
			SensDec = 4;
			Question();
			StatusBarPanel1.Text = " Cliquer sur 1er POINT de la LIGNE de DECOUPE ... ";
		}
		
		private void Button93_Click(object sender, EventArgs e)
		{
			// Désigner une tôle à découper
			selectTO = 1;
			selectionligne();
			selectTO = 0;
			TypModif = "DECMANU"; //Flag Decoupe manuelle
			Question();
			StatusBarPanel1.Text = " Cliquer sur TOLE à découper manuellement ... ";
		}
		
		private void Button203_Click(object sender, EventArgs e)
		{
			// Désigner une tôle et annuler les découpes
			selectTO = 1;
			selectionligne();
			selectTO = 0;
			TypModif = "ANNUDECOU";
			Question();
			StatusBarPanel1.Text = " Cliquer sur TOLE pour SUPPRIMER DECOUPES ... ";
		}
		
		private void PictureBox69_Click(object sender, EventArgs e)
		{
			// Choix couleur intérieur des plateaux Z construire
			Panel25.Visible = false;
			Panel8.Visible = true;
			
			ItisBardCou = 2; //1=bord 2=interieur
			PlumeSOS = PlumeEnCours;
			NoPB = 69;
		}

		
		private void Button228_Click(object sender, EventArgs e)
		{
			// Dupliquer un plan dans un autre sens
			Panel25.Visible = false;
			Panel31.Visible = true;
			CoteCalepi1 = 1;
		}
		
		private void Button197_Click(object sender, EventArgs e)
		{
			// Dessiner le cp existant
			if (Ncalepi == 0)
				Interaction.MsgBox("AUCUN CALEPINAGE SAISI !", MsgBoxStyle.OkOnly, "Calepinage");
			else
			{
				IlyaDesModifs = 1;
				Panel28.Visible = true;
				GroupBox42.Enabled = false;
				
				TypMesure = 0;
				TypModif = "";
				TypSaisie = "";
				
				StatusBarPanel1.Text = "";
				StatusBarPanel2.Text = "";
				
				regenere();
				Qdo = "";
				
				Button502.Enabled = false;
				Button503.Enabled = false;
				Button501.Enabled = false;
				Button206.Enabled = false;
				Button503.Text = "Visualiser plan N° 1 à " + Conversions.ToString(Ncalepi);
				
				if (ListePlan1 == 0)
				{
					Label68.Text = "Aucune sélection faite";
					Label124.Text = "Aucune sélection faite";
					Button229.Visible = false;
				}
				else
				{
					Button229.Visible = true;
					if (VueCalepi == 0)
					{
						Label68.Text = "Une sélection existe, NON ACTIVE";
						Button229.Text = "Activer";
					}
					else
					{
						Label68.Text = "Une sélection existe, ACTIVE";
						Button229.Text = "Desactiver";
					}
					Qdo = "Plans : ";
					i = 1;
					int _Loop = ListePlan1;
					while (_Loop >= i)
					{
						Qdo = Qdo + Conversions.ToString(ListePlan[i]) + "- ";
						i = checked(i + 1);
					}
					Label124.Text = Qdo;
				}
				
				Label70.Text = "";
			}
		}
		
		private void Button204_Click(object sender, EventArgs e)
		{
			// Sortir et continuer la création
			Panel28.Visible = false;
			GroupBox42.Enabled = true;
			
			if (SelecPlan == 0)
				if (VueCalepi == 1)
				{
					VueCalepi = 0;
					Interaction.MsgBox("Pour conserver un plan calepiné il faut valider le bouton 'Rajouter à la sélection' ", MsgBoxStyle.OkOnly, "Calepinage");
					regenere();
				}
		}
		
		private void Button511_Click(object sender, EventArgs e)
		{
			// Sortir et enregistrer le plan ou la sélection de plans
			Panel28.Visible = false;
			GroupBox42.Enabled = true;
			if (SelecPlan == 0)
			{
				VueCalepi = 0;
				regenere();
				Interaction.MsgBox("Il n'y a rien à mémoriser, vous avez bien validé le bouton 'Rajouter à la sélection' ou le bouton 'Activer' ?", MsgBoxStyle.OkOnly, "Calepinage");
			}
			else
			{
				Button456bis();
			}
		}
		
		private void Button508_Click(object sender, EventArgs e)
		{
			// Aide calepinage des plateaux
			AideDO = "Aide_CompoCalepi.bmp";
			Aide();
		}
		
		private void rgbenvers()
		{
			i = 1;
			do
			{
				if (rgbstand[i, 1] == RR & rgbstand[i, 2] == VV & rgbstand[i, 3] == BB)
				{
					coul = i;
					return;
				}
				i = checked(i + 1);
			}
			while (i <= 255);
			
			coul = 7;
		}
		
		private void PictureBox61_Click(object sender, EventArgs e)
		{
			// couleur - sélect couleur des plateaux Z construire
			Panel28.Visible = false;
			Button109.Enabled = false;
			Panel8.Visible = true;
			
			ItisBardCou = 2; //1=bord 2=interieur
			PlumeSOS = PlumeEnCours;
			NoPB = 61;
		}
		
		private void PictureBox62_Click(object sender, EventArgs e)
		{
			// couleur - sélect couleur des plateaux Z construire
			Panel28.Visible = false;
			Button109.Enabled = false;
			Panel8.Visible = true;
			
			ItisBardCou = 2; //1=bord 2=interieur
			PlumeSOS = PlumeEnCours;
			NoPB = 62;
		}
		
		private void PictureBox63_Click(object sender, EventArgs e)
		{
			// couleur - sélect couleur des plateaux Z construire
			Panel28.Visible = false;
			Button109.Enabled = false;
			Panel8.Visible = true;
			
			ItisBardCou = 2; //1=bord 2=interieur
			PlumeSOS = PlumeEnCours;
			NoPB = 63;
		}
		
		private void PictureBox64_Click(object sender, EventArgs e)
		{
			// couleur - sélect couleur des plateaux Z construire
			Panel28.Visible = false;
			Button109.Enabled = false;
			Panel8.Visible = true;
			
			ItisBardCou = 2; //1=bord 2=interieur
			PlumeSOS = PlumeEnCours;
			NoPB = 64;
		}
		
		private void PictureBox65_Click(object sender, EventArgs e)
		{
			// couleur - sélect couleur des plateaux Z construire
			Panel28.Visible = false;
			Button109.Enabled = false;
			Panel8.Visible = true;
			
			ItisBardCou = 2; //1=bord 2=interieur
			PlumeSOS = PlumeEnCours;
			NoPB = 65;
		}
		
		private void PictureBox66_Click(object sender, EventArgs e)
		{
			// couleur - sélect couleur des plateaux Z construire
			Panel28.Visible = false;
			Button109.Enabled = false;
			Panel8.Visible = true;
			
			ItisBardCou = 2; //1=bord 2=interieur
			PlumeSOS = PlumeEnCours;
			NoPB = 66;
		}
	}
}
