/*
 * Handles the main form's startup, what it does when it is reactivated after other windows, and
 * the file menu actions for a new job, a client animation folder and a saved block. Many flags and
 * counters are form or Module1 globals shared with other code, so each handler reads and resets
 * them in a fixed order. Unsaved changes are found by recording the point, polygon, level and bar
 * counts in the *Ouv fields when a job starts and comparing them later. Block saving runs a chain
 * of MyMsgBox prompts, each set up through Module1.Ms* fields before ShowDialog and answered
 * through Module1.MsBtResu. It writes a text file of counts and values.
 */
using System.Drawing;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Drawing.Printing;
using System.IO;
using System.Windows.Forms;
using Microsoft.VisualBasic.Devices;

namespace DravaVia
{
	public partial class Form1 : System.Windows.Forms.Form
	{
		/// <summary>
		/// Holds the boxed answer of the save prompt in MenuItem3_Click, which compares it against
		/// DialogResult.Yes.
		/// </summary>
		private object result;
		/// <summary>
		/// Path of the current job file; MenuItem99_Click reuses it for the block file path that
		/// StockeBloc writes to.
		/// </summary>
		private string chemin;
		private string AffaireNu;
		/// <summary>
		/// Counts recorded when a job is loaded or reset (epu1, Polyg1, Nplancot, Pex1);
		/// MenuItem3_Click flags unsaved changes when any current count differs from its recorded
		/// value.
		/// </summary>
		private int Epu1Ouv;
		private int Polyg1Ouv;
		private int NplancotOuv;
		/// <summary>
		/// Both pens get the TraitPointi dash pattern in Form1_Load.
		/// </summary>
		private Pen PenEla;
		private Pen PenEffa;
		private int Pex1Ouv;
		private double TypeBatV1;
		/// <summary>
		/// Indices of the lines picked for a block, stored as doubles and rounded to int when used
		/// as rows of epu; Epu1Bloc says how many are valid.
		/// </summary>
		private double[] EpuBloc;
		/// <summary>
		/// Pex1Bloc is set to Sb1 when a bar selection is written; SelecBaBloc and SelecEpuBloc are
		/// 1 while a bar or line selection should feed the block, and are cleared after writing.
		/// </summary>
		private int Pex1Bloc;
		private int SelecBaBloc;
		private int Epu1Bloc;
		private int SelecEpuBloc;

        /// <summary>
        /// Order matters: the window size is set before preliminaires runs, and the *Ouv values are
        /// recorded right after the counters are zeroed so that a fresh empty job counts as
        /// unmodified.
        /// </summary>
        private void Form1_Load(object sender, System.EventArgs e)
		{

			// Atomcad Simple charge une affaire vide
			// The maximized size from the start (Mono maximizes only once the window shows), so MmPix sizes the drawing to it.
			this.Size = Screen.PrimaryScreen.WorkingArea.Size;
			this.PictureBox1.Image = this.BMP;
			preliminaires();
			AffichePointsLignes();
			AfficheBarre();
			epu1 = 1;
			// epu1 starts at 1, not 0, and Epu1Ouv records that value for the change check in
			// MenuItem3_Click.
			Epu1Ouv = epu1;
			Pex1 = 0;
			Pex1Ouv = Pex1;
			Polyg1Ouv = 0;
			NplancotOuv = 0;
			Nperi = 0;
			Ncalepi = 0;
			conique = 0;
			PenEla.DashPattern = TraitPointi;
			PenEffa.DashPattern = TraitPointi;
			regeneretout();
			Cursor = Cursors.Default;
			AffaireNu = "Affaire1.dv3";
			AffaireNunu = "Affaire1";
			// The default path is dossinstal\Affaires\Affaire1.dv3, the same default that
			// MenuItem3_Click restores.
			chemin = Module1.dossinstal + @"\Affaires\" + AffaireNu;
			nomForm1();
			// Heights below 860 get a warning and 860 to 1039 passes silently, so a 900-pixel
			// working area shows nothing while an 800-pixel one shows the message.
			if (this.Size.Height < 1040)
			{
				if (this.Size.Height < 860)
				{
					Interaction.MsgBox("Hauteur dispo=" + Conversions.ToString(this.Size.Height) + " pixels. Il faut une résolution minimum de 1440 x 900 ou encore mieux un écran FULL HD (1920 x 1080)", MsgBoxStyle.Exclamation, "ATOMCAD :");
				}
				else
				{
					// Ecran limite mais OK sans plus ...
				}
			}
			// Form4 is modal, so the pause and the NOTA help only come after it is closed.
			My.MyProject.Forms.Form4.ShowDialog();
			WaitSec = 2; ///////////////////////////// ATTENTE i sec ///////////////////
			Wait();
			AideDO = "Aide_NOTA.bmp";
			Aide();
		}

