using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
	public partial class ChargesEC : Form
	{
		/// <summary>
		/// Decimal arrays: flag 131072 means two decimals, so 85 is 0.85.
		/// </summary>
		[System.Diagnostics.DebuggerStepThrough()]
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ChargesEC));
			Button3 = new Button();
			GroupBox2 = new GroupBox();
			Label9 = new Label();
			NumericUpDown5 = new EditeurNombre();
			Label10 = new Label();
			TextBox3 = new TextBox();
			GroupBox1 = new GroupBox();
			Button7 = new Button();
			Label6 = new Label();
			NumericUpDown4 = new EditeurNombre();
			Label7 = new Label();
			TextBox2 = new TextBox();
			Label17 = new Label();
			Button8 = new Button();
			Label13 = new Label();
			NumericUpDown6 = new EditeurNombre();
			Label12 = new Label();
			Label69 = new Label();
			Label70 = new Label();
			Button10 = new Button();
			Label71 = new Label();
			Label26 = new Label();
			Label22 = new Label();
			TextBox11 = new TextBox();
			Label21 = new Label();
			TextBox10 = new TextBox();
			Label19 = new Label();
			NumericUpDown7 = new EditeurNombre();
			Label25 = new Label();
			GroupBox5 = new GroupBox();
			Label1 = new Label();
			NumericUpDown1 = new EditeurNombre();
			Label2 = new Label();
			TextBox1 = new TextBox();
			GroupBox6 = new GroupBox();
			Label23 = new Label();
			GroupBox10 = new GroupBox();
			Button9 = new Button();
			Label8 = new Label();
			NumericUpDown10 = new EditeurNombre();
			GroupBox7 = new GroupBox();
			GroupBox11 = new GroupBox();
			Button11 = new Button();
			CheckBox3 = new CheckBox();
			CheckBox2 = new CheckBox();
			CheckBox1 = new CheckBox();
			Label41 = new Label();
			TextBox20 = new TextBox();
			Label40 = new Label();
			TextBox17 = new TextBox();
			Label36 = new Label();
			NumericUpDown14 = new EditeurNombre();
			Label37 = new Label();
			TextBox18 = new TextBox();
			Label38 = new Label();
			TextBox19 = new TextBox();
			Label39 = new Label();
			NumericUpDown13 = new EditeurNombre();
			Label35 = new Label();
			TextBox16 = new TextBox();
			Label34 = new Label();
			NumericUpDown12 = new EditeurNombre();
			Label32 = new Label();
			TextBox13 = new TextBox();
			Label31 = new Label();
			TextBox12 = new TextBox();
			Label24 = new Label();
			Label18 = new Label();
			TextBox6 = new TextBox();
			Label11 = new Label();
			TextBox5 = new TextBox();
			Label5 = new Label();
			TextBox4 = new TextBox();
			GroupBox8 = new GroupBox();
			Label15 = new Label();
			NumericUpDown16 = new EditeurNombre();
			Label14 = new Label();
			Label45 = new Label();
			Label44 = new Label();
			Button4 = new Button();
			GroupBox3 = new GroupBox();
			Label33 = new Label();
			TextBox15 = new TextBox();
			Label27 = new Label();
			TextBox14 = new TextBox();
			Button437 = new Button();
			Button436 = new Button();
			Button435 = new Button();
			Button434 = new Button();
			Button433 = new Button();
			Label274 = new Label();
			Button431 = new Button();
			GroupBox4 = new GroupBox();
			Label42 = new Label();
			NumericUpDown11 = new EditeurNombre();
			NumericUpDown8 = new EditeurNombre();
			Label28 = new Label();
			NumericUpDown9 = new EditeurNombre();
			Label30 = new Label();
			Label29 = new Label();
			Button1 = new Button();
			Button2 = new Button();
			GroupBox9 = new GroupBox();
			Button6 = new Button();
			NumericUpDown15 = new EditeurNombre();
			Label20 = new Label();
			Label4 = new Label();
			NumericUpDown3 = new EditeurNombre();
			Label3 = new Label();
			NumericUpDown2 = new EditeurNombre();
			PictureBox68 = new PictureBox();
			Label43 = new Label();
			Button5 = new Button();
			PictureBox1 = new PictureBox();
			GroupBox2.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)NumericUpDown5).BeginInit();
			GroupBox1.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)NumericUpDown4).BeginInit();
			((System.ComponentModel.ISupportInitialize)NumericUpDown6).BeginInit();
			((System.ComponentModel.ISupportInitialize)NumericUpDown7).BeginInit();
			GroupBox5.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)NumericUpDown1).BeginInit();
			GroupBox6.SuspendLayout();
			GroupBox10.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)NumericUpDown10).BeginInit();
			GroupBox7.SuspendLayout();
			GroupBox11.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)NumericUpDown14).BeginInit();
			((System.ComponentModel.ISupportInitialize)NumericUpDown13).BeginInit();
			((System.ComponentModel.ISupportInitialize)NumericUpDown12).BeginInit();
			GroupBox8.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)NumericUpDown16).BeginInit();
			GroupBox3.SuspendLayout();
			GroupBox4.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)NumericUpDown11).BeginInit();
			((System.ComponentModel.ISupportInitialize)NumericUpDown8).BeginInit();
			((System.ComponentModel.ISupportInitialize)NumericUpDown9).BeginInit();
			GroupBox9.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)NumericUpDown15).BeginInit();
			((System.ComponentModel.ISupportInitialize)NumericUpDown3).BeginInit();
			((System.ComponentModel.ISupportInitialize)NumericUpDown2).BeginInit();
			((System.ComponentModel.ISupportInitialize)PictureBox68).BeginInit();
			((System.ComponentModel.ISupportInitialize)PictureBox1).BeginInit();
			SuspendLayout();
			//
			//Button3
			//
			Button3.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
			Button3.BackColor = SystemColors.Control;
			Button3.Font = new Font("Microsoft Sans Serif", 9.75f, FontStyle.Regular, GraphicsUnit.Point, 0);
			Button3.Location = new Point(968, 616);
			Button3.Name = "Button3";
			Button3.Size = new Size(88, 23);
			Button3.TabIndex = 2;
			Button3.Text = "OK  et  Suite";
			Button3.UseVisualStyleBackColor = false;
			//
			//GroupBox2
			//
			GroupBox2.BackColor = Color.LightSteelBlue;
			GroupBox2.Controls.Add(Label9);
			GroupBox2.Controls.Add(NumericUpDown5);
			GroupBox2.Controls.Add(Label10);
			GroupBox2.Controls.Add(TextBox3);
			GroupBox2.Location = new Point(8, 200);
			GroupBox2.Name = "GroupBox2";
			GroupBox2.Size = new Size(264, 80);
			GroupBox2.TabIndex = 152;
			GroupBox2.TabStop = false;
			GroupBox2.Text = "Divers N° 1 (isolation ...) ";
			//
			//Label9
			//
			Label9.Location = new Point(128, 48);
			Label9.Name = "Label9";
			Label9.Size = new Size(112, 23);
			Label9.TabIndex = 31;
			Label9.Text = "Poids en Kg/m²";
			Label9.TextAlign = ContentAlignment.MiddleLeft;
			//
			//NumericUpDown5
			//
			NumericUpDown5.DecimalPlaces = 1;
			NumericUpDown5.Location = new Point(56, 48);
			NumericUpDown5.Maximum = new decimal(new int[] {
	10000,
	0,
	0,
	0
});
			NumericUpDown5.Name = "NumericUpDown5";
			NumericUpDown5.Size = new Size(64, 21);
			NumericUpDown5.TabIndex = 30;
			NumericUpDown5.TextAlign = HorizontalAlignment.Center;
			//
			//Label10
			//
			Label10.Location = new Point(128, 24);
			Label10.Name = "Label10";
			Label10.Size = new Size(112, 23);
			Label10.TabIndex = 29;
			Label10.Text = "Nom de la charge";
			Label10.TextAlign = ContentAlignment.MiddleLeft;
			//
			//TextBox3
			//
			TextBox3.Location = new Point(16, 24);
			TextBox3.Name = "TextBox3";
			TextBox3.Size = new Size(104, 21);
			TextBox3.TabIndex = 28;
			//
			//GroupBox1
			//
			GroupBox1.Controls.Add(Button7);
			GroupBox1.Controls.Add(Label6);
			GroupBox1.Controls.Add(NumericUpDown4);
			GroupBox1.Controls.Add(Label7);
			GroupBox1.Controls.Add(TextBox2);
			GroupBox1.Location = new Point(8, 32);
			GroupBox1.Name = "GroupBox1";
			GroupBox1.Size = new Size(264, 80);
			GroupBox1.TabIndex = 151;
			GroupBox1.TabStop = false;
			GroupBox1.Text = "Couverture ";
			//
			//Button7
			//
			Button7.BackColor = Color.LightBlue;
			Button7.FlatStyle = FlatStyle.Popup;
			Button7.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, 0);
			Button7.Location = new Point(232, 40);
			Button7.Name = "Button7";
			Button7.Size = new Size(24, 20);
			Button7.TabIndex = 269;
			Button7.Text = " ?";
			Button7.UseVisualStyleBackColor = false;
			//
			//Label6
			//
			Label6.Location = new Point(128, 48);
			Label6.Name = "Label6";
			Label6.Size = new Size(100, 23);
			Label6.TabIndex = 27;
			Label6.Text = "Poids en Kg/m²";
			Label6.TextAlign = ContentAlignment.MiddleLeft;
			//
			//NumericUpDown4
			//
			NumericUpDown4.DecimalPlaces = 1;
			NumericUpDown4.Location = new Point(56, 48);
			NumericUpDown4.Maximum = new decimal(new int[] {
	10000,
	0,
	0,
	0
});
			NumericUpDown4.Name = "NumericUpDown4";
			NumericUpDown4.Size = new Size(64, 21);
			NumericUpDown4.TabIndex = 26;
			NumericUpDown4.TextAlign = HorizontalAlignment.Center;
			//
			//Label7
			//
			Label7.Location = new Point(128, 24);
			Label7.Name = "Label7";
			Label7.Size = new Size(104, 23);
			Label7.TabIndex = 25;
			Label7.Text = "Nom  couverture ";
			Label7.TextAlign = ContentAlignment.MiddleLeft;
			//
			//TextBox2
			//
			TextBox2.Location = new Point(16, 24);
			TextBox2.Name = "TextBox2";
			TextBox2.Size = new Size(104, 21);
			TextBox2.TabIndex = 24;
			//
			//Label17
			//
			Label17.BackColor = Color.FromArgb(64, 64, 64);
			Label17.BorderStyle = BorderStyle.Fixed3D;
			Label17.Font = new Font("Microsoft Sans Serif", 11.25f, FontStyle.Bold, GraphicsUnit.Point, 0);
			Label17.ForeColor = Color.Yellow;
			Label17.Location = new Point(280, 24);
			Label17.Name = "Label17";
			Label17.Size = new Size(32, 24);
			Label17.TabIndex = 201;
			Label17.TextAlign = ContentAlignment.MiddleCenter;
			//
			//Button8
			//
			Button8.BackColor = Color.PaleTurquoise;
			Button8.Location = new Point(24, 24);
			Button8.Name = "Button8";
			Button8.Size = new Size(88, 23);
			Button8.TabIndex = 200;
			Button8.Text = "Région Neige";
			Button8.UseVisualStyleBackColor = false;
			//
			//Label13
			//
			Label13.Location = new Point(168, 56);
			Label13.Name = "Label13";
			Label13.Size = new Size(112, 23);
			Label13.TabIndex = 191;
			Label13.Text = "Altitude en mètres";
			Label13.TextAlign = ContentAlignment.MiddleLeft;
			//
			//NumericUpDown6
			//
			NumericUpDown6.Font = new Font("Microsoft Sans Serif", 9f, FontStyle.Bold, GraphicsUnit.Point, 0);
			NumericUpDown6.Increment = new decimal(new int[] {
	10,
	0,
	0,
	0
});
			NumericUpDown6.Location = new Point(104, 56);
			NumericUpDown6.Maximum = new decimal(new int[] {
	2000,
	0,
	0,
	0
});
			NumericUpDown6.Name = "NumericUpDown6";
			NumericUpDown6.Size = new Size(56, 21);
			NumericUpDown6.TabIndex = 190;
			NumericUpDown6.TextAlign = HorizontalAlignment.Center;
			NumericUpDown6.Value = new decimal(new int[] {
	200,
	0,
	0,
	0
});
			//
			//Label12
			//
			Label12.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, 0);
			Label12.Location = new Point(120, 24);
			Label12.Name = "Label12";
			Label12.Size = new Size(160, 23);
			Label12.TabIndex = 189;
			Label12.Text = "NF EN 1991-1-3/NA  Mai 2007";
			Label12.TextAlign = ContentAlignment.MiddleLeft;
			//
			//Label69
			//
			Label69.Location = new Point(72, 160);
			Label69.Name = "Label69";
			Label69.Size = new Size(168, 23);
			Label69.TabIndex = 185;
			Label69.Text = "Coefficient d'exposition (CeZ)";
			Label69.TextAlign = ContentAlignment.MiddleLeft;
			//
			//Label70
			//
			Label70.BackColor = Color.FromArgb(64, 64, 64);
			Label70.BorderStyle = BorderStyle.Fixed3D;
			Label70.Font = new Font("Microsoft Sans Serif", 11.25f, FontStyle.Bold, GraphicsUnit.Point, 0);
			Label70.ForeColor = Color.Yellow;
			Label70.Location = new Point(280, 24);
			Label70.Name = "Label70";
			Label70.Size = new Size(24, 24);
			Label70.TabIndex = 181;
			Label70.TextAlign = ContentAlignment.MiddleCenter;
			//
			//Button10
			//
			Button10.BackColor = Color.PaleTurquoise;
			Button10.Location = new Point(16, 24);
			Button10.Name = "Button10";
			Button10.Size = new Size(88, 23);
			Button10.TabIndex = 180;
			Button10.Text = "Région Vent";
			Button10.UseVisualStyleBackColor = false;
			//
			//Label71
			//
			Label71.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, 0);
			Label71.Location = new Point(112, 24);
			Label71.Name = "Label71";
			Label71.Size = new Size(168, 23);
			Label71.TabIndex = 179;
			Label71.Text = "NF EN 1991-1-4/NA  Mars 2008";
			Label71.TextAlign = ContentAlignment.MiddleLeft;
			//
			//Label26
			//
			Label26.Location = new Point(88, 204);
			Label26.Name = "Label26";
			Label26.Size = new Size(248, 16);
			Label26.TabIndex = 207;
			Label26.Text = "( Soit ??? Km/h )";
			Label26.TextAlign = ContentAlignment.MiddleLeft;
			//
			//Label22
			//
			Label22.Location = new Point(128, 224);
			Label22.Name = "Label22";
			Label22.Size = new Size(216, 23);
			Label22.TabIndex = 206;
			Label22.Text = "Pression dynam. de pointe QpZ à + Z";
			Label22.TextAlign = ContentAlignment.MiddleRight;
			//
			//TextBox11
			//
			TextBox11.BackColor = SystemColors.InactiveBorder;
			TextBox11.Location = new Point(8, 224);
			TextBox11.Name = "TextBox11";
			TextBox11.ReadOnly = true;
			TextBox11.Size = new Size(128, 21);
			TextBox11.TabIndex = 205;
			TextBox11.TextAlign = HorizontalAlignment.Center;
			//
			//Label21
			//
			Label21.Font = new Font("Microsoft Sans Serif", 9f, FontStyle.Regular, GraphicsUnit.Point, 0);
			Label21.Location = new Point(88, 188);
			Label21.Name = "Label21";
			Label21.Size = new Size(248, 24);
			Label21.TabIndex = 204;
			Label21.Text = "Vitesse de référence à + 10m (Vb=Vb0)";
			//
			//TextBox10
			//
			TextBox10.BackColor = SystemColors.InactiveBorder;
			TextBox10.Location = new Point(16, 192);
			TextBox10.Name = "TextBox10";
			TextBox10.ReadOnly = true;
			TextBox10.Size = new Size(64, 21);
			TextBox10.TabIndex = 203;
			TextBox10.Text = "m/s";
			TextBox10.TextAlign = HorizontalAlignment.Center;
			//
			//Label19
			//
			Label19.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, 0);
			Label19.Location = new Point(72, 48);
			Label19.Name = "Label19";
			Label19.Size = new Size(152, 20);
			Label19.TabIndex = 199;
			Label19.Text = "Hauteur Z construction";
			Label19.TextAlign = ContentAlignment.MiddleLeft;
			//
			//NumericUpDown7
			//
			NumericUpDown7.DecimalPlaces = 1;
			NumericUpDown7.Font = new Font("Microsoft Sans Serif", 9f, FontStyle.Bold, GraphicsUnit.Point, 0);
			NumericUpDown7.Increment = new decimal(new int[] {
	0,
	0,
	0,
	0
});
			NumericUpDown7.Location = new Point(12, 56);
			NumericUpDown7.Maximum = new decimal(new int[] {
	50,
	0,
	0,
	0
});
			NumericUpDown7.Name = "NumericUpDown7";
			NumericUpDown7.Size = new Size(54, 21);
			NumericUpDown7.TabIndex = 198;
			NumericUpDown7.Value = new decimal(new int[] {
	10,
	0,
	0,
	0
});
			//
			//Label25
			//
			Label25.BackColor = Color.LightSteelBlue;
			Label25.Font = new Font("Microsoft Sans Serif", 14.25f, FontStyle.Bold, GraphicsUnit.Point, 0);
			Label25.ForeColor = Color.Blue;
			Label25.Location = new Point(312, 24);
			Label25.Name = "Label25";
			Label25.Size = new Size(24, 24);
			Label25.TabIndex = 197;
			Label25.Text = "4";
			Label25.TextAlign = ContentAlignment.MiddleCenter;
			//
			//GroupBox5
			//
			GroupBox5.BackColor = Color.LightSteelBlue;
			GroupBox5.Controls.Add(Label1);
			GroupBox5.Controls.Add(NumericUpDown1);
			GroupBox5.Controls.Add(Label2);
			GroupBox5.Controls.Add(TextBox1);
			GroupBox5.Location = new Point(8, 296);
			GroupBox5.Name = "GroupBox5";
			GroupBox5.Size = new Size(264, 80);
			GroupBox5.TabIndex = 202;
			GroupBox5.TabStop = false;
			GroupBox5.Text = "Divers N° 2 (réseaux éléctrique, eau ...) ";
			//
			//Label1
			//
			Label1.Location = new Point(128, 48);
			Label1.Name = "Label1";
			Label1.Size = new Size(112, 23);
			Label1.TabIndex = 31;
			Label1.Text = "Poids en Kg/m²";
			Label1.TextAlign = ContentAlignment.MiddleLeft;
			//
			//NumericUpDown1
			//
			NumericUpDown1.DecimalPlaces = 1;
			NumericUpDown1.Location = new Point(56, 48);
			NumericUpDown1.Maximum = new decimal(new int[] {
	10000,
	0,
	0,
	0
});
			NumericUpDown1.Name = "NumericUpDown1";
			NumericUpDown1.Size = new Size(64, 21);
			NumericUpDown1.TabIndex = 30;
			NumericUpDown1.TextAlign = HorizontalAlignment.Center;
			//
			//Label2
			//
			Label2.Location = new Point(128, 24);
			Label2.Name = "Label2";
			Label2.Size = new Size(112, 23);
			Label2.TabIndex = 29;
			Label2.Text = "Nom de la charge";
			Label2.TextAlign = ContentAlignment.MiddleLeft;
			//
			//TextBox1
			//
			TextBox1.Location = new Point(16, 24);
			TextBox1.Name = "TextBox1";
			TextBox1.Size = new Size(104, 21);
			TextBox1.TabIndex = 28;
			//
			//GroupBox6
			//
			GroupBox6.BackColor = Color.LightSteelBlue;
			GroupBox6.Controls.Add(Label23);
			GroupBox6.Controls.Add(GroupBox10);
			GroupBox6.Controls.Add(GroupBox1);
			GroupBox6.Controls.Add(GroupBox5);
			GroupBox6.Controls.Add(GroupBox2);
			GroupBox6.Font = new Font("Microsoft Sans Serif", 9f, FontStyle.Regular, GraphicsUnit.Point, 0);
			GroupBox6.Location = new Point(8, 168);
			GroupBox6.Name = "GroupBox6";
			GroupBox6.Size = new Size(280, 384);
			GroupBox6.TabIndex = 203;
			GroupBox6.TabStop = false;
			GroupBox6.Text = "Charges permanentes ";
			//
			//Label23
			//
			Label23.BackColor = Color.LightSteelBlue;
			Label23.Font = new Font("Microsoft Sans Serif", 14.25f, FontStyle.Bold, GraphicsUnit.Point, 0);
			Label23.ForeColor = Color.Blue;
			Label23.Location = new Point(256, 8);
			Label23.Name = "Label23";
			Label23.Size = new Size(24, 24);
			Label23.TabIndex = 204;
			Label23.Text = "2";
			Label23.TextAlign = ContentAlignment.MiddleCenter;
			//
			//GroupBox10
			//
			GroupBox10.BackColor = Color.LightSteelBlue;
			GroupBox10.Controls.Add(Button9);
			GroupBox10.Controls.Add(Label8);
			GroupBox10.Controls.Add(NumericUpDown10);
			GroupBox10.Location = new Point(8, 128);
			GroupBox10.Name = "GroupBox10";
			GroupBox10.Size = new Size(264, 56);
			GroupBox10.TabIndex = 203;
			GroupBox10.TabStop = false;
			GroupBox10.Text = "Ossature (traverse + pannes) ";
			//
			//Button9
			//
			Button9.BackColor = Color.LightBlue;
			Button9.FlatStyle = FlatStyle.Popup;
			Button9.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, 0);
			Button9.Location = new Point(232, 24);
			Button9.Name = "Button9";
			Button9.Size = new Size(24, 20);
			Button9.TabIndex = 269;
			Button9.Text = " ?";
			Button9.UseVisualStyleBackColor = false;
			//
			//Label8
			//
			Label8.Location = new Point(128, 24);
			Label8.Name = "Label8";
			Label8.Size = new Size(96, 24);
			Label8.TabIndex = 31;
			Label8.Text = "Poids en Kg/m²";
			Label8.TextAlign = ContentAlignment.MiddleLeft;
			//
			//NumericUpDown10
			//
			NumericUpDown10.DecimalPlaces = 1;
			NumericUpDown10.Location = new Point(56, 24);
			NumericUpDown10.Maximum = new decimal(new int[] {
	10000,
	0,
	0,
	0
});
			NumericUpDown10.Name = "NumericUpDown10";
			NumericUpDown10.Size = new Size(64, 21);
			NumericUpDown10.TabIndex = 30;
			NumericUpDown10.TextAlign = HorizontalAlignment.Center;
			//
			//GroupBox7
			//
			GroupBox7.BackColor = Color.LightSteelBlue;
			GroupBox7.Controls.Add(GroupBox11);
			GroupBox7.Controls.Add(Label32);
			GroupBox7.Controls.Add(TextBox13);
			GroupBox7.Controls.Add(Label31);
			GroupBox7.Controls.Add(TextBox12);
			GroupBox7.Controls.Add(Label24);
			GroupBox7.Controls.Add(Label18);
			GroupBox7.Controls.Add(TextBox6);
			GroupBox7.Controls.Add(Label11);
			GroupBox7.Controls.Add(TextBox5);
			GroupBox7.Controls.Add(Label5);
			GroupBox7.Controls.Add(TextBox4);
			GroupBox7.Controls.Add(Label13);
			GroupBox7.Controls.Add(Label17);
			GroupBox7.Controls.Add(Button8);
			GroupBox7.Controls.Add(NumericUpDown6);
			GroupBox7.Controls.Add(Label12);
			GroupBox7.Font = new Font("Microsoft Sans Serif", 9f, FontStyle.Regular, GraphicsUnit.Point, 0);
			GroupBox7.Location = new Point(296, 8);
			GroupBox7.Name = "GroupBox7";
			GroupBox7.Size = new Size(352, 368);
			GroupBox7.TabIndex = 204;
			GroupBox7.TabStop = false;
			GroupBox7.Text = "Neige Eurocode 1 ";
			//
			//GroupBox11
			//
			GroupBox11.BackColor = Color.LightSteelBlue;
			GroupBox11.Controls.Add(Button11);
			GroupBox11.Controls.Add(CheckBox3);
			GroupBox11.Controls.Add(CheckBox2);
			GroupBox11.Controls.Add(CheckBox1);
			GroupBox11.Controls.Add(Label41);
			GroupBox11.Controls.Add(TextBox20);
			GroupBox11.Controls.Add(Label40);
			GroupBox11.Controls.Add(TextBox17);
			GroupBox11.Controls.Add(Label36);
			GroupBox11.Controls.Add(NumericUpDown14);
			GroupBox11.Controls.Add(Label37);
			GroupBox11.Controls.Add(TextBox18);
			GroupBox11.Controls.Add(Label38);
			GroupBox11.Controls.Add(TextBox19);
			GroupBox11.Controls.Add(Label39);
			GroupBox11.Controls.Add(NumericUpDown13);
			GroupBox11.Controls.Add(Label35);
			GroupBox11.Controls.Add(TextBox16);
			GroupBox11.Controls.Add(Label34);
			GroupBox11.Controls.Add(NumericUpDown12);
			GroupBox11.Location = new Point(8, 200);
			GroupBox11.Name = "GroupBox11";
			GroupBox11.Size = new Size(336, 152);
			GroupBox11.TabIndex = 219;
			GroupBox11.TabStop = false;
			GroupBox11.Text = "1 versant / 2 versants / versants multiples / terrasses.";
			//
			//Button11
			//
			Button11.BackColor = Color.LightBlue;
			Button11.FlatStyle = FlatStyle.Popup;
			Button11.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, 0);
			Button11.Location = new Point(304, 16);
			Button11.Name = "Button11";
			Button11.Size = new Size(24, 20);
			Button11.TabIndex = 269;
			Button11.Text = " ?";
			Button11.UseVisualStyleBackColor = false;
			//
			//CheckBox3
			//
			CheckBox3.Location = new Point(8, 124);
			CheckBox3.Name = "CheckBox3";
			CheckBox3.Size = new Size(104, 20);
			CheckBox3.TabIndex = 229;
			CheckBox3.Text = "Débord de toit";
			//
			//CheckBox2
			//
			CheckBox2.Location = new Point(176, 104);
			CheckBox2.Name = "CheckBox2";
			CheckBox2.Size = new Size(154, 20);
			CheckBox2.TabIndex = 228;
			CheckBox2.Text = "+20kg/m² sur noue<5%";
			//
			//CheckBox1
			//
			CheckBox1.Location = new Point(8, 104);
			CheckBox1.Name = "CheckBox1";
			CheckBox1.Size = new Size(168, 20);
			CheckBox1.TabIndex = 227;
			CheckBox1.Text = "Systèmes anti-glissement";
			//
			//Label41
			//
			Label41.Font = new Font("Microsoft Sans Serif", 9f, FontStyle.Regular, GraphicsUnit.Point, 0);
			Label41.Location = new Point(288, 72);
			Label41.Name = "Label41";
			Label41.Size = new Size(40, 23);
			Label41.TabIndex = 226;
			Label41.Text = "mètre";
			Label41.TextAlign = ContentAlignment.MiddleLeft;
			//
			//TextBox20
			//
			TextBox20.BackColor = SystemColors.InactiveBorder;
			TextBox20.Font = new Font("Microsoft Sans Serif", 9f, FontStyle.Regular, GraphicsUnit.Point, 0);
			TextBox20.Location = new Point(256, 72);
			TextBox20.Name = "TextBox20";
			TextBox20.ReadOnly = true;
			TextBox20.Size = new Size(32, 21);
			TextBox20.TabIndex = 225;
			TextBox20.Text = "5.0";
			TextBox20.TextAlign = HorizontalAlignment.Center;
			//
			//Label40
			//
			Label40.Font = new Font("Microsoft Sans Serif", 9f, FontStyle.Regular, GraphicsUnit.Point, 0);
			Label40.Location = new Point(192, 72);
			Label40.Name = "Label40";
			Label40.Size = new Size(64, 23);
			Label40.TabIndex = 224;
			Label40.Text = "mu2 sur L ";
			Label40.TextAlign = ContentAlignment.MiddleLeft;
			//
			//TextBox17
			//
			TextBox17.BackColor = SystemColors.InactiveBorder;
			TextBox17.Location = new Point(160, 72);
			TextBox17.Name = "TextBox17";
			TextBox17.ReadOnly = true;
			TextBox17.Size = new Size(32, 21);
			TextBox17.TabIndex = 223;
			TextBox17.Text = "0.00";
			TextBox17.TextAlign = HorizontalAlignment.Center;
			//
			//Label36
			//
			Label36.BackColor = Color.LightSteelBlue;
			Label36.Location = new Point(56, 72);
			Label36.Name = "Label36";
			Label36.Size = new Size(104, 23);
			Label36.TabIndex = 222;
			Label36.Text = "H acrotères en M";
			Label36.TextAlign = ContentAlignment.MiddleLeft;
			//
			//NumericUpDown14
			//
			NumericUpDown14.DecimalPlaces = 1;
			NumericUpDown14.Increment = new decimal(new int[] {
	0,
	0,
	0,
	0
});
			NumericUpDown14.Location = new Point(8, 72);
			NumericUpDown14.Maximum = new decimal(new int[] {
	5,
	0,
	0,
	0
});
			NumericUpDown14.Name = "NumericUpDown14";
			NumericUpDown14.Size = new Size(48, 21);
			NumericUpDown14.TabIndex = 221;
			NumericUpDown14.TextAlign = HorizontalAlignment.Center;
			//
			//Label37
			//
			Label37.Location = new Point(288, 48);
			Label37.Name = "Label37";
			Label37.Size = new Size(32, 23);
			Label37.TabIndex = 220;
			Label37.Text = "mu2";
			Label37.TextAlign = ContentAlignment.MiddleLeft;
			//
			//TextBox18
			//
			TextBox18.BackColor = SystemColors.InactiveBorder;
			TextBox18.Location = new Point(256, 48);
			TextBox18.Name = "TextBox18";
			TextBox18.ReadOnly = true;
			TextBox18.Size = new Size(32, 21);
			TextBox18.TabIndex = 219;
			TextBox18.Text = "0.00";
			TextBox18.TextAlign = HorizontalAlignment.Center;
			//
			//Label38
			//
			Label38.Location = new Point(224, 48);
			Label38.Name = "Label38";
			Label38.Size = new Size(32, 23);
			Label38.TabIndex = 218;
			Label38.Text = "mu1";
			Label38.TextAlign = ContentAlignment.MiddleLeft;
			//
			//TextBox19
			//
			TextBox19.BackColor = SystemColors.InactiveBorder;
			TextBox19.Location = new Point(192, 48);
			TextBox19.Name = "TextBox19";
			TextBox19.ReadOnly = true;
			TextBox19.Size = new Size(32, 21);
			TextBox19.TabIndex = 217;
			TextBox19.Text = "0.00";
			TextBox19.TextAlign = HorizontalAlignment.Center;
			//
			//Label39
			//
			Label39.BackColor = Color.LightSteelBlue;
			Label39.Location = new Point(58, 48);
			Label39.Name = "Label39";
			Label39.Size = new Size(136, 23);
			Label39.TabIndex = 216;
			Label39.Text = "Angle versant  droite °";
			Label39.TextAlign = ContentAlignment.MiddleLeft;
			//
			//NumericUpDown13
			//
			NumericUpDown13.DecimalPlaces = 1;
			NumericUpDown13.Increment = new decimal(new int[] {
	0,
	0,
	0,
	0
});
			NumericUpDown13.Location = new Point(8, 48);
			NumericUpDown13.Maximum = new decimal(new int[] {
	75,
	0,
	0,
	0
});
			NumericUpDown13.Minimum = new decimal(new int[] {
	75,
	0,
	0,
	-2147483648
});
			NumericUpDown13.Name = "NumericUpDown13";
			NumericUpDown13.Size = new Size(50, 21);
			NumericUpDown13.TabIndex = 215;
			NumericUpDown13.TextAlign = HorizontalAlignment.Center;
			NumericUpDown13.Value = new decimal(new int[] {
	15,
	0,
	0,
	0
});
			//
			//Label35
			//
			Label35.Location = new Point(224, 24);
			Label35.Name = "Label35";
			Label35.Size = new Size(32, 23);
			Label35.TabIndex = 212;
			Label35.Text = "mu1";
			Label35.TextAlign = ContentAlignment.MiddleLeft;
			//
			//TextBox16
			//
			TextBox16.BackColor = SystemColors.InactiveBorder;
			TextBox16.Location = new Point(192, 24);
			TextBox16.Name = "TextBox16";
			TextBox16.ReadOnly = true;
			TextBox16.Size = new Size(32, 21);
			TextBox16.TabIndex = 211;
			TextBox16.Text = "0.00";
			TextBox16.TextAlign = HorizontalAlignment.Center;
			//
			//Label34
			//
			Label34.BackColor = Color.LightSteelBlue;
			Label34.Location = new Point(58, 24);
			Label34.Name = "Label34";
			Label34.Size = new Size(136, 23);
			Label34.TabIndex = 193;
			Label34.Text = "Angle versant  gauche °";
			Label34.TextAlign = ContentAlignment.MiddleLeft;
			//
			//NumericUpDown12
			//
			NumericUpDown12.DecimalPlaces = 1;
			NumericUpDown12.Increment = new decimal(new int[] {
	0,
	0,
	0,
	0
});
			NumericUpDown12.Location = new Point(8, 24);
			NumericUpDown12.Maximum = new decimal(new int[] {
	75,
	0,
	0,
	0
});
			NumericUpDown12.Minimum = new decimal(new int[] {
	75,
	0,
	0,
	-2147483648
});
			NumericUpDown12.Name = "NumericUpDown12";
			NumericUpDown12.Size = new Size(50, 21);
			NumericUpDown12.TabIndex = 192;
			NumericUpDown12.TextAlign = HorizontalAlignment.Center;
			NumericUpDown12.Value = new decimal(new int[] {
	15,
	0,
	0,
	0
});
			//
			//Label32
			//
			Label32.Location = new Point(208, 168);
			Label32.Name = "Label32";
			Label32.Size = new Size(120, 23);
			Label32.TabIndex = 218;
			Label32.Text = "Coeff. thermique Ct";
			Label32.TextAlign = ContentAlignment.MiddleLeft;
			//
			//TextBox13
			//
			TextBox13.BackColor = SystemColors.InactiveBorder;
			TextBox13.Location = new Point(184, 168);
			TextBox13.Name = "TextBox13";
			TextBox13.ReadOnly = true;
			TextBox13.Size = new Size(24, 21);
			TextBox13.TabIndex = 217;
			TextBox13.Text = "1";
			TextBox13.TextAlign = HorizontalAlignment.Center;
			//
			//Label31
			//
			Label31.Location = new Point(40, 168);
			Label31.Name = "Label31";
			Label31.Size = new Size(128, 23);
			Label31.TabIndex = 216;
			Label31.Text = "Coeff. d'exposition Ce";
			Label31.TextAlign = ContentAlignment.MiddleLeft;
			//
			//TextBox12
			//
			TextBox12.BackColor = SystemColors.InactiveBorder;
			TextBox12.Location = new Point(16, 168);
			TextBox12.Name = "TextBox12";
			TextBox12.Size = new Size(24, 21);
			TextBox12.TabIndex = 215;
			TextBox12.Text = "1";
			TextBox12.TextAlign = HorizontalAlignment.Center;
			//
			//Label24
			//
			Label24.BackColor = Color.LightSteelBlue;
			Label24.Font = new Font("Microsoft Sans Serif", 14.25f, FontStyle.Bold, GraphicsUnit.Point, 0);
			Label24.ForeColor = Color.Blue;
			Label24.Location = new Point(320, 24);
			Label24.Name = "Label24";
			Label24.Size = new Size(24, 24);
			Label24.TabIndex = 208;
			Label24.Text = "3";
			Label24.TextAlign = ContentAlignment.MiddleCenter;
			//
			//Label18
			//
			Label18.Location = new Point(96, 136);
			Label18.Name = "Label18";
			Label18.Size = new Size(128, 23);
			Label18.TabIndex = 207;
			Label18.Text = "Exceptionnelle (Sad)";
			Label18.TextAlign = ContentAlignment.MiddleLeft;
			//
			//TextBox6
			//
			TextBox6.BackColor = SystemColors.InactiveBorder;
			TextBox6.Location = new Point(16, 136);
			TextBox6.Name = "TextBox6";
			TextBox6.ReadOnly = true;
			TextBox6.Size = new Size(72, 21);
			TextBox6.TabIndex = 206;
			TextBox6.Text = "Kg/m2";
			//
			//Label11
			//
			Label11.Location = new Point(96, 112);
			Label11.Name = "Label11";
			Label11.Size = new Size(168, 23);
			Label11.TabIndex = 205;
			Label11.Text = "Neige à + ???? m";
			Label11.TextAlign = ContentAlignment.MiddleLeft;
			//
			//TextBox5
			//
			TextBox5.BackColor = SystemColors.InactiveBorder;
			TextBox5.Location = new Point(16, 112);
			TextBox5.Name = "TextBox5";
			TextBox5.ReadOnly = true;
			TextBox5.Size = new Size(72, 21);
			TextBox5.TabIndex = 204;
			TextBox5.Text = "Kg/m2";
			//
			//Label5
			//
			Label5.Location = new Point(96, 88);
			Label5.Name = "Label5";
			Label5.Size = new Size(168, 23);
			Label5.TabIndex = 203;
			Label5.Text = "Neige base à < 200 m  (Sk0)";
			Label5.TextAlign = ContentAlignment.MiddleLeft;
			//
			//TextBox4
			//
			TextBox4.BackColor = SystemColors.InactiveBorder;
			TextBox4.Location = new Point(16, 88);
			TextBox4.Name = "TextBox4";
			TextBox4.ReadOnly = true;
			TextBox4.Size = new Size(72, 21);
			TextBox4.TabIndex = 202;
			TextBox4.Text = "Kg/m2";
			//
			//GroupBox8
			//
			GroupBox8.BackColor = Color.LightSteelBlue;
			GroupBox8.Controls.Add(Label15);
			GroupBox8.Controls.Add(NumericUpDown16);
			GroupBox8.Controls.Add(Label14);
			GroupBox8.Controls.Add(TextBox11);
			GroupBox8.Controls.Add(Label45);
			GroupBox8.Controls.Add(Label44);
			GroupBox8.Controls.Add(Button4);
			GroupBox8.Controls.Add(GroupBox3);
			GroupBox8.Controls.Add(Label19);
			GroupBox8.Controls.Add(Label69);
			GroupBox8.Controls.Add(Label26);
			GroupBox8.Controls.Add(NumericUpDown7);
			GroupBox8.Controls.Add(Label22);
			GroupBox8.Controls.Add(Label25);
			GroupBox8.Controls.Add(Label70);
			GroupBox8.Controls.Add(Button10);
			GroupBox8.Controls.Add(Label71);
			GroupBox8.Controls.Add(Label21);
			GroupBox8.Controls.Add(TextBox10);
			GroupBox8.Font = new Font("Microsoft Sans Serif", 9f, FontStyle.Regular, GraphicsUnit.Point, 0);
			GroupBox8.Location = new Point(296, 384);
			GroupBox8.Name = "GroupBox8";
			GroupBox8.Size = new Size(352, 256);
			GroupBox8.TabIndex = 205;
			GroupBox8.TabStop = false;
			GroupBox8.Text = "Vent Eurocode 1 ";
			//
			//Label15
			//
			Label15.Font = new Font("Microsoft Sans Serif", 9f, FontStyle.Regular, GraphicsUnit.Point, 0);
			Label15.Location = new Point(288, 60);
			Label15.Name = "Label15";
			Label15.Size = new Size(48, 23);
			Label15.TabIndex = 273;
			Label15.Text = "CsCd";
			Label15.TextAlign = ContentAlignment.MiddleLeft;
			//
			//NumericUpDown16
			//
			NumericUpDown16.DecimalPlaces = 2;
			NumericUpDown16.Font = new Font("Microsoft Sans Serif", 9f, FontStyle.Regular, GraphicsUnit.Point, 0);
			NumericUpDown16.Increment = new decimal(new int[] {
	0,
	0,
	0,
	0
});
			NumericUpDown16.Location = new Point(232, 60);
			NumericUpDown16.Maximum = new decimal(new int[] {
	1,
	0,
	0,
	0
});
			NumericUpDown16.Minimum = new decimal(new int[] {
	85,
	0,
	0,
	131072
});
			NumericUpDown16.Name = "NumericUpDown16";
			NumericUpDown16.Size = new Size(52, 21);
			NumericUpDown16.TabIndex = 272;
			NumericUpDown16.Value = new decimal(new int[] {
	1,
	0,
	0,
	0
});
			//
			//Label14
			//
			Label14.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, 0);
			Label14.Location = new Point(72, 64);
			Label14.Name = "Label14";
			Label14.Size = new Size(152, 20);
			Label14.TabIndex = 271;
			Label14.Text = "en M depuis le sol";
			Label14.TextAlign = ContentAlignment.MiddleLeft;
			//
			//Label45
			//
			Label45.BackColor = Color.FromArgb(64, 64, 64);
			Label45.BorderStyle = BorderStyle.Fixed3D;
			Label45.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, 0);
			Label45.ForeColor = Color.Lime;
			Label45.Location = new Point(280, 164);
			Label45.Name = "Label45";
			Label45.Size = new Size(64, 16);
			Label45.TabIndex = 270;
			Label45.TextAlign = ContentAlignment.MiddleCenter;
			//
			//Label44
			//
			Label44.BackColor = Color.FromArgb(64, 64, 64);
			Label44.BorderStyle = BorderStyle.Fixed3D;
			Label44.Font = new Font("Microsoft Sans Serif", 11.25f, FontStyle.Bold, GraphicsUnit.Point, 0);
			Label44.ForeColor = Color.Lime;
			Label44.Location = new Point(16, 160);
			Label44.Name = "Label44";
			Label44.Size = new Size(48, 24);
			Label44.TabIndex = 269;
			Label44.TextAlign = ContentAlignment.MiddleCenter;
			//
			//Button4
			//
			Button4.BackColor = Color.LightBlue;
			Button4.FlatStyle = FlatStyle.Popup;
			Button4.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, 0);
			Button4.Location = new Point(248, 164);
			Button4.Name = "Button4";
			Button4.Size = new Size(24, 20);
			Button4.TabIndex = 268;
			Button4.Text = " ?";
			Button4.UseVisualStyleBackColor = false;
			//
			//GroupBox3
			//
			GroupBox3.Controls.Add(Label33);
			GroupBox3.Controls.Add(TextBox15);
			GroupBox3.Controls.Add(Label27);
			GroupBox3.Controls.Add(TextBox14);
			GroupBox3.Controls.Add(Button437);
			GroupBox3.Controls.Add(Button436);
			GroupBox3.Controls.Add(Button435);
			GroupBox3.Controls.Add(Button434);
			GroupBox3.Controls.Add(Button433);
			GroupBox3.Controls.Add(Label274);
			GroupBox3.Controls.Add(Button431);
			GroupBox3.Location = new Point(8, 88);
			GroupBox3.Name = "GroupBox3";
			GroupBox3.Size = new Size(336, 68);
			GroupBox3.TabIndex = 266;
			GroupBox3.TabStop = false;
			GroupBox3.Text = "Catégorie de terrain";
			//
			//Label33
			//
			Label33.Location = new Point(284, 40);
			Label33.Name = "Label33";
			Label33.Size = new Size(32, 23);
			Label33.TabIndex = 269;
			Label33.Text = "Zmin";
			Label33.TextAlign = ContentAlignment.TopCenter;
			//
			//TextBox15
			//
			TextBox15.BackColor = SystemColors.InactiveBorder;
			TextBox15.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, 0);
			TextBox15.Location = new Point(248, 40);
			TextBox15.Name = "TextBox15";
			TextBox15.ReadOnly = true;
			TextBox15.Size = new Size(32, 20);
			TextBox15.TabIndex = 268;
			TextBox15.TextAlign = HorizontalAlignment.Center;
			//
			//Label27
			//
			Label27.Location = new Point(284, 16);
			Label27.Name = "Label27";
			Label27.Size = new Size(24, 23);
			Label27.TabIndex = 267;
			Label27.Text = "Zo";
			//
			//TextBox14
			//
			TextBox14.BackColor = SystemColors.InactiveBorder;
			TextBox14.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, 0);
			TextBox14.Location = new Point(248, 16);
			TextBox14.Name = "TextBox14";
			TextBox14.ReadOnly = true;
			TextBox14.Size = new Size(32, 20);
			TextBox14.TabIndex = 266;
			TextBox14.TextAlign = HorizontalAlignment.Center;
			//
			//Button437
			//
			Button437.BackColor = Color.Gold;
			Button437.Font = new Font("Microsoft Sans Serif", 9f, FontStyle.Bold, GraphicsUnit.Point, 0);
			Button437.Location = new Point(168, 24);
			Button437.Name = "Button437";
			Button437.Size = new Size(32, 24);
			Button437.TabIndex = 264;
			Button437.Text = "IV";
			Button437.UseVisualStyleBackColor = false;
			//
			//Button436
			//
			Button436.BackColor = Color.Orange;
			Button436.Font = new Font("Microsoft Sans Serif", 9f, FontStyle.Bold, GraphicsUnit.Point, 0);
			Button436.Location = new Point(128, 24);
			Button436.Name = "Button436";
			Button436.Size = new Size(32, 24);
			Button436.TabIndex = 263;
			Button436.Text = "IIIb";
			Button436.UseVisualStyleBackColor = false;
			//
			//Button435
			//
			Button435.BackColor = Color.DarkOrange;
			Button435.Font = new Font("Microsoft Sans Serif", 9f, FontStyle.Bold, GraphicsUnit.Point, 0);
			Button435.Location = new Point(88, 24);
			Button435.Name = "Button435";
			Button435.Size = new Size(32, 24);
			Button435.TabIndex = 262;
			Button435.Text = "IIIa";
			Button435.UseVisualStyleBackColor = false;
			//
			//Button434
			//
			Button434.BackColor = Color.Peru;
			Button434.Font = new Font("Microsoft Sans Serif", 9f, FontStyle.Bold, GraphicsUnit.Point, 0);
			Button434.Location = new Point(48, 24);
			Button434.Name = "Button434";
			Button434.Size = new Size(32, 24);
			Button434.TabIndex = 261;
			Button434.Text = "II";
			Button434.UseVisualStyleBackColor = false;
			//
			//Button433
			//
			Button433.BackColor = Color.Chocolate;
			Button433.Font = new Font("Microsoft Sans Serif", 9f, FontStyle.Bold, GraphicsUnit.Point, 0);
			Button433.Location = new Point(8, 24);
			Button433.Name = "Button433";
			Button433.Size = new Size(32, 24);
			Button433.TabIndex = 260;
			Button433.Text = "0";
			Button433.UseVisualStyleBackColor = false;
			//
			//Label274
			//
			Label274.BackColor = Color.FromArgb(64, 64, 64);
			Label274.BorderStyle = BorderStyle.Fixed3D;
			Label274.Font = new Font("Microsoft Sans Serif", 11.25f, FontStyle.Bold, GraphicsUnit.Point, 0);
			Label274.ForeColor = Color.Yellow;
			Label274.Location = new Point(208, 24);
			Label274.Name = "Label274";
			Label274.Size = new Size(32, 24);
			Label274.TabIndex = 265;
			Label274.TextAlign = ContentAlignment.MiddleCenter;
			//
			//Button431
			//
			Button431.BackColor = Color.LightBlue;
			Button431.FlatStyle = FlatStyle.Popup;
			Button431.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, 0);
			Button431.Location = new Point(308, 16);
			Button431.Name = "Button431";
			Button431.Size = new Size(24, 20);
			Button431.TabIndex = 267;
			Button431.Text = " ?";
			Button431.UseVisualStyleBackColor = false;
			//
			//GroupBox4
			//
			GroupBox4.BackColor = Color.LightSteelBlue;
			GroupBox4.Controls.Add(Label42);
			GroupBox4.Controls.Add(NumericUpDown11);
			GroupBox4.Controls.Add(NumericUpDown8);
			GroupBox4.Controls.Add(Label28);
			GroupBox4.Controls.Add(NumericUpDown9);
			GroupBox4.Controls.Add(Label30);
			GroupBox4.Controls.Add(Label29);
			GroupBox4.Font = new Font("Microsoft Sans Serif", 9f, FontStyle.Regular, GraphicsUnit.Point, 0);
			GroupBox4.Location = new Point(712, 504);
			GroupBox4.Name = "GroupBox4";
			GroupBox4.Size = new Size(280, 80);
			GroupBox4.TabIndex = 208;
			GroupBox4.TabStop = false;
			GroupBox4.Text = "Dimensions bâtiment en M";
			//
			//Label42
			//
			Label42.BackColor = Color.LightSteelBlue;
			Label42.Font = new Font("Microsoft Sans Serif", 14.25f, FontStyle.Bold, GraphicsUnit.Point, 0);
			Label42.ForeColor = Color.Blue;
			Label42.Location = new Point(240, 8);
			Label42.Name = "Label42";
			Label42.Size = new Size(24, 24);
			Label42.TabIndex = 214;
			Label42.Text = "5";
			Label42.TextAlign = ContentAlignment.MiddleCenter;
			//
			//NumericUpDown11
			//
			NumericUpDown11.Font = new Font("Microsoft Sans Serif", 9f, FontStyle.Bold, GraphicsUnit.Point, 0);
			NumericUpDown11.Increment = new decimal(new int[] {
	0,
	0,
	0,
	0
});
			NumericUpDown11.Location = new Point(144, 48);
			NumericUpDown11.Maximum = new decimal(new int[] {
	200,
	0,
	0,
	0
});
			NumericUpDown11.Name = "NumericUpDown11";
			NumericUpDown11.Size = new Size(44, 21);
			NumericUpDown11.TabIndex = 212;
			//
			//NumericUpDown8
			//
			NumericUpDown8.BackColor = SystemColors.InactiveBorder;
			NumericUpDown8.Enabled = false;
			NumericUpDown8.Increment = new decimal(new int[] {
	0,
	0,
	0,
	0
});
			NumericUpDown8.Location = new Point(24, 24);
			NumericUpDown8.Maximum = new decimal(new int[] {
	50,
	0,
	0,
	0
});
			NumericUpDown8.Name = "NumericUpDown8";
			NumericUpDown8.Size = new Size(48, 21);
			NumericUpDown8.TabIndex = 208;
			//
			//Label28
			//
			Label28.Font = new Font("Microsoft Sans Serif", 9f, FontStyle.Regular, GraphicsUnit.Point, 0);
			Label28.Location = new Point(72, 24);
			Label28.Name = "Label28";
			Label28.Size = new Size(56, 23);
			Label28.TabIndex = 209;
			Label28.Text = "Hauteur";
			Label28.TextAlign = ContentAlignment.MiddleLeft;
			//
			//NumericUpDown9
			//
			NumericUpDown9.Font = new Font("Microsoft Sans Serif", 9f, FontStyle.Bold, GraphicsUnit.Point, 0);
			NumericUpDown9.Increment = new decimal(new int[] {
	0,
	0,
	0,
	0
});
			NumericUpDown9.Location = new Point(24, 48);
			NumericUpDown9.Name = "NumericUpDown9";
			NumericUpDown9.Size = new Size(48, 21);
			NumericUpDown9.TabIndex = 210;
			//
			//Label30
			//
			Label30.Font = new Font("Microsoft Sans Serif", 9f, FontStyle.Regular, GraphicsUnit.Point, 0);
			Label30.Location = new Point(192, 48);
			Label30.Name = "Label30";
			Label30.Size = new Size(64, 23);
			Label30.TabIndex = 213;
			Label30.Text = "Longueur";
			Label30.TextAlign = ContentAlignment.MiddleLeft;
			//
			//Label29
			//
			Label29.Font = new Font("Microsoft Sans Serif", 9f, FontStyle.Regular, GraphicsUnit.Point, 0);
			Label29.Location = new Point(72, 48);
			Label29.Name = "Label29";
			Label29.Size = new Size(56, 23);
			Label29.TabIndex = 211;
			Label29.Text = "Largeur";
			Label29.TextAlign = ContentAlignment.MiddleLeft;
			//
			//Button1
			//
			Button1.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
			Button1.BackColor = SystemColors.Control;
			Button1.Font = new Font("Microsoft Sans Serif", 9.75f, FontStyle.Regular, GraphicsUnit.Point, 0);
			Button1.Location = new Point(872, 616);
			Button1.Name = "Button1";
			Button1.Size = new Size(84, 23);
			Button1.TabIndex = 206;
			Button1.Text = "Modifier";
			Button1.UseVisualStyleBackColor = false;
			//
			//Button2
			//
			Button2.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
			Button2.BackColor = SystemColors.Control;
			Button2.Font = new Font("Microsoft Sans Serif", 9.75f, FontStyle.Regular, GraphicsUnit.Point, 0);
			Button2.Location = new Point(776, 616);
			Button2.Name = "Button2";
			Button2.Size = new Size(84, 24);
			Button2.TabIndex = 207;
			Button2.Text = "Vérification";
			Button2.UseVisualStyleBackColor = false;
			//
			//GroupBox9
			//
			GroupBox9.BackColor = Color.LightSteelBlue;
			GroupBox9.Controls.Add(Button6);
			GroupBox9.Controls.Add(NumericUpDown15);
			GroupBox9.Controls.Add(Label20);
			GroupBox9.Controls.Add(Label4);
			GroupBox9.Controls.Add(NumericUpDown3);
			GroupBox9.Controls.Add(Label3);
			GroupBox9.Controls.Add(NumericUpDown2);
			GroupBox9.Font = new Font("Microsoft Sans Serif", 9f, FontStyle.Regular, GraphicsUnit.Point, 0);
			GroupBox9.Location = new Point(8, 72);
			GroupBox9.Name = "GroupBox9";
			GroupBox9.Size = new Size(280, 88);
			GroupBox9.TabIndex = 208;
			GroupBox9.TabStop = false;
			GroupBox9.Text = "Généralités ";
			//
			//Button6
			//
			Button6.BackColor = Color.LightBlue;
			Button6.FlatStyle = FlatStyle.Popup;
			Button6.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, 0);
			Button6.Location = new Point(216, 60);
			Button6.Name = "Button6";
			Button6.Size = new Size(24, 20);
			Button6.TabIndex = 268;
			Button6.Text = " ?";
			Button6.UseVisualStyleBackColor = false;
			//
			//NumericUpDown15
			//
			NumericUpDown15.DecimalPlaces = 1;
			NumericUpDown15.Location = new Point(240, 36);
			NumericUpDown15.Name = "NumericUpDown15";
			NumericUpDown15.Size = new Size(36, 21);
			NumericUpDown15.TabIndex = 197;
			NumericUpDown15.Value = new decimal(new int[] {
	2,
	0,
	0,
	0
});
			NumericUpDown15.Visible = false;
			//
			//Label20
			//
			Label20.BackColor = Color.LightSteelBlue;
			Label20.Font = new Font("Microsoft Sans Serif", 14.25f, FontStyle.Bold, GraphicsUnit.Point, 0);
			Label20.ForeColor = Color.Blue;
			Label20.Location = new Point(240, 12);
			Label20.Name = "Label20";
			Label20.Size = new Size(24, 24);
			Label20.TabIndex = 196;
			Label20.Text = "1";
			Label20.TextAlign = ContentAlignment.MiddleCenter;
			//
			//Label4
			//
			Label4.Location = new Point(72, 56);
			Label4.Name = "Label4";
			Label4.Size = new Size(144, 23);
			Label4.TabIndex = 195;
			Label4.Text = "Coeff. continuité pannes";
			Label4.TextAlign = ContentAlignment.MiddleLeft;
			//
			//NumericUpDown3
			//
			NumericUpDown3.DecimalPlaces = 2;
			NumericUpDown3.Increment = new decimal(new int[] {
	0,
	0,
	0,
	0
});
			NumericUpDown3.Location = new Point(16, 56);
			NumericUpDown3.Maximum = new decimal(new int[] {
	125,
	0,
	0,
	131072
});
			NumericUpDown3.Minimum = new decimal(new int[] {
	75,
	0,
	0,
	131072
});
			NumericUpDown3.Name = "NumericUpDown3";
			NumericUpDown3.Size = new Size(56, 21);
			NumericUpDown3.TabIndex = 194;
			NumericUpDown3.TextAlign = HorizontalAlignment.Center;
			NumericUpDown3.Value = new decimal(new int[] {
	1,
	0,
	0,
	0
});
			//
			//Label3
			//
			Label3.Location = new Point(88, 24);
			Label3.Name = "Label3";
			Label3.Size = new Size(144, 23);
			Label3.TabIndex = 193;
			Label3.Text = "Longueur travée en Mm ";
			Label3.TextAlign = ContentAlignment.MiddleLeft;
			//
			//NumericUpDown2
			//
			NumericUpDown2.Location = new Point(16, 24);
			NumericUpDown2.Maximum = new decimal(new int[] {
	100000,
	0,
	0,
	0
});
			NumericUpDown2.Minimum = new decimal(new int[] {
	1,
	0,
	0,
	0
});
			NumericUpDown2.Name = "NumericUpDown2";
			NumericUpDown2.Size = new Size(64, 21);
			NumericUpDown2.TabIndex = 192;
			NumericUpDown2.TextAlign = HorizontalAlignment.Center;
			NumericUpDown2.Value = new decimal(new int[] {
	5000,
	0,
	0,
	0
});
			//
			//PictureBox68
			//
			PictureBox68.Anchor = AnchorStyles.Top | AnchorStyles.Right;
			PictureBox68.BackColor = Color.Transparent;
			PictureBox68.BorderStyle = BorderStyle.Fixed3D;
			PictureBox68.Location = new Point(984, 8);
			PictureBox68.Name = "PictureBox68";
			PictureBox68.Size = new Size(72, 24);
			PictureBox68.SizeMode = PictureBoxSizeMode.AutoSize;
			PictureBox68.TabIndex = 210;
			PictureBox68.TabStop = false;
			PictureBox68.Visible = false;
			//
			//Label43
			//
			Label43.BackColor = SystemColors.ControlLight;
			Label43.Location = new Point(8, 4);
			Label43.Name = "Label43";
			Label43.Size = new Size(280, 56);
			Label43.TabIndex = 211;
			Label43.Text = resources.GetString("Label43.Text");
			Label43.TextAlign = ContentAlignment.MiddleCenter;
			//
			//Button5
			//
			Button5.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
			Button5.BackColor = SystemColors.Control;
			Button5.Font = new Font("Microsoft Sans Serif", 9.75f, FontStyle.Regular, GraphicsUnit.Point, 0);
			Button5.Location = new Point(680, 616);
			Button5.Name = "Button5";
			Button5.Size = new Size(84, 24);
			Button5.TabIndex = 212;
			Button5.Text = "Abandon";
			Button5.UseVisualStyleBackColor = false;
			//
			//PictureBox1
			//
			PictureBox1.Image = (Image)resources.GetObject("PictureBox1.Image");
			PictureBox1.InitialImage = null;
			PictureBox1.Location = new Point(672, 56);
			PictureBox1.Name = "PictureBox1";
			PictureBox1.Size = new Size(352, 256);
			PictureBox1.SizeMode = PictureBoxSizeMode.StretchImage;
			PictureBox1.TabIndex = 213;
			PictureBox1.TabStop = false;
			//
			//ChargesEC
			//
			AutoScaleBaseSize = new Size(5, 13);
			BackColor = SystemColors.ControlLight;
			ClientSize = new Size(1064, 646);
			ControlBox = false;
			Controls.Add(PictureBox1);
			Controls.Add(Button5);
			Controls.Add(Label43);
			Controls.Add(PictureBox68);
			Controls.Add(GroupBox9);
			Controls.Add(Button2);
			Controls.Add(Button1);
			Controls.Add(GroupBox8);
			Controls.Add(GroupBox7);
			Controls.Add(GroupBox6);
			Controls.Add(Button3);
			Controls.Add(GroupBox4);
			Icon = (Icon)resources.GetObject("$this.Icon");
			Name = "ChargesEC";
			StartPosition = FormStartPosition.CenterScreen;
			Text = "Charges Eurocodes";
			GroupBox2.ResumeLayout(false);
			GroupBox2.PerformLayout();
			((System.ComponentModel.ISupportInitialize)NumericUpDown5).EndInit();
			GroupBox1.ResumeLayout(false);
			GroupBox1.PerformLayout();
			((System.ComponentModel.ISupportInitialize)NumericUpDown4).EndInit();
			((System.ComponentModel.ISupportInitialize)NumericUpDown6).EndInit();
			((System.ComponentModel.ISupportInitialize)NumericUpDown7).EndInit();
			GroupBox5.ResumeLayout(false);
			GroupBox5.PerformLayout();
			((System.ComponentModel.ISupportInitialize)NumericUpDown1).EndInit();
			GroupBox6.ResumeLayout(false);
			GroupBox10.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)NumericUpDown10).EndInit();
			GroupBox7.ResumeLayout(false);
			GroupBox7.PerformLayout();
			GroupBox11.ResumeLayout(false);
			GroupBox11.PerformLayout();
			((System.ComponentModel.ISupportInitialize)NumericUpDown14).EndInit();
			((System.ComponentModel.ISupportInitialize)NumericUpDown13).EndInit();
			((System.ComponentModel.ISupportInitialize)NumericUpDown12).EndInit();
			GroupBox8.ResumeLayout(false);
			GroupBox8.PerformLayout();
			((System.ComponentModel.ISupportInitialize)NumericUpDown16).EndInit();
			GroupBox3.ResumeLayout(false);
			GroupBox3.PerformLayout();
			GroupBox4.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)NumericUpDown11).EndInit();
			((System.ComponentModel.ISupportInitialize)NumericUpDown8).EndInit();
			((System.ComponentModel.ISupportInitialize)NumericUpDown9).EndInit();
			GroupBox9.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)NumericUpDown15).EndInit();
			((System.ComponentModel.ISupportInitialize)NumericUpDown3).EndInit();
			((System.ComponentModel.ISupportInitialize)NumericUpDown2).EndInit();
			((System.ComponentModel.ISupportInitialize)PictureBox68).EndInit();
			((System.ComponentModel.ISupportInitialize)PictureBox1).EndInit();
			ResumeLayout(false);
			PerformLayout();
		}
	}
}
