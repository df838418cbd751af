/*
 * Opens a saved .dv3 project from the menu, first offering to save the current drawing if it has
 * changed since it was last opened or saved. The chosen path is kept as the single line of
 * adressepures.txt. The file is then read line by line: an optional header and version, a point
 * count with 13 lines per point, then optional sections that each start with a tag line. The tags
 * are tested in a fixed order, so a section whose tag comes after a later one is never read. While
 * reading, d and c keep the largest first and second coordinates of points, polygons and Pex
 * records, and these set the drawing width. View state is then reset, the drawing is regenerated,
 * and the section counts are stored as the baseline for the next change check.
 */
using Microsoft.VisualBasic;
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
using System.IO;
using System.Windows.Forms;

namespace DravaVia
{
public partial class  Form1: System.Windows.Forms.Form{

	private void MenuItem2_Click(System.Object sender, System.EventArgs e) {
		DialogResult result1;
		PictureBox68.Visible = false;
		StreamReader a;
		Stream b;
		int c;
		int d;
		OpenFileDialog g;
		StreamReader k;
		SaveFileDialog l;
		StreamWriter m;
		StreamWriter n;

		// Opening is refused while IsicalEnCours is 1, and nothing else is changed in that case.
		if (IsicalEnCours == 1) {
			Interaction.MsgBox( "Il faut fermer le programme de calcul ISICAL !", MsgBoxStyle.OkOnly, "Dorvivel");
			return;
		}

		//----------------------- si on fait Open alors que l'affaire n'est pas sauvée
		if (epu1 != Epu1Ouv || Polyg1 != Polyg1Ouv || Nplancot != NplancotOuv || Pex1 != Pex1Ouv) {
			IlyaDesModifs = 1;
		}
		if (IlyaDesModifs == 1) {
			// SRback runs whenever changes exist, before the user answers the prompt.
			SRback();
		}
		if (IlyaDesModifs == 1) {
			result = Interaction.MsgBox( "Sauvegarder le dessin en cours avant d\'en ouvrir un autre : ", MsgBoxStyle.YesNo, "DESSIN en cours :" + AffaireNu);
			// Answering No skips saving and goes on to the open dialog, while cancelling the save
			// dialog stops the whole command.
			if (Convert.ToInt32(result) == (int)DialogResult.Yes) {
				l = new SaveFileDialog();
				l.InitialDirectory = Module1.dossinstal + "\\Affaires";
				l.Filter = "affaires (.dv3)|*.dv3";
				l.FilterIndex = 1;
				l.RestoreDirectory = true;
				l.FileName = chemin;
				result1 = l.ShowDialog();
				if (result1 == DialogResult.OK) {
					chemin = l.FileName;
					// The saved path becomes the only line of adressepures.txt before
					// StockeDansChemin runs.
					m = new StreamWriter(Module1.dossinstal + "\\adressepures.txt");
					m.WriteLine( chemin);
					m.Close();
					StockeDansChemin();
					IlyaDesModifs = 0;
				}
				else {
					return;
				}
			}
		}

		//---------------- Open      commande Open

		g = new OpenFileDialog();
		chemin = "";
		// The remembered path is read here, but the dialog still starts in the Affaires folder. If
		// the user cancels, chemin keeps this path, or the folder when the line is empty.
		k = new StreamReader(Module1.dossinstal + "\\adressepures.txt");
		chemin = k.ReadLine();
		if (String.IsNullOrEmpty(chemin)) {
			chemin = Module1.dossinstal + "\\Affaires";
		}
		k.Close();
		g.InitialDirectory = Module1.dossinstal + "\\Affaires";
		g.Filter = "affaires (.dv3)|*.dv3";
		g.FilterIndex = 1;
		g.RestoreDirectory = true;
		result1 = g.ShowDialog();
		if (result1 == DialogResult.OK) {
			AnnuReta();
			// The stream only shows that the file can be opened and is closed at once. The
			// contents are read later through a new StreamReader on chemin.
			b = g.OpenFile();
			if (! ( (b) is null)) {
				chemin = g.FileName;
				n = new StreamWriter(Module1.dossinstal + "\\adressepures.txt");
				n.WriteLine( chemin);
				n.Close();
				fichier = g.FileName;
				b.Close();
				lenw = chemin.Length;
				// Scans backward for the last slash or backslash. For example,
				// "C:\Affaires\maison.dv3" gives AffaireNu "maison.dv3", and dropping the last
				// four characters gives AffaireNunu "maison". With no separator, both names stay
				// unchanged.
				for (i = lenw - 1; i >= 0; i += -1) {
					if (String.Compare( Convert.ToString( chemin[i]), "\\", false) == 0 || chemin[i] == '/') {
						AffaireNu = chemin.Remove(0, i + 1);
						AffaireNunu = AffaireNu.Remove( ( AffaireNu.Length) - 4, 4);
						break;
					}
				}
			}
		}
		else {
			return;
		}
		// The start value of -100000 lets any coordinate that is read replace it. If nothing is
		// read, d stays negative and falls back to 100 further down.
		d = -100000;
		c = -100000;
		a = new StreamReader(chemin);
		Qdo = "";
		try{
			Qdo = a.ReadLine();
		} catch( Exception){
		}
		// Files with a "Dorvivel" or "Atomcad" header carry a version line before the point count; older files
		// start directly with the count.
		if (String.Compare( Qdo, "Dorvivel", false) == 0 || String.Compare( Qdo, "Atomcad", false) == 0) {
			try{
				Module1.NomVersionLu = a.ReadLine();
			} catch( Exception){
				Module1.NomVersionLu = "";
			}
			Qdo = "";
			try{
				Qdo = a.ReadLine();
			} catch( Exception){
			}
		}
		
		// A non-numeric count is read as zero points.
		try{
			epu1 = Convert.ToInt32( Qdo);
		} catch( Exception){
			epu1 = 0;
		}

		// Val takes the leading number of each line and gives 0 for text. A point whose column 7
		// is 0 counts only columns 1 and 2 toward the extents, 1 or 2 also counts columns 4 and 5,
		// and other values count nothing.
		for(i = 1;i <= epu1;i++) {
			for(j = 1;j <= 13;j++) {
				lignetxt = a.ReadLine();
				epu[i,j] = Conversion.Val( lignetxt);
			}
			if (epu[i,7] == 0.0) {
				if (epu[i,1] > d) {
					d = (int)Math.Round(epu[i,1]);
				}
				if (epu[i,2] > c) {
					c = (int)Math.Round(epu[i,2]);
				}
			}
			if (epu[i,7] == 1.0 || epu[i,7] == 2.0) {
				if (epu[i,1] > d) {
					d = (int)Math.Round(epu[i,1]);
				}
				if (epu[i,4] > d) {
					d = (int)Math.Round(epu[i,4]);
				}
				if (epu[i,2] > c) {
					c = (int)Math.Round(epu[i,2]);
				}
				if (epu[i,5] > c) {
					c = (int)Math.Round(epu[i,5]);
				}
			}
		}

		// Only counts and title fields are cleared, not array contents, so a section missing from
		// the file leaves its count at zero.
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
		Biac1 = 0.0;
		Module1.Taff1 = "";
		Module1.Tdate1 = "";
		Module1.Tnom1 = "";
		Module1.Tville1 = "";
		PexVisu = 0;
		PexVisuP = 0;
		PexVisuL = 0;
		PexVisuT = 0;
		PexVisuQQ = 0;
		PolygVisu = 0;
		Module1.SismiqEnCours = 0;
		IsicalEnCours = 0;
		Nisical = 0;
		Isical = 0;
		TypeBatV = "";
		TypeBatV1 = 0.0;
		ModeIsi = "3D";
		NmemVue = 0.0;
		MemVue = 0.0;
		NtotCompo = 0.0;
		Ncompo = 0.0;
		for(j = 1;j <= 10;j++) {
			Module1.Tref[j] = "";
		}
		Qdo = "";
		try{
			Qdo = a.ReadLine();
		} catch( Exception){
		}
		CheckBox26.Visible = false;
		if (String.Compare( Qdo, "Polyg1", false) == 0) {
			Polyg1 = 0;
			try{
				Polyg1 = Convert.ToInt32(a.ReadLine());
				// Each polygon is 70 flat values. For the first one, Nq starts at 1, q takes
				// Polyg[3], Nq jumps to 10, and Polyg[11..70] fill the 20×3 Pg3d. The final
				// increment makes Nq 71, the start of the next polygon. Only vertex 1 counts
				// toward the extents.
				for(i = 1;i <= Polyg1 * 70;i++) {
					Polyg[i] = Convert.ToDouble(a.ReadLine());
				}
				Nq = 1;
				q = 0.0;
				for(Ni1 = 1;Ni1 <= Polyg1;Ni1++) {
					q = Polyg[Nq + 2];
					Nq += 9;
					for(i = 1;i <= 20;i++) {
						for(j = 1;j <= 3;j++) {
							Nq += 1;
							Pg3d[i,j] = Polyg[Nq];
						}
					}
					if (Pg3d[1,1] > d) {
						d = (int)Math.Round(Pg3d[1,1]);
					}
					if (Pg3d[1,2] > c) {
						c = (int)Math.Round(Pg3d[1,2]);
					}
					Nq += 1;
				}
				// CheckBox26 is shown only when the whole polygon section parses.
				CheckBox26.Visible = true;
			}  catch( Exception){
				// Lines already consumed are not rewound, so the next tag is read from wherever
				// parsing stopped.
				Polyg1 = 0;
			}
			Qdo = "";
			try{
				Qdo = a.ReadLine();
			} catch( Exception){
			}
		}
		
		if (String.Compare( Qdo, "Nplancot", false) == 0) {
			Nplancot = 0;
			try{
				Nplancot = Convert.ToInt32(a.ReadLine());
				q = 1.0;
				// Lists of different lengths are packed one after another as a count followed by
				// its values. Counts 2 and 3 give MatCo3[1]=2 with values in [2..3], then
				// MatCo3[4]=3 with values in [5..7], because q advances by count+1.
				for(i = 1;i <= Nplancot;i++) {
					Nco3 = Convert.ToInt32(a.ReadLine());
					MatCo3[(int)Math.Round(q)] = Nco3;
					for(j = 1;j <= Nco3;j++) {
						MatCo3[(int)Math.Round(q + j)] = Convert.ToDouble(a.ReadLine());
					}
					q += Nco3 + 1.0;
				}
			} catch( Exception){
				Nplancot = 0;
			}
			Qdo = "";
			try{
				Qdo = a.ReadLine();
			} catch( Exception){
			}
		}
		
		if (String.Compare( Qdo, "Nperi", false) == 0) {
			Nperi = 0;
			try{
				Nperi = Convert.ToInt32(a.ReadLine());
				for(i = 1;i <= Nperi;i++) {
					for(j = 1;j <= 20;j++) {
						Peri[i,j] = a.ReadLine();
					}
					for(j = 1;j <= (int)Math.Round(Convert.ToDouble(Peri[i,20]) * 3.0);j++) {
						Peri[i,20 + j] = a.ReadLine();
					}
				}
				for(i = 1;i <= Nperi;i++) {
					StreamWriter ob = null;
					string dossierOB = Path.GetFullPath(Module1.dossinstal + "\\Objets3D\\tempOB\\");
					string fichierOB = Path.GetFullPath(dossierOB + "perso." + Peri[i,2]);
					// The output file must resolve to a path strictly inside tempOB. Otherwise the
					// Peri[i,12] lines are still read but not written, so the read position stays
					// aligned.
					if (fichierOB.Length > dossierOB.Length && fichierOB.StartsWith(dossierOB, StringComparison.OrdinalIgnoreCase)) {
						ob = new StreamWriter(fichierOB);
					}
					for(j = 1;j <= Convert.ToInt32(Peri[i,12]);j++) {
						ligneOB = a.ReadLine();
						if (ob != null) {
							ob.WriteLine( ligneOB);
						}
					}
					if (ob != null) {
						ob.Close();
					}
				}
			} catch( Exception){
				Nperi = 0;
			}
			Qdo = "";
			try{
				Qdo = a.ReadLine();
			} catch( Exception){
			}
		}
		
		if (String.Compare( Qdo, "Pex1", false) == 0) {
			Pex1 = 0;
			try{
				Pex1 = Convert.ToInt32(a.ReadLine());
				for(i = 1;i <= Pex1;i++) {
					for(j = 1;j <= 100;j++) {
						Pex[i,j] = Convert.ToDouble(a.ReadLine());
					}
					// Columns 15 and 18 feed d, and columns 16 and 19 feed c.
					if (Pex[i,15] > d) {
						d = (int)Math.Round(Pex[i,15]);
					}
					if (Pex[i,18] > d) {
						d = (int)Math.Round(Pex[i,18]);
					}
					if (Pex[i,16] > c) {
						c = (int)Math.Round(Pex[i,16]);
					}
					if (Pex[i,19] > c) {
						c = (int)Math.Round(Pex[i,19]);
					}
				}
			} catch( Exception){
				Pex1 = 0;
			}
			Qdo = "";
			try{
				Qdo = a.ReadLine();
			} catch( Exception){
			}
		}
		
		if (String.Compare( Qdo, "Ncalepi", false) == 0) {
			Ncalepi = 0;
			try{
				Ncalepi = Convert.ToInt32(a.ReadLine());
				for(i = 1;i <= Ncalepi;i++) {
					for(j = 1;j <= 660;j++) {
						Bd[i,j] = Convert.ToDouble(a.ReadLine());
					}
				}
			} catch( Exception){
				Ncalepi = 0;
			}
			Qdo = "";
			try{
				Qdo = a.ReadLine();
			} catch( Exception){
			}
		}
		
		if (String.Compare( Qdo, "Tol1", false) == 0) {
			TOL1 = 0;
			try{
				TOL1 = Convert.ToInt32(a.ReadLine());
				for(i = 1;i <= TOL1;i++) {
					for(j = 1;j <= 70;j++) {
						Tol[i,j] = Convert.ToDouble(a.ReadLine());
					}
				}
				// These tables have fixed sizes of 100, 100 and 256 lines whatever the counts are.
				// An error anywhere resets only TOL1.
				Bito1 = Convert.ToInt32(a.ReadLine());
				for(i = 1;i <= 100;i++) {
					Bitodo[i] = a.ReadLine();
				}
				for(i = 1;i <= 100;i++) {
					Bitolu[i] = Convert.ToDouble(a.ReadLine());
				}
				for(i = 1;i <= 256;i++) {
					Bicodo[i] = a.ReadLine();
				}

			} catch( Exception){
				TOL1 = 0;
			}
			Qdo = "";
			try{
				Qdo = a.ReadLine();
			} catch( Exception){
			}
		}
		
		if (String.Compare( Qdo, "Isical", false) == 0) {
			Nisical = 0;
			try{
				Nisical = Convert.ToInt32(a.ReadLine());
				for(i = 1;i <= Nisical;i++) {
					Ns = Convert.ToInt32(a.ReadLine());
					// Column 1 holds Ns itself, so only Ns−1 value lines follow for each entry.
					// These are followed by 30 and then 100 text lines per entry, in separate
					// passes.
					Sisi[i,1] = Ns;
					for(j = 2;j <= Ns;j++) {
						Sisi[i,j] = Convert.ToDouble(a.ReadLine());
					}
				}
				for(i = 1;i <= Nisical;i++) {
					for(j = 1;j <= 30;j++) {
						SisiCcdo[i,j] = a.ReadLine();
					}
				}
				for(i = 1;i <= Nisical;i++) {
					for(j = 1;j <= 100;j++) {
						SisiHypodo[i,j] = a.ReadLine();
					}
				}
			} catch( Exception){
				Nisical = 0;
			}
			Qdo = "";
			try{
				Qdo = a.ReadLine();
			} catch( Exception){
			}
		}
		
		if (String.Compare( Qdo, "Cartou", false) == 0) {
			Module1.Taff1 = "";
			Module1.Tdate1 = "";
			Module1.Tnom1 = "";
			Module1.Tville1 = "";
			for(j = 1;j <= 10;j++) {
				Module1.Tref[j] = "";
			}
			try{
				Module1.Taff1 = a.ReadLine();
				Module1.Tdate1 = a.ReadLine();
				Module1.Tnom1 = a.ReadLine();
				Module1.Tville1 = a.ReadLine();
				for(i = 1;i <= 10;i++) {
					Module1.Tref[i] = a.ReadLine();
				}
			} catch( Exception){
				Module1.Taff1 = "";
				Module1.Tdate1 = "";
				Module1.Tnom1 = "";
				Module1.Tville1 = "";
				for(j = 1;j <= 10;j++) {
					Module1.Tref[j] = "";
				}
			}
			Qdo = "";
			try{
				Qdo = a.ReadLine();
			} catch( Exception){
			}
		}
		
		if (String.Compare( Qdo, "NmemVue", false) == 0) {
			NmemVue = 0.0;
			try{
				NmemVue = Convert.ToDouble(a.ReadLine());
				// The count is stored as a double and rounded for looping, with 200 text lines per
				// saved view.
				for(i = 1;i <= (int)Math.Round(NmemVue);i++) {
					for(j = 1;j <= 200;j++) {
						MemDo[i,j] = a.ReadLine();
					}
				}
			} catch( Exception){
				NmemVue = 0.0;
			}
			Qdo = "";
			try{
				Qdo = a.ReadLine();
			} catch( Exception){
			}
		}
		
		if (String.Compare( Qdo, "NtotCompo", false) == 0) {
			NtotCompo = 0.0;
			try{
				NtotCompo = Convert.ToDouble(a.ReadLine());
				for(i = 1;i <= (int)Math.Round(NtotCompo);i++) {
					for(j = 1;j <= 41;j++) {
						MemCo[i,j] = Convert.ToDouble(a.ReadLine());
					}
				}
			} catch( Exception){
				NtotCompo = 0.0;
			}
			Qdo = "";
			try{
				Qdo = a.ReadLine();
			} catch( Exception){
			}
		}
		
		if (String.Compare( Qdo, "Biac1", false) == 0) {
			Biac1 = 0.0;
			try{
				Biac1 = Convert.ToDouble(a.ReadLine());
				// The names and the 100×50 table are always read in full, whatever the value of
				// Biac1.
				for(i = 1;i <= 100;i++) {
					Biacdo[i] = a.ReadLine();
				}
				for(i = 1;i <= 100;i++) {
					for(j = 1;j <= 50;j++) {
						Biac[i,j] = Convert.ToDouble(a.ReadLine());
					}
				}
			} catch( Exception){
				Biac1 = 0.0;
			}
			Qdo = "";
			try{
				Qdo = a.ReadLine();
			} catch( Exception){
			}
		}
		
		a.Close();
		// When the largest first coordinate is below the largest second one, the user may add a
		// type-0 point at Int(c×1.5). For c=400, the point goes to 600 and d becomes 600.
		if (d < c) {
			Reponse = Interaction.MsgBox( "On met un point d\'épure à X = " + Conversion.Int( c * 1.5).ToString() + " pour donner du volume en 3D ?", MsgBoxStyle.YesNo, "Dorvivel");
			if (Reponse == MsgBoxResult.Yes) {
				epu1++;
				for(j = 1;j <= 13;j++) {
					epu[epu1,j] = 0.0;
				}
				epu[epu1,1] = Conversion.Int( c * 1.5);
				d = (int)Math.Round(Conversion.Int( c * 1.5));
				epu[epu1,2] = 0.0;
				epu[epu1,3] = 0.0;
				epu[epu1,7] = 0.0;
			}
		}
		// Drawing width is 1.5 times the largest X; a zero or negative result falls back to 100.
		d = (int)Math.Round(d * 1.5);
		if (d <= 0) {
			d = 100;
		}
		TextBox3.Text = d.ToString();
		// largetot undoes the 1.5 scaling. For d=600, the width becomes 900, largetot is 600, and
		// NumericUpDown20 gets Int(900×2/3)=600.
		largetot = Conversion.Int( d / 1.5);
		NumericUpDown21.Value = d;
		NumericUpDown20.Value = Convert.ToDecimal(Conversion.Int( d * 2 / 3.0));
		// Mode, clipping and view flags go back to a plain 3D view before regeneretout redraws.
		QQencours = 0.0;
		typdess = "3D";
		rapidOB = 0;
		Cliping = 0;
		graph.ResetClip();
		conique = 0;

		regeneretout();
		IlyaDesModifs = 0;
		
		// These counts become the reference that the next open compares against to detect unsaved
		// changes.
		Epu1Ouv = epu1;
		Polyg1Ouv = Polyg1;
		NplancotOuv = Nplancot;
		Pex1Ouv = Pex1;

		PictureBox1.Image = (Image)BMP;
		this.Cursor = Cursors.Default;
		Button48.Focus();
		nomForm1();
		EtatProjet();
	}

}

}