        private void Form1_activate(System.Object sender, System.EventArgs e)
		{
			// Returns at once while a macro test runs, leaving ChargesFait untouched for a later
			// activation.
			if (Module1.MacroCHAencours == 1)
				//si c'est le TEST des Macro en cours pas tenir compte de l'activation de la fenetre
				return;
			// Another window leaves a request in ChargesFait: 2 for the seismic drawing, -11 to
			// show Panel37, 1 for charge entry. The branches reset it to 0 so the next activation
			// does not repeat the action.
			if (Module1.ChargesFait == 2)
			{
				//Dessin sismique
				Module1.ChargesFait = 0;
				// RegSis 1 to 5 maps to a ground acceleration from 0.4 to 3 m/s2; for RegSis = 3
				// the label reads RegSisDo + " : Agr=1.1 m/s2". Any other value leaves AgrSis as
				// it was.
				Label267.Text = Conversions.ToString(Module1.RegSis);
				if (Module1.RegSis == 1) AgrSis = 0.4d;
				if (Module1.RegSis == 2) AgrSis = 0.7d;
				if (Module1.RegSis == 3) AgrSis = 1.1d;
				if (Module1.RegSis == 4) AgrSis = 1.6d;
				if (Module1.RegSis == 5) AgrSis = 3d;
				Label269.Text = Module1.RegSisDo + " : Agr=" + Conversions.ToString(AgrSis) + " m/s2";
				GroupBox112.Enabled = true;
				Button431.Visible = true;
				Button432.Visible = true;
				AideDO = "Sismique_categories1a4.bmp";
				Aide();
			}
			// After the ChargesFait == 2 branch the flag is already 0, so neither of the following
			// branches runs in the same call.
			if (Module1.ChargesFait == -11)
			{
				Module1.ChargesFait = 0;
				Panel37.Visible = true;
			}
			else
			{
				if (Module1.ChargesFait == 1)
				{
					// While a seismic study runs, SR424 handles the activation and the method
					// returns before ChargesFait is reset, so the flag stays 1.
					if (Module1.SismiqEnCours == 1)
					{
						SR424();
						return;
					}
					Module1.ChargesFait = 0;
					// Charge entry restarts at load case 1, and the button label comes from
					// Ccdo[1].
					Ncc = 1;
					QC4 = 0;
					C4i = 0;
					AutoCharges = 1;
					Button339.Text = " Passe au Cc N° " + Conversions.ToString(Ncc) + " - " + Ccdo[Ncc];
                    NomCasCharges();
					Label301.Text = NomCcDo;
					Button348.Enabled = false;
					Button349.Enabled = false;
					if (TypCal == 1)
						Label240.Text = "Distribution des CHARGES CM66";
					// TypCal 2 offers a printed sheet, shows Panel59 and returns, skipping
					// GroupBox104, Panel48 and the pick cursor set below.
					if (TypCal == 2)
					{
						AideDO = "EIsical_hypoE.bmp";
						Aide();
						Reponse = Interaction.MsgBox("Sortie papier pour aider à la saisie des charges : ", MsgBoxStyle.YesNo, "Impression HYPOTHESES");
						if (Reponse == MsgBoxResult.Yes)
							Entete_racc();
						AideDO = "EIsical_insertN.bmp";
						Aide();
						Panel59.Visible = true;
						return;
					}
					GroupBox104.Enabled = true;
					Panel48.Visible = true;
					// The comparison is exact and case-sensitive, so only the case named "PERMAN."
					// gets its own help image.
					if (Operators.CompareString(Ccdo[Ncc], "PERMAN.", false) == 0)
					{
						AideDO = "EIsical_Perma.bmp";
						Aide();
					}
					// The previous pick mode is kept in rechsos before rech switches to 12, and
					// the matching cursor is loaded from Cur12.cur relative to the current
					// directory.
					rechsos = rech;
					rech = 12;
					this.PictureBox1.Cursor = new Cursor("Cur12.cur");
				}
			}
		}

