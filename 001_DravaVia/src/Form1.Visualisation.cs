/*
 * Manages the main form's drawing area. It keeps and restores a bitmap copy of the picture box,
 * draws cross markers and mouse-following rubber-band shapes, and switches the clipping,
 * slice-view and dynamic-rotation modes. Most handlers only set the shared mode fields TypSaisie
 * and typdess and the panel flags, then call regenere to redraw or Question to wait for a click.
 * prepapoutres opens poutres.txt and writes its header, and repXYZopengl appends three records to
 * the same open writer using the q that prepapoutres sets last. AnnuReta, MenuItem11_Click and
 * MenuItem12_Click keep one level of undo and redo by copying the drawing arrays between the live
 * set and the AR1 and AR2 sets.
 */
using Microsoft.VisualBasic;
namespace DravaVia
{
	public partial class Form1 : System.Windows.Forms.Form
	{
		private void Button232_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			// Storing from (0, 0) with the full pixel size of the drawing makes GStore copy the
			// whole image one to one, since its source and target rectangles then coincide.
			GsY1 = 0;
			GsY2 = Module1.Ytotpix;
			GsX1 = 0;
			GsX2 = Module1.Xtotpix;
			GStore();
		}
		
		private void Button233_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			GLoad();
		}
		
		/// <summary>
		/// Copies the on-screen contents of PictureBox1 into srcBmp, so that
		/// GLoad can show them again later. srcBmp is kept after this method returns; only the two
		/// Graphics objects are disposed.
		/// </summary>
		private void GStore()
		{
			System.Drawing.Graphics Gpl = PictureBox1.CreateGraphics();
			srcBmp = new System.Drawing.Bitmap(PictureBox1.Width, PictureBox1.Height, Gpl);
			// The source and target rectangles below have the same width and height, so DrawImage
			// copies pixels without scaling and only shifts them by (GsX1, GsY1).
			srcMem = System.Drawing.Graphics.FromImage(srcBmp);
			// The BitBlt of GDI32 (which Mono has not) copied PictureBox1's screen from (0, 0) to (GsX1, GsY1)
			// in srcBmp, GsX2 wide and GsY2 high; the screen shows PictureBox1.Image, copied here the same way.
			srcMem.DrawImage(PictureBox1.Image, new System.Drawing.Rectangle(GsX1, GsY1, GsX2, GsY2), new System.Drawing.Rectangle(0, 0, GsX2, GsY2), System.Drawing.GraphicsUnit.Pixel);
			Gpl.Dispose();
			srcMem.Dispose();
		}
		
		private void GLoad()
		{
			// The stored bitmap object itself becomes the image, so a later GStore, which builds a
			// new srcBmp, does not change what this call put on screen.
			PictureBox1.Image = srcBmp;
		}
		
		private void Button223_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			// Cliping works as a toggle. At 0, the CLIP input mode is set and the user is asked
			// for the window. Otherwise clipping is switched off and the drawing is regenerated.
			if (Cliping == 0) {
				TypSaisie = "CLIP";
				Question();
				StatusBarPanel1.Text = " " + "OUVRIR FENETRE de VISUALISATION ... ";
			} else {
				Cliping = 0;
				regenere();
			}
		}
		
		private void Flash()
		{
			// Flash and FlashBis differ only in their point table: this one reads point i of axy,
			// so the field i must be set before the call.
			PictureBox1.Image = BMP;
			// checked makes a coordinate outside the int range throw OverflowException instead of
			// wrapping.
			x1p = checked((int) System.Math.Round(axy[i, 1]));
			y1p = checked((int) System.Math.Round(axy[i, 2]));
			// The four lines form a cross with an open centre, each arm running from Flash1 to
			// Flash2 pixels away from the point. With Flash1 = 3 and Flash2 = 10 at (100, 50),
			// this arm goes from (100, 53) to (100, 60).
			graph.DrawLine(PenFlash, (int) x1p, (int) (y1p + Flash1), (int) x1p, (int) (y1p + Flash2));
			graph.DrawLine(PenFlash, (int) (x1p + Flash1), (int) y1p, (int) (x1p + Flash2), (int) y1p);
			graph.DrawLine(PenFlash, (int) x1p, (int) (y1p - Flash1), (int) x1p, (int) (y1p - Flash2));
			graph.DrawLine(PenFlash, (int) (x1p - Flash1), (int) y1p, (int) (x1p - Flash2), (int) y1p);
			PictureBox1.Refresh();
		}
		
		private void FlashBis()
		{
			PictureBox1.Image = BMP;
			// Same cross as Flash, drawn around point i of axym instead of axy.
			x1p = checked((int) System.Math.Round(axym[i, 1]));
			y1p = checked((int) System.Math.Round(axym[i, 2]));
			graph.DrawLine(PenFlash, (int) x1p, (int) (y1p + Flash1), (int) x1p, (int) (y1p + Flash2));
			graph.DrawLine(PenFlash, (int) (x1p + Flash1), (int) y1p, (int) (x1p + Flash2), (int) y1p);
			graph.DrawLine(PenFlash, (int) x1p, (int) (y1p - Flash1), (int) x1p, (int) (y1p - Flash2));
			graph.DrawLine(PenFlash, (int) (x1p - Flash1), (int) y1p, (int) (x1p - Flash2), (int) y1p);
			PictureBox1.Refresh();
		}
		
		private void CaptureImageOri()
		{
		}


		private void picturebox1_MouseMove(System.Object eventSender, System.Windows.Forms.MouseEventArgs eventArgs)
		{
			// The cursor position is stored in Module1 first, so every branch below works from
			// this event's position.
			Module1.mouseMoveX = eventArgs.X;
			Module1.mouseMoveY = eventArgs.Y;


			// Each shape is drawn and erased on alternate events, with MouseMo as the switch. At 0
			// it is drawn with PenEla and its cursor position is saved in mouseXav and mouseYav.
			// At 1 the shape at the saved position is redrawn with PenEffa and MouseMo returns to
			// 0. The branches are tested in order, so these TypSaisie modes win over ZoomMid.
			if (TypSaisie == "POSITAB" || TypSaisie == "POSIFLAMB" || TypSaisie == "POSIDEVERSE" || TypSaisie == "DEPLATAB1" || TypSaisie == "POSIDEVEREC3" || TypSaisie == "POSIDEVERTRAEC3") {
				if (Module1.MouseMo == 0) {
					// The rectangle is centred on the cursor with half-width Ltab2 and half-height
					// Htab2. With Ltab2 = 20, Htab2 = 10 and the cursor at (100, 50), its corners
					// are (80, 40) and (120, 60).
					graph.DrawLine(PenEla, Module1.mouseMoveX - Ltab2, Module1.mouseMoveY - Htab2, Module1.mouseMoveX + Ltab2, Module1.mouseMoveY - Htab2);
					graph.DrawLine(PenEla, Module1.mouseMoveX + Ltab2, Module1.mouseMoveY - Htab2, Module1.mouseMoveX + Ltab2, Module1.mouseMoveY + Htab2);
					graph.DrawLine(PenEla, Module1.mouseMoveX + Ltab2, Module1.mouseMoveY + Htab2, Module1.mouseMoveX - Ltab2, Module1.mouseMoveY + Htab2);
					graph.DrawLine(PenEla, Module1.mouseMoveX - Ltab2, Module1.mouseMoveY + Htab2, Module1.mouseMoveX - Ltab2, Module1.mouseMoveY - Htab2);

					// Only the drawing step refreshes the box; the erase step does not, so its
					// result shows with the next refresh.
					PictureBox1.Refresh();
					Module1.mouseXav = Module1.mouseMoveX;
					Module1.mouseYav = Module1.mouseMoveY;
					Module1.MouseMo = 1;
				} else {
					// The erase uses the saved position, not the current one, so it covers exactly
					// the rectangle drawn on the previous event.
					graph.DrawLine(PenEffa, Module1.mouseXav - Ltab2, Module1.mouseYav - Htab2, Module1.mouseXav + Ltab2, Module1.mouseYav - Htab2);
					graph.DrawLine(PenEffa, Module1.mouseXav + Ltab2, Module1.mouseYav - Htab2, Module1.mouseXav + Ltab2, Module1.mouseYav + Htab2);
					graph.DrawLine(PenEffa, Module1.mouseXav + Ltab2, Module1.mouseYav + Htab2, Module1.mouseXav - Ltab2, Module1.mouseYav + Htab2);
					graph.DrawLine(PenEffa, Module1.mouseXav - Ltab2, Module1.mouseYav + Htab2, Module1.mouseXav - Ltab2, Module1.mouseYav - Htab2);
					Module1.MouseMo = 0;

				}


			} else if (ZoomMid == "OK") {
				if (Module1.MouseMo == 0) {

					// The rectangle has one corner at the anchor (mouseX1, mouseY1) and the
					// opposite corner at the cursor, drawn as four sides going round from the
					// anchor.
					graph.DrawLine(PenEla, Module1.mouseX1, Module1.mouseY1, Module1.mouseX1, Module1.mouseMoveY);
					graph.DrawLine(PenEla, Module1.mouseX1, Module1.mouseMoveY, Module1.mouseMoveX, Module1.mouseMoveY);
					graph.DrawLine(PenEla, Module1.mouseMoveX, Module1.mouseMoveY, Module1.mouseMoveX, Module1.mouseY1);
					graph.DrawLine(PenEla, Module1.mouseMoveX, Module1.mouseY1, Module1.mouseX1, Module1.mouseY1);

					PictureBox1.Refresh();
					Module1.mouseXav = Module1.mouseMoveX;
					Module1.mouseYav = Module1.mouseMoveY;
					Module1.MouseMo = 1;
				} else {
					graph.DrawLine(PenEffa, Module1.mouseX1, Module1.mouseY1, Module1.mouseX1, Module1.mouseYav);
					graph.DrawLine(PenEffa, Module1.mouseX1, Module1.mouseYav, Module1.mouseXav, Module1.mouseYav);
					graph.DrawLine(PenEffa, Module1.mouseXav, Module1.mouseYav, Module1.mouseXav, Module1.mouseY1);
					graph.DrawLine(PenEffa, Module1.mouseXav, Module1.mouseY1, Module1.mouseX1, Module1.mouseY1);
					Module1.MouseMo = 0;

				}
			} else if (TypSaisie == "RECELA1" || TypSaisie == "CLIP1") {
				if (Module1.MouseMo == 0) {

					// Same anchored rectangle as the ZoomMid branch, for the RECELA1 and CLIP1
					// input modes.
					graph.DrawLine(PenEla, Module1.mouseX1, Module1.mouseY1, Module1.mouseX1, Module1.mouseMoveY);
					graph.DrawLine(PenEla, Module1.mouseX1, Module1.mouseMoveY, Module1.mouseMoveX, Module1.mouseMoveY);
					graph.DrawLine(PenEla, Module1.mouseMoveX, Module1.mouseMoveY, Module1.mouseMoveX, Module1.mouseY1);
					graph.DrawLine(PenEla, Module1.mouseMoveX, Module1.mouseY1, Module1.mouseX1, Module1.mouseY1);

					PictureBox1.Refresh();
					Module1.mouseXav = Module1.mouseMoveX;
					Module1.mouseYav = Module1.mouseMoveY;
					Module1.MouseMo = 1;
				} else {
					graph.DrawLine(PenEffa, Module1.mouseX1, Module1.mouseY1, Module1.mouseX1, Module1.mouseYav);
					graph.DrawLine(PenEffa, Module1.mouseX1, Module1.mouseYav, Module1.mouseXav, Module1.mouseYav);
					graph.DrawLine(PenEffa, Module1.mouseXav, Module1.mouseYav, Module1.mouseXav, Module1.mouseY1);
					graph.DrawLine(PenEffa, Module1.mouseXav, Module1.mouseY1, Module1.mouseX1, Module1.mouseY1);
					Module1.MouseMo = 0;
				}
			} else if (FilElastique == 1) {

				if (Module1.MouseMo == 0) {

					// A single line runs from the anchor to the cursor, and the erase step draws
					// it again to the saved position.
					graph.DrawLine(PenEla, Module1.mouseX1, Module1.mouseY1, Module1.mouseMoveX, Module1.mouseMoveY);
					PictureBox1.Refresh();
					Module1.mouseXav = Module1.mouseMoveX;
					Module1.mouseYav = Module1.mouseMoveY;
					Module1.MouseMo = 1;
				} else {
					graph.DrawLine(PenEffa, Module1.mouseX1, Module1.mouseY1, Module1.mouseXav, Module1.mouseYav);
					Module1.MouseMo = 0;

				}
			}
		}
		
		private void PictureBox83_MouseHover(System.Object eventSender, System.EventArgs eventArgs)
		{
			// Each hover handler sets its control's tooltip text again on every hover.
			ToolTip1.SetToolTip(PictureBox83, " Découpe poutre ou poteau en 2 barres par 1 point ");
		}

		private void PictureBox82_MouseHover(System.Object eventSender, System.EventArgs eventArgs)
		{
			ToolTip1.SetToolTip(PictureBox82, " Découpe verticale sur 1 point de la poutre ");
		}

		private void PictureBox81_MouseHover(System.Object eventSender, System.EventArgs eventArgs)
		{
			ToolTip1.SetToolTip(PictureBox81, " Découpe horizontale sur 1 point de la poutre ");
		}

		private void PictureBox51_MouseHover(System.Object eventSender, System.EventArgs eventArgs)
		{
			ToolTip1.SetToolTip(PictureBox51, " Découpe verticale extrémité de poutre ");
		}

		private void PictureBox52_MouseHover(System.Object eventSender, System.EventArgs eventArgs)
		{
			ToolTip1.SetToolTip(PictureBox52, " Découpe horizontale extrémité de poutre ");
		}

		private void PictureBox53_MouseHover(System.Object eventSender, System.EventArgs eventArgs)
		{
			ToolTip1.SetToolTip(PictureBox53, " Découpe poteau ou poutre par 1 PLAN ");
		}

		private void PictureBox54_MouseHover(System.Object eventSender, System.EventArgs eventArgs)
		{
			ToolTip1.SetToolTip(PictureBox54, " Découpe POUTRE et POTEAU/POUTRE selon BISSECTRICE ");
		}

		private void PictureBox84_MouseHover(System.Object eventSender, System.EventArgs eventArgs)
		{
			ToolTip1.SetToolTip(PictureBox84, " Découpe horizontale poteau par 1 point ");
		}
		
		private void PictureBox56_MouseHover(System.Object eventSender, System.EventArgs eventArgs)
		{
			ToolTip1.SetToolTip(PictureBox56, " Découpe poteau par 1 ligne de TOITURE ");
		}

		private void PictureBox50_MouseHover(System.Object eventSender, System.EventArgs eventArgs)
		{
			ToolTip1.SetToolTip(PictureBox50, " Découpe poutre et poteau CONTRE poteau ");
		}
		private void PictureBox59_MouseHover(System.Object eventSender, System.EventArgs eventArgs)
		{
			ToolTip1.SetToolTip(PictureBox59, " Découpe poutre et poteau SUR poteau ");
		}

		private void Button109_MouseHover(System.Object eventSender, System.EventArgs eventArgs)
		{
			ToolTip1.SetToolTip(Button109, " Récupère la COULEUR d'une LIGNE ou COTE ");
		}
		
		private void MenuItem4_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			// A global move is refused while Nisical is not 0, before any field or control is
			// changed.
			if (Nisical != 0) {
				Interaction.MsgBox("Pas de déplacement possible... il y a des calculs ISICAL !", MsgBoxStyle.OkOnly, "Atomcad");
				return;
			}
			decimales();
			Label2.Text = "Dépla. X ";
			NumericUpDown3.Value = 0M;
			Label3.Text = "Dépla. Y ";
			NumericUpDown4.Value = 0M;
			Label4.Text = "Dépla. Z ";
			NumericUpDown5.Value = 0M;
			GroupBox6.Text = " Déplacement de l'ensemble ";
			TypSaisie = "DEPLA";
			// AnnuReta saves the drawing before the move values are entered, so MenuItem11_Click
			// can bring back this state.
			AnnuReta();
			Panel3.Visible = true;
			PanneauDevant(Panel3, System.EventArgs.Empty);
			NumericUpDown3.Focus();
			// Selects the first ten characters of the field's text, so typing replaces the zero.
			NumericUpDown3.Select(0, 10);
		}
		
		private void Button81_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			// The zoom display is removed first whenever zoomF8 is set, both on opening and on
			// closing.
			if ((zoomF8 != 0.0)) EffaceZoomF();
			// PanelQQ mirrors the visibility of Panel9; closing returns at once without redrawing.
			if ((PanelQQ == 0)) {
				Panel9.Visible = true;
				PanelQQ = 1;
			} else {
				Panel9.Visible = false;
				PanelQQ = 0;
				return;
			}
			// The slice view is redrawn with the current slice value only when QQencours is not 0;
			// otherwise opening the panel changes nothing else.
			if ((QQencours != 0.0)) {
				Button83.Text = "Définir un nouveau plan";
				TrancheQQ = System.Convert.ToDouble(NumericUpDown15.Value);
				Button59.Enabled = false;
				Button60.Enabled = false;
				EffaceBoutons();
				StatusBarPanel1.Text = "";
				TypMesure = 0;
				TypSaisie = "";
				TypModif = "";
				typdess = "QQ";
				regenere();
			}
		}
		
		
		private void Button507_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			AideDO = "AideQQ.bmp";
			Aide();
		}
		
		private void Button83_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			
			Panel9.Visible = false;
			PanelQQ = 0;
			Button59.Enabled = true;
			Button60.Enabled = true;
			EffaceBoutons();
			StatusBarPanel1.Text = "";
			TypMesure = 0;
			TypSaisie = "";
			TypModif = "";
			// All input modes are reset and the drawing is redrawn in 3D before the user picks the
			// new plane's origin point.
			PexVisuQQ = 0;
			typdess = "3D";
			QQencours = 0.0;
			// Dess3ptQQ is 1 only during this regenere call and goes back to 0 right after, so
			// later redraws see it as 0.
			Dess3ptQQ = 1.0;
			regenere();
			Dess3ptQQ = 0.0;
			Ntranche_sub();
			// The QQ mode is set before Question is called, whereas Button84_Click sets its mode
			// after Question.
			TypSaisie = "QQ";
			Question();
			StatusBarPanel1.Text = " " + "Cliquer sur le POINT qui sera le 0,0 ... ";
		}
		
		private void Button82_Click(System.Object sender, System.EventArgs e)
		{
			Panel9.Visible = false;
			PanelQQ = 0;
			// The slice value is read on every close, but the view is redrawn only while QQencours
			// is exactly 1.0.
			TrancheQQ = System.Convert.ToDouble(NumericUpDown15.Value);
			if (QQencours == 1.0) {
				typdess = "QQ";
				regenere();
			}
		}
		
		private void NumericUpDown15_ValueChanged(System.Object sender, System.EventArgs e)
		{
			// Each change of the value redraws at once, but only while QQencours is exactly 1.0.
			TrancheQQ = System.Convert.ToDouble(NumericUpDown15.Value);
			if (QQencours == 1.0) {
				typdess = "QQ";
				regenere();
			}
		}
		
		private void prepapoutres()
		{
			// Writes the header of poutres.txt as one value per line in a fixed order, so whatever
			// reads the file depends on both the order and the count of lines. Most values are
			// constants; the rest come from form controls and largetot.
			var DecOPEv = 2;
			var DecOPEr = 1;
			var DecOPEb = 0;
			var DecOPEc = 0;
			var DeltaZ = 0;
			var PouxMax = 10000;
			// PouxMax is half of largetot, rounded to the nearest integer with ties to even, or
			// 10000 when largetot is 0. For example, largetot = 1600 gives 800.
			if (largetot != 0.0) PouxMax = System.Convert.ToInt32(System.Math.Round(largetot / 2.0));
			var attac = 30;
			attac = System.Convert.ToInt32(NumericUpDown23.Value);
			var Hautme = 220;
			// aaa steps down with PouxMax: 800 from 5000 up, 200 below 5000, 100 below 1000 and 50
			// below 500. PouxMax = 800 gives 100.
			var aaa = 800;
			if (PouxMax < 5000) aaa = 200;
			if (PouxMax < 1000) aaa = 100;
			if (PouxMax < 500) aaa = 50;
			var Fwsup = 2;
			var Hwsup = 20;
			var Fwinf = 2;
			var pas = 2;
			var AttMin = 115;
			var long_ = 120;
			var Hpie = 800;
			var Fpie = 650;
			var Rarrond = 0;
			var Papuis = System.Convert.ToInt32(NumericUpDown22.Value);
			var Pcoul = 0;
			var PcouR = 0;
			var PcouB = 0;
			var PcouV = 0;
			int Pzsu = 0;
			
			int Nlimzsu = 0;
			int Pnlsu = 0;
			int Pcent = 0;
			if (CheckBox5.Checked) Pcent = 1; else Pcent = -1;
			var Ltot = System.Convert.ToInt32(NumericUpDown21.Value);
			var Htot = System.Convert.ToInt32(NumericUpDown20.Value);
			var Hpip = System.Convert.ToInt32(NumericUpDown19.Value);
			// The file is created anew on each call, and the writer stays open in poutxt so that
			// repXYZopengl can append to it.
			poutxt = new System.IO.StreamWriter(Module1.dossinstal + "\\poutres.txt");
			poutxt.WriteLine("1");
			poutxt.WriteLine(DecOPEv);
			poutxt.WriteLine(DecOPEr);
			poutxt.WriteLine(PouxMax);
			poutxt.WriteLine(DecOPEb);
			poutxt.WriteLine(DecOPEc);
			poutxt.WriteLine(DeltaZ);
			// With DynaMacro at 1, fixed values replace attac here and the three Pcou lines below.
			if (DynaMacro == 1) poutxt.WriteLine("20"); else poutxt.WriteLine(attac);
			
			poutxt.WriteLine(Hautme);
			poutxt.WriteLine(aaa);
			poutxt.WriteLine(pas);
			poutxt.WriteLine(Hwsup);
			poutxt.WriteLine(Fwsup);
			poutxt.WriteLine(AttMin);
			poutxt.WriteLine(long_);
			poutxt.WriteLine(Hpie);
			poutxt.WriteLine(Fpie);
			poutxt.WriteLine(Rarrond);
			poutxt.WriteLine(Papuis);
			poutxt.WriteLine(Pzsu);
			
			if (DynaMacro == 1) {
				poutxt.WriteLine("235");
				poutxt.WriteLine("235");
				poutxt.WriteLine("235");
			} else {
				poutxt.WriteLine(PcouR);
				poutxt.WriteLine(PcouV);
				poutxt.WriteLine(PcouB);
			}
			
			// The block starting with 2 is written only when CheckBox5 is checked. It holds three
			// 51s, then the three sizes from the form, then Pcent, which is 1 here.
			if (Pcent == 1) {
				// ajouter centre rotation
				poutxt.WriteLine("2");
				poutxt.WriteLine(51);
				poutxt.WriteLine(51);
				poutxt.WriteLine(51);
				poutxt.WriteLine(Ltot);
				poutxt.WriteLine(Htot);
				poutxt.WriteLine(Hpip);
				poutxt.WriteLine(Pcent);
			}
			
			// q is set last and read by repXYZopengl, so prepapoutres must run first; PouxMax =
			// 800 gives q of about 53.33.
			q = PouxMax / 15.0;
			
		}
		
		private void repXYZopengl()
		{
			// Writes three records, each a 5 followed by three values, then 1 and 2, then six
			// values. In each record the first three of those six values are 0 and the last three
			// put q on one axis: (-q, 0, 0), then (0, 0, q), then (0, q, 0).
			poutxt.WriteLine("5");
			poutxt.WriteLine(0);
			poutxt.WriteLine(255);
			poutxt.WriteLine(0);
			poutxt.WriteLine(1);
			poutxt.WriteLine(2);
			poutxt.WriteLine(0);
			poutxt.WriteLine(0);
			poutxt.WriteLine(0);
			poutxt.WriteLine(-q);
			poutxt.WriteLine(0);
			poutxt.WriteLine(0);
			
			poutxt.WriteLine("5");
			poutxt.WriteLine(255);
			poutxt.WriteLine(0);
			poutxt.WriteLine(0);
			poutxt.WriteLine(1);
			poutxt.WriteLine(2);
			poutxt.WriteLine(0);
			poutxt.WriteLine(0);
			poutxt.WriteLine(0);
			poutxt.WriteLine(0);
			poutxt.WriteLine(0);
			poutxt.WriteLine(q);
			
			poutxt.WriteLine("5");
			poutxt.WriteLine(0);
			poutxt.WriteLine(102);
			poutxt.WriteLine(204);
			poutxt.WriteLine(1);
			poutxt.WriteLine(2);
			poutxt.WriteLine(0);
			poutxt.WriteLine(0);
			poutxt.WriteLine(0);
			poutxt.WriteLine(0);
			poutxt.WriteLine(q);
			poutxt.WriteLine(0);
			
		}
		
		private void Button84_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			
			// Clears every input mode and hides Panel11, then redraws in 3D and asks for the
			// rotation point. DYNA is set only after Question returns.
			TypMesure = 0;
			TypModif = "";
			TypSaisie = "";
			StatusBarPanel1.Text = "";
			StatusBarPanel2.Text = "";
			Panel11.Visible = false;
			
			Panel3dDyna = 0;
			typdess = "3D";
			regenere();
			Question();
			TypSaisie = "DYNA";
			StatusBarPanel1.Text = " " + "Cliquer sur LE POINT DE ROTATION DYNAMIQUE ... ";
		}
		
		private void Button2_Click(System.Object sender, System.EventArgs e)
		{

			// Toggles Panel11 with Panel3dDyna as its flag, after always hiding Panel3 and Panel2.
			EffaceBoutons();
			Panel3.Visible = false;
			Panel2.Visible = false;
			if (Panel3dDyna == 0) {
				Panel3dDyna = 1;
				Panel11.Visible = true;
			} else {
				Panel3dDyna = 0;
				Panel11.Visible = false;
			}

		}
		

		private void RadioButton23_CheckedChanged(System.Object eventSender, System.EventArgs eventArgs)
		{
			// Both radio handlers set Degrade and both fire when the selection moves between them,
			// so each leaves the same value: 1 when RadioButton23 is checked, 0 when RadioButton22
			// is.
			if (RadioButton23.Checked) Degrade = 1; else Degrade = 0;
		}
		
		private void RadioButton22_CheckedChanged(System.Object eventSender, System.EventArgs eventArgs)
		{
			if (RadioButton22.Checked) Degrade = 0; else Degrade = 1;
		}
		
		private void MenuItem11_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			// Undo first saves the live drawing into the AR2 set, then copies back the AR1 set
			// taken by AnnuReta. MenuItem12_Click can then redo by the reverse copy. Restoring
			// first would lose the current state.
			cheminAR2 = chemin;
			epu1AR2 = epu1;
			
			var loopTo = epu1AR2;
			// The arrays are used from index 1: epu rows 1 to epu1 with 13 columns each, and Pex
			// rows 1 to Pex1 with 100 columns each. Inu and Jnu are fields, so they keep the loop
			// end values after the call.
			for (Inu = 1; Inu <= loopTo; Inu++)
			{
				for (Jnu = 1; Jnu <= 13; Jnu++)
					epuAR2[Inu, Jnu] = epu[Inu, Jnu];
			}
			
			Polyg1AR2 = Polyg1;
			// Polyg is flat with 70 entries per polygon, so Polyg1 = 3 copies entries 1 to 210;
			// checked throws OverflowException if the product leaves the int range.
			var loopTo1 = checked(Polyg1 * 70);
			for (Jnu = 1; Jnu <= loopTo1; Jnu++)
				PolygAR2[Jnu] = Polyg[Jnu];
			
			// Co3s and Nco3s are saved and restored only while Plancot is not 0; otherwise they
			// keep their current values.
			if (Plancot != 0) {
				Nco3sAR2 = Nco3s;
				
				var loopTo2 = Nco3sAR2;
				for (Inu = 1; Inu <= loopTo2; Inu++)
					Co3sAR2[Inu] = Co3s[Inu];
			}
			
			Pex1AR2 = Pex1;
			
			var loopTo3 = Pex1AR2;
			for (Inu = 1; Inu <= loopTo3; Inu++)
			{
				for (Jnu = 1; Jnu <= 100; Jnu++)
					PexAR2[Inu, Jnu] = Pex[Inu, Jnu];
			}
			
			chemin = cheminAR1;
			epu1 = epu1AR1;
			
			var loopTo4 = epu1;
			for (Inu = 1; Inu <= loopTo4; Inu++)
			{
				for (Jnu = 1; Jnu <= 13; Jnu++)
					epu[Inu, Jnu] = epuAR1[Inu, Jnu];
			}
			
			Polyg1 = Polyg1AR1;
			var loopTo5 = checked(Polyg1AR1 * 70);
			for (Jnu = 1; Jnu <= loopTo5; Jnu++)
				Polyg[Jnu] = PolygAR1[Jnu];
			
			if (Plancot != 0) {
				Nco3s = Nco3sAR1;
				
				var loopTo6 = Nco3s;
				for (Inu = 1; Inu <= loopTo6; Inu++)
					Co3s[Inu] = Co3sAR1[Inu];
			}
			
			Pex1 = Pex1AR1;
			
			var loopTo7 = Pex1;
			for (Inu = 1; Inu <= loopTo7; Inu++)
			{
				for (Jnu = 1; Jnu <= 100; Jnu++)
					Pex[Inu, Jnu] = PexAR1[Inu, Jnu];
			}
			
			// With a single undo level, undo stays disabled until a redo swaps the two menu items
			// back.
			MenuItem11.Enabled = false;
			MenuItem12.Enabled = true;
			StatusBarPanel1.Text = "";
			
			regenere();
		}
		
		private void MenuItem12_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			// Redo mirrors MenuItem11_Click: the live state goes to the AR1 set and the AR2 set is
			// copied back, so undo becomes available again.
			cheminAR1 = chemin;
			epu1AR1 = epu1;
			
			var loopTo = epu1AR1;
			for (Inu = 1; Inu <= loopTo; Inu++)
			{
				for (Jnu = 1; Jnu <= 13; Jnu++)
					epuAR1[Inu, Jnu] = epu[Inu, Jnu];
			}
			
			Polyg1AR1 = Polyg1;
			var loopTo1 = checked(Polyg1 * 70);
			for (Jnu = 1; Jnu <= loopTo1; Jnu++)
				PolygAR1[Jnu] = Polyg[Jnu];
			
			if (Plancot != 0) {
				Nco3sAR1 = Nco3s;
				
				var loopTo2 = Nco3sAR1;
				for (Inu = 1; Inu <= loopTo2; Inu++)
					Co3sAR1[Inu] = Co3s[Inu];
			}
			
			Pex1AR1 = Pex1;
			
			var loopTo3 = Pex1AR1;
			for (Inu = 1; Inu <= loopTo3; Inu++)
			{
				for (Jnu = 1; Jnu <= 100; Jnu++)
					PexAR1[Inu, Jnu] = Pex[Inu, Jnu];
			}
			
			chemin = cheminAR2;
			epu1 = epu1AR2;
			
			var loopTo4 = epu1;
			for (Inu = 1; Inu <= loopTo4; Inu++)
			{
				for (Jnu = 1; Jnu <= 13; Jnu++)
					epu[Inu, Jnu] = epuAR2[Inu, Jnu];
			}
			
			Polyg1 = Polyg1AR2;
			var loopTo5 = checked(Polyg1AR2 * 70);
			for (Jnu = 1; Jnu <= loopTo5; Jnu++)
				Polyg[Jnu] = PolygAR2[Jnu];
			
			if (Plancot != 0) {
				Nco3s = Nco3sAR2;
				
				var loopTo6 = Nco3s;
				for (Inu = 1; Inu <= loopTo6; Inu++)
					Co3s[Inu] = Co3sAR2[Inu];
			}
			
			Pex1 = Pex1AR2;
			
			var loopTo7 = Pex1;
			for (Inu = 1; Inu <= loopTo7; Inu++)
			{
				for (Jnu = 1; Jnu <= 100; Jnu++)
					Pex[Inu, Jnu] = PexAR2[Inu, Jnu];
			}
			
			MenuItem11.Enabled = true;
			MenuItem12.Enabled = false;
			StatusBarPanel1.Text = "";
			
			regenere();
		}
		
		private void AnnuReta()
		{
			// Takes the undo snapshot before a change by copying the live drawing into the AR1
			// set, overwriting any earlier snapshot. It then enables undo and disables redo.
			cheminAR1 = chemin;
			epu1AR1 = epu1;
			
			var loopTo = epu1AR1;
			for (Inu = 1; Inu <= loopTo; Inu++)
			{
				for (Jnu = 1; Jnu <= 13; Jnu++)
					epuAR1[Inu, Jnu] = epu[Inu, Jnu];
			}
			
			Polyg1AR1 = Polyg1;
			var loopTo1 = checked(Polyg1 * 70);
			for (Jnu = 1; Jnu <= loopTo1; Jnu++)
				PolygAR1[Jnu] = Polyg[Jnu];
			
			if (Plancot != 0) {
				Nco3sAR1 = Nco3s;
				
				var loopTo2 = Nco3sAR1;
				for (Inu = 1; Inu <= loopTo2; Inu++)
					Co3sAR1[Inu] = Co3s[Inu];
			}
			
			Pex1AR1 = Pex1;
			
			var loopTo3 = Pex1AR1;
			for (Inu = 1; Inu <= loopTo3; Inu++)
			{
				for (Jnu = 1; Jnu <= 100; Jnu++)
					PexAR1[Inu, Jnu] = Pex[Inu, Jnu];
			}
			
			MenuItem11.Enabled = true;
			MenuItem12.Enabled = false;
			
		}
	}
}