		//Visibilité en 3 températures
		private void nomForm1()
		{
			// OKbase 0, 1 and 2 pick the reduced, evaluation or full title; any other value leaves
			// the caption unchanged.
			if (Module1.OKbase == 0)
				this.Text = "Atomcad réduit " + Module1.NomVersion + " - [" + AffaireNu + "]";
			if (Module1.OKbase == 1)
				this.Text = "Atomcad évaluation " + Module1.NomVersion + " - [" + AffaireNu + "]";
			if (Module1.OKbase == 2)
				this.Text = "Atomcad " + Module1.NomVersion + " - [" + AffaireNu + "]";
		}

		/// <summary>
		/// Builds dossinstal\Animations\&lt;name&gt; with a copy of Dyna3D.exe and a fresh copy of
		/// poutres.txt from the install folder. A failed step shows a message and returns, leaving
		/// whatever was already created.
		/// </summary>
		private void MenuItem78_Click(System.Object sender, System.EventArgs e)
		{
			Interaction.MsgBox("Vous allez créer un DOSSIER contenant 2 fichiers de visualisation réaliste 3D que vous pourrez envoyer à vos client", MsgBoxStyle.OkOnly, "  Animation client :");
			// If InputBox throws, the error is cleared and Qdo keeps the default "DossierClient".
			try
			{
				Qdo = "DossierClient";
				Qdo = Interaction.InputBox("Donner un nom de dossier client ?  (nom simple de préférence)", " Animation client :", Qdo);
			}
			catch (System.Exception excep)
			{
				ProjectData.SetProjectError(excep);
				var excep1 = excep;
				ProjectData.ClearProjectError();
			}
			// An existing folder is reused and does not count as an error.
			if (Directory.Exists(Module1.dossinstal + @"\Animations\" + Qdo))
				Interaction.MsgBox(Module1.dossinstal + @"\Animations\" + Qdo + "  existe déjà, on continue", MsgBoxStyle.OkOnly, "Atomcad");
			else
			{
				try
				{
					Directory.CreateDirectory(Module1.dossinstal + @"\Animations\" + Qdo);
				}
				catch (System.Exception excep)
				{
					ProjectData.SetProjectError(excep);
					var excep1 = excep;
					Interaction.MsgBox("Pas pu créer : " + Module1.dossinstal + @"\Animations\" + Qdo + "  ...il faut des droits ADMINISTRATEUR", MsgBoxStyle.OkOnly, "Atomcad");
					ProjectData.ClearProjectError();
					return;
				}
			}
			Q1do = "Dyna3D.exe";
			// The executable is copied only when it is absent, so an existing copy is kept.
			if (File.Exists(Module1.dossinstal + @"\Animations\" + Qdo + @"\" + Q1do))
			{
			}
			else
			{
				try
				{
					File.Copy(Module1.dossinstal + @"\" + Q1do, Module1.dossinstal + @"\Animations\" + Qdo + @"\" + Q1do);
				}
				catch (System.Exception excep)
				{
					ProjectData.SetProjectError(excep);
					var excep1 = excep;
					Interaction.MsgBox("Pas pu créer : " + Module1.dossinstal + @"\Animations\" + Qdo + @"\" + Q1do, MsgBoxStyle.OkOnly, "Atomcad");
					ProjectData.ClearProjectError();
					return;
				}
			}
			Q1do = "poutres.txt";
			// poutres.txt is always replaced. An existing copy is deleted first because File.Copy
			// without overwrite throws when the target exists.
			if (File.Exists(Module1.dossinstal + @"\Animations\" + Qdo + @"\" + Q1do))
			{
				//génération systématique
				try
				{
					File.Delete(Module1.dossinstal + @"\Animations\" + Qdo + @"\" + Q1do);
					File.Copy(Module1.dossinstal + @"\" + Q1do, Module1.dossinstal + @"\Animations\" + Qdo + @"\" + Q1do);
				}
				catch (System.Exception excep)
				{
					ProjectData.SetProjectError(excep);
					var excep1 = excep;
					Interaction.MsgBox("Pas pu créer : " + Module1.dossinstal + @"\Animations\" + Qdo + @"\" + Q1do, MsgBoxStyle.OkOnly, "Atomcad");
					ProjectData.ClearProjectError();
					return;
				}
			}
			else
			{
				try
				{
					File.Copy(Module1.dossinstal + @"\" + Q1do, Module1.dossinstal + @"\Animations\" + Qdo + @"\" + Q1do);
				}
				catch (System.Exception excep)
				{
					ProjectData.SetProjectError(excep);
					var excep1 = excep;
					Interaction.MsgBox("Pas pu créer : " + Module1.dossinstal + @"\Animations\" + Qdo + @"\" + Q1do, MsgBoxStyle.OkOnly, "Atomcad");
					ProjectData.ClearProjectError();
					return;
				}
			}
			Interaction.MsgBox("Vous venez de créer dans : " + Module1.dossinstal + @"\Animations\" + Qdo + 
				"\r\n" +
				@"les 2 fichiers 'Dyna3D.exe' et 'poutres.txt'" + "\r\n" + 
				@"Ouvrez ce dossier avec l'explorateur Windows." + "\r\n" +
				@"Lancez 'Dyna3D.exe' pour tester." + "\r\n" +
				"\n" +
				@"Vous pouvez envoyer ce dossier à votre client. (en ZIP si E.Mail)", MsgBoxStyle.OkOnly, "  Animation client :");
		}

		/// <summary>
		/// Refused while ISICAL runs. Otherwise it offers to save, then resets every job counter
		/// and title field whatever the answer to the save prompt.
		/// </summary>
		private void MenuItem3_Click(System.Object sender, System.EventArgs e)
		{
			// NOUVELLE affaire
			if (IsicalEnCours == 1)
				Interaction.MsgBox("Il faut fermer le programme de calcul ISICAL !", MsgBoxStyle.OkOnly, "Atomcad");
			else
			{
				AnnuReta();
				// The non-short-circuit | evaluates all four comparisons. For example, Pex1Ouv = 0
				// and Pex1 = 5 after drawing five bars marks the job as modified even if
				// IlyaDesModifs was 0.
				if (epu1 != Epu1Ouv | Polyg1 != Polyg1Ouv | Nplancot != NplancotOuv | Pex1 != Pex1Ouv)
					IlyaDesModifs = 1;
				// SRback runs before the save question whenever there are changes.
				if (IlyaDesModifs == 1)
					SRback();
				if (IlyaDesModifs == 1)
				{
					result = Interaction.MsgBox("Sauvegarder le dessin en cours avant d'en créer un nouveau : ", MsgBoxStyle.YesNo, "DESSIN en cours : " + AffaireNu);
					if (Operators.ConditionalCompareObjectEqual(result, DialogResult.Yes, false))
					{
						var SaveFileDialog1 = new SaveFileDialog();
						SaveFileDialog1.InitialDirectory = Module1.dossinstal + @"\Affaires";
						SaveFileDialog1.Filter = "affaires (.dv3)|*.dv3";
						SaveFileDialog1.FilterIndex = 1;
						SaveFileDialog1.RestoreDirectory = true;
						SaveFileDialog1.FileName = chemin;
						// Cancelling the dialog skips saving, and the reset below still runs. On
						// OK the chosen path is written to adressepures.txt before
						// StockeDansChemin is called.
						if (SaveFileDialog1.ShowDialog() == DialogResult.OK)
						{
							chemin = SaveFileDialog1.FileName;
							var objWriter = new StreamWriter(Module1.dossinstal + @"\adressepures.txt");
							objWriter.WriteLine(chemin);
							objWriter.Close();
							StockeDansChemin();
							IlyaDesModifs = 0;
						}
						else
						{
						}
					}
				}
				//Initialiation données
				TextBox3.Text = Conversions.ToString(8000);
				Polyg1 = 0;
				Nplancot = 0;
				Plancot = 0;
				Nperi = 0;
				Pex1 = 0;
				Ncalepi = 0;
				AffiB3d = 0;
				VueCalepi = 0;
				TOL1 = 0;
				Bito1 = 0;
				Biac1 = 0d;
				rapidOB = 0;
				// The title block fields are cleared only when TypeBatV is already empty; TypeBatV
				// itself is emptied further down, after this test.
				if (Operators.CompareString(TypeBatV, "", false) == 0)
				{
					Module1.Taff1 = "";
					Module1.Tdate1 = "";
					Module1.Tnom1 = "";
					Module1.Tville1 = "";
				}
				PexVisu = 0;
				PexVisuP = 0;
				PexVisuL = 0;
				PexVisuT = 0;
				PexVisuQQ = 0;
				Module1.SismiqEnCours = 0;
				IsicalEnCours = 0;
				Nisical = 0;
				Isical = 0;
				TypeBatV = "";
				TypeBatV1 = 0d;
				ModeIsi = "3D";
				j = 1;
				// Clears Tref[1] to Tref[10]; the do-while runs the body before testing j.
				do
				{
					Module1.Tref[j] = "";
					j = checked(j + 1);
				}
				while (j <= 10);
				// epu1 goes back to 1 and all 13 columns of row 1 are zeroed, matching the state
				// set by Form1_Load.
				epu1 = 1;
				j = 1;
				do
				{
					epu[epu1, j] = 0d;
					j = checked(j + 1);
				}
				while (j <= 13);
				epu[epu1, 1] = 0d;
				epu[epu1, 2] = 0d;
				epu[epu1, 3] = 0d;
				epu[epu1, 7] = 0d;
				Cadre = 0d;
				conique = 0;
				PexVisu = 0;
				PolygVisu = 0;
				regeneretout();
				IlyaDesModifs = 0;
				// New recorded values make the reset job compare as unmodified on the next New.
				Epu1Ouv = epu1;
				Polyg1Ouv = Polyg1;
				NplancotOuv = Nplancot;
				Pex1Ouv = Pex1;
				rapidOB = 0;
				Cliping = 0;
				NmemVue = 0d;
				MemVue = 0d;
				NtotCompo = 0d;
				Ncompo = 0d;
				graph.ResetClip();
				// Same default name and path as at startup, then the caption is refreshed.
				AffaireNu = "Affaire1.dv3";
				chemin = Module1.dossinstal + @"\Affaires\" + AffaireNu;
				nomForm1();
			}
		}

		/// <summary>
		/// Refused while ISICAL runs. It asks for confirmation and a target file, then either
		/// starts a bar or line selection and returns, or writes the block at once through
		/// StockeBloc.
		/// </summary>
		private void MenuItem99_Click(System.Object sender, System.EventArgs e)
		{
			//ENREGISTRER LE BLOC LE PLUS RECEMMENT EDITE "Bloc...."
			if (IsicalEnCours == 1)
			{
				Interaction.MsgBox("Il faut fermer le programme de calcul ISICAL !", MsgBoxStyle.OkOnly, "Atomcad");
				return;
			}
			Module1.MsTitre = " Créer un nouveau bloc :";
            My.MyProject.Forms.MyMsgBox.Text = Module1.MsTitre;
			Module1.MsStyle = Conversions.ToString(0);
			Module1.MsQuest = "Créer un bloc de POINTS, LIGNES et BARRES à partir de l'affaire en cours ? \n( pour être réutilisé à d'autres endroits avec 'Importer des blocs' )";
			Module1.MsNBt = 2;
			Module1.MsBtLab[1] = "Oui";
			Module1.MsBtLab[2] = "Abandon";
			Module1.MsBtFocus = 1;
			Module1.MsBtResu = 0;
			My.MyProject.Forms.MyMsgBox.ShowDialog();
			// Only button 2 abandons; any other answer carries on.
			if (Module1.MsBtResu == 2)
			{
				// ABANDON
				return;
			}
			var SaveFileDialog1 = new SaveFileDialog();
			SaveFileDialog1.InitialDirectory = Module1.dossinstal + @"\Blocs";
			SaveFileDialog1.Filter = "blocs (.dv3)|*.dv3";
			SaveFileDialog1.FilterIndex = 1;
			SaveFileDialog1.RestoreDirectory = true;
			SaveFileDialog1.FileName = "Bloc1";
			if (SaveFileDialog1.ShowDialog() != DialogResult.OK)
			{
				return;
			}
			// chemin now holds the block path, which StockeBloc writes to.
			chemin = SaveFileDialog1.FileName;
			Pex1Bloc = 0;
			SelecBaBloc = 0;
			Epu1Bloc = 0;
			SelecEpuBloc = 0;
			// Choosing a bar group enters bar selection mode (TypModif "SELECBARRES") and returns,
			// so neither the line group question nor StockeBloc is reached in this call. Bar and
			// line groups therefore exclude each other.
			if (Pex1 != 0)
			{
				//demande s'il y a des barres
				Module1.MsStyle = Conversions.ToString(0);
				Module1.MsQuest = "Voulez-vous sélectionner un GROUPE de BARRES ?\n( vous ne pourrez pas sélectionner de groupe de lignes )";
				Module1.MsNBt = 2;
				Module1.MsBtLab[1] = "Groupe";
				Module1.MsBtLab[2] = "Non";
				Module1.MsBtFocus = 1;
				Module1.MsBtResu = 0;
				My.MyProject.Forms.MyMsgBox.ShowDialog();
				if (Module1.MsBtResu == 1)
				{
					SelecBaBloc = 1;
					Sb1 = 0;
					selectBA = 1;
					selectionligne();
					selectBA = 0;
					Question();
					TypModif = "SELECBARRES";
					StatusBarPanel1.Text = " Cliquer BARRES à mettre en BLOC ... ";
					return;
				}
			}
			if (epu1 != 0)
			{
				//demande s'il y a des LIGNES
				Module1.MsStyle = Conversions.ToString(0);
				Module1.MsQuest = "Voulez-vous sélectionner un GROUPE de LIGNES ?";
				Module1.MsNBt = 2;
				Module1.MsBtLab[1] = "Groupe";
				Module1.MsBtLab[2] = "Non";
				Module1.MsBtFocus = 1;
				Module1.MsBtResu = 0;
				My.MyProject.Forms.MyMsgBox.ShowDialog();
				// Line selection mode with TypModif "EFLG", starting from an empty Epu1Bloc;
				// StockeBloc is not called here either.
				if (Module1.MsBtResu == 1)
				{
					SelecEpuBloc = 1;
					Epu1Bloc = 0;
					selectionligne();
					Question();
					TypModif = "EFLG";
					StatusBarPanel1.Text = " Cliquer LIGNES à mettre en BLOC ... ";
					return;
				}
			}
			// With no group chosen, or with no bars and no lines, the block is written at once
			// from the whole drawing.
			StockeBloc();
			Module1.MsStyle = Conversions.ToString(3);
			Module1.MsQuest = "Le bloc  " + chemin + "  est créé !";
			My.MyProject.Forms.MyMsgBox.ShowDialog();
		}

		/// <summary>
		/// Writes a text file: "Atomcad", NomVersion, an epure count and its values, then
		/// optionally a "Polyg1" marker with its count and values, then optionally a "Pex1" marker
		/// with its count and values. An optional temporary shift is applied before writing and
		/// undone after.
		/// </summary>
		private void StockeBloc()
		{


			// On ramène 0 en x,y,z
			Module1.MsStyle = Conversions.ToString(0);
			Module1.MsQuest = "Ce serait bien de ramener ce bloc dans la région X, Y, Z proche de 0\n" + "par exemple 0 en X et -1000 en Y ... essayez ce qui vous convient le mieux !";
			Module1.MsNBt = 2;
			Module1.MsBtLab[1] = "Oui";
			Module1.MsBtLab[2] = "Non";
			Module1.MsBtFocus = 1;
			Module1.MsBtResu = 0;
			My.MyProject.Forms.MyMsgBox.ShowDialog();
			// The answer is kept in ramene because the later prompts reuse MsBtResu, and the
			// answer is needed again after the file is closed.
			int ramene = Module1.MsBtResu;
			//    MsgBoxResult= 2 for Non
			if (Module1.MsBtResu == 1)
			{
				// Only X and Y are asked for, and ImpZ stays 0. MsStyle 11 with MsDeci 0 asks for
				// a number prefilled from MsInput.
				ImpX = 0d;
				ImpY = 0d;
				ImpZ = 0d;
				Module1.MsStyle = Conversions.ToString(11);
				Module1.MsDeci = 0;
				Module1.MsQuest = "Déplacement du bloc en X ? ";
				Module1.MsInput = ImpX;
				My.MyProject.Forms.MyMsgBox.ShowDialog();
				ImpX = Module1.MsInput;
				Module1.MsQuest = "Déplacement du bloc en Y ? \n" + "( dépla X = " + Conversions.ToString(ImpX) + " )";
				Module1.MsInput = ImpY;
				My.MyProject.Forms.MyMsgBox.ShowDialog();
				ImpY = Module1.MsInput;
				// DeplaImporXYZ receives the current line, polygon and bar counts through ImpEpu1,
				// ImpPolyg1 and ImpPex1.
				ImpEpu1 = epu1;
				ImpPolyg1 = Polyg1;
				ImpPex1 = Pex1;
				DeplaImporXYZ();
			}

			var objWriter = new StreamWriter(chemin);
			objWriter.WriteLine("Atomcad");
			objWriter.WriteLine(Module1.NomVersion);
			// versoin de l'écriture du bloc
			//Ecriture de la partie epure
			if (epu1 != 0)
			{
                // donc des points et lignes
                while (true) {
                    // The loop only re-asks when button 3 is pressed with no line selection, since
                    // that button's label is then empty; every other answer breaks out after one
                    // pass.
                    Module1.MsStyle = Conversions.ToString(0);
                    Module1.MsNBt = 4;
                    Module1.MsBtLab[1] = "Points+Lignes";
                    Module1.MsBtLab[2] = "Lignes seules";
                    if (SelecEpuBloc == 0) {
                        Module1.MsQuest = "On enregistre tous les POINTS et LIGNES d'épures ? ";
                        Module1.MsBtLab[3] = "";
                    } else {
                        Module1.MsQuest = "On enregistre tous les POINTS et LIGNES d'épures ou la SELECTION de LIGNES ? ";
                        Module1.MsBtLab[3] = "La selection";
                    }

                    Module1.MsBtLab[4] = "Rien";
                    Module1.MsBtFocus = 1;
                    Module1.MsBtResu = 0;
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                    // Tous les points et lignes
                    if (Module1.MsBtResu == 1) {
                        // For example, epu1 = 3 writes 3 and then 39 values, 13 per row, row by
                        // row.
                        objWriter.WriteLine(epu1);
                        for (i = 1; i <= epu1; i++) {
                            for (j = 1; j <= 13; j++)
                                objWriter.WriteLine(epu[i, j]);
                        }
                    }

                    // Lignes seules ( sans les points isoles )
                    if (Module1.MsBtResu == 2) {
                        // Rows whose column 7 is 0 are dropped. With epu1 = 5 and two such rows,
                        // the count written is 3, followed by the 39 values of the remaining rows.
                        epu1sos = epu1;
                        for (i = 1; i <= epu1; i++) {
                            if (epu[i, 7] == 0D)
                                epu1sos = checked(epu1sos - 1);
                        }

                        // On enregistre le nombre visible sauf points isoles
                        objWriter.WriteLine(epu1sos);
                        for (i = 1; i <= epu1; i++) {
                            // On enregistre tous les points sauf points isoles
                            if (!(epu[i, 7] == 0D)) {
                                for (j = 1; j <= 13; j++)
                                    objWriter.WriteLine(epu[i, j]);
                            }
                        }
                    }

                    if (Module1.MsBtResu == 3) {
                        if (SelecEpuBloc == 0) continue;
                        objWriter.WriteLine(Epu1Bloc);
                        // Writes Epu1Bloc rows taken through the indices in EpuBloc, each rounded
                        // to the nearest int.
                        for (i = 1; i <= Epu1Bloc; i++) {
                            for (j = 1; j <= 13; j++)
                                objWriter.WriteLine(epu[System.Convert.ToInt32(System.Math.Round(EpuBloc[i])), j]);
                        }

                        // Par précaution
                        SelecEpuBloc = 0;
                    }

                    break;
                }

                // "Rien" still writes a count of 0 so the section keeps its count line; with no
                // rows at all, the else branch writes the same 0.
                if (Module1.MsBtResu == 4)
                    objWriter.WriteLine(0);
            }
            else {
                // donc pas de points ni de lignes
                objWriter.WriteLine(0);
            }

            // Ecritures des POLYGONES
            if (Polyg1 != 0) {
                Module1.MsQuest = "On enregistre TOUS les POLYGONES ? ";
                Module1.MsNBt = 2;
                Module1.MsBtLab[1] = "Oui";
                Module1.MsBtLab[2] = "Non";
                Module1.MsBtFocus = 1;
                Module1.MsBtResu = 0;
                My.MyProject.Forms.MyMsgBox.ShowDialog();
                // MsgBoxResult= 1 for Oui
                // MsgBoxResult= 2 for Non
                if (Module1.MsBtResu == 1) {
                    // Each polygon takes 70 values, so Polyg1 = 2 writes the marker, then 2, then
                    // 140 values. Answering Non writes nothing, not even the marker.
                    objWriter.WriteLine("Polyg1");
                    objWriter.WriteLine(Polyg1);
                    for (i = 1; i <= checked(Polyg1 * 70); i++)
                        objWriter.WriteLine(Polyg[i]);
                }
            }

            // Ecritures des BARRES
            if (Pex1 != 0) {
                // On enregistre les BARRES
                if (SelecBaBloc == 1)
                    Module1.MsQuest = "On enregistre la SELECTION de BARRES ? ";
                else
                    Module1.MsQuest = "On enregistre TOUTES les BARRES ? ";
                Module1.MsNBt = 2;
                Module1.MsBtLab[1] = "Oui";
                Module1.MsBtLab[2] = "Non";
                Module1.MsBtFocus = 1;
                Module1.MsBtResu = 0;
                My.MyProject.Forms.MyMsgBox.ShowDialog();
                // MsgBoxResult= 1 for Oui
                // MsgBoxResult= 2 for Non
                if (Module1.MsBtResu == 1) {
                    // A selection writes Sb1 bars picked through SelecBarre, each rounded to an
                    // int row index; otherwise all Pex1 rows are written. Each bar takes 100
                    // values.
                    if (SelecBaBloc == 1) {
                        Pex1Bloc = Sb1;
                        objWriter.WriteLine("Pex1");
                        objWriter.WriteLine(Pex1Bloc);
                        for (i = 1; i <= Pex1Bloc; i++) {
                            for (j = 1; j <= 100; j++)
                                objWriter.WriteLine(Pex[System.Convert.ToInt32(System.Math.Round(SelecBarre[i])), j]);
                        }
                    } else {
                        objWriter.WriteLine("Pex1");
                        objWriter.WriteLine(Pex1);
                        for (i = 1; i <= Pex1; i++) {
                            for (j = 1; j <= 100; j++)
                                objWriter.WriteLine(Pex[i, j]);
                        }
                    }
                }

                // The bar selection flag is cleared even when the answer was Non.
                SelecBaBloc = 0;
                // Par précaution
            }

            objWriter.Close();

            // On ramène en x,y,z avant
            if (ramene == 1) {
                // Negating the offsets and calling DeplaImporXYZ again moves the drawing back; an
                // X shift of 500, for example, is undone with -500. regenere then redraws.
                ImpX = -ImpX;
                ImpY = -ImpY;
                ImpZ = -ImpZ;
                DeplaImporXYZ();
            }
            regenere();
        }

    }
}
